Option Strict On
Option Explicit On

Imports System.Text
Imports System.IO

Public Class Gruppo
    Inherits Dictionary(Of String, String)

    Private m_nome As String

    Public Sub New(ByVal nome As String)
        m_nome = nome
    End Sub

    Public Property Nome() As String
        Get
            Return m_nome
        End Get
        Set(ByVal value As String)
            m_nome = value
        End Set
    End Property

    ''' <summary>
    ''' A missing key gives Nothing instead of throwing.
    ''' </summary>
    Public Function GetValueByKey(ByVal nomeChiave As String) As String
        If (Me.ContainsKey(nomeChiave)) Then
            Return Me.Item(nomeChiave)
        Else
            Return Nothing
        End If
    End Function

End Class

''' <summary>
''' Groups are kept in file order. Each non-blank line is either a [name] header or a key=value
''' entry belonging to the last header above it.
''' </summary>
Public Class FileIni
    Inherits List(Of Gruppo)
    Private m_nomeFileCompleto As String

    Public Sub New(ByVal nomeFileCompleto As String)
        m_nomeFileCompleto = nomeFileCompleto
    End Sub

    Public Sub Load()

        Dim readLine As String = ""

        Me.Clear()

        Using fileinput As New StreamReader(m_nomeFileCompleto, Encoding.Default, True)

            Dim gruppo As Gruppo
            Dim key As String
            Dim value As String
            Dim strappi As String()

            Do Until (readLine Is Nothing)
                readLine = fileinput.ReadLine() 'legge la riga
                ' VB treats Nothing as equal to "", so end of file also continues here and the
                ' loop test then stops.
                If (readLine = "") Then
                    Continue Do
                End If

                ' The header is stored with its brackets, e.g. "[Rete]". Save writes it back
                ' unchanged, and GetGroupByName needs the brackets too.
                If (String.Compare(CStr(readLine(0)), "[") = 0) And (String.Compare(CStr(readLine(readLine.Length - 1)), "]") = 0) Then
                    'riconosce un nome di gruppo (comincia e termina con parentesi quadra)
                    gruppo = New Gruppo(readLine)
                    Me.Add(gruppo)
                Else
                    'dal testo della riga cava chiave e argomento
                    strappi = readLine.Split(New Char() {CChar("=")}, 2)
                    ' The value keeps any further "=": "a=b=c" gives key "a" and value "b=c". A
                    ' line without "=", an entry before any header, or a repeated key in a group
                    ' throws.
                    key = strappi(0)
                    value = strappi(1)
                    'e aggiunge al dictionary del gruppo corrente
                    gruppo.Add(key, value)
                End If
            Loop

            fileinput.Close()
        End Using

    End Sub

    Public Sub Save()

        ' An empty list leaves an existing file untouched. Otherwise the whole file is rewritten.
        If (Me.Count = 0) Then
            Exit Sub
        End If

        Using sw As TextWriter = File.CreateText(m_nomeFileCompleto)
            'per ciascun gruppo del file
            For Each gruppo As Gruppo In Me
                'scrivo il nome del gruppo nel file
                sw.WriteLine(gruppo.Nome)
                'per ciascun campo nel gruppo...
                For Each value As KeyValuePair(Of String, String) In gruppo
                    'scrivo una entry chiave = argomento nel file
                    sw.WriteLine(value.Key + "=" + value.Value)
                Next
                'alla fine dello scan del gruppo, inserisco una riga vuota nel file
                sw.WriteLine("")
            Next
            sw.Flush()

            sw.Close()
        End Using

    End Sub

    Public Function GetGroupByName(ByVal nomeGruppo As String) As Gruppo

        ' The comparison is case-sensitive and the first match wins.
        For Each gruppo As Gruppo In Me
            If (gruppo.Nome = nomeGruppo) Then
                Return gruppo
            End If
        Next

        Return Nothing
    End Function

End Class
