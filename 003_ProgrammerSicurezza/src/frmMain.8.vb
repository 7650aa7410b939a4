' Gathers several frmMain handlers that share state: the toolbar download commands, the
' serial-port picker, the LclOptions flags that track configuration transfers to and from the
' panel, the repository browser window and plant printing. A send starts with
' StartSendingConfigurationToDevice. Its outcome is recorded by SendingConfigurationResult, and
' EndSendingConfigurationToDevice closes it. ShallSendConfigurationToDevice reads the same flags
' to decide whether an automatic send may start. Printing runs in three steps: StampaImpianto
' locks the UI, sets BkgrndActivity and starts BackgroundWorker1; DoWork builds the report
' database off the UI thread; RunWorkerCompleted unlocks the UI and shows the reports chosen by
' the OpzioniReport bits and the operator level.
Imports ProgrammerSicurezzaCommon
Imports ProgrammerSicurezzaCommon.CentraleConn
Imports ProtocolloTelegestione
Imports System.Data.OleDb
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Messaging
Imports System.Threading
Imports System.ComponentModel
Imports System.IO.Ports
Imports Pelromex.Utils

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "DICHIARAZIONI VARIABILI A MODULO VARI"

#End Region


#Region "FINESTRE FIGLIE"
#End Region

    ''' <summary>
    ''' The values skip 5, so Data and Ora are 6 and 7 rather than following Progress directly.
    ''' </summary>
    Public Enum SBItem
		Cliente = 0
		Utente = 1
		Connessione = 2
		Sessione = 3
		Progress = 4
		Data = 6
		Ora = 7
	End Enum


    ''' <summary>
    ''' Groups the local serial, modem and IP link settings in one value type. Because it is a
    ''' Structure, assignment copies it, and changing a copy leaves the original unchanged.
    ''' </summary>
    Private Structure LclCommPar
        Dim Porta As Short
		Dim BRate As Short 'velocità
		Dim LModem As Boolean 'nessun sistema in logica modem
		Dim MTImeCB As Short 'timeout locale con callBack
		Dim MTimeCon As Short 'timeout locale
		Dim CDelay As Integer 'delay tastiera
		Dim CMult As Integer 'costante moltiplicativa
		Dim CTotal As Integer ' costante totale
		Dim SInitA As String 'stringa inizializzazzione A
		Dim SInitB As String 'stringa inizializzazzione B
		Dim SHangUp As String 'stringa di Hang Up
		Dim SCallBack As String 'stringa di call back
		Dim SNumeroTel As String 'numero di telefono da chiamare in callback
		Dim CAddress As String 'indirizzo della rete IP
		Dim TAddress As Short 'indirizzo della rete IP
		Dim KyebEnOpt As Byte 'Opzioni manager 1=Escluso, 0=Seleziobato
		Dim ModemOpTime As Short ' intervallo di attesa da utilizare per gestione modem evoluta.
        Dim IpEndPoint As CE64TDriver.CE64TDrv.LclIpEndPoint
	End Structure

#Region "TOOLBAR EVENTS"
#Region "TOOLBAR"
    ''' <summary>
    ''' Acts only when no background job such as printing is running and a loaded panel is
    ''' connected. FromDownloadBtn is set before StartSendingConfigurationToDevice so the send
    ''' counts as button-driven. As a result, ShallSendConfigurationToDevice refuses automatic
    ''' sends, and SendingConfigurationResult and EndSendingConfigurationToDevice both keep
    ''' UploadExecuted False. The flags are set before InviaPresente, so
    ''' SendingConfigurationToDevice already returns True while it runs.
    ''' </summary>
    Private Sub _tlbStandard_Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tlbStandard_Button7.ButtonClick
		If Not BkgrndActivity Then
            If Not CentraleCorrente Is Nothing Then
                If CentraleCorrente.Connessa Then
                    LclOptions.FromDownloadBtn = True
                    StartSendingConfigurationToDevice()
                    modCE64.fmainform.InviaPresente()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Calls ScaricaPresenteModificata on a connected panel without touching the upload flags and
    ''' without the BkgrndActivity check. The button image is reset to "DnLoad" even when no panel
    ''' is connected.
    ''' </summary>
    Private Sub _tlbStandard_Button7_ButtonMenu1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tlbStandard_Button7_ButtonMenu1.Click
        If Not CentraleCorrente Is Nothing Then
            If CentraleCorrente.Connessa Then
                modCE64.fmainform.ScaricaPresenteModificata()
            End If
        End If
        _tlbStandard_Button7.ImageKey = "DnLoad"
    End Sub

    ''' <summary>
    ''' Follows the same send path as the main button click, but without the BkgrndActivity check.
    ''' It also resets the button image to "DnLoad" whether or not a send started.
    ''' </summary>
    Private Sub _tlbStandard_Button7_ButtonMenu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tlbStandard_Button7_ButtonMenu2.Click
        If Not CentraleCorrente Is Nothing Then
            If CentraleCorrente.Connessa Then
                LclOptions.FromDownloadBtn = True
                StartSendingConfigurationToDevice()
                modCE64.fmainform.InviaPresente()
            End If
        End If
        _tlbStandard_Button7.ImageKey = "DnLoad"
    End Sub

