' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString of Microsoft's VB6
' compatibility library: VB6's "String * n".

Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    Public Class FixedLengthString

        Private ReadOnly m_MaxChars As Integer
        Private m_Value As String

        ''' <summary>
        ''' As in VB6, an unset value is MaxChars NUL characters. Trim leaves them, so an unset value
        ''' compares equal to another unset one, before and after Trim.
        ''' </summary>
        Public Sub New(ByVal MaxChars As Integer)
            m_MaxChars = MaxChars
            m_Value = New String(ChrW(0), MaxChars)
        End Sub

        ''' <summary>
        ''' A longer text is cut to MaxChars, a shorter one padded with spaces; Nothing counts as "".
        ''' </summary>
        Public Property Value() As String
            Get
                Return m_Value
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                If value.Length >= m_MaxChars Then
                    m_Value = value.Substring(0, m_MaxChars)
                Else
                    m_Value = value.PadRight(m_MaxChars)
                End If
            End Set
        End Property

    End Class

End Namespace
