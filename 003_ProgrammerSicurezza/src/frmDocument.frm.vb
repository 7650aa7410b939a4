' Provides the event handlers for the main document window of a configuration editor for alarm
' panels of two families, CE64 and DEFENDER. Each handler copies a value from a combo box, date
' picker or grid row into the object being edited: LclCanale, LclLinea, LclUscita, LclAzione,
' LclProgOr, LclUtente, LclDialler, or a holiday slot of CentraleCorrente. The clear buttons empty
' the event lists or flags first and then rebuild and apply the matching event tree.
' Form_Initialize_Renamed must run first: it fills the picker arrays that the date handlers index
' by Tag, and it sets mInitialized, which the combo handlers wait for. Activation looks up the
' current panel by frmKey and brings the status bar, toolbar and layout in line with it.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports System.Environment
Imports Pelromex.Utils

Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
#Region "frmDocument - Gestione eventi form"
	
	
	'***************************************************************************************
	'*************************************** EVENTI× ***************************************
	
	
	Private Sub cmbUMInt_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbUMInt.SelectedIndexChanged
		Dim Bit As Short
		
		' Selection events raised while the form is still being built are ignored until
		' Form_Initialize_Renamed sets mInitialized.
		If mInitialized = False Then Exit Sub
		
		Bit = cmbUMInt.SelectedIndex
		' Only bit 0 of Opzioni takes the unit, and the other bits are kept: with Opzioni 6, index
		' 1 gives 6 And Not 1 = 6, then 6 Or 1 = 7, and index 0 leaves 6.
		LclCanale.Opzioni = LclCanale.Opzioni And (Not 1)
		LclCanale.Opzioni = LclCanale.Opzioni Or Bit
		
	End Sub
	
	Private Sub cmbUMRitAtt_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbUMRitAtt.SelectedIndexChanged
		Dim Bit As Short
		
		If mInitialized = False Then Exit Sub
		
		' 13/01/2004 Manage new UMT attivazione
		Select Case fMainForm.FamigliaCentrale
			' On the Italian family (CE64) the activation unit is bit 0 of RitardoAttivazione. Pelromex
			' (DEFENDER) keeps it in a separate field; see cmdAzzeraEvCanale and dtpProgOr.
			Case PanelFamily.CE64
				' The selected index is the bit value, so the list must hold exactly two entries:
				' 0 for one unit and 1 for the other.
				Bit = cmbUMRitAtt.SelectedIndex
				LclCanale.RitardoAttivazione = LclCanale.RitardoAttivazione And (Not (1))
                ' Example: with RitardoAttivazione 10 and index 1, clearing bit 0 leaves 10, and
                ' the Or gives 11.
                LclCanale.RitardoAttivazione = CByte(LclCanale.RitardoAttivazione Or Bit)
            Case PanelFamily.DEFENDER
                LclCanale.UMT_Attivazione = cmbUMRitAtt.SelectedIndex
        End Select
		
	End Sub
	
	Private Sub cmbUscitaChiave_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbUscitaChiave.SelectedIndexChanged
		Dim Bit As Short
		
		If mInitialized = False Then Exit Sub
		
        ' The value stored is the ItemData attached to the chosen entry, not its position, so the
        ' list may be ordered differently from the codes it carries.
        Bit = CInt(VB6.GetItemData(CType(cmbUscitaChiave, Object), cmbUscitaChiave.SelectedIndex))
		LclLinea.UscitaChiave = Bit
		
	End Sub
	
	Private Sub cmbUtenteChiave_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbUtenteChiave.SelectedIndexChanged
		Dim Bit As Byte
		
		If mInitialized = False Then Exit Sub
		
        ' As for the output key, the user code comes from the entry's ItemData and is narrowed to
        ' a Byte.
        Bit = CByte(VB6.GetItemData(CType(cmbUtenteChiave, Object), cmbUtenteChiave.SelectedIndex))
		LclLinea.UtenteChiave = Bit
		
	End Sub
	
	Private Sub cmdAddFesta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddFesta.Click
		Dim Index As Short = cmdAddFesta.GetIndex(eventSender)
		
		Dim x As Integer
		Dim y As Short
		
		Dim Fst As CFeste
		
		Dim Riga As Integer
		
		Fst = Nothing
		' Grid rows are zero-based and holiday keys one-based and two-digit, so the fifth row
		' (index 4) maps to "F05".
		Riga = grdFeste.CurrentRow.Index + 1
		
		' Button 0 stores the date picked in mvwProgOr in the slot; any other button clears both
		' the grid row and the slot.
		If Index = 0 Then
			If Not CentraleCorrente Is Nothing Then
                Fst = CentraleCorrente.Feste("F" & VB6.Format(Riga, "00"))
            End If
			
			If Not Fst Is Nothing Then
				Fst.Presente = 1
				Fst.Giorno = CByte(mvwProgOr.SelectionRange.Start.Day)
				Fst.Mese = CByte(mvwProgOr.SelectionRange.Start.Month)
				
				If chkAnnoInCorso.CheckState Then
					Fst.Anno = CShort(mvwProgOr.SelectionRange.Start.Year)
                    ' Pelromex panels accept holiday years 2008..2062 only. Outside that range the
                    ' slot is reset to the empty pattern and the grid row is left unchanged.
                    If fMainForm.FamigliaCentrale = PanelFamily.DEFENDER AndAlso (Fst.Anno < 2008 Or Fst.Anno > 2062) Then
                        MsgBox(GetLocaleString(IDLingua, "str8098"))
                        Fst.Presente = 0
                        Fst.Anno = 9999
                        Fst.Mese = 12
                        Fst.Giorno = 31
                        Exit Sub
                    End If
                Else
					' A year of 9999 is stored when the current-year box is unchecked, and the
					' cleared-slot pattern below reuses it.
					Fst.Anno = 9999
				End If
			End If
			
			AggiornaRigaTabellaFesta(Fst)
		Else
			For y = 1 To 3
                ' Only the first three cells of the row are blanked, and only in this branch; the
                ' add branch refreshes the row through AggiornaRigaTabellaFesta.
                grdFeste.Rows(Riga - 1).Cells(y - 1).Value = ""
            Next 
			
			If Not CentraleCorrente Is Nothing Then
                Fst = CentraleCorrente.Feste("F" & VB6.Format(Riga, "00"))
            End If
			
			If Not Fst Is Nothing Then
				Fst.Presente = 0
				Fst.Anno = 9999
				Fst.Mese = 12
				Fst.Giorno = 31
				
			End If
		End If
		
		
	End Sub
	
	Private Sub cmdAzzeraEv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAzzeraEv.Click
		Dim U As CUscita
		Dim x As Byte
		Dim y As Short
		
		If CentraleCorrente Is Nothing Then Exit Sub
		
        ' Key example: with keypad Numero 2 and NumeroLed 1 the key is built from NMAX_USCITE + 9,
        ' so each keypad takes four consecutive numbers after the ordinary outputs.
        U = CentraleCorrente.Uscite("U" & VB6.Format(Costanti.NMAX_USCITE + (LclTastiera.Numero * 4) + NumeroLed, "00"))
		
		' U(0) holds the list count. The For bound is fixed from it before the loop starts, and
		' each pass hands the current first entry to LetEventiUscita with False.
		If U(0) > 0 Then
			For x = 0 To CShort(U(0) - 1)
				U.LetEventiUscita(U.GetEventiUscita(0), False, 0)
			Next 
		End If
		
        ' The tree is rebuilt before ImpostaEventiLed applies the output's events to it, so the
        ' view matches the emptied list.
        InitTreeEventiLed()
        ImpostaEventiLed()
		
	End Sub
	
	Private Sub cmdAzzeraEvCanale_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAzzeraEvCanale.Click
		Dim y As Short
		'UPGRADE_NOTE: x was upgraded to x_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
		Dim x_Renamed As Short
		
		' The Italian family keeps channel events as flags in indices 1..84. Pelromex keeps a list
		' whose count is at index 1.
		Select Case fMainForm.FamigliaCentrale
			Case PanelFamily.CE64
				For y = 1 To 84
					LclCanale(y) = 0
				Next 
			Case PanelFamily.DEFENDER
				If LclCanale(1) > 0 Then
					' The bound is taken once from LclCanale(1), and each pass passes entry 0 back
					' with False, working from the head of the list.
					For x_Renamed = 0 To CShort(LclCanale(1) - 1)
						LclCanale.LetEventiCanale(LclCanale.GetEventiCanale(0), False, 0)
					Next 
				End If
		End Select
		
		
        ' Both families end the same way: rebuild the channel event tree, then mark it from
        ' LclCanale.
        InitTreeEventiCanale()
        ImpostaEventiCanale()
		
	End Sub
	
	Private Sub cmdAzzeraEventi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAzzeraEventi.Click
		Dim y As Short
		Dim x As Short

		Select Case fMainForm.FamigliaCentrale
			Case PanelFamily.CE64
				' On CE64 the output's events are eight line masks in EvLinee and sixteen values
				' in the default index 0..15, all set to zero.
				For x = 0 To 7
					LclUscita.EvLinee(x) = 0
				Next 
				For x = 0 To 15
					LclUscita(x) = 0
				Next 
				
                InitTreeEventiUscita()
				
				' The LED clear button is hidden after a CE64 output is cleared.
				If cmdAzzeraEv.Visible = True Then
					cmdAzzeraEv.Visible = False
				End If
			Case PanelFamily.DEFENDER
				' On DEFENDER, index 0 of the output holds the event count, and the list is
				' emptied the same way as the channel and LED lists.
				If LclUscita(0) > 0 Then
					For x = 0 To CShort(LclUscita(0) - 1)
						LclUscita.LetEventiUscita(LclUscita.GetEventiUscita(0), False, 0)
					Next 
				End If
                InitTreeEventiUscita()
		End Select
		
	End Sub
	
	Private Sub cmdCanaleEv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCanaleEv.Click
		
		Dim x As Short
		Dim y As Short
		
		' Unlike cmdAzzeraEvCanale, this clears both the event list (count at index 1) and flags
		' 1..84, whatever the panel family. The If treats any nonzero count as true.
		If LclCanale(1) Then
			For y = 0 To CShort(LclCanale(1) - 1)
				LclCanale.LetEventiCanale(LclCanale.GetEventiCanale(0), False, 0)
			Next 
		End If
		
        For x = 1 To 84
            LclCanale(x) = 0
        Next

        InitTreeEventiCanale()
        ImpostaEventiCanale()
		
	End Sub
	
	Private Sub cmdCanaliConn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCanaliConn.Click
		Dim Index As Short = cmdCanaliConn.GetIndex(eventSender)
		
		' The button's index in the control array is passed on unchanged, so AssociaCanaliConn
		' tells the buttons apart by that number.
		AssociaCanaliConn(Index)
		
	End Sub
	
	Private Sub cmdLineeAssociate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLineeAssociate.Click
		Dim Index As Short = cmdLineeAssociate.GetIndex(eventSender)
		
		' Nothing is done unless a node is selected in the tree. Button 0 passes True to
		' AssociaLineaPartizione and button 1 passes False.
		If Not NodoCorrente Is Nothing Then
			Select Case Index
				Case 0
					AssociaLineaPartizione(True)
				Case 1
					AssociaLineaPartizione(False)
			End Select
		End If
	End Sub
	
	Private Sub cmdUtentePartizioni_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUtentePartizioni.Click
		Dim Index As Short = cmdUtentePartizioni.GetIndex(eventSender)
		
		AssociaUtentePartizioni(Index)
	End Sub
	
	Private Sub cmdUtenteUscita_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUtenteUscita.Click
		Dim Index As Short = cmdUtenteUscita.GetIndex(eventSender)
		
		AssociaUtenteUscite(Index)
	End Sub
	
	Private Sub _lstUtenteUscita_0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lstUtenteUscita_0.DoubleClick
		' Double-clicking either list has the same effect as pressing the button with the same
		' index.
		AssociaUtenteUscite(0)
	End Sub
	
	Private Sub _lstUtenteUscita_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lstUtenteUscita_1.DoubleClick
		AssociaUtenteUscite(1)
	End Sub
	
	Private Sub dtpDataAzione_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _dtpDataAzione_0.ValueChanged, _dtpDataAzione_1.ValueChanged, _dtpDataAzione_2.ValueChanged
		' The picker's Tag gives its position in dtpDataAzione, so each Tag must hold 0, 1 or 2 to
		' match the array built in Form_Initialize_Renamed.
		Dim Index As Short = CShort(eventSender.tag)
		
		Dim Bit As Byte
		
		' Events raised while no action is being edited are ignored.
		If IsNothing(LclAzione) Then Exit Sub
		
		Select Case Index
			Case 0
				LclAzione.GiornoInizio = CByte(dtpDataAzione(Index).Value.Day)
				LclAzione.MeseInizio = CByte(dtpDataAzione(Index).Value.Month)
				Select Case fMainForm.FamigliaCentrale
					Case PanelFamily.CE64
						' CE64 takes the year as it stands; DEFENDER clamps it first.
						LclAzione.AnnoInizio = CShort(dtpDataAzione(Index).Value.Year)
					Case PanelFamily.DEFENDER
						' Pelromex years are clamped to 2008..2062. Setting Value raises
						' ValueChanged again, which re-runs this handler with the clamped year.
						If dtpDataAzione(Index).Value.Year < 2008 Then
                            MsgBox(GetLocaleString(IDLingua, "str8098"))
                            dtpDataAzione(Index).Value = New DateTime(2008, dtpDataAzione(Index).Value.Month, dtpDataAzione(Index).Value.Day)
                        ElseIf dtpDataAzione(Index).Value.Year > 2062 Then
                            MsgBox(GetLocaleString(IDLingua, "str8098"))
                            dtpDataAzione(Index).Value = New DateTime(2062, dtpDataAzione(Index).Value.Month, dtpDataAzione(Index).Value.Day)
                        End If
                        LclAzione.AnnoInizio = CShort(dtpDataAzione(Index).Value.Year)
                End Select
			Case 1
				LclAzione.GiornoFine = CByte(dtpDataAzione(Index).Value.Day)
				LclAzione.MeseFine = CByte(dtpDataAzione(Index).Value.Month)
				Select Case fMainForm.FamigliaCentrale
					Case PanelFamily.CE64
						LclAzione.AnnoFine = CShort(dtpDataAzione(Index).Value.Year)
					Case PanelFamily.DEFENDER
						If dtpDataAzione(Index).Value.Year < 2008 Then
                            MsgBox(GetLocaleString(IDLingua, "str8098"))
                            dtpDataAzione(Index).Value = New DateTime(2008, dtpDataAzione(Index).Value.Month, dtpDataAzione(Index).Value.Day)
                        ElseIf dtpDataAzione(Index).Value.Year > 2062 Then
                            MsgBox(GetLocaleString(IDLingua, "str8098"))
                            dtpDataAzione(Index).Value = New DateTime(2062, dtpDataAzione(Index).Value.Month, dtpDataAzione(Index).Value.Day)
                        End If
                        LclAzione.AnnoFine = CShort(dtpDataAzione(Index).Value.Year)
                End Select
			Case 2
				' Picker 2 supplies only the time of day; its date part is not read.
				LclAzione.OraAzione = CByte(dtpDataAzione(Index).Value.Hour)
				LclAzione.MinAzione = CByte(dtpDataAzione(Index).Value.Minute)
		End Select
	End Sub
	
	Private Sub dtpOraTest_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtpOraTest.ValueChanged
		
		LclCanale.Oratest = CByte(dtpOraTest.Value.Hour)
		LclCanale.MinutiTest = CByte(dtpOraTest.Value.Minute)
		
	End Sub
	
	Private Sub dtpProgOr_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _dtpProgOr_0.ValueChanged, _dtpProgOr_1.ValueChanged, _dtpProgOr_2.ValueChanged
		' Tag gives the picker's slot: 0 for the panel clock, 1 for summer time and 2 for winter
		' time.
		Dim Index As Short = CShort(eventSender.tag)

		Dim Bit As Byte
		
		If IsNothing(LclProgOr) Then Exit Sub
		
		' Pickers 1 and 2, the summer and winter dates: CE64 is the Italian family (fixed channel
		' event flags, as cmdAzzeraEvCanale says), DEFENDER the Pelromex one (listed events).
		Select Case Index
			Case 0
                ' The panel clock is stored as picked, with no year check, for either family.
                LclProgOr.DataOraCentrale = dtpProgOr(Index).Value
            Case 1
                Select Case fMainForm.FamigliaCentrale
                    Case PanelFamily.CE64
                        LclProgOr.DataOraLegale = dtpProgOr(Index).Value
                    Case PanelFamily.DEFENDER
                        If dtpProgOr(Index).Value.Year < 2008 Then
                            ' A year of exactly 2000 is moved to 2008 without the message; every
                            ' other year before 2008 shows it.
                            If dtpProgOr(Index).Value.Year <> 2000 Then
                                MsgBox(GetLocaleString(IDLingua, "str8098"))
                            End If
                            dtpProgOr(Index).Value = New DateTime(2008, dtpProgOr(Index).Value.Month, dtpProgOr(Index).Value.Day)
                            ' The clamped Value is stored here and again by the nested
                            ' ValueChanged call, and both writes store the same date.
                            LclProgOr.DataOraLegale = dtpProgOr(Index).Value
                        ElseIf dtpProgOr(Index).Value.Year > 2062 Then
                            MsgBox(GetLocaleString(IDLingua, "str8098"))
                            dtpProgOr(Index).Value = New DateTime(2062, dtpProgOr(Index).Value.Month, dtpProgOr(Index).Value.Day)
                            LclProgOr.DataOraLegale = dtpProgOr(Index).Value
                        Else
                            LclProgOr.DataOraLegale = dtpProgOr(Index).Value
                        End If
                End Select
            Case 2
                Select Case fMainForm.FamigliaCentrale
                    Case PanelFamily.CE64
                        LclProgOr.DataOraSolare = dtpProgOr(Index).Value
                    Case PanelFamily.DEFENDER
                        If dtpProgOr(Index).Value.Year < 2008 Then
                            If dtpProgOr(Index).Value.Year <> 2000 Then
                                MsgBox(GetLocaleString(IDLingua, "str8098"))
                            End If
                            dtpProgOr(Index).Value = New DateTime(2008, dtpProgOr(Index).Value.Month, dtpProgOr(Index).Value.Day)
                            LclProgOr.DataOraSolare = dtpProgOr(Index).Value
                        ElseIf dtpProgOr(Index).Value.Year > 2062 Then
                            MsgBox(GetLocaleString(IDLingua, "str8098"))
                            dtpProgOr(Index).Value = New DateTime(2062, dtpProgOr(Index).Value.Month, dtpProgOr(Index).Value.Day)
                            LclProgOr.DataOraSolare = dtpProgOr(Index).Value
                        Else
                            LclProgOr.DataOraSolare = dtpProgOr(Index).Value
                        End If
                End Select
        End Select
	End Sub
	
	Private Sub dtpScadenzaSIM_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtpScadenzaSIM.ValueChanged
		Dim RStart As Short = 2008
		
		LclDialler.GiornoSIM = CByte(dtpScadenzaSIM.Value.Day)
		LclDialler.MeseSIM = CByte(dtpScadenzaSIM.Value.Month)
		' The SIM year is stored as an offset from 2008, so 2015 is stored as 7. An earlier year
		' is refused and 2008 taken, as the other dates' pickers do.
		If dtpScadenzaSIM.Value.Year < RStart Then
			MsgBox(GetLocaleString(IDLingua, "str8098"))
			dtpScadenzaSIM.Value = New DateTime(RStart, dtpScadenzaSIM.Value.Month, dtpScadenzaSIM.Value.Day)
		End If
		' The subtraction is done after the clamp, so a refused year is stored as 0. There is no
		' upper clamp here.
		LclDialler.AnnoSIM = CByte(dtpScadenzaSIM.Value.Year - RStart)
	End Sub
	
	Private Sub dtpValidita_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _dtpValidita_0.ValueChanged, _dtpValidita_1.ValueChanged, _dtpValidita_2.ValueChanged, _dtpValidita_3.ValueChanged
		' Slots by Tag: 0 and 1 give the start and end of the daily time window, 2 the expiry
		' date, and 3 the start date of the validity period.
		Dim Index As Integer = CInt(eventSender.tag)
		
		Dim Bit As Byte
		
		If IsNothing(LclUtente) Then Exit Sub
		
		Select Case Index
			Case 0
				' Only the hour and minute of these pickers are used; their date part is ignored.
				LclUtente.OraInizio = CByte(dtpValidita(Index).Value.Hour)
				LclUtente.MinutiInizio = CByte(dtpValidita(Index).Value.Minute)
			Case 1
				LclUtente.OraFine = CByte(dtpValidita(Index).Value.Hour)
				LclUtente.MinutiFine = CByte(dtpValidita(Index).Value.Minute)
			Case 2
				LclUtente.GiornoScadenza = CByte(dtpValidita(Index).Value.Day)
				LclUtente.MeseScadenza = CByte(dtpValidita(Index).Value.Month)
                Select Case fMainForm.FamigliaCentrale
                    Case PanelFamily.CE64
                        ' CE64 keeps four-digit years as picked; DEFENDER clamps them to
                        ' 2008..2062 first, as the other date pickers do.
                        LclUtente.AnnoScadenza = CShort(dtpValidita(Index).Value.Year)
                    Case PanelFamily.DEFENDER
                        If dtpValidita(Index).Value.Year < 2008 Then
                            MsgBox(GetLocaleString(IDLingua, "str8098"))
                            dtpValidita(Index).Value = New DateTime(2008, dtpValidita(Index).Value.Month, dtpValidita(Index).Value.Day)
                        ElseIf dtpValidita(Index).Value.Year > 2062 Then
                            MsgBox(GetLocaleString(IDLingua, "str8098"))
                            dtpValidita(Index).Value = New DateTime(2062, dtpValidita(Index).Value.Month, dtpValidita(Index).Value.Day)
                        End If
                        LclUtente.AnnoScadenza = CShort(dtpValidita(Index).Value.Year)
                End Select
			Case 3
				' Day and month go to the start fields, and the year is written by the family
				' branch below.
				LclUtente.GiornoScadenzaInizio = CByte(dtpValidita(Index).Value.Day)
				LclUtente.MeseScadenzaInizio = CByte(dtpValidita(Index).Value.Month)
				
				Select Case fMainForm.FamigliaCentrale
					Case PanelFamily.CE64
						LclUtente.AnnoScadenza = CShort(dtpValidita(Index).Value.Year)
					Case PanelFamily.DEFENDER
						If dtpValidita(Index).Value.Year < 2008 Then
                            MsgBox(GetLocaleString(IDLingua, "str8098"))
                            dtpValidita(Index).Value = New DateTime(2008, dtpValidita(Index).Value.Month, dtpValidita(Index).Value.Day)
                        ElseIf dtpValidita(Index).Value.Year > 2062 Then
                            MsgBox(GetLocaleString(IDLingua, "str8098"))
                            dtpValidita(Index).Value = New DateTime(2062, dtpValidita(Index).Value.Month, dtpValidita(Index).Value.Day)
                        End If
                        LclUtente.AnnoScadenza = CShort(dtpValidita(Index).Value.Year)
                End Select
        End Select
	End Sub
	
	''' <summary>
	''' Runs on every activation, and when a tree takes the focus: under Mono a click into the window
	''' gives its control the focus before the window is made active, which then raises no Activated,
	''' and a right-click makes no window active. The panel lookup and status bar refresh happen only
	''' while First is False.
	''' </summary>
	Private Sub frmDocument_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated, trvwCentrale.GotFocus, trvwHardWare.GotFocus
		Dim Index As Integer
		Dim CurTb As ToolStripButton
		Dim tb As ToolStripButton
		Dim CurSb As ToolStripStatusLabel
		
		' First being True skips the whole refresh of the panel, status bar and toolbar, but the
		' sizing and layout below still run.
		If First = False Then
            ' When the handler runs from a tree's GotFocus, the window is made active only if it
            ' is not already the active MDI child.
            If fMainForm.ActiveMdiChild IsNot Me Then Activate()
            CentraleCorrente = ElencoCentrali.GetCentrale(CType(frmKey, Short))
			
			If Not CentraleCorrente Is Nothing Then
				If CentraleCorrente.FirmWare <> "" Then
                    AggiornaModello(CentraleCorrente.ModelloCentrale, CentraleCorrente.FirmWare)
                Else
                    ' A panel with no recorded firmware is shown as firmware "2.5", so
                    ' AggiornaModello always receives a non-empty version.
                    AggiornaModello(CentraleCorrente.ModelloCentrale, "2.5")
                End If
				
                CurSb = CType(fMainForm.sbStatusBar.Items(0), ToolStripStatusLabel)
                CurSb.Text = CentraleCorrente.Descrizione

                ' The status label's image is cleared either way; only the session button changes
                ' with the connection state.
                If CentraleCorrente.Connessa Then
                    CurSb.Image = Nothing
                    fMainForm.cmdChSessione.Enabled = True
                Else
                    CurSb.Image = Nothing
                    fMainForm.cmdChSessione.Enabled = False
                End If

                For Each tb In fMainForm.tlbVisualizza.Items
                    ' A toolbar button's position is compared with the numeric value of
                    ' lsvwDocument.View, so the buttons, and the mnuVisTipo entries with the same
                    ' index, must follow the order of the View values.
                    Index = tb.Owner.Items.IndexOf(tb)
                    If Index = lsvwDocument.View Then
                        tb.Checked = True
                        fMainForm.mnuVisTipo(Index).Checked = True
                    Else
                        tb.Checked = False
                        fMainForm.mnuVisTipo(Index).Checked = False
                    End If
                Next tb
            End If
		End If
		
		' The minimum sizes are set again on every activation.
		MinimumSize = New System.Drawing.Size(CInt(1050), CInt(500))
		MainSplitContainer.Panel2MinSize = CInt(700)
		
		fMainForm.AbilitaMenu()
		
		' Panel1 is inset 3 pixels on the left and right (width minus 6) and 3 pixels in height
		' within the split container.
		Panel1.Left = 3
		
        Panel1.Width = SplitContainerContent.Panel1.Width - 6
        Panel1.Height = SplitContainerContent.Panel2.Height - 3

        ' The tabs are reordered last, after the menus have been enabled for this panel.
        OrderTabs()

    End Sub
	
