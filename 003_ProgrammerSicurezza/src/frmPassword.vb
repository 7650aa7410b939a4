' Lets the current operator change their password: loading clears both text boxes and takes
' OperatoreCorrente into COp, then the first button saves the new password through COp only when
' both entries match.
Option Strict Off
Option Explicit On
Friend Class frmPassword
	Inherits System.Windows.Forms.Form
	Dim COp As UserCE64T.COperatore
	
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'Questa chiamata è richiesta da Progettazione Windows Form.
		InitializeComponent()
		Form_Initialize_Renamed()
	End Sub
	
	Private Sub cmdOperatore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOperatore.Click
		Dim Index As Integer = cmdOperatore.GetIndex(eventSender)
		
		Select Case Index
			Case 0 'modifica password
				
				' Both boxes must hold the same text; on a mismatch nothing is saved, both are
				' cleared and the user retypes from the first box.
				If txtPwd.Item(0).Text = txtPwd.Item(1).Text Then
					COp.Nome = OperatoreCorrente.Nome
					COp.Password = txtPwd.Item(0).Text
					COp.Salva()
					Me.Close()
				Else
					MsgBox(GetLocaleString(IDLingua, "str1887"), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, GetLocaleString(IDLingua, "str1820"))
					txtPwd.Item(0).Text = ""
					txtPwd.Item(1).Text = ""
					txtPwd.Item(0).Focus()
				End If
				
			Case 1 'Chiudi
				Me.Close()
		End Select
	End Sub
	
	
	Private Sub Form_Initialize_Renamed()
		
			
	End Sub
	
	Private Sub frmPassword_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        AggiornaStringhe(Me)
		
		txtPwd.Item(0).Text = ""
		txtPwd.Item(1).Text = ""
		
		' COp is set here, before any click, because the first button's save path uses it.
		COp = OperatoreCorrente
	End Sub
End Class