#End Region

#End Region

#Region "PORTA DI COMUNICAzIONE"
    ''' <summary>
    ''' The list is rebuilt on every click, so ports added or removed since the last open appear.
    ''' </summary>
    Private Sub cmbPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPort.Click
        aggiornaListaPorte()
    End Sub
    ''' <summary>
    ''' SerialPort.GetPortNames returns an empty array when there are no ports. That array reaches
    ''' updateList as a zero-length list, not Nothing, and empties the combo.
    ''' </summary>
    Private Sub aggiornaListaPorte()
        Dim b As ArrayList = New ArrayList

        Dim portNames() As String = SerialPort.GetPortNames()
        b.AddRange(portNames.ToList)

        ' ToArray with the String type yields a typed String array, which the DirectCast then
        ' accepts.
        Me.updateList(Me.cmbPort.ComboBox, DirectCast(b.ToArray(Type.GetType("System.String")), System.String()))
    End Sub
    ''' <summary>
    ''' Rebinds the combo only when the port list has actually changed, and keeps the selection.
    ''' Example: if the combo is bound to ["COM1","COM3"] and the new list is ["COM1","COM3"], the
    ''' DataSource is left alone. If the new list is ["COM1","COM4"], the length is the same but
    ''' areDifferent finds that index 1 differs, so the DataSource is replaced. Any Nothing argument
    ''' makes it return at once with no change.
    ''' </summary>
    Private Sub updateList(ByVal c As ComboBox, ByVal s() As String)
        If s Is Nothing Then
            Exit Sub
        End If

        If Me.cmbPort Is Nothing Then
            Exit Sub
        End If

        If c Is Nothing Then
            Exit Sub
        End If

        ' The selection is read from cmbPort, not from c, and written back at the end, because
        ' replacing the DataSource can change the selected item.
        Dim cmbPortPrevVal = cmbPort.ComboBox.SelectedItem

        ' bNoSavePar stays True for the whole rebind and selection restore, and becomes False
        ' again only when updateList finishes.
        bNoSavePar = True

        ' se il combo box non ha un datasource restituisce nothing
        ' quendi si imposta la lista che è fornita in ingresso come datasouce
        ' alla prima chiamata
        If IsNothing(c.DataSource) Then
            ' On the first call the combo has no DataSource, so it is bound to s. The checks below
            ' then find equal arrays and bind nothing more.
            c.DataSource = s
        End If

        ' convertisce il datasource in un array di stringhe e verifica se
        ' questo array ha la stessa lunghezza della lista corrente
        ' poi viene verificato qeulo che è contenuto nelle due liste
        Dim l() As String = CType(c.DataSource, String())
        If l.Length <> s.Length Then
            c.DataSource = s
        Else
            If areDifferent(l, s) Then
                c.DataSource = s
            End If
        End If

        ' After a rebind, the previous port is set back as the selection; if nothing was selected
        ' before, Nothing is assigned.
        cmbPort.ComboBox.SelectedItem = cmbPortPrevVal

        bNoSavePar = False

    End Sub
    ''' <summary>
    ''' Compares element by element, in order, and stops at the first mismatch. Unequal lengths
    ''' count as different and two empty arrays count as equal. So ["COM3","COM1"] against
    ''' ["COM1","COM3"] is different even though the same ports appear.
    ''' </summary>
    Private Function areDifferent(ByVal s1() As String, ByVal s2() As String) As Boolean
        Dim bRet As Boolean = False
        If s1.Length = s2.Length Then
            Dim i As Integer
            For i = 0 To s1.Length - 1 Step 1
                If s1(i) <> s2(i) Then
                    bRet = True
                    Exit For
                End If
            Next
        Else
            bRet = True
        End If
        Return bRet
    End Function
#End Region

#Region "TRASFERIMENTO DELLA CONFIGURAZIONE VERSO IL PERIFERICO"
    ''' <summary>
    ''' Exit Function leaves the implicit return value at its Boolean default of False. The function
    ''' therefore returns True only when none of these hold: stand-alone mode, exit on completion,
    ''' CreatePlant of 0 or more, background or virtual keyboard mode, an upload done or running, a
    ''' start from the download button, or a download running.
    ''' </summary>
    Private Function ShallSendConfigurationToDevice() As Boolean
        Dim bRet As Boolean = False
        With LclOptions
            If standAloneMode Then Exit Function
            ' In questa condizione si vorrebbe pervenire in caso di chiusura programma
            ' (sendconfig ad esempio)
            If .ExitOnCompletion Then Exit Function
            ' Any CreatePlant of 0 or more blocks the automatic send; only negative values let it
            ' through.
            If .CreatePlant >= 0 Then Exit Function
            If .BackGround Then Exit Function
            If .VirtualKeyboardMode Then Exit Function
            ' UploadExecuted becomes True only through SendingConfigurationResult, and only for a
            ' send not started by a button. So one successful automatic send blocks later
            ' automatic ones.
            If .UploadExecuted Then Exit Function
            If .UploadInProgress Then Exit Function
            If .FromDownloadBtn Then Exit Function
            If .DownloadInProgress Then Exit Function
            bRet = True
        End With
        Return bRet
    End Function
    ''' <summary>
    ''' Opens a send. UploadInProgress stays True until EndSendingConfigurationToDevice, and
    ''' UploadExecuted is cleared so a result from an earlier send does not carry over.
    ''' </summary>
    Private Sub StartSendingConfigurationToDevice()
        With LclOptions
            .UploadInProgress = True
            .UploadExecuted = False
        End With
    End Sub
    ''' <summary>
    ''' Opens a read from the panel, zeroes the counters the read uses and sets AzioneSelezionata to
    ''' 1. Those three are form or module variables, not LclOptions members, despite the With block.
    ''' </summary>
    Private Sub StartReadingConfigurationFromDevice()
        With LclOptions
            .DownloadInProgress = True
            .DownloadFinished = False

            NumeroDaScaricare = 0
            ReqDaEvadereUp = 0
            AzioneSelezionata = 1
        End With
    End Sub
    ''' <summary>
    ''' Closes a read. Setting DownloadInProgress to False lets ShallSendConfigurationToDevice allow
    ''' automatic sends again.
    ''' </summary>
    Private Sub EndReadingConfigurationFromDevice()
        With LclOptions
            .DownloadInProgress = False
            .DownloadFinished = True
        End With
    End Sub
    ''' <summary>
    ''' UploadInProgress is tested before it is cleared below; if the order were reversed, the
    ''' exit-on-completion close would never run. Me.Close returns, and the remaining flags are
    ''' still cleared afterwards.
    ''' </summary>
    Public Sub EndSendingConfigurationToDevice()
        With LclOptions
            If (.FromSaveBtn Or .FromDownloadBtn) Then
                .UploadExecuted = False
            End If

            If (.ExitOnCompletion And .UploadInProgress) Then
                .ExitCode = 0
                Me.Close()
            End If

            .UploadInProgress = False
            .FromSaveBtn = False
            .FromDownloadBtn = False
        End With
    End Sub
    ''' <summary>
    ''' Returns whether a send is open, which is the value of UploadInProgress.
    ''' </summary>
    Private Function SendingConfigurationToDevice() As Boolean
        Dim bRet As Boolean
        With LclOptions
            bRet = .UploadInProgress
        End With
        SendingConfigurationToDevice = bRet
    End Function
    ''' <summary>
    ''' A button-started send never marks UploadExecuted True, so it does not block later automatic
    ''' sends. For any other send the passed result is stored, including False.
    ''' </summary>
    Public Sub SendingConfigurationResult(ByVal result As Boolean)
        With LclOptions
            If (.FromSaveBtn Or .FromDownloadBtn) Then
                .UploadExecuted = False
            Else
                .UploadExecuted = result
            End If
        End With
    End Sub
#End Region

    ''' <summary>
    ''' PerformClick raises the Click event of mnuWizard, so the toolbar button and the menu item
    ''' share one handler.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        mnuWizard.PerformClick()
    End Sub

    Private Sub tspRepository_Click(sender As Object, e As EventArgs) Handles tspRepository.Click
        runBrowserRepository()
    End Sub

    ''' <summary>
    ''' Any open browser is closed before a new one is made, so m refers to at most one instance.
    ''' Show(Me) opens it non-modal and owned by this form.
    ''' </summary>
    Private Sub runBrowserRepository()
        If Not m Is Nothing Then
            m.Close()
        End If

        m = New RepositoryBrowser.MainForm
        m.setLanguage(IDLingua)
        m.Show(Me)
    End Sub

    ''' <summary>
    ''' Does the same as the toolbar repository button.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        runBrowserRepository()
    End Sub

    ''' <summary>
    ''' Keeps toolbar item 1 enabled in step with mnuApri, which relies on that item staying at
    ''' index 1 in tlbStandard.
    ''' </summary>
    Private Sub mnuApri_EnabledChanged(sender As Object, e As EventArgs) Handles mnuApri.EnabledChanged
        fmainform.tlbStandard.Items.Item(1).Enabled = mnuApri.Enabled
    End Sub

