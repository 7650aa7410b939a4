Option Strict Off
Option Explicit On

Partial Friend Class frmMonitor
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' These handlers have empty bodies, so entering these frames or clicking these buttons runs no
	''' code here; the Handles clauses keep each one bound to its named control.
	''' </summary>
	Private Sub _fraStato_4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _fraStato_4.Enter

	End Sub

	Private Sub _fraStato_0_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _fraStato_0.Enter

	End Sub

	Private Sub _fraStato_5_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _fraStato_5.Enter

	End Sub

	Private Sub _CmdPerPagina_0__Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CmdPerPagina_0_.Click

	End Sub

	''' <summary>
	''' Removing one of these controls means deleting its handler as well, because a Handles clause
	''' must name a control that exists.
	''' </summary>
	Private Sub _SSCmdPagine_7__Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _SSCmdPagine_7_.Click

	End Sub


End Class
