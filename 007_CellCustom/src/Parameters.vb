''' <summary>
''' Shares the combo item lists, a default key string, and a MessageCell reference that starts as
''' Nothing.
''' </summary>
Public Module Parameters
    Public StringsCombo() As String = {"Nessuna voce", "UNO", "DUE", "TRE"}
    Public StringsCombo2() As String = {"Nessuna voce"}
    Public DefaultSMS As String = "defaultSMS" ' è la chiave
    Public Message As MessageCell = Nothing
End Module
