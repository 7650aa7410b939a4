Imports System.ComponentModel
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Public WithEvents mnuWindow As System.Windows.Forms.ToolStripMenuItem
#End Region

#Region "Versione ETHERNET/ALARAMFIRE"

#End Region

#Region "Codice Aggiunto Per Compatibilitï¿½ V4.0"

    'Indica il tipo di modello di Central selezionato


    Public Property Modello As Pelromex.Utils.PanelModel
        Get
            Return m_Modello
        End Get
        Set(ByVal Value As Pelromex.Utils.PanelModel)
            m_Modello = Value
        End Set
    End Property

    Public ReadOnly Property FamigliaCentrale As Pelromex.Utils.PanelFamily
        Get
            ' The family is derived from the model on every read, so it follows changes to
            ' Modello.
            Return Pelromex.Utils.GetFamigliaCentrale(m_Modello)
        End Get
    End Property
#End Region


    Public WithEvents LclCE64DRv As CE64TDriver.CE64TDrv

    Public Property standAloneMode() As Boolean
        Get
            Return mStandAloneMode
        End Get
        Set(ByVal Value As Boolean)
            mStandAloneMode = Value
        End Set
    End Property

    Public Property RptChildren() As Dictionary(Of String, System.Windows.Forms.Form)
        Get
            Return _rptChildren
        End Get
        Set(ByVal Value As Dictionary(Of String, System.Windows.Forms.Form))
            _rptChildren = Value
        End Set
    End Property

    Public ReadOnly Property IpKey() As String
        Get
            IpKey = String.Empty

            'devo costruire la stringa
            If mIpEndPoint.Port <> 0 And mIpEndPoint.HostAddress <> Nothing Then
                IpKey = mIpEndPoint.HostAddress
            End If
        End Get
    End Property

    Private Sub chkModem_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        '
        If Not BkgrndActivity Then LclCE64DRv.CE64TDrvConnessioneModem = chkModem.Checked

        If bNoSavePar = True Then
            ' nulla da fare
        Else
            Call SalvaParametriCom()
        End If
    End Sub

    Private Sub cmbBps_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbBps.SelectedIndexChanged
        ' mBaudeRate holds the list index, not the rate. The driver gets the numeric rate parsed
        ' from the text, and CInt throws if that text is not a number.
        mBaudeRate = cmbBps.SelectedIndex
        LclCE64DRv.CE64TDrvBaudeRate = CInt(cmbBps.Text)

        ' While First is True the stored timeouts are kept and only pushed to the driver.
        ' Otherwise they are picked from the selected rate index. Intervals halve as the rate
        ' doubles: 240, 120, 60 for 1200, 2400, 4800.
        If First = False Then
            Select Case mBaudeRate
                Case 0 '1200
                    mReadIntervalTimeout = 240
                    mReadTotalTimeoutMultiplier = 5
                    mReadTotalTimeoutConstant = 2000
                Case 1 '2400
                    mReadIntervalTimeout = 120
                    mReadTotalTimeoutMultiplier = 4
                    mReadTotalTimeoutConstant = 2000
                Case 2 '4800
                    mReadIntervalTimeout = 60
                    mReadTotalTimeoutMultiplier = 3
                    mReadTotalTimeoutConstant = 2000
                Case 3, 4 '9600, 19200
                    mReadIntervalTimeout = 30
                    mReadTotalTimeoutMultiplier = 1
                    mReadTotalTimeoutConstant = 1000
                Case 5 '38400
                    mReadIntervalTimeout = 45
                    mReadTotalTimeoutMultiplier = 2
                    mReadTotalTimeoutConstant = 2000
                Case 6 '57600
                    mReadIntervalTimeout = 45
                    mReadTotalTimeoutMultiplier = 2
                    mReadTotalTimeoutConstant = 2000
            End Select
        End If

        LclCE64DRv.CE64TDrvReadIntervalTimeout = mReadIntervalTimeout
        LclCE64DRv.CE64TDrvReadTotalTimeoutMultiplier = mReadTotalTimeoutMultiplier
        LclCE64DRv.CE64TDrvReadTotalTimeoutConstant = mReadTotalTimeoutConstant

        ' While bNoSavePar is set, changes reach the driver but are not saved.
        If bNoSavePar = True Then
            ' nulla da fare
        Else
            Call SalvaParametriCom()
        End If
    End Sub

    Private Sub cmbPort_EnabledChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbPort.EnabledChanged
        ' When the port box becomes enabled again and auto-exit is on, both semaphore flags are
        ' cleared so later status events are skipped. The form then closes 500 ms later through a
        ' timer, not inside this handler.
        If mAutoExitOnDisconnected And cmbPort.Enabled Then
            Call setSemTmr(2)
            Call setSemAgg(2)
            Dim t As New System.Windows.Forms.Timer
            t.Interval = 500
            AddHandler t.Tick, AddressOf AutoClose
            t.Enabled = True
        End If
    End Sub

    Public Sub AutoClose(ByVal sender As Object, ByVal e As EventArgs)
        ' The timer is disabled before closing so it fires only once.
        Dim t As System.Windows.Forms.Timer = CType(sender, System.Windows.Forms.Timer)
        t.Enabled = False
        Me.Close()
    End Sub

    Private Sub cmbPort_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbPort.SelectedIndexChanged
        ' Porta di comunicazione con la centralina
        '
        mPortaDiComunicazione = CShort(cmbPort.SelectedIndex)
        LclCE64DRv.CE64TDrvPortaDiComunicazione = cmbPort.Text

        EnableDisableControls()

        If bNoSavePar = True Then
            ' nulla da fare
        Else
            Call SalvaParametriCom()
        End If
    End Sub

    Private Sub cmdChSessione_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdChSessione.Click
        ' Chiude la sessione in uso e chiede le credenziali
        ' per aprirne un' altra
        '
        If BkgrndActivity Then Exit Sub
        ' The session in use, not the one asked next (Tastiera remota asks the keypad before this).
        Select Case LclCE64DRv.CE64TDrvTipoInterfacciaCentraleCorrente
            Case CE64TDriver.CE64TTipoInterfacciaSessione.CE64TSesRS232

                If Not CentraleCorrente Is Nothing Then
                    'Chiudo l'eventuale finestra aperta
                    Dim d As frmDocument = frmChildren.Item(CentraleCorrente.Numero)

                    ' If the document is still displayed after Close, the session change is
                    ' abandoned.
                    d.Close() ' devo chiudere la videata client

                    If d.Visualizzata Then Exit Sub
                    ' Its closing ended the session and asked for the link to close: a change keeps it.
                    Disconnect_needed = False
                End If

            Case CE64TDriver.CE64TTipoInterfacciaSessione.CE64TSesRS232Tast
                'Close tastiera
                Call My.Forms.frmTastiera.CloseSession()

            Case CE64TDriver.CE64TTipoInterfacciaSessione.CE64TSesRS232Mon
                'Close monitor
                Call My.Forms.frmMonitor.CloseSession()

        End Select
        ' Pending up/down requests are cleared before the login dialog reopens in reconnection
        ' mode. CambiaSessione runs after the dialog returns.
        Call ResetComunicazione()

        My.Forms.frmLogin.Riconnessione = True

        Call VB6.ShowForm(My.Forms.frmLogin, 1, Me)
        ' Only this box keeps the code: Connetti's asks for it again.
        My.Forms.frmLogin.Riconnessione = False
        Call CambiaSessione()
    End Sub

    Public Sub ResetComunicazione()
        '
        If DAINVIO Then
            DAINVIO = False
        End If
        fmainform.ReqDaEvadereUp = 0
        fmainform.ReqDaEvadereDn = 0
        AzioneSelezionata = 0

    End Sub

    Private Sub Disconnetti()
        ' Chiude la comunicazione con la centralina
        '
        If BkgrndActivity Then Exit Sub
        AzioneSelezionata = 0
        ' Keyboard and monitor sessions are closed only when the link was enabled. Every path
        ' still marks the disconnect as pending.
        If LclCE64DRv.CE64TDrvConnessioneAbilitata Then
            Call Connetti(False)
            Call SetAllMenu(True)

            If My.Forms.frmTastiera.Visualizzata Then
                Call My.Forms.frmTastiera.CloseSession()
                Call fmainform.AbilitaMenu()
                TastieraVirtuale = False
            End If
            If My.Forms.frmMonitor.Visualizzata Then
                Call My.Forms.frmMonitor.CloseSession()
                Call fmainform.AbilitaMenu()
            End If


        End If

        If DAINVIO Then
            DAINVIO = False
        End If
        CodiceOperatoreAttivo = False

        '
        Disconnect_needed = True

    End Sub

    Private Sub ReallyDisconnect()
        ' Chiude la comunicazione con la centralina
        '
        If LclCE64DRv.CE64TDrvChiudiConnessione() <= 0 Then
            MsgBox(GetLocaleString(IDLingua, "str" & CStr(1960)), MsgBoxStyle.OkOnly, Me.Text)
        End If

        '
        If My.Forms.frmTastiera.Visualizzata Then Call My.Forms.frmTastiera.CloseSession() 'ok chiudo


        ' The send and download state machines are stopped and the child forms locked before the
        ' operator state is cleared.
        strServer = ""
        ' With the link gone the session asked next is configuration again, as at start (the menus follow it).
        TipoInterfacciaSessione = CE64TDriver.CE64TTipoInterfacciaSessione.CE64TSesRS232
        Call EndSendingConfigurationToDevice()
        Call SM_Scarico.StopScaricoSM()
        Call SM_invio.StopInvioSM()
        Call EndReadingConfigurationFromDevice()
        Call BloccaChildForm(True)

        AzioneSelezionata = 0
        CodiceOperatoreAttivo = False
        CodiceUtenteSessione = ""
        ' The pending flag is cleared last, so a repeated status event will not close the link
        ' again.
        Disconnect_needed = False
    End Sub


    Private Sub Login()
        ' Chiede le crendeziali per attivare una sessione
        '
        If BkgrndActivity Then Exit Sub
        cmdChSessione.Enabled = False
        cmdMainConnect.Enabled = False

        If Not (CodiceOperatoreAttivo) Then
            My.Forms.frmLogin.Riconnessione = False

            ' An aborted login schedules a disconnect instead of activating a session.
            If My.Forms.frmLogin.ShowDialog() = System.Windows.Forms.DialogResult.Abort Then
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Disconnect_needed = True
                Exit Sub

            End If
        Else
            ' No box for a code already active (the command line's): the session takes the
            ' operator's level, as the box's user type.
            TipoUtenteSessione = OperatoreCorrente.Livello
        End If

        ' The panel's info from the session before is dropped before the session opens: what the
        ' new one tells when it opens (the send waits for 3 or 114) is kept.
        fmainform.InfoDaCentrale = 0
        ' A session is activated only when an operator code is active, either from before or from
        ' this login.
        If CodiceOperatoreAttivo Then
            Call AttivaSessione(True)
        End If

        If DAINVIO Then
            DAINVIO = False
        End If
        fmainform.IndirizzoModulo = CStr(30)
        If RichiestaDiVerifica Then
            RichiestaDiVerifica = False
        End If
    End Sub

    Private Sub cmdOption_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdOption.Click
        If BkgrndActivity Then Exit Sub
        '' la form per settare il modem

        Call VB6.ShowForm(My.Forms.frmModemOption, 1, Me)

    End Sub


    Private Sub fraAree_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        ' WinForms flags become VB6 codes by integer division. Left (&H100000) gives 1 and Right
        ' (&H200000) gives 2. Shift (&H10000) gives 1, Control 2, Alt 4.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim x As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

        If Not CentraleCorrente Is Nothing Then ' segnalo errore...
            ' The popup is offered only when no background work runs and the current panel is not
            ' connected.
            If BkgrndActivity Or CentraleCorrente.Connessa Then Exit Sub

            If Button = System.Windows.Forms.MouseButtons.Right / &H100000 Then
                ' posso fare una cosa simile per le aree
                ' "popup" menu.
                Call PopupMenu(mnuVisToolBar)
            End If

        End If
    End Sub
    Private Sub tlbConnessione_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim x As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

        If Not CentraleCorrente Is Nothing Then ' segnalo errore...
            If BkgrndActivity Or CentraleCorrente.Connessa Then Exit Sub

            If Button = System.Windows.Forms.MouseButtons.Right / &H100000 Then
                ' posso fare una cosa simile per le aree
                ' "popup" menu.
                Call PopupMenu(mnuVisToolBar)
            End If

        End If
    End Sub



    ''' <summary>
    ''' v = 0 only reads the flag, 1 sets it True, 2 sets it False. The resulting flag is returned,
    ''' and access is guarded only when SemAgg exists.
    ''' </summary>
    Public Function setSemAgg(ByVal v As Short) As Boolean
        ' aggiorno lo stato di abilitazione di invio da parte dei 

        If SemAgg Is Nothing Then
        Else
            SemAgg.WaitOne()
        End If

        Select Case v
            Case 0
            Case 1
                SemaforoAggStato = True
            Case 2
                SemaforoAggStato = False
        End Select

        'controllo della variabile globale e rilascio del semaforo
        setSemAgg = SemaforoAggStato
        If SemAgg Is Nothing Then
        Else
            SemAgg.Release()
        End If
    End Function
    'methods and events for CE64TDriver object
    'lclCe64Drv Events
    Private Sub LclCe64Drv_evCE64TDrvAggiornaStato(ByVal ConnessioneAbilitata As Boolean, ByVal Sessione As Short, ByVal RisultatoConnessione As Short, ByVal RisultatoAutenticazione As Short, ByVal UtenteCorrente As Short, ByVal TipoSess As Short, ByVal Porta As String) Handles LclCE64DRv.evCE64TDrvAggiornaStato
        ' Aggiornamento dello stato della comunicazione con la centralina

        If setSemAgg(0) Then
            ' posso usare il semaforo
            Call setSemAgg(2) ' disabilito l' accesso all' elab

            StatoSessioneCorrente = Sessione
            Dim connesse As Boolean = Not (ElencoCentrali.Connesse())

            Dim connessione_abilitata As Boolean
            Dim falsa_password As Boolean
            Dim esito_positivo As Boolean

            Select Case TipoSess
                Case CE64TDriver.CE64TDrv.CE64TDrvTipoSessione.S_NessunaSessione
                    lastSession = CE64TDriver.CE64TDrv.CE64TDrvTipoSessione.S_NessunaSessione

                Case CE64TDriver.CE64TDrv.CE64TDrvTipoSessione.S_Tastiera

                    ' Keyboard handling is refreshed while its form is visible, or on the first
                    ' event after switching into a keyboard session.
                    If My.Forms.frmTastiera.Visible Or lastSession <> CE64TDriver.CE64TDrv.CE64TDrvTipoSessione.S_Tastiera Then
                        My.Forms.frmTastiera.GestioneTastiera()
                    End If
                    lastSession = CE64TDriver.CE64TDrv.CE64TDrvTipoSessione.S_Tastiera

                Case CE64TDriver.CE64TDrv.CE64TDrvTipoSessione.S_Monitor

                    lastSession = CE64TDriver.CE64TDrv.CE64TDrvTipoSessione.S_Monitor


                    If My.Forms.frmMonitor.Visualizzata Then

                        My.Forms.frmMonitor.AggiornaStatoCentralecorrente()

                        If ConnessioneAbilitata Then
                            My.Forms.frmMonitor.sspComunic.Text = GetLocaleString(IDLingua, "str" & CStr(1025)) & " = ON (RC=" & RisultatoConnessione & ")" & Chr(13) & Chr(10)
                        Else
                            My.Forms.frmMonitor.sspComunic.Text = GetLocaleString(IDLingua, "str" & CStr(1025)) & " = OFF (RC=" & RisultatoConnessione & ")" & Chr(13) & Chr(10)
                        End If
                        If (Sessione < 0) Then
                            My.Forms.frmMonitor.sspComunic.AppendText(GetLocaleString(IDLingua, "str" & CStr(1166)) & " : " & GetLocaleString(IDLingua, "str" & CStr(1843)) & " (" & Sessione & ")")
                        Else
                            ' The session text id is 1702 plus the session code, so session 2
                            ' reads "str1704". Negative codes use text 1843 and show the raw code.
                            My.Forms.frmMonitor.sspComunic.AppendText(GetLocaleString(IDLingua, "str" & CStr(1166)) & " : " & GetLocaleString(IDLingua, "str" & CStr(1702 + Sessione)) & " (SR: " & StatoRichiesta & ")")
                        End If

                    End If



            End Select


            ' PctFlagOn flips on every handled status event.
            PctFlagOn = Not (PctFlagOn)
            StatoRichiesta = LclCE64DRv.CE64TDrvRisultatoRichiesta

            connessione_abilitata = ConnessioneAbilitata
            falsa_password = (RisultatoAutenticazione <> 0)
            ' Success needs three things: the connection is enabled, authentication returned 0,
            ' and the request result is exactly 3.
            esito_positivo = connessione_abilitata And (Not (falsa_password) And (StatoRichiesta = 3))


            ' Disconnetti only sets Disconnect_needed. The driver is actually closed here, once
            ' the driver reports no active session, or at once when the link is already off (a
            ' Connetti that failed): left pending, it would close the next link as it opens.
            If Disconnect_needed And (Sessione = CE64TDriver.CE64TDrv.CE64TDrvTipoSessione.S_NessunaSessione Or Not ConnessioneAbilitata) Then ReallyDisconnect()
            If Sessione <> oldsess Then
                oldsess = Sessione
            End If


            ' se esito positivo vuol dire che e' appena capitato attiva : aggiorna variabili

            If esito_positivo Then
                ' With AutoConnect on, a success sets exit code 128 and closes the form. Otherwise
                ' it shows a message. Either way the result is reset and the link is closed.
                If Not (LclOptions.AutoConnect) Then
                    MsgBox(GetLocaleString(IDLingua, "str" & CStr(1906)), MsgBoxStyle.OkOnly)
                Else
                    LclOptions.ExitCode = 128
                    Me.Close()
                End If
                ResetRisultatoRichiesta()
                ReallyDisconnect() 'disconnect 

            End If

            ' A connection result above 1 on an enabled link schedules a disconnect for the next
            ' event with no session.
            If ConnessioneAbilitata And RisultatoConnessione > 1 Then
                Disconnect_needed = True
            End If


            If Not IsNothing(LclCE64DRv) Then
                If ReqDaEvadereUp <> 0 Then
                    ' UPDATE 2011
                    LenFileAttesa = LclCE64DRv.CE64TDrvLenRisultato + 3
                End If
                Call VisualizzaStatoConnessione(ConnessioneAbilitata, RisultatoConnessione, Me)
                Call AggiornaStatusBar(ConnessioneAbilitata, Sessione, RisultatoAutenticazione, UtenteCorrente, TipoSess)
                Call AggiornaPulsantiEMenu(ConnessioneAbilitata, Sessione, RisultatoAutenticazione)
            End If
            Call setSemAgg(1) ' posso ripristinare l' accesso a 'sto punto.....
        End If

    End Sub
    Private Sub cmdMainConnect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdMainConnect.Click
        '
        If BkgrndActivity Then Exit Sub
        AzioneSelezionata = 0
        If LclCE64DRv.CE64TDrvConnessioneAbilitata Then ' Sconnessione
            ' disconnessione automatica dopo la seriale
            ' e stato del modem settato
            LclOptions.AutoConnect = False
            Disconnetti()
        Else ' Connessione
            ' Appena premo connetti cambio l' identificativo del menu
            If Not IsNothing(CentraleCorrente) Then CentraleCorrente.SetToBeSent(True)
            Connetti(True)
        End If

        If DAINVIO Then

            DAINVIO = False
        End If

    End Sub

    Private Sub MDIForm_Initialize_Renamed()
        ' Avvio
    End Sub
End Class
