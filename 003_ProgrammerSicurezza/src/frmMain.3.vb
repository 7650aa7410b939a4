' Handles the main MDI window's menu and toolbar commands, its deferred shutdown, menu enabling,
' and the periodic request timer. Almost every handler returns at once while BkgrnDActivity is
' set, then acts either on the active frmDocument child or through fmainform and the driver object
' LclCE64DRv. Closing is two-pass: FormClosing cancels while the driver connection is enabled and
' starts initClosingPort, which retries on a 200 ms timer and calls Close again once the link is
' down. AbilitaMenu derives every enabled flag from the session type, operator level, open
' children, UpDownActivity and AzioneSelezionata. CicloLocale_Tick runs GestioneRichieste behind
' the SemaforoTimer flag and ends a configuration send once cmdChSessione is enabled again.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO
Imports CE64Repository
Imports CE64TDriver
Imports REPBrowser
Imports CrystalDecisions.CrystalReports
Imports UserCE64T

Imports Pelromex.Utils

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	' UPGRADE_NOTE: FormClosing è stato aggiornato alla gestione degli eventi. Fare clic qui per altri dettagli.
	Private Sub frmMain_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Local copy of the incoming flag; only the last branch writes it back to eventArgs, so
		' the DirectClose branch leaves the request as it arrived.
		Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As CloseReason = eventArgs.CloseReason

        ' initClosingPort sets DirectClose before its own Close call, so that second pass goes
        ' straight through here without touching the driver again.
        If DirectClose Then
            Cancel = False
        ElseIf BkgrnDActivity Then
            ' A close asked for during background activity is dropped, not queued; the user must
            ' ask again later.
            eventArgs.Cancel = True
            Exit Sub
        Else

            'non è possibile chiudere se è in corso un invio della configurazione 
            If SendingConfigurationToDevice Then
                eventArgs.Cancel = True
                Exit Sub
            Else
                eventArgs.Cancel = Cancel

                If Not eventArgs.Cancel Then

                    ' While the driver still reports an enabled connection the close is refused
                    ' for now, and initClosingPort closes the form later once the link is down.
                    If LclCE64DRv.CE64TDrvConnessioneAbilitata Then

                        eventArgs.Cancel = True
                        initClosingPort()

                    End If
                End If
            End If
        End If
		
	End Sub

    ''' <summary>
    ''' Called first from FormClosing and then from every tick of tm until
    ''' CE64TDrvConnessioneAbilitata turns False. The handler is added only while the timer is
    ''' stopped, so repeated calls during the retry loop do not attach it twice.
    ''' </summary>
    Private Sub initClosingPort()
        DirectClose = True
        If Not tm.Enabled Then
            tm.Interval = 200
            AddHandler tm.Tick, AddressOf tickEvent
            tm.Enabled = True
        End If

        If LclCE64DRv.CE64TDrvConnessioneAbilitata Then 'nella versione .net risultati di connessione e disconnessione sono entrabi via callback
            ' A connection result of 1 leads to Connetti(False); any other result only raises
            ' Disconnect_needed for other code to act on.
            If LclCE64DRv.CE64TDrvRisultatoConnessione = 1 Then
                Connetti(False)
            Else
                Disconnect_needed = True
            End If
        End If
        ' Tested again after the request above, so a link that is already down closes the form in
        ' this same call instead of on a later tick.
        If LclCE64DRv.CE64TDrvConnessioneAbilitata = False Then
            tm.Enabled = False
            Close()
        End If

    End Sub

    ''' <summary>
    ''' The missing parameters are allowed because VB's relaxed delegate conversion lets AddressOf
    ''' bind this method to the Tick event.
    ''' </summary>
    Private Sub tickEvent() 'per effettuare la disconnessione dato che si è generato un errore in fase di chiusura dello stream e non si ha stato
        initClosingPort()
    End Sub

    ' UPGRADE_NOTE: Resize è stato aggiornato alla gestione degli eventi. Fare clic qui per altri dettagli.
	Private Sub frmMain_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
		
		'setta l'altezza della form child
		m_ClientAreaHeight = Me.ClientSize.Height - Me.MainMenu.Height - Me.TopToolStripPanel.Height - Me.sbStatusBar.Height
		' Toolbar layout is not redone during background activity or while minimized;
		' m_ClientAreaHeight is still updated every time.
		If (Not BkgrnDActivity) Then
			If (Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized) Then
				ImpostaCoolBars()
			End If
		End If
		
		
	End Sub
	
	' UPGRADE_NOTE: FormClosed è stato aggiornato alla gestione degli eventi. Fare clic qui per altri dettagli.
	Private Sub frmMain_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		
		' Bounds are stored only when not minimized, so minimized coordinates are not saved; they
		' go to the per-user settings under "CE64T" as twips through the VB6 conversion helpers.
		If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized Then
			Call SaveSetting("CE64T", "Settings", "MainLeft", CStr(VB6.PixelsToTwipsX(Me.Left)))
			Call SaveSetting("CE64T", "Settings", "MainTop", CStr(VB6.PixelsToTwipsY(Me.Top)))
			Call SaveSetting("CE64T", "Settings", "MainWidth", CStr(VB6.PixelsToTwipsX(Me.Width)))
			Call SaveSetting("CE64T", "Settings", "MainHeight", CStr(VB6.PixelsToTwipsY(Me.Height)))
		End If
		
		
		' The driver is released here, and AbilitaMenu tests it with IsNothing, so any later call
		' to AbilitaMenu does nothing rather than touching the disposed object.
		LclCE64DRv.Dispose()
		LclCE64DRv = Nothing
		
		' Stops the tick that calls GestioneRichieste, which would otherwise keep running after
		' the driver is gone.
		CicloLocale.Enabled = False
		
		'The OpenForms collection returns the forms owned by the application that are currently open.
		
		'Take note that, similar to the Forms collection in VB6, unloading a form in the collection of the OpenForms collection causes subsequent member access (such as when the form is enumerated via the For Each statement in VB.NET or the For statement in VB6) on the collection to become unstable.
		
		Try
			' Closing a form changes OpenForms while it is being enumerated; the empty Catch
			' swallows the resulting exception so the flags below are still set.
			For Each frmFormName As Form In System.Windows.Forms.Application.OpenForms
				frmFormName.Close()
			Next
		Catch ex As Exception
		End Try
		
		'UPGRADE_NOTE: L'oggetto frmMain non può essere assegnato a nullo. Per ulteriori informazioni, fare clic su http://www.vbtonet.com/ewis/ewi0435.aspx.
		Visualizzata = False
		USCITA = True
	End Sub
	
	''' <summary>
	''' Index is the position of the clicked item in the mnuAddElement control array and is passed
	''' to AggiungiElemento with the tree of the selected tab; with neither tree tab selected
	''' nothing is added.
	''' </summary>
	Public Sub mnuAddElement_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAddElement.Click
        Dim Index As Short = mnuAddElement.GetIndex(eventSender)
		
		' Every command handler in this form starts with this guard, so menu and toolbar input is
		' ignored while background work runs.
		If BkgrnDActivity Then Exit Sub
		
		' CType of a null ActiveMdiChild gives Nothing, and the With block touches no member
		' before the null test, so having no open document is handled.
		Dim frmMDIChild = CType(fmainform.ActiveMdiChild, frmDocument)
		With frmMDIChild
            If frmMDIChild Is Nothing Then Exit Sub
            If frmMDIChild.IsTabCentraleTreeSelected Then
                .AggiungiElemento(frmMDIChild.trvwCentrale, Index)
            ElseIf frmMDIChild.IsTabHardwareTreeSelected Then
                .AggiungiElemento(frmMDIChild.trvwHardWare, Index)
            End If

		End With
		
	End Sub
	
	Public Sub mnuAnteprima_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAnteprima.Click
		If BkgrnDActivity Then Exit Sub
		' True asks StampaImpianto for a preview; mnuStampa passes False after the print dialog.
		StampaImpianto(True)
		' The print split button (item 4) shows the last mode chosen, and its click repeats it;
		' mnuStampa sets "Stampa" after a real print.
		tlbStandard.Items(4).ImageKey = "Anteprima"
	End Sub

    ''' <summary>
    ''' Index 0 starts a download of the panel memory into block files, beginning at block 0; index
    ''' 1 starts a restore from those files. Both set a non-zero AzioneSelezionata and call
    ''' SetAllMenu(False); because AbilitaMenu enables panel commands only while AzioneSelezionata
    ''' is 0, they stay off until the action is reset.
    ''' </summary>
    Public Sub mnuBackUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBackUp.Click
        Dim Index As Short = mnuBackUp.GetIndex(eventSender)

        If BkgrnDActivity Then Exit Sub

        Dim sfileBck As String
        Dim Title As String


        ' Both families share the file name EEPR<n>.dat. CE64 uses two digits, so block 0 is
        ' EEPR00.dat, and DEFENDER uses three, so block 0 is EEPR000.dat. AbilitaMenu checks
        ' these same names.
        Select Case GetFamigliaCentrale(fmainform.ModelloDaCentrale)
            Case PanelFamily.CE64
                Select Case Index
                    Case 0
                        AzioneSelezionata = 4
                        NumeroDaScaricare = 0
                        fmainform.SetAllMenu(False)

                        sfileBck = NEW_BCK_PATH & "EEPR" & VB6.Format(NumeroDaScaricare, "00") & ".dat"
                        ' The block number goes as the first argument, and the progress title is
                        ' string str1902 followed by the block number, e.g. "(00) ...".
                        fmainform.ConfBackUp((0), sfileBck, GetLocaleString(IDLingua, "str1902") & " (" & VB6.Format(0, "00") & ") ...")

                    Case 1
                        AzioneSelezionata = 5
                        NumeroDaScaricare = 0
                        fmainform.SetAllMenu(False)
                        ' The restore is not run here: only ReqDaEvadereDn is set, and the handler
                        ' returns.
                        fmainform.ReqDaEvadereDn = CE64TDriver.CE64TDrv.OpCodeConst.O_EEPROM
                        Exit Sub
                End Select
            Case PanelFamily.DEFENDER
                Select Case Index
                    Case 0
                        AzioneSelezionata = 4
                        NumeroDaScaricare_int = 0
                        fmainform.SetAllMenu(False)

                        sfileBck = NEW_BCK_PATH & "EEPR" & VB6.Format(NumeroDaScaricare_int, "000") & ".dat"
                        Title = GetLocaleString(IDLingua, "str1902") & " (" & VB6.Format(0, "000") & ") ..."
                        fmainform.ConfBackUpNP(0, sfileBck, Title)

                    Case 1
                        AzioneSelezionata = 5
                        ' The DEFENDER restore counter starts at 511, the highest of the 512 block
                        ' numbers AbilitaMenu checks, while the CE64 restore starts at 0.
                        NumeroDaScaricare_int = 511
                        fmainform.SetAllMenu(False)
                        fmainform.ReqDaEvadereDn = CE64TDriver.CE64TDrv.OpCodeConst.O_EEPROM_B
                        Exit Sub
                End Select

        End Select
    End Sub
	
	Public Sub mnuChiudi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuChiudi.Click
        If BkgrnDActivity Then Exit Sub

        ' Nothing is closed when no document window is active.
        Dim frmMDIChild = CType(fmainform.ActiveMdiChild, frmDocument) 'finestra attiva
        If frmMDIChild Is Nothing Then Exit Sub

        fmainform.ActiveMdiChild.Close()
	End Sub

    Public Sub mnuCopia_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopia.Click
        If BkgrnDActivity Then Exit Sub

        Dim frmMDIChild = CType(fmainform.ActiveMdiChild, frmDocument) 'finestra attiva

        If frmMDIChild Is Nothing Then Exit Sub

        ' Both branches call the same method; the tab test only stops the copy when neither tree
        ' tab is selected. mnuIncolla follows the same pattern.
        If frmMDIChild.IsTabCentraleTreeSelected Then
            frmMDIChild.CopiaElemento()
        ElseIf frmMDIChild.IsTabHardwareTreeSelected Then
            frmMDIChild.CopiaElemento()
        End If
    End Sub

    Public Sub mnuDelElement_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelElement.Click
        If BkgrnDActivity Then Exit Sub
        Dim frmMDIChild = CType(fmainform.ActiveMdiChild, frmDocument)
        If frmMDIChild Is Nothing Then Exit Sub
        ' Unlike copy and paste, deletion does not check which tab is selected.
        frmMDIChild.EliminaElemento()

    End Sub

    Public Sub mnuDownLoad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDownLoad.Click
        ' Needs a loaded panel that is currently connected; otherwise the click does nothing.
        If BkgrnDActivity Or CentraleCorrente Is Nothing Then Exit Sub
        If Not CentraleCorrente.Connessa Then Exit Sub
        ' FromDownloadBtn tells CicloLocale_Tick to leave Modificato alone when this send ends; it
        ' is set before the send starts so the ending tick sees it.
        LclOptions.FromDownloadBtn = True
        StartSendingConfigurationToDevice()
        fmainform.InviaPresente()
    End Sub

    Public Sub mnuEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEsci.Click
        If BkgrnDActivity Then Exit Sub

        ' Goes through FormClosing, so exiting is refused during background activity or a send,
        ' and delayed while a connection is enabled.
        fmainform.Close()
    End Sub

    Public Sub mnuEsporta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEsporta.Click
        If BkgrnDActivity Then Exit Sub

        EsportaImpianto()
    End Sub

    Public Sub mnuImporta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImporta.Click
        If BkgrnDActivity Then Exit Sub

        ImportaImpianto()
    End Sub

    Public Sub mnuIncolla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuIncolla.Click
        If BkgrnDActivity Then Exit Sub

        Dim frmMDIChild = CType(fmainform.ActiveMdiChild, frmDocument) 'finestra attiva

        If frmMDIChild Is Nothing Then Exit Sub

        If frmMDIChild.IsTabCentraleTreeSelected Then
            frmMDIChild.IncollaElemento()
        ElseIf frmMDIChild.IsTabHardwareTreeSelected Then
            frmMDIChild.IncollaElemento()
        End If
    End Sub
	
	Public Sub mnuOperatori_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOperatori.Click
		If BkgrnDActivity Then Exit Sub
		' Modal; the main form waits until the operator dialog is closed.
		frmOperatori.ShowDialog()
	End Sub
	
	Public Sub mnuPrintSetup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrintSetup.Click
		If BkgrnDActivity Then Exit Sub
		' Only shows the shared print dialog; mnuStampa opens this same dlgCommonDialogPrint, so
		' what is chosen here stays on that dialog object.
		With dlgCommonDialogPrint
            If (.ShowDialog() = System.Windows.Forms.DialogResult.Cancel) Then

                Exit Sub

            End If
		End With
	End Sub
	
    Public Sub mnuSalva_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSalva.Click
        If BkgrnDActivity Or CentraleCorrente Is Nothing Then Exit Sub

        ' FromSaveBtn keeps a send that follows the save from changing Modificato in
        ' CicloLocale_Tick.
        LclOptions.FromSaveBtn = True
        ' The first argument is the document's Nuovo flag, where mnuSaveAs always passes True;
        ' Modificato is cleared only when SalvaImpianto reports success.
        If SalvaImpianto(CentraleCorrente.Nuovo, True, False) Then
            CentraleCorrente.Modificato = False
        End If
    End Sub

    Public Sub mnuSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveAs.Click
        If BkgrnDActivity Then Exit Sub
        LclOptions.FromSaveBtn = True

        If SalvaImpianto(True, True, False) Then
            CentraleCorrente.Modificato = False

        End If
    End Sub

    Public Sub mnuScaricoEventi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuScaricoEventi.Click
        If BkgrnDActivity Then Exit Sub

        Dim sLbl As String
        Dim sfileLNG As String

        ' The previous event-download panel is dropped; for a family other than CE64 or DEFENDER
        ' it stays Nothing.
        CentraleXEventi = Nothing

        'carico i nomi linee, fase 1
        Select Case GetFamigliaCentrale(fmainform.ModelloDaCentrale)
            Case PanelFamily.CE64
                CentraleXEventi = New CCentrale
                ' Both families build a fresh CCentrale for the model read from the panel, then
                ' create its structure and on-board outputs, before the download starts with
                ' AzioneSelezionata 3.
                AggiornaModello(fmainform.ModelloDaCentrale, "2.5")
                CentraleXEventi.CreaStruttura()
                CentraleXEventi.ImpostaUsciteOnBoard()

                AzioneSelezionata = 3
                ' On CE64, the line names are downloaded first into NomiLinee.dat; this is
                ' phase 1.
                sfileLNG = NEW_DRV_PATH & "NomiLinee.dat"
                sLbl = GetLocaleString(IDLingua, "str" & 1642)
                fmainform.ScaricaNomi((0), sfileLNG, sLbl)
            Case PanelFamily.DEFENDER
                CentraleXEventi = New CCentrale
                AggiornaModello(fmainform.ModelloDaCentrale, "2.5")
                CentraleXEventi.ModelloCentrale = fmainform.ModelloDaCentrale
                CentraleXEventi.CreaStruttura()
                CentraleXEventi.ImpostaUsciteOnBoard()

                AzioneSelezionata = 3
                ' DEFENDER skips the separate line-names file and runs the full download through
                ' SM_Scarico.
                SM_Scarico.IniziaScaricoCompletoSM()
        End Select


    End Sub

    Public Sub mnuSetConn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetConn.Click
		If BkgrnDActivity Then Exit Sub
		' False tells frmLogin it was opened from the menu, not from the disconnect button.
		frmLogin.Riconnessione = False 'se riconnessione parte dal pulsante di disconessione
		If frmLogin.ShowDialog = System.Windows.Forms.DialogResult.Abort Then
			' On Abort the cursor is reset to the default.
			Cursor = System.Windows.Forms.Cursors.Default
			Exit Sub
		End If
		
	End Sub
	
	Public Sub mnuSetLingua_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetLingua.Click
        Dim Index As Short = mnuSetLingua.GetIndex(eventSender)
		
		If BkgrnDActivity Then Exit Sub
		
		' Each menu item maps to a fixed IDLingua value, and any other index falls back to 0;
		' SetFlagMenu maps the same values back to items 0 to 5.
		Select Case Index
			Case 0
				IDLingua = 0
			Case 1
				IDLingua = 1000
			Case 2
				IDLingua = 10000
			Case 3
				IDLingua = 11000
			Case 4
				IDLingua = 20000
			Case 5
				IDLingua = 21000
            Case 6
                IDLingua = 30000
            Case Else
				IDLingua = 0
		End Select
		'scrivo IDLingua in registry
		Call SaveSetting("CE64T", "Settings", "Lingua", CStr(IDLingua))
		
		ImpostaLingua()
	End Sub
	
	Public Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click
		If BkgrnDActivity Then Exit Sub
		' A modal argument of 1 shows the form modally, owned by the main form.
		VB6.ShowForm(frmAbout, 1, fmainform)
	End Sub
	
	Public Sub mnuSetReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetReport.Click
		If BkgrnDActivity Then Exit Sub
		VB6.ShowForm(frmSetReport, 1, Me)
	End Sub
	
	Public Sub mnuStampa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuStampa.Click
		If BkgrnDActivity Then Exit Sub
		
        With dlgCommonDialogPrint
            ' Cancelling the dialog prints nothing and leaves the split button's image as it was.
            If (.ShowDialog() = System.Windows.Forms.DialogResult.Cancel) Then

                Exit Sub

            End If


            StampaImpianto(False)
            tlbStandard.Items(4).ImageKey = "Stampa"
        End With
		
		
	End Sub
	
	Public Sub mnuTastieraRemota_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTastieraRemota.Click
		If BkgrnDActivity Then Exit Sub
		' The keypad session, chosen in the login box as the list offers it: a change of session when
		' connected, else Connetti. Its first state shows the keypad (GestioneTastiera).
		TipoInterfacciaSessione = CE64TDriver.CE64TTipoInterfacciaSessione.CE64TSesRS232Tast
		' The session button's handler is called directly with that button as sender, as if it had
		' been clicked.
		If LclCE64DRv.CE64TDrvConnessioneAbilitata Then cmdChSessione_Click(cmdChSessione, eventArgs) Else Connetti(True)
	End Sub
	
	Public Sub mnuToolBars_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuToolBars.Click
        Dim Index As Short = mnuToolBars.GetIndex(eventSender)

        If BkgrnDActivity Then Exit Sub

        ' Only indexes 1, 2 and 5 drive a toolbar; other indexes just toggle their check mark.
        Select Case Index
            Case 1
                ' Visibility is set from the mark before it flips, so both end up equal: a checked
                ' item hides its toolbar and then becomes unchecked.
                tlbStandard.Visible = Not mnuToolBars(Index).Checked
            Case 2
                tlbVisualizza.Visible = Not mnuToolBars(Index).Checked
            Case 5
                tlbConnessione.Visible = Not mnuToolBars(Index).Checked
        End Select
        mnuToolBars(Index).Checked = Not mnuToolBars(Index).Checked
    End Sub
	
	Public Sub mnuUpload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpload.Click
        If BkgrnDActivity Or CentraleCorrente Is Nothing Then Exit Sub
        ' Same preconditions as mnuDownLoad: a loaded panel that is connected.
        If Not CentraleCorrente.Connessa Then Exit Sub

        fmainform.ScaricaPresenteModificata()
    End Sub
	
	Public Sub mnuVisTipo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVisTipo.Click
        Dim Index As Short = mnuVisTipo.GetIndex(eventSender)

        If BkgrnDActivity Then Exit Sub

        ' The view index is saved as "Icon" before SetVisMenu applies it.
        Call SaveSetting("CE64T", "Settings", "Icon", CStr(Index))
        Call SetVisMenu(Index)
    End Sub
	
	Public Sub mnuWindowArrangeIcons_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowArrangeIcons.Click
		If BkgrnDActivity Then Exit Sub
		' This and the next three handlers leave the child-window layout to LayoutMdi.
		LayoutMdi(System.Windows.Forms.MdiLayout.ArrangeIcons)
	End Sub
	
	Public Sub mnuWindowTileVertical_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowTileVertical.Click
		If BkgrnDActivity Then Exit Sub
		LayoutMdi(System.Windows.Forms.MdiLayout.TileVertical)
	End Sub
	
	Public Sub mnuWindowTileHorizontal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowTileHorizontal.Click
		If BkgrnDActivity Then Exit Sub
		LayoutMdi(System.Windows.Forms.MdiLayout.TileHorizontal)
	End Sub
	
	Public Sub mnuWindowCascade_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowCascade.Click
		If BkgrnDActivity Then Exit Sub
		LayoutMdi(System.Windows.Forms.MdiLayout.Cascade)
	End Sub
	
	''' <summary>
	''' Checks the single item whose fixed IDLingua value matches the current one and clears the
	''' others; for example IDLingua 10000 checks item 2. Items above 5 are left untouched.
	''' </summary>
	Public Sub SetFlagMenu()
		
        Dim mnuFlag As System.Windows.Forms.ToolStripMenuItem
        Dim iItem As Integer = 0

        With mnuSetLingua

            For iItem = 0 To mnuSetLingua.UBound
                mnuFlag = .Item(iItem)

                Select Case iItem
                    Case 0
                        If IDLingua = 0 Then
                            mnuFlag.Checked = True
                        Else
                            mnuFlag.Checked = False
                        End If
                    Case 1
                        If IDLingua = 1000 Then
                            mnuFlag.Checked = True
                        Else
                            mnuFlag.Checked = False
                        End If
                    Case 2
                        If IDLingua = 10000 Then
                            mnuFlag.Checked = True
                        Else
                            mnuFlag.Checked = False
                        End If
                    Case 3
                        If IDLingua = 11000 Then
                            mnuFlag.Checked = True
                        Else
                            mnuFlag.Checked = False
                        End If
                    Case 4
                        If IDLingua = 20000 Then
                            mnuFlag.Checked = True
                        Else
                            mnuFlag.Checked = False
                        End If
                    Case 5
                        If IDLingua = 21000 Then
                            mnuFlag.Checked = True
                        Else
                            mnuFlag.Checked = False
                        End If

                End Select
            Next iItem
        End With
	End Sub
	
	''' <summary>
	''' Recomputes enabled state from scratch and does nothing while LclCE64DRv is Nothing. On a
	''' serial session, operator level decides New, Open and Import; the open children decide the
	''' rest. With children open, file and view commands need UpDownActivity False, while panel
	''' commands need UpDownActivity True and AzioneSelezionata 0, so the two sets are never enabled
	''' together. Any other session type disables nearly everything.
	''' </summary>
	Public Sub AbilitaMenu()
        Dim iVisIndex As Short

        If Not IsNothing(LclCE64DRv) Then 'se l'oggetto non esiste ancora so che mi trovo nella fase di inizializzazione di loadmain
            If (LclCE64DRv.CE64TDrvTipoInterfacciaSessione = 0) Then ' il sistema è connesso tramite seriale
                'sono in collegamento con pannello (non backuop o upload memoria)
                If (OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.CE64TLivelloTecnico) Or (OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.CE64TLivelloImpiantista) Then
                    'Esclude solo la creazione
                    mnuNuovo.Enabled = False
                    ' Toolbar items 0 and 1 are kept in step with mnuNuovo and mnuApri in every
                    ' branch.
                    mnuApri.Enabled = Not UpDownActivity
                    mnuImporta.Enabled = Not UpDownActivity
                    tlbStandard.Items(0).Enabled = False
                    tlbStandard.Items(1).Enabled = Not UpDownActivity
                ElseIf (OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.CE64TLivelloManutentore) Or (OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.CE64TLivelloCasaCostruttrice) Then
                    mnuNuovo.Enabled = False
                    mnuApri.Enabled = False
                    mnuImporta.Enabled = False
                    tlbStandard.Items(0).Enabled = False
                    tlbStandard.Items(1).Enabled = False
                Else
                    mnuNuovo.Enabled = Not UpDownActivity
                    mnuApri.Enabled = Not UpDownActivity
                    mnuImporta.Enabled = Not UpDownActivity
                    tlbStandard.Items(0).Enabled = Not UpDownActivity
                    tlbStandard.Items(1).Enabled = Not UpDownActivity
                End If
                ' With no document open, all document and panel commands are turned off; only
                ' language and the remote keypad stay available.
                If (frmChildren.Count = 0) Then
                    If (mnuChiudi.Enabled = True) Then mnuChiudi.Enabled = False
                    If (mnuSalva.Enabled = True) Then mnuSalva.Enabled = False
                    If (mnuSaveAs.Enabled = True) Then mnuSaveAs.Enabled = False
                    mnuEsporta.Enabled = False
                    mnuStampe.Enabled = False

                    mnuUpload.Enabled = False
                    mnuDownLoad.Enabled = False
                    mnuScaricoEventi.Enabled = False

                    mnuBackUp(0).Enabled = False
                    mnuBackUp(1).Enabled = False

                    tlbStandard.Items(2).Enabled = False
                    tlbStandard.Items(3).Enabled = False
                    tlbStandard.Items(4).Enabled = False
                    tlbStandard.Items(6).Enabled = False

                    CType(tlbStandard.Items(6), System.Windows.Forms.ToolStripSplitButton).DropDownItems.Item(0).Enabled = False
                    CType(tlbStandard.Items(6), System.Windows.Forms.ToolStripSplitButton).DropDownItems.Item(1).Enabled = False

                    For iVisIndex = 0 To 3
                        tlbVisualizza.Items(iVisIndex).Enabled = False
                        mnuVisTipo(iVisIndex).Checked = False
                        mnuVisTipo(iVisIndex).Enabled = False
                    Next iVisIndex

                    mnuLingua.Enabled = True
                    mnuActivities.Enabled = False
                    mnuPrintSetup.Enabled = False
                    mnuSetReport.Enabled = False
                    mnuTastieraRemota.Enabled = True
                    mnuTelegestione.Enabled = False

                Else
                    mnuChiudi.Enabled = Not UpDownActivity
                    mnuSalva.Enabled = Not UpDownActivity
                    mnuSaveAs.Enabled = Not UpDownActivity
                    mnuEsporta.Enabled = Not UpDownActivity
                    mnuStampe.Enabled = Not UpDownActivity

                    tlbStandard.Items(2).Enabled = Not UpDownActivity
                    tlbStandard.Items(3).Enabled = Not UpDownActivity
                    tlbStandard.Items(4).Enabled = Not UpDownActivity
                    ' Toolbar item 6 and both of its drop-down items follow the same rule as
                    ' mnuUpload and mnuDownLoad.
                    tlbStandard.Items(6).Enabled = UpDownActivity And (AzioneSelezionata = 0)

                    CType(tlbStandard.Items(6), System.Windows.Forms.ToolStripSplitButton).DropDownItems.Item(0).Enabled = UpDownActivity And (AzioneSelezionata = 0)
                    CType(tlbStandard.Items(6), System.Windows.Forms.ToolStripSplitButton).DropDownItems.Item(1).Enabled = UpDownActivity And (AzioneSelezionata = 0)

                    mnuUpload.Enabled = UpDownActivity And (AzioneSelezionata = 0)
                    mnuDownLoad.Enabled = UpDownActivity And (AzioneSelezionata = 0)
                    mnuScaricoEventi.Enabled = UpDownActivity And (AzioneSelezionata = 0)

                    mnuBackUp(0).Enabled = UpDownActivity And (AzioneSelezionata = 0)
                    Dim iIndex As Short
                    Dim sFileName As String
                    Dim ScaricabiliMemoria As Boolean
                    ' Starts True, so a family other than CE64 or DEFENDER checks no file and
                    ' keeps it. For example, CE64 with EEPR00 to EEPR30 present but EEPR31 missing
                    ' gives False.
                    ScaricabiliMemoria = True
                    ' Restoring from memory needs every block file: 32 files for CE64, EEPR00
                    ' to EEPR31, and 512 for DEFENDER. The first missing file ends the search.
                    Select Case fmainform.FamigliaCentrale
                        Case PanelFamily.CE64

                            For iIndex = 0 To 31
                                sFileName = NEW_BCK_PATH & "EEPR" & VB6.Format(iIndex, "00") & ".dat"
                                If Not File.Exists(sFileName) Then

                                    ScaricabiliMemoria = False
                                    Exit For

                                End If
                            Next iIndex
                        Case PanelFamily.DEFENDER
                            For iIndex = 0 To 511
                                sFileName = NEW_BCK_PATH & "EEPR" & VB6.Format(iIndex, "000") & ".dat"
                                If Not File.Exists(sFileName) Then

                                    ScaricabiliMemoria = False
                                    Exit For

                                End If
                            Next iIndex
                    End Select

                    ' As mnuBackUp(0), this item needs the session; it also needs every block file.
                    mnuBackUp(1).Enabled = UpDownActivity And (AzioneSelezionata = 0) And ScaricabiliMemoria

                    For iVisIndex = 0 To 3
                        tlbVisualizza.Items(iVisIndex).Enabled = Not UpDownActivity

                        ' The menu's view check marks are copied from the toolbar buttons, which
                        ' hold the current view choice.
                        If CType(tlbVisualizza.Items(iVisIndex), System.Windows.Forms.ToolStripButton).Checked = True Then
                            mnuVisTipo(iVisIndex).Checked = True
                        Else
                            mnuVisTipo(iVisIndex).Checked = False
                        End If

                        mnuVisTipo(iVisIndex).Enabled = Not UpDownActivity
                    Next iVisIndex
                    mnuLingua.Enabled = Not UpDownActivity
                    ' mnuActivities and mnuTelegestione are disabled in every branch.
                    mnuActivities.Enabled = False
                    mnuPrintSetup.Enabled = Not UpDownActivity
                    mnuSetReport.Enabled = Not UpDownActivity
                    mnuTastieraRemota.Enabled = Not UpDownActivity
                    mnuTelegestione.Enabled = False

                End If
            Else
                'il sistema è connesso tramite telegestione
                mnuNuovo.Enabled = False
                mnuApri.Enabled = False
                mnuImporta.Enabled = False
                mnuChiudi.Enabled = False
                mnuSalva.Enabled = False
                mnuSaveAs.Enabled = False
                mnuEsporta.Enabled = False
                mnuStampe.Enabled = False

                mnuUpload.Enabled = False
                mnuDownLoad.Enabled = False
                mnuScaricoEventi.Enabled = False

                mnuBackUp(0).Enabled = False
                mnuBackUp(1).Enabled = False

                tlbStandard.Items(0).Enabled = False
                tlbStandard.Items(1).Enabled = False
                tlbStandard.Items(2).Enabled = False
                tlbStandard.Items(3).Enabled = False
                tlbStandard.Items(4).Enabled = False
                tlbStandard.Items(6).Enabled = False

                CType(tlbStandard.Items(6), System.Windows.Forms.ToolStripSplitButton).DropDownItems.Item(0).Enabled = False
                CType(tlbStandard.Items(6), System.Windows.Forms.ToolStripSplitButton).DropDownItems.Item(1).Enabled = False

                For iVisIndex = 0 To 3
                    tlbVisualizza.Items(iVisIndex).Enabled = False
                    mnuVisTipo(iVisIndex).Checked = False
                    mnuVisTipo(iVisIndex).Enabled = False
                Next iVisIndex

                mnuLingua.Enabled = True
                mnuActivities.Enabled = False
                mnuPrintSetup.Enabled = False
                mnuSetReport.Enabled = False
                mnuTastieraRemota.Enabled = False
                mnuTelegestione.Enabled = False

            End If


        End If
    End Sub

    ''' <summary>
    ''' Reads or changes SemaforoTimer under semTmr when that object exists: 0, or any value other
    ''' than 1 and 2, only reads; 1 sets the flag and 2 clears it. It returns the flag's value after
    ''' the change.
    ''' </summary>
    Private Function setSemTmr(v As Short) As Boolean
        If Not semTmr Is Nothing Then
            semTmr.WaitOne()
        End If
        Select Case v
            Case (0)

            Case (1)
                SemaforoTimer = True
            Case (2)
                SemaforoTimer = False

        End Select
        setSemTmr = SemaforoTimer
        If Not semTmr Is Nothing Then
            semTmr.Release()
        End If
    End Function
    ' UPGRADE_NOTE: Tick è stato aggiornato alla gestione degli eventi. Fare clic qui per altri dettagli.
    Private Sub CicloLocale_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CicloLocale.Tick

        ' The flag is cleared while GestioneRichieste runs, so a tick that arrives before that
        ' call returns skips it; the flag is set again afterwards.
        If setSemTmr(0) Then
            setSemTmr(2)
            GestioneRichieste()
            setSemTmr(1)

            ' The send counts as finished once cmdChSessione is enabled again. A send started
            ' neither by Salva nor by Invia marks the document unmodified only if the upload was
            ' carried out; the save's own send (an operator with the panel's link) and Invia leave
            ' it as they found it.
            If SendingConfigurationToDevice And Me.cmdChSessione.Enabled = True Then
                Dim blUpDownConUpload As Boolean
                blUpDownConUpload = (LclOptions.FromSaveBtn = False) And (LclOptions.FromDownloadBtn = False)

                ' The flags are read into blUpDownConUpload before this call, so the decision
                ' below does not depend on anything the call changes.
                EndSendingConfigurationToDevice()

                If blUpDownConUpload And LclOptions.UploadExecuted Then
                    CentraleCorrente.Modificato = False
                ElseIf blUpDownConUpload Then
                    ' An upload-driven send that did not execute the upload leaves the document
                    ' marked modified.
                    CentraleCorrente.Modificato = True
                End If

            End If
        End If


        ' Date and time are refreshed on every tick, even when the request step was skipped; "d"
        ' is the culture's short date, and the escaped colon in "HH\:mm" prints a literal colon
        ' instead of the culture's time separator.
        sbStatusBar.Items(6).Text = Now.ToString("d") ' Data
        sbStatusBar.Items(7).Text = Now.ToString("HH\:mm") ' Ora

    End Sub

End Class
