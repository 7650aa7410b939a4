' Fills the form's output-module and input-module panels for the module whose key matches the
' selected tree node's name, taken from the current panel's collections. Each fill routine stores
' the module in the shared LclModulo field. It then writes the number and name, sets the localized
' association button captions, and enables or locks the editing controls, and it refills the grid
' last. A module numbered exactly at the maximum constant gets every editing control disabled, and
' its exclude checkbox is cleared and hidden. For input modules, AggiornaCheckBoxLinee decides
' which line-count options may be chosen and ticks the one matching NLinee. Update and modify
' buttons follow the panel's connection state.
Option Strict Off
Option Explicit On
Imports RepositoryOggetti
Imports Pelromex.Utils
Imports RemoteInterface
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
	
	
	Private Sub RiempiCampiModuloOUT(ByVal CIndice As Integer)
		' The lookup is keyed by the node name; when it yields Nothing the whole panel is left
		' untouched and keeps whatever the previous module displayed.
		LclModulo = modCE64.CentraleCorrente.ModuliOutput.Item(NodoCorrente.Name)
		
		If Not LclModulo Is Nothing Then
			' "00" pads the number to two digits, so module 3 shows as "03".
			Me.lblModuloOUT(0).Text = VB6.Format(LclModulo.Numero, "00")
			Me.txtModuloOUT.Text = LclModulo.Nome
			Me._cmdAssociaModuloOUT_0.Text = modMain.GetLocaleString(modMain.IDLingua, "str" & 1260)
			Me._cmdAssociaModuloOUT_1.Text = modMain.GetLocaleString(modMain.IDLingua, "str" & 1261)
			
			AggiornaCheckBoxUscite(LclModulo)
			' Module number NMAX_MODULI_OUTPUT is read-only here; its exclude flag is forced
			' unchecked instead of reflecting LclModulo.Escluso.
			If LclModulo.Numero = NMAX_MODULI_OUTPUT Then
				txtModuloOUT.Enabled = False
				
				With Me.chkEscluso(8)
					.CheckState = System.Windows.Forms.CheckState.Unchecked
					.Enabled = False
					.Visible = False
				End With
				
				Me.grdModuloOUT.Enabled = False
				Me.lstUsciteAssociabili.Enabled = False
				
				Me._cmdAssociaModuloOUT_0.Enabled = False
				Me._cmdAssociaModuloOUT_1.Enabled = False
				Me._cmdAssociaModuloOUT_2.Enabled = False
				Me.addOut.Enabled = False
				
				Me.cmdAggiorna(CIndice).Enabled = False
				Me.cmdModifica(CIndice).Enabled = False
			Else
				txtModuloOUT.Enabled = True
				With Me.chkEscluso(8)
					.CheckState = IIf(LclModulo.Escluso, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
					.Enabled = True
					.Visible = True
				End With
				
				Me.grdModuloOUT.Enabled = True
				Me.lstUsciteAssociabili.Enabled = True
				
				Me._cmdAssociaModuloOUT_0.Enabled = True
				Me._cmdAssociaModuloOUT_1.Enabled = True
				Me._cmdAssociaModuloOUT_2.Enabled = True
				Me.addOut.Enabled = True
				
				' Otherwise update and modify are usable only while the panel is connected.
				Me.cmdAggiorna(CIndice).Enabled = modCE64.CentraleCorrente.Connessa
				Me.cmdModifica(CIndice).Enabled = modCE64.CentraleCorrente.Connessa
			End If
			' The grid is refilled in both branches, after the enabled state is settled.
			Me.RiempigrdModulo(Me.grdModuloOUT, CentraleCorrente.Uscite, NodoCorrente)
			' The dip-switch picture shows the module number as its address.
			DipSwitch(CIndice).Indirizzo = LclModulo.Numero
			
		End If
	End Sub
	
	Private Sub AggiornaCheckBoxLinee(ByVal LclModulo As CModuloInOut)
		' This writes into the module object itself, before the Select below, so that module
		' always shows the on-board line count.
		If LclModulo.Numero = NMAX_MODULI_INPUT Then LclModulo.NLinee = N_LINEE_ONBOARD
		
		' Once a module has been read from the device, or is the on-board one, the 4 and 8 line
		' options are locked.
		If LclModulo.HasBeenRead Or LclModulo.Numero = NMAX_MODULI_INPUT Then
			'se ci siamo collegati al dispositivo allora andiamo a vedere se il
			'caso particolare delle 2 linee. Se lo è selezioniamo il corrispondente
			'checkbox
			'IN QUESTO CASO NON POSSIAMO TOCCARE IL VALORE DELLE LINEE USATE NEL MODULO
			optNlinee(1).Enabled = False
			optNlinee(2).Enabled = False
		Else
			optNlinee(1).Enabled = True
			optNlinee(2).Enabled = True
		End If
		
		'Qui viene aggiornata l'abilitazione delle due o quattro linee
		'solo tastiera presente
		
		If LclModulo.Numero < NMAX_TASTIERE Then
			Dim TastieraCorrente As CTastiera = Nothing
			TastieraCorrente = modCE64.CentraleCorrente.Tastiere.Item("T" & VB6.Format(LclModulo.Numero, "00"))
			If (modCE64.fmainform.Modello = Pelromex.Utils.PanelModel.DEFENDER64HT Or Pelromex.Utils.Is_DEFENDER64T(fmainform.Modello) Or Pelromex.Utils.Is_DEFENDER_HYBRID(fmainform.Modello)) And TastieraCorrente.Numero = 0 Then
				'SE C'è LA DEFENDER64HT e c'è solo la UI allora mi disabilito le 2 linee
				' perchè fisicamente non si può fare.
				TastieraCorrente = Nothing
			End If
			
			
			' The 2-line option is enabled only for a present keypad on a module not yet read;
			' every other case disables it.
			If Not TastieraCorrente Is Nothing And Not LclModulo.HasBeenRead Then
				optNlinee(0).Enabled = TastieraCorrente.Presente
			Else
				optNlinee(0).Enabled = False
			End If
		Else
			optNlinee(0).Enabled = False
		End If
		
		' Options 0, 1 and 2 stand for 2, 4 and 8 lines; any other count leaves all three
		' unchecked.
		Select Case LclModulo.NLinee
			Case 2
				optNlinee(0).Checked = True
				optNlinee(1).Checked = False
				optNlinee(2).Checked = False
			Case 4
				optNlinee(0).Checked = False
				optNlinee(1).Checked = True
				optNlinee(2).Checked = False
			Case 8
				optNlinee(0).Checked = False
				optNlinee(1).Checked = False
				optNlinee(2).Checked = True
			Case Else
				optNlinee(0).Checked = False
				optNlinee(1).Checked = False
				optNlinee(2).Checked = False
		End Select
	End Sub
	
	Private Sub RiempiCampiModuloIN(ByVal CIndice As Integer)
		LclModulo = modCE64.CentraleCorrente.ModuliInput.Item(NodoCorrente.Name)
		
		If Not LclModulo Is Nothing Then
			Me.lblModuloIN(0).Text = VB6.Format(LclModulo.Numero, "00")
			Me.txtModuloIN.Text = LclModulo.Nome
			' Here the dip-switch address is set before the lock branch, whereas the output panel
			' sets it at the end.
			DipSwitch(CIndice).Indirizzo = LclModulo.Numero
			
			Me._cmdAssociaModuloIN_0.Text = modMain.GetLocaleString(modMain.IDLingua, "str" & 1260)
			Me._cmdAssociaModuloIN_1.Text = modMain.GetLocaleString(modMain.IDLingua, "str" & 1261)
			
			' Runs before the wireless checkbox is set, so the line options reflect NLinee as
			' possibly forced above.
			AggiornaCheckBoxLinee(LclModulo)
			
			If LclModulo.Numero = NMAX_MODULI_INPUT Then
				txtModuloIN.Enabled = False
				
				With Me.chkEscluso(4)
					.CheckState = System.Windows.Forms.CheckState.Unchecked
					.Enabled = False
					.Visible = False
				End With
				Me.chkModuloIN.CheckState = System.Windows.Forms.CheckState.Unchecked
				Me.chkModuloIN.Enabled = False
				
				Me.grdModuloIN.Enabled = False
				Me.lstLineeAssociabili.Enabled = False
				
				
				Me._cmdAssociaModuloIN_0.Enabled = False
				Me._cmdAssociaModuloIN_1.Enabled = False
				Me._cmdAssociaModuloIN_2.Enabled = False
				
				Me.addIN.Enabled = False
				
				Me.cmdAggiorna(CIndice).Enabled = False
				Me.cmdModifica(CIndice).Enabled = False
			Else
				txtModuloIN.Enabled = True
				' IIf returns Object, hence the CInt before assigning the CheckState.
				Me.chkModuloIN.CheckState = CInt(IIf(LclModulo.Wireless, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked))
				Me.chkModuloIN.Enabled = True
				Me.chkEscluso(4).Visible = True
				Me.chkEscluso(4).Enabled = True
				Me.chkEscluso(4).CheckState = CInt(IIf(LclModulo.Escluso, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked))
				
				If LclModulo.NLinee = 2 Then 'modulo allarme
					Me.chkModuloIN.CheckState = System.Windows.Forms.CheckState.Unchecked
					'tolgo la possibilita' di caricare un modulo wireless perchè limitato a solo 1 modulo oltre a quello on-board (e booleana)
					Me.chkModuloIN.Enabled = False
				End If
				
				Me.grdModuloIN.Enabled = True
				
				Me._cmdAssociaModuloIN_0.Enabled = True
				Me._cmdAssociaModuloIN_1.Enabled = True
				Me._cmdAssociaModuloIN_2.Enabled = True
				Me.addIN.Enabled = True
				Me.cmdAggiorna(CIndice).Enabled = modCE64.CentraleCorrente.Connessa
				Me.cmdModifica(CIndice).Enabled = modCE64.CentraleCorrente.Connessa
				
				Me.lstLineeAssociabili.Enabled = True
			End If
			' Same final refill as the output panel, but against the panel's lines.
			Me.RiempigrdModulo(Me.grdModuloIN, CentraleCorrente.Linee, NodoCorrente)
			
		End If
	End Sub
End Class
