''' <summary>
''' Starts the example of the library named on the command line.
''' </summary>
Module Esempi
    Public Sub Main(ByVal args() As String)
        Application.EnableVisualStyles()
        Select Case If(args.Length > 0, args(0), "")
            Case "TableConnections" : Application.Run(New EsempioTableConnections())
            Case "MessageCell" : Application.Run(New EsempioMessageCell())
            Case "ContainerPartizioni" : Application.Run(New EsempioContainerPartizioni())
            Case Else : MsgBox("LibraryExamples.exe TableConnections | MessageCell | ContainerPartizioni")
        End Select
    End Sub
End Module