#Region "social.msdn.microsoft.com/Forums/vstudio/en-US/83c2eb71-f9dd-42d5-afd5-ae6a7510ce5a/how-do-i-find-the-line-of-code-that-called-a-sub?forum=csharpgeneral"
    Public Sub ADebug(Optional ByRef str As String = "")
        Dim st = New System.Diagnostics.StackTrace(True)
        ' Frame 0 is ADebug itself, so frame 1 is its caller. The True argument asks for file and
        ' line details.
        Dim frame = st.GetFrame(1)
    End Sub
#End Region

#Region "GESTIONE DELLA STAMPA IMPIANTO"
    ''' <summary>
    ''' Returns without action when there is no current panel, and only shows a message when no
    ''' report option bits are set. Otherwise BkgrndActivity and semaphore state 2 are set and the
    ''' UI is locked before the worker starts, and RunWorkerCompleted undoes each of these.
    ''' Anteprima travels as the worker argument into e.Result and comes back as bAnt.
    ''' </summary>
    Public Sub StampaImpianto(ByVal Anteprima As Boolean)
        'si controlla che ci sia almeno una tipologia di elemento
        If Not modCE64.CentraleCorrente Is Nothing Then
            If Not OpzioniReport = 0 Then

                BkgrndActivity = True
                Call setSemTmr(2)
                Call setSemAgg(2)
                fmainform.VisualizzaGaugeBar(True)
                Call BloccaChildForm(False)
                fmainform.SetAllMenu(False)

                m_ProgressMonitor.Text = GetLocaleString(IDLingua, "str" & CStr(9258))
                BackgroundWorker1.RunWorkerAsync(Anteprima)
            Else
                MsgBox(GetLocaleString(IDLingua, "str" & CStr(1957)), vbOKOnly, My.Application.Info.Title)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs on a worker thread. If InitDBReport returns 0, CreaDBReport fills the report database
    ''' and receives BackgroundWorker1 so it can report progress. Any other value cancels the work,
    ''' and RunWorkerCompleted then shows no report.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        If modADOReport.InitDBReport = 0 Then
            'viene salvato al centrale du Access per la stampe
            modCE64.CentraleCorrente.CreaDBReport(Me.BackgroundWorker1)
        Else
            e.Cancel = True
            MsgBox(GetLocaleString(IDLingua, "str" & CStr(1958)), vbOKOnly, My.Application.Info.Title)
        End If
        ' Result is set even on cancel, but RunWorkerCompleted reads it only when the work was
        ' neither cancelled nor faulted, because reading Result in those cases throws.
        e.Result = e.Argument
    End Sub
    ''' <summary>
    ''' Raised on the UI thread for each ReportProgress call made during CreaDBReport.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        Me.m_ProgressMonitor.Value = e.ProgressPercentage
    End Sub
    ''' <summary>
    ''' The gauge, child forms and menus are restored whatever the outcome, including error and
    ''' cancel, before any report is shown.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Me.m_ProgressMonitor.Text = ""

        fmainform.VisualizzaGaugeBar(False)
        Call BloccaChildForm(True)
        fmainform.SetAllMenu(True)

        If e.Cancelled = False AndAlso e.Error Is Nothing Then
            Dim bAnt As Boolean

            ' Holds the Anteprima value that StampaImpianto passed to RunWorkerAsync.
            bAnt = CBool(e.Result)

            ' Level 0, whom the report settings (frmSetReport) offer every box, checks every bit;
            ' level 1, which has no area (its login takes Opzioni 0 and the operators window gives
            ' area properties from CE64TMaster on), only 32, 32768, 8192 and 1024; any other level
            ' the same four bits with reports filtered by its area, OperatoreCorrente.Opzioni. The
            ' call order below sets the order in which reports are shown.
            If OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.CE64TInstallatore Then

                ' Example: OpzioniReport = 20 (16 + 4) shows the audio modules report, but only if
                ' some microphone is present, and then ModuloLineePresenti. Bit 8 is clear, so the
                ' outputs report is skipped.
                If (OpzioniReport And 16) <> 0 Then
                    ' The For Each with Exit For shows a report at most once, and only if some
                    ' item qualifies; an empty collection shows nothing. The same pattern recurs
                    ' below.
                    For Each micro As CMicrofono In CentraleCorrente.ModuliAudio
                        If micro.Presente Then
                            ReportHelper.ShowReport(ReportHelper.ReportType.ModuliAudio, Me, bAnt)
                            Exit For
                        End If
                    Next
                End If

                ' Controllo sullo stato delle uscite scatolotto
                If (OpzioniReport And 8) <> 0 Then
                    ReportHelper.ShowReport(ReportHelper.ReportType.ModuliUscitePresenti, Me, bAnt)
                End If

                ' Controllo sullo stato del modulo linee -  scatolotto
                If (OpzioniReport And 4) <> 0 Then
                    ReportHelper.ShowReport(ReportHelper.ReportType.ModuloLineePresenti, Me, bAnt)
                End If

                If (OpzioniReport And 2) <> 0 Then
                    For Each inse As CInseritore In CentraleCorrente.Inseritori
                        If inse.Presente Then
                            ReportHelper.ShowReport(ReportHelper.ReportType.InseritoriPresenti, Me, bAnt)
                            Exit For
                        End If
                    Next
                End If

                ' The keyboards report has no presence check and is shown whenever bit 1 is set.
                If (OpzioniReport And 1) <> 0 Then
                    ReportHelper.ShowReport(ReportHelper.ReportType.TastierePresenti, Me, bAnt)

                    ' Bit 1 also adds the area LED report, but only for the DEFENDER family.
                    If fmainform.FamigliaCentrale = PanelFamily.DEFENDER Then
                        ReportHelper.ShowReport(ReportHelper.ReportType.CentraleAreaLed, Me, bAnt)
                    End If
                End If

                If (OpzioniReport And 32) <> 0 Then
                    ReportHelper.ShowReport(ReportHelper.ReportType.CentraleAree, Me, bAnt)

                    ' ModelloCentrale is cast to PanelModel for the hybrid-model test. For those
                    ' models, bit 32 adds the WLInterno report after the areas report.
                    If Pelromex.Utils.Is_DEFENDER_HYBRID(CType(CentraleCorrente.ModelloCentrale, Pelromex.Utils.PanelModel)) Then
                        ReportHelper.ShowReport(ReportHelper.ReportType.WLInterno, Me, bAnt)
                    End If
                End If

                If (OpzioniReport And 64) <> 0 Then
                    ReportHelper.ShowReport(ReportHelper.ReportType.CentraleAreePartizioni, Me, bAnt)
                End If

                If (OpzioniReport And 128) <> 0 Then
                    For Each area As CArea In CentraleCorrente.Aree
                        ' Bit 128 needs at least one area with a nonzero Dipendenza.
                        If area.Dipendenza <> 0 Then
                            ReportHelper.ShowReport(ReportHelper.ReportType.CentraleAreeComuni, Me, bAnt)
                            Exit For
                        End If
                    Next
                End If

                If (OpzioniReport And 256) <> 0 Then
                    For Each Usc As CUscita In CentraleCorrente.Uscite
                        If Usc.Assegnata Then
                            ' Bits 256 and 512 split assigned outputs by Area: 255 feeds
                            ' UsciteEventi and any other value feeds CentraleAreaUscite.
                            ' Unassigned outputs count for neither.
                            If Usc.Area = 255 Then
                                ReportHelper.ShowReport(ReportHelper.ReportType.UsciteEventi, Me, bAnt)
                                Exit For
                            End If
                        End If
                    Next
                End If

                If (OpzioniReport And 512) <> 0 Then
                    For Each Usc As CUscita In CentraleCorrente.Uscite
                        If Usc.Assegnata Then
                            If Usc.Area <> 255 Then
                                ReportHelper.ShowReport(ReportHelper.ReportType.CentraleAreaUscite, Me, bAnt)
                                Exit For
                            End If
                        End If
                    Next
                End If

                If (OpzioniReport And 1024) <> 0 Then
                    For Each ute As CUtente In CentraleCorrente.Utenti
                        If ute.Attivo Then
                            ReportHelper.ShowReport(ReportHelper.ReportType.CentraleAreaUtenti, Me, bAnt)
                            Exit For
                        End If
                    Next
                End If

                ' Bit 2048 means the dialler for CE64 (its channels and phone book are the plant's)
                ' and external modules for DEFENDER (channels and phone book of its modules).
                ' Other families get no section from bits 2048, 4096 or 8192.
                Select Case fmainform.FamigliaCentrale
                    Case Pelromex.Utils.PanelFamily.CE64
                        If (OpzioniReport And 2048) <> 0 Then
                            ReportHelper.ShowReport(ReportHelper.ReportType.CentraleDialler, Me, bAnt)
                        End If

                        ' Sezione canali
                        If (OpzioniReport And 4096) <> 0 Then
                            For Each can As CCanale In CentraleCorrente.Canali
                                ' Presente is compared with 1 here, unlike the Boolean checks
                                ' elsewhere.
                                If can.Presente = 1 Then
                                    ReportHelper.ShowReport(ReportHelper.ReportType.CentraleAreeCanali, Me, bAnt)
                                    Exit For
                                End If
                            Next
                        End If

                        ' Sezione connessioni
                        If (OpzioniReport And 8192) <> 0 Then
                            For Each connes As CConnessione In CentraleCorrente.Connessioni
                                If connes.Definita Then
                                    ReportHelper.ShowReport(ReportHelper.ReportType.CentraleAreaRubrica, Me, bAnt)
                                    Exit For
                                End If
                            Next

                        End If

                    Case Pelromex.Utils.PanelFamily.DEFENDER
                        ' Sezione moduli esterni
                        If (OpzioniReport And 2048) <> 0 Then
                            For Each mod_ext As CModuloEsterno In CentraleCorrente.ModuliEsterni
                                If mod_ext.Presente Then
                                    ReportHelper.ShowReport(ReportHelper.ReportType.ModuliAusiliari, Me, bAnt)
                                    Exit For
                                End If
                            Next
                        End If
                End Select


                ' Bit 16384 has no presence check.
                If (OpzioniReport And 16384) <> 0 Then
                    ReportHelper.ShowReport(ReportHelper.ReportType.ProgOrario, Me, bAnt)
                End If

                If (OpzioniReport And 32768) <> 0 Then
                    For Each Azione As CAzione In CentraleCorrente.Azioni
                        If Azione.Definita Then
                            ReportHelper.ShowReport(ReportHelper.ReportType.CentraleAreaAzioni, Me, bAnt)
                            Exit For
                        End If
                    Next
                End If

            Else
                ' The administrator order is 32, 32768, 8192, 1024. In the installer branch, 1024
                ' comes before 8192 and 32768 comes last.
                If OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.CE64TAmministratore Then

                    If (OpzioniReport And 32) <> 0 Then
                        ReportHelper.ShowReport(ReportHelper.ReportType.CentraleAree, Me, bAnt)
                    End If

                    If (OpzioniReport And 32768) <> 0 Then
                        For Each Azione As CAzione In CentraleCorrente.Azioni
                            If Azione.Definita Then
                                ReportHelper.ShowReport(ReportHelper.ReportType.CentraleAreaAzioni, Me, bAnt)
                                Exit For
                            End If
                        Next
                    End If

                    Select Case fmainform.FamigliaCentrale
                        Case Pelromex.Utils.PanelFamily.CE64
                            If (OpzioniReport And 8192) <> 0 Then
                                For Each connes As CConnessione In CentraleCorrente.Connessioni
                                    If connes.Definita Then
                                        ReportHelper.ShowReport(ReportHelper.ReportType.CentraleAreaRubrica, Me, bAnt)
                                        Exit For
                                    End If
                                Next
                            End If
                        Case Pelromex.Utils.PanelFamily.DEFENDER
                            ' For PanelFamily.DEFENDER, bit 8192 looks at the combinator modules'
                            ' own Connessioni rather than CentraleCorrente.Connessioni.
                            If (OpzioniReport And 8192) <> 0 Then
                                For Each mod_ext As CModuloEsterno In CentraleCorrente.ModuliEsterni
                                    If mod_ext.Presente And mod_ext.IsCombinatore And Not mod_ext.Escluso Then

                                        ' The report is shown once, for the first present,
                                        ' non-excluded combinator module that has connections;
                                        ' with none it is not shown. Modules with IsCombinatore
                                        ' set must be CCTBUS, or the DirectCast throws
                                        ' InvalidCastException.
                                        If DirectCast(mod_ext, CCTBUS).Connessioni.Count > 0 Then
                                            ReportHelper.ShowReport(ReportHelper.ReportType.CentraleAreaRubrica, Me, bAnt)
                                            Exit For
                                        End If
                                    End If
                                Next
                            End If
                    End Select

                    If (OpzioniReport And 1024) <> 0 Then
                        For Each ute As CUtente In CentraleCorrente.Utenti
                            If ute.Attivo Then
                                ReportHelper.ShowReport(ReportHelper.ReportType.CentraleAreaUtenti, Me, bAnt)
                                Exit For
                            End If
                        Next
                    End If

                Else
                    'qui pertengono gli utenti
                    If (OpzioniReport And 32) <> 0 Then
                        ' For any other level, the reports receive OperatoreCorrente.Opzioni as a
                        ' nullable Integer to filter by the operator's area.
                        ReportHelper.ShowReport(ReportHelper.ReportType.CentraleAreaUtente, Me, bAnt, CType(OperatoreCorrente.Opzioni, Integer?))
                    End If

                    If (OpzioniReport And 32768) <> 0 Then
                        For Each Azione As CAzione In CentraleCorrente.Azioni
                            If Azione.Definita Then
                                ReportHelper.ShowReport(ReportHelper.ReportType.AzioniAreaUtente, Me, bAnt, CType(OperatoreCorrente.Opzioni, Integer?))
                                Exit For
                            End If
                        Next
                    End If

                    Select Case fmainform.FamigliaCentrale
                        Case Pelromex.Utils.PanelFamily.CE64
                            If (OpzioniReport And 8192) <> 0 Then
                                For Each connes As CConnessione In CentraleCorrente.Connessioni
                                    If connes.Definita Then
                                        ReportHelper.ShowReport(ReportHelper.ReportType.CentraleRubricaUtente, Me, bAnt, CType(OperatoreCorrente.Opzioni, Integer?))
                                        Exit For
                                    End If
                                Next
                            End If
                        Case Pelromex.Utils.PanelFamily.DEFENDER
                            If (OpzioniReport And 8192) <> 0 Then
                                For Each mod_ext As CModuloEsterno In CentraleCorrente.ModuliEsterni
                                    If mod_ext.Presente And mod_ext.IsCombinatore And Not mod_ext.Escluso Then

                                        ' The inner Exit For leaves only this inner loop, so the
                                        ' report is shown once for each qualifying module that
                                        ' owns a connection; two such modules numbered 1 and 2
                                        ' show it twice. It uses CentraleAreaRubrica with the area
                                        ' filter, not CentraleRubricaUtente as in the CE64 case.
                                        For Each connes As CConnessione In CentraleCorrente.Connessioni
                                            If connes.ModuloEsterno = mod_ext.Numero Then
                                                ReportHelper.ShowReport(ReportHelper.ReportType.CentraleAreaRubrica, Me, bAnt, CType(OperatoreCorrente.Opzioni, Integer?))
                                                Exit For
                                            End If
                                        Next
                                    End If
                                Next
                            End If
                    End Select

                    If (OpzioniReport And 1024) <> 0 Then
                        For Each ute As CUtente In CentraleCorrente.Utenti
                            If ute.Attivo Then
                                ReportHelper.ShowReport(ReportHelper.ReportType.CentraleAreaUtentiUser, Me, bAnt, CType(OperatoreCorrente.Opzioni, Integer?))
                                Exit For
                            End If
                        Next
                    End If

                End If
            End If


        End If
        ' Reached for every outcome. It clears BkgrndActivity so the main download button acts
        ' again, and sets the semaphores back from 2, as set in StampaImpianto, to 1.
        BkgrndActivity = False
        Call setSemTmr(1)
        Call setSemAgg(1)
    End Sub
#End Region

End Class