#End Region
	
	
	
	
	Public Sub SetupIndexes()
		' Se inseriamo nuove finestre modificare anche il file Resource.rc
		DipSwitch.SetIndex(_DipSwitch_4, 4)
		DipSwitch.SetIndex(_DipSwitch_8, 8)
		DipSwitch.SetIndex(_DipSwitch_6, 6)
		DipSwitch.SetIndex(_DipSwitch_12, 12)
		
	End Sub
	
	'=========================================================
	'====================== FrmDocument ======================
	'=========================================================
	
	Private Sub Form_Initialize_Renamed()
		' ReDim with bound 2 makes three elements, 0..2, one for each picker whose Tag selects it
		' in dtpDataAzione_Change.
		ReDim dtpDataAzione(2)
		dtpDataAzione(0) = _dtpDataAzione_0
		dtpDataAzione(1) = _dtpDataAzione_1
		dtpDataAzione(2) = _dtpDataAzione_2
		
		ReDim dtpProgOr(2)
		dtpProgOr(0) = _dtpProgOr_0
		dtpProgOr(1) = _dtpProgOr_1
		dtpProgOr(2) = _dtpProgOr_2
		
		ReDim dtpValidita(3)
		dtpValidita(0) = _dtpValidita_0
		dtpValidita(1) = _dtpValidita_1
		dtpValidita(2) = _dtpValidita_2
		dtpValidita(3) = _dtpValidita_3
		
		' mInitialized is set only after the picker arrays are filled, so the combo handlers act
		' only once the form is built.
		mInitialized = True
		
		TabControlDocuments.HideTabs = True
		TabControlChannelType.HideTabs = True

		' Nodes of the panel tree are sorted by the first-level comparer, while the hardware tree
		' keeps the order in which nodes are added.
		Dim comparer As New TreeNodeFirstLevelComparer()
		trvwCentrale.TreeViewNodeSorter = comparer

		trvwHardWare.Sorted = False
		
    End Sub
End Class
