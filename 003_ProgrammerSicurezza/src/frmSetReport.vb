Friend Class frmSetReport
	Inherits System.Windows.Forms.Form
	Private First As Boolean
	Private PMask As UShort
	
	
	Private Sub chkRptOpt_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkRptOpt.CheckStateChanged
		Dim Index As Short = chkRptOpt.GetIndex(eventSender)
		If Not First Then
			If Index = Costanti.NMAX_REPORT - 1 Then
				' The last box always maps to bit 15 (32768), whatever its index.
				PMask = 32768
			Else
				PMask = 2 ^ Index
			End If
			' Each tick is written to OpzioniReport at once, so closing the dialog keeps every
			' change made.
			If chkRptOpt(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
				OpzioniReport = OpzioniReport Or PMask
			Else
				OpzioniReport = OpzioniReport And Not PMask
			End If
		End If
	End Sub
	
	Private Sub cmdRptOpt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRptOpt.Click
		Dim Index As Short = cmdRptOpt.GetIndex(eventSender)
		
		Select Case Index
			Case 0 'EXIT
				Me.Close()
				Exit Sub
			Case 1 'DESELEZIONA TUTTO
				OpzioniReport = 0
			Case 2 'SELEZIONA TUTTO PER USER DI LIV 0, SOLO ALCUNE OPZ PER USER 1 E 2
				If OperatoreCorrente.Livello = 0 Then
					OpzioniReport = 65535
				Else
					' 42016 = 32768 + 8192 + 1024 + 32, which are bits 15, 13, 10 and 5: exactly
					' the boxes left enabled for non-security operators.
					OpzioniReport = 42016
				End If
		End Select
		' As in Load: unticking the boxes before they are set again must not clear their bits.
		First = True
		InitRptOptions()
		First = False
	End Sub
	
	Private Sub Form_Initialize_Renamed()
		
	End Sub
	
	Private Sub frmSetReport_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' First stays True while Load fills the boxes, so those CheckState changes don't write
		' back into OpzioniReport.
		First = True
		AggiornaStringhe(Me)
		InitRptOptions()
		First = False
	End Sub
	
	Private Sub frmSetReport_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		fraRptOpt.SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
	End Sub
	
	Sub InitRptOptions()
		Dim Index As Short
		Dim L As Integer
		
		' DEFENDER panels, whose bit 2048 prints the external modules (printing gives this family
		' no channels or phone book of the plant), hide boxes 7, 12 and 13 and relabel box 11.
		If Pelromex.Utils.GetFamigliaCentrale(fmainform.Modello) = Pelromex.Utils.PanelFamily.DEFENDER Then
			chkRptOpt(7).Visible = False
			chkRptOpt(12).Visible = False
			chkRptOpt(13).Visible = False
			chkRptOpt(11).Text = GetLocaleString(IDLingua, "str" & 1767)
		End If
		For Index = 0 To Costanti.NMAX_REPORT - 1
			If OperatoreCorrente.Livello = 0 Then 'operatore sicurezza
				chkRptOpt(Index).Enabled = True
			Else 'organizzatore
				chkRptOpt(Index).CheckState = System.Windows.Forms.CheckState.Unchecked
				Select Case Index
					Case 5, 10, 13, 15
						chkRptOpt(Index).Enabled = True
						
					Case Else
						chkRptOpt(Index).Enabled = False
				End Select
			End If
			
			If Index = Costanti.NMAX_REPORT - 1 Then
				PMask = 32768 'per gestire caso particolare (orologio)
			Else
				PMask = 2 ^ Index
			End If
			L = OpzioniReport And PMask
			If L = PMask Then
				chkRptOpt(Index).CheckState = System.Windows.Forms.CheckState.Checked
			Else
				chkRptOpt(Index).CheckState = System.Windows.Forms.CheckState.Unchecked
			End If
		Next Index
	End Sub
End Class
