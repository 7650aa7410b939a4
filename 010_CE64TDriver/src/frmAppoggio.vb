''' <summary>
''' Handles its own Load event and each tmrDriver Tick with handlers that run no code.
''' </summary>
Friend Class frmAppoggio
	
	
	Private Sub tmrDriver_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrDriver.Tick
		
	End Sub
	
	Private Sub frmAppoggio_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		
	End Sub
End Class
