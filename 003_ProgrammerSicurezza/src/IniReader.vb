Option Strict On
Option Explicit On

Namespace Org.Mentalis.Files

    ''' <summary>
    ''' Reads and writes the [section] key=value entries of an INI file through FileIni. Every
    ''' Write saves the whole file at once.
    ''' </summary>
    Public Class IniReader

        Private m_Filename As String
        ''' <summary>
        ''' Holds the parsed groups in memory; every read uses it and every Write saves it back
        ''' through Save.
        ''' </summary>
        Private m_File As FileIni

        ''' <summary>
        ''' A missing file is not loaded, so reads return their defaults until a Write adds a
        ''' section.
        ''' </summary>
        Public Sub New(ByVal file As String)
            m_Filename = file
            m_File = New FileIni(file)
            If IO.File.Exists(file) Then
                m_File.Load()
            End If
        End Sub

        Public ReadOnly Property Filename() As String
            Get
                Return m_Filename
            End Get
        End Property

        Public Function ReadString(ByVal section As String, ByVal key As String, ByVal defVal As String) As String
            ' Groups are stored with their brackets, so callers pass the bare name: Net is looked
            ' up as [Net].
            Dim gruppo As Gruppo = m_File.GetGroupByName("[" & section & "]")
            If gruppo Is Nothing OrElse Not gruppo.ContainsKey(key) Then
                Return defVal
            End If
            Return gruppo.Item(key)
        End Function

        Public Function ReadInteger(ByVal section As String, ByVal key As String, ByVal defVal As Integer) As Integer
            Dim value As Integer
            ' A missing key reads as an empty string, which fails to parse, as does text like 12a;
            ' both give defVal.
            If Integer.TryParse(ReadString(section, key, ""), value) Then
                Return value
            End If
            Return defVal
        End Function

        Public Function Write(ByVal section As String, ByVal key As String, ByVal value As String) As Boolean
            Dim gruppo As Gruppo = m_File.GetGroupByName("[" & section & "]")
            If gruppo Is Nothing Then
                ' An absent section is created and added before the key is set.
                gruppo = New Gruppo("[" & section & "]")
                m_File.Add(gruppo)
            End If
            gruppo.Item(key) = value
            ' Only IOException turns into False; other exceptions reach the caller, and the value
            ' set above stays in memory either way.
            Try
                m_File.Save()
            Catch ex As IO.IOException
                Return False
            End Try
            Return True
        End Function

    End Class

End Namespace
