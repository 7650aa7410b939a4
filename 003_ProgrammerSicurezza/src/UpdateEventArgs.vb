Option Strict Off
Option Explicit On

''' <summary>
''' The state of an upload that FTPmod reports: 0 to 11 index frmDocument.strStatesCodes, 10 means
''' the file was written and 12 that the upload is over.
''' </summary>
Friend Class UpdateEventArgs
    Public EventArgs As Byte

    Public Sub New(ByVal State As Byte)
        EventArgs = State
    End Sub
End Class
