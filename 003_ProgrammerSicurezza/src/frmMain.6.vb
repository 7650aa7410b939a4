' Connects the main form to the panel driver held in LclCE64DRv for key, serial and configuration
' transfers, for encrypting data and for session handling. Most transfer methods write the target
' file path into CE64TDrvNomeFile and then start the driver operation, which takes no path of its
' own, so the property must be set first. LeggiParametriCom and SalvaParametriCom keep the
' m-prefixed connection fields, the CCParam record and the Param.dat file in step. AttivaSessione
' switches the driver session, then uses SetAllMenu and AbilitaMenu to enable menus to match the
' interface type and connection state. ApriImpiantoScaricato registers a panel after a download.
Imports ProgrammerSicurezza.modCE64
Imports System.Threading
Imports System.Timers
Imports System.IO
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
    Public Sub InviaChiaviEl(ByRef NomeFile As String, ByRef StrStato As String)
        ' Resets the gauge to its first step and shows StrStato as its label before the transfer
        ' starts.
        AggiornaGaugeBar(0, 1, 1, StrStato)
        ' The path has to be set before the driver call below, because that call takes no file
        ' argument.
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaChiaviEl()
    End Sub

    Public Sub ScaricaChiaviEl(ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaChiaviEL()
    End Sub

    Public Sub InviaChiaviElNP(ByRef NomeFile As String, ByVal nGruppo As Integer, ByVal par2 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' Only nGruppo reaches the driver; the other integer argument is not forwarded.
        LclCE64DRv.CE64TDrvInviaChiaviElNP(nGruppo)
    End Sub

    Public Function ScaricaChiaviElNP(ByRef NomeFile As String, ByVal index As Integer, ByVal family As Integer, ByVal nGruppo As Byte) As Boolean
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaChiaviELNP(nGruppo)
        ' Returns True whatever the driver call did, so callers get no failure signal from this
        ' method.
        ScaricaChiaviElNP = True
    End Function
    Public Sub InviaSerialsMod(ByRef StrStato As String)
        ' The plant is sent to the panel first, and only then do the serials follow, from the
        ' fixed Serials.dat under NEW_DRV_PATH.
        modCE64.fmainform.InviaImpiantoACentrale()
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NEW_DRV_PATH & "Serials.dat"
        LclCE64DRv.CE64TDrvInviaSerialsMod()
    End Sub

    Public Sub ScaricaSerialsMod(ByRef NomeFile As String)
        ' Only runs when the driver reports an established connection; otherwise it returns
        ' without doing anything or showing a message.
        If LclCE64DRv.CE64TDrvStatoConnessione = CE64TDriver.CE64TStatoDrv.CE64TSesConnOK Then
            AggiornaGaugeBar(0, 1, 1, GetLocaleString(IDLingua, "str" & 1630))
            LclCE64DRv.CE64TDrvNomeFile = NomeFile
            LclCE64DRv.CE64TDrvScaricaSerialsMod()
            ' The same localized string is used both for the gauge label and for the main form
            ' caption.
            fmainform.ScriviCaption(GetLocaleString(IDLingua, "str" & 1630))
        End If
    End Sub
    Public Sub InviaSerialsModNP(ByRef NomeFile As String, ByVal nFamiglia As Integer, ByVal nGruppo As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaSerialsModNP(nFamiglia, nGruppo)
    End Sub

    Public Function ScaricaSerialsModNP(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        ' Unlike the non-NP variant, this one tells the caller whether the request was issued, by
        ' returning False when the driver is not connected.
        If LclCE64DRv.CE64TDrvStatoConnessione = CE64TDriver.CE64TStatoDrv.CE64TSesConnOK Then
            LclCE64DRv.CE64TDrvNomeFile = nomefile
            LclCE64DRv.CE64TDrvScaricaSerialsModNP(family, group)
            ScaricaSerialsModNP = True
        Else
            ScaricaSerialsModNP = False
        End If
    End Function


    '-------------------------------------------------------------------------------
    'DESCRIZIONE: Attiva l'apertura della nuova centrale o di quella attualmente
    '             collegata
    'FUNZIONE:    Public
    'INPUT:       AllOk = Se True la centrale è collegata, altrimenti =False
    '-------------------------------------------------------------------------------
    Public Sub ApriImpiantoScaricato(ByVal AllOk As Boolean)
        Dim i As Integer
        Dim Elem As frmDocument
        Dim L1 As CCentrale
        Dim StrTmp As String

        ' AllOk True means a download finished with the panel connected; False clears the pending
        ' panel and warns the user.
        If AllOk = True Then
            ' A panel that is not yet in ElencoCentrali, or any panel when no child form is open,
            ' is registered as a new plant; otherwise its open document is refreshed.
            If frmChildren.Count = 0 Or ElencoCentrali.Contains(modCE64.CentraleXScarico) = False Then
                If Me.standAloneMode Then
                    RipristinaDaIcona()
                End If
                'Cerco il primo indice libero
                i = 0
                ' Finds the lowest number from 1 whose key is not in frmChildren. For example,
                ' with children "1" and "2" open, i ends at 3. The search stops at 1000 even if
                ' that key is taken.
                Do
                    i = i + 1
                Loop While frmChildren.Contains(CStr(i)) = True And i < 1000
                CentraleXScarico.Numero = CShort(i)
                CentraleXScarico.Nuovo = True
                CentraleXScarico.NomeFile = ""
                ' Default name and description are the localized string 1050 plus the number, for
                ' example "<text> 3"; values already present are kept.
                If CentraleXScarico.Nome = "" Then CentraleXScarico.Nome = Trim$(GetLocaleString(IDLingua, "str" & 1050)) & " " & CentraleXScarico.Numero
                If CentraleXScarico.Descrizione = "" Then CentraleXScarico.Descrizione = Trim$(GetLocaleString(IDLingua, "str" & 1050)) & " " & CentraleXScarico.Numero
                CentraleXScarico.Connessa = True
                ' Aggiungi returns the entry that is now current; the unknown-module flag is read
                ' from that returned object, not from CentraleXScarico.
                CentraleCorrente = ElencoCentrali.Aggiungi(CentraleXScarico)
                If CentraleCorrente.Rilevato_ModuloSconosciuto Then
                    MsgBox(GetLocaleString(modMain.IDLingua, "str" & 8122), MsgBoxStyle.OkOnly, My.Application.Info.Title)
                End If
                ImpostaNuovoImpianto()
            Else 'se la centrale è già caricata deve solo refreshare le configurazioni
                L1 = CentraleXScarico
                ' Child forms are keyed by the panel number as text, so the number of
                ' CentraleXScarico must match an open document's key.
                Elem = frmChildren.Item(CStr(L1.Numero))
                'Se è uno scarico diretto devo aggiornare il TreeView
                Elem.InitTreeCentrale("")
                Elem.InitTreeHardWare("")
                Elem.RipristinaPicDocument()
                Elem = Nothing
                AbilitaMenu()
            End If
            cmdChSessione.Enabled = True
        Else
            If Me.standAloneMode Then
                RipristinaDaIcona()
            End If
            ' On failure the pending panel is dropped before the message, so later code sees no
            ' download in progress.
            CentraleXScarico = Nothing
            MsgBox(GetLocaleString(modMain.IDLingua, "str" & 8002), MsgBoxStyle.OkOnly, My.Application.Info.Title)
        End If
    End Sub

    Public Function ResetRisultatoRichiesta() As Short
        ' Passes through the driver's reset result code unchanged.
        ResetRisultatoRichiesta = LclCE64DRv.CE64TDrvResetRisultatoRichiesta
    End Function
    Public Function CifraDato(ByRef Dato As Short) As Short
        CifraDato = LclCE64DRv.CE64TDrvCripta(Dato)
    End Function


    Public Function DecifraDato(ByRef Dato As Short) As Short
        DecifraDato = LclCE64DRv.CE64TDrvDeCripta(Dato)
    End Function


    Public Function CifraCodice(ByRef Usercode() As Byte) As Byte()
        Dim AppoChr As Short
        Dim StrCnv As New VB6.FixedLengthString(1)
        Dim W As Short
        Dim StrAppo As String
        Dim StrAppo1 As String

        ' The bytes are converted to a string and processed one character at a time, so the output
        ' has the same length as the input.
        StrAppo1 = modMain.BytesArrayToString(Usercode)
        StrAppo = ""
        For W = 1 To Len(StrAppo1)
            StrCnv.Value = Mid(StrAppo1, W, 1)
            ' Characters equal to Chr(255) are copied unchanged and never go through the driver.
            If StrCnv.Value = Chr(255) Then
                StrAppo = StrAppo & StrCnv.Value
            Else
                AppoChr = Asc(StrCnv.Value)
                ' The driver changes AppoChr in place through its reference argument, and the
                ' changed code becomes the output character.
                LclCE64DRv.CE64TDrvCifraFile(AppoChr)
                StrAppo = StrAppo & Chr(AppoChr)
            End If
        Next
        CifraCodice = StringToBytesArray(StrAppo)
    End Function
    Public Function DecifraCodice(ByRef Usercode() As Byte) As Byte()
        Dim AppoChr As Short
        Dim StrCnv As New VB6.FixedLengthString(1)
        Dim W As Short
        Dim StrAppo As String
        Dim StrAppo1 As String

        StrAppo1 = modMain.BytesArrayToString(Usercode)
        StrAppo = ""
        For W = 1 To Len(StrAppo1)
            StrCnv.Value = Mid(StrAppo1, W, 1)
            ' Because Chr(255) is skipped on both sides, these bytes survive a CifraCodice then
            ' DecifraCodice round trip unchanged.
            If StrCnv.Value = Chr(255) Then
                StrAppo = StrAppo & StrCnv.Value
            Else
                AppoChr = Asc(StrCnv.Value)
                ' Mirror of CifraCodice: the driver's decrypt call rewrites AppoChr in place.
                LclCE64DRv.CE64TDrvDeCifraFile(AppoChr)
                StrAppo = StrAppo & Chr(AppoChr)
            End If
        Next
        DecifraCodice = StringToBytesArray(StrAppo)
    End Function

    Public Sub SetAllMenu(ByVal LFlag As Boolean)
        Dim i As Short
        Dim StrAppo As String
        Dim AppoCont As Boolean
        Dim CentrCollegata As Boolean

        ' With no current panel, everything that needs a connection is treated as disconnected.
        If Not CentraleCorrente Is Nothing Then
            CentrCollegata = CentraleCorrente.Connessa
        Else
            CentrCollegata = False
        End If
        ' Upload, download, the toolbar split button at index 6 with its first two entries, and
        ' event download all need both LFlag and a connected panel.
        fmainform.mnuUpload.Enabled = LFlag And CentrCollegata
        fmainform.mnuDownLoad.Enabled = LFlag And CentrCollegata

        fmainform.tlbStandard.Items(6).Enabled = LFlag And CentrCollegata
        CType(fmainform.tlbStandard.Items(6), ToolStripSplitButton).DropDownItems(0).Enabled = LFlag And CentrCollegata
        CType(fmainform.tlbStandard.Items(6), ToolStripSplitButton).DropDownItems(1).Enabled = LFlag And CentrCollegata

        ' This toolbar button is enabled only when no child document is open.
        fmainform.ToolStripButton1.Enabled = LFlag And frmChildren.Count = 0
        fmainform.tspRepository.Enabled = LFlag
        fmainform.mnuWizard.Enabled = LFlag
        fmainform.mnuScaricoEventi.Enabled = LFlag And CentrCollegata

        'le protezioni sono in operatori
        If OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.CE64TLivelloProduzione Or OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.CE64TLivelloAssistenza Then
            'BackUp menu a tendina per disabilitare le voci del sottomenu per il livello produzione
            fmainform.mnuBackUp.Item(CShort(0)).Enabled = False
            ' Production and assistance levels lose both backup entries and the New command,
            ' whatever the connection state.
            fmainform.mnuBackUp.Item(CShort(1)).Enabled = False
            fmainform.mnuNuovo.Enabled = False
            fmainform.tlbStandard.Items(0).Enabled = False
        ElseIf OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.CE64TLivelloSupervisor Or OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.CE64TLivelloDG Then
            'BackUp menu a tendina per disabilitare le voci del sottomenu per il livello produzione
            fmainform.mnuBackUp.Item(CShort(0)).Enabled = False
            ' Supervisor and DG levels get the same restrictions as the branch above.
            fmainform.mnuBackUp.Item(CShort(1)).Enabled = False
            fmainform.mnuNuovo.Enabled = False
            fmainform.tlbStandard.Items(0).Enabled = False
        Else
            'controlla se nel backup EEPROM esiste il file rappresentanto la centrale corrente
            AppoCont = True
            ' AppoCont stays True only if every expected EEPROM backup file exists; a family not
            ' listed here leaves it True.
            Select Case fmainform.FamigliaCentrale
                Case Pelromex.Utils.PanelFamily.CE64
                    i = 0
                    Do
                        ' For this family the loop checks 32 files, EEPR00.dat to EEPR31.dat, with
                        ' two-digit numbers, and stops at the first missing one.
                        StrAppo = NEW_BCK_PATH & "EEPR" & VB6.Format(i, "00") & ".dat"
                        If Not File.Exists(StrAppo) Then
                            AppoCont = False
                            Exit Do
                        End If
                        i = i + 1
                    Loop While i <= 31
                Case Pelromex.Utils.PanelFamily.DEFENDER
                    i = 0
                    Do
                        ' DEFENDER backups use three-digit names from EEPR000 to EEPR511.
                        StrAppo = NEW_BCK_PATH & "EEPR" & VB6.Format(i, "000") & ".dat"
                        If Not File.Exists(StrAppo) Then
                            AppoCont = False
                            Exit Do
                        End If
                        i = i + 1
                    Loop While i <= 511
            End Select
            ' Item 1 also needs the complete backup set found above, while item 0 only needs a
            ' connected panel.
            fmainform.mnuBackUp.Item(CShort(1)).Enabled = LFlag And CentrCollegata And AppoCont
            fmainform.mnuBackUp.Item(CShort(0)).Enabled = LFlag And CentrCollegata
            fmainform.mnuNuovo.Enabled = False
            fmainform.tlbStandard.Items(0).Enabled = False
            ' New is enabled again only on the plain RS232 interface, and only while no panel is
            ' connected.
            If LclCE64DRv.CE64TDrvTipoInterfacciaSessione = CE64TDriver.CE64TTipoInterfacciaSessione.CE64TSesRS232 Then
                fmainform.mnuNuovo.Enabled = LFlag And Not CentrCollegata
                fmainform.tlbStandard.Items(0).Enabled = LFlag And Not CentrCollegata
            End If
        End If


        'ATTENZIONE FUNZIONE RIPETUTA PER "ABILITAMENU()" PER EVITARE ATTIVAZIONE SPURIA DI OPERAZIONI ALTRIMENTI ABILITATE DAL  "ABILITAMENU()"
        Select Case LclCE64DRv.CE64TDrvTipoInterfacciaSessione
            Case CE64TDriver.CE64TTipoInterfacciaSessione.CE64TSesRS232
                ' On RS232 these four items are written only when their state would change; the
                ' items below them are always assigned.
                If fmainform.mnuApri.Enabled <> (LFlag And Not CentrCollegata) Then fmainform.mnuApri.Enabled = LFlag And Not CentrCollegata
                If fmainform.tlbStandard.Items(1).Enabled <> (LFlag And Not CentrCollegata) Then fmainform.tlbStandard.Items(1).Enabled = LFlag And Not CentrCollegata
                If fmainform.mnuImporta.Enabled <> (LFlag And Not CentrCollegata) Then fmainform.mnuImporta.Enabled = LFlag And Not CentrCollegata
                If fmainform.mnuEsci.Enabled <> (LFlag And Not CentrCollegata) Then fmainform.mnuEsci.Enabled = LFlag And Not CentrCollegata
                fmainform.mnuOperatori.Enabled = LFlag And Not CentrCollegata
                fmainform.mnuVisToolBar.Enabled = LFlag And Not CentrCollegata
                fmainform.mnuLingua.Enabled = LFlag And Not CentrCollegata
                fmainform.mnuHelpAbout.Enabled = LFlag And Not CentrCollegata

                fmainform.mnuWindow.Visible = False

                fmainform.mnuSetConn.Enabled = LFlag And Not CentrCollegata

            Case CE64TDriver.CE64TTipoInterfacciaSessione.CE64TSesRS232Tast
                ' In keyboard mode most items follow whether the keyboard form is shown; Open, its
                ' toolbar button and Import are always disabled.
                fmainform.mnuSetConn.Enabled = LFlag And Not frmTastiera.Visualizzata
                fmainform.mnuApri.Enabled = False
                fmainform.tlbStandard.Items(1).Enabled = False
                fmainform.mnuImporta.Enabled = False
                fmainform.mnuEsci.Enabled = LFlag And Not frmTastiera.Visualizzata
                fmainform.mnuOperatori.Enabled = LFlag And Not frmTastiera.Visualizzata
                fmainform.mnuVisToolBar.Enabled = LFlag And Not frmTastiera.Visualizzata
                fmainform.mnuLingua.Enabled = LFlag And Not frmTastiera.Visualizzata
                fmainform.mnuHelpAbout.Enabled = LFlag And Not frmTastiera.Visualizzata

                fmainform.mnuWindow.Visible = False

            Case CE64TDriver.CE64TTipoInterfacciaSessione.CE64TSesRS232Mon
                ' Monitor mode follows the same rule as keyboard mode, using the monitor form's
                ' shown state.
                fmainform.mnuSetConn.Enabled = LFlag And Not frmMonitor.Visualizzata
                fmainform.mnuApri.Enabled = False
                fmainform.tlbStandard.Items(1).Enabled = False
                fmainform.mnuImporta.Enabled = False
                fmainform.mnuEsci.Enabled = LFlag And Not frmMonitor.Visualizzata
                fmainform.mnuOperatori.Enabled = LFlag And Not frmMonitor.Visualizzata
                fmainform.mnuVisToolBar.Enabled = LFlag And Not frmMonitor.Visualizzata
                fmainform.mnuLingua.Enabled = LFlag And Not frmMonitor.Visualizzata
                fmainform.mnuHelpAbout.Enabled = LFlag And Not frmMonitor.Visualizzata

                fmainform.mnuWindow.Visible = False
        End Select
    End Sub


    Public Sub VisualizzaGaugeBar(ByVal VFlag As Boolean)
        ' While DAINVIO is True the label and bar stay visible and VFlag is ignored.
        If DAINVIO = False Then
            lblGauge.Visible = VFlag
            prgBarGauge.Visible = VFlag
        Else
            lblGauge.Visible = True
            prgBarGauge.Visible = True
        End If
    End Sub
    '-------------------------------------------------------------------------------
    'DESCRIZIONE: Legge i Parametri di funzionamento del Driver letti nel file
    '             dei parametri, assegnandoli alle variabili che ne tengono traccia
    'FUNZIONE:    Public
    'INPUT:       ---
    '-------------------------------------------------------------------------------
    Public Sub LeggiParametriCom()
        Dim FN As Short
        Dim NomeFile As String
        Dim StrTmp As String
        Dim MyEx As Exception
        'Se il nuovo file dei parametri non c'e` lo copio da quello vecchio
        FN = FreeFile()
        NomeFile = OLD_DRV_PATH & "Param.dat"
        If File.Exists(NomeFile) Then
            If Not File.Exists(NEW_DRV_PATH & "Param.dat") Then
                FileCopy(NomeFile, NEW_DRV_PATH & "Param.dat")

            End If
        End If

        NomeFile = NEW_DRV_PATH & "Param.dat"
        If File.Exists(NomeFile) Then
            'Apre il file e lo legge

            FileOpen(FN, NEW_DRV_PATH & "Param.dat", OpenMode.Binary)
            ' Reads the whole CCParam record in binary form, so the file layout must match the
            ' structure's current fields.
            FileGet(FN, CCParam)
            FileClose(FN)

        Else
            'il file non esiste , creo la configurazione dalla configurazione del driver per preservare le impostazioni utente
            'dell'ultima sessione
            StrTmp = Trim(Replace(LclCE64DRv.CE64TDrvPortaDiComunicazione, "COM", ""))
            If IsNumeric(StrTmp) Then
                CCParam.Porta = StrTmp
            Else
                CCParam.Porta = 0 ' se è vuoto il nuovo driver assume in automatico il valore zero , uno dei port disponibili
            End If
            ' Baud rate is saved as an index, log2(rate/1200) rounded. For example, 9600 gives
            ' log2(8) = 3 and 19200 gives 4. This index is later used as cmbBps.SelectedIndex.
            CCParam.BRate = Convert.ToInt16(Math.Round(Math.Log(LclCE64DRv.CE64TDrvBaudeRate / 1200, 2), 0))
            CCParam.LModem = LclCE64DRv.CE64TDrvConnessioneModem
            CCParam.MTImeCB = LclCE64DRv.CE64TDrvModemMaxTimeCallBack
            CCParam.MTimeCon = LclCE64DRv.CE64TDrvModemMaxTimeConnection
            CCParam.CDelay = LclCE64DRv.CE64TDrvReadIntervalTimeout
            CCParam.CMult = LclCE64DRv.CE64TDrvReadTotalTimeoutMultiplier
            CCParam.CTotal = LclCE64DRv.CE64TDrvReadTotalTimeoutConstant
            CCParam.SInitA = LclCE64DRv.CE64TDrvStringaModemInitA
            CCParam.SInitB = LclCE64DRv.CE64TDrvStringaModemInitB
            CCParam.SHangUp = LclCE64DRv.CE64TDrvStringaModemHangUp
            CCParam.SCallBack = LclCE64DRv.CE64TDrvStringaModemCallBack
            CCParam.SNumeroTel = LclCE64DRv.CE64TDrvStringaModemTelefono
            ' An empty panel address from the driver defaults to 1.
            CCParam.CAddress = IIf(LclCE64DRv.CE64TDrvIndirizzoCentrale = "", 1, LclCE64DRv.CE64TDrvIndirizzoCentrale)
            CCParam.TAddress = LclCE64DRv.CE64TDrvIndirizzoTastiera
            CCParam.KyebEnOpt = LclCE64DRv.CE64TDRVKeybSet
            CCParam.ModemOpTime = LclCE64DRv.CE64TDrvModemOperationTime
            CCParam.IpEndPoint = LclCE64DRv.CE64TDrvIpEndPoint
        End If

        'SE IL type LclConnInfo contiene il booleano LclConnInfo.valid=true allora sovrascrivo da lì anche l'indirizzo Ip sovrascrivendo quello memorizzato
        'nel file di parametri
        'in questo modo unifico le modalità di immissione
        'in pratica se modifico da ibconfig.ini sovrascrivo da lì
        If LclLanConnectionInfo.Valid = False Then
            'ribalta il valore del file di parametri sul buffer in memoria
            mIpEndPoint = CCParam.IpEndPoint
        Else
            'in caso contrario (se esiste un file di inizializzazione in chiaro ) forza il valore in chiaro in memoria e quindi nel file parametri
            CCParam.IpEndPoint = mIpEndPoint
            ' Into the driver too, on the IP port: Connetti hands it the end point only when stand-alone.
            LclCE64DRv.CE64TDrvIpEndPoint = mIpEndPoint
            ' IndexOf returns -1 when "IP" is not in the list; that value then becomes
            ' mPortaDiComunicazione.
            CCParam.Porta = cmbPort.Items.IndexOf("IP")
        End If


        mPortaDiComunicazione = CCParam.Porta
        mBaudeRate = CCParam.BRate
        mLineaModem = CCParam.LModem

        mMaxTimeCallBack = CCParam.MTImeCB
        mMaxTimeConnection = CCParam.MTimeCon
        mReadIntervalTimeout = CCParam.CDelay
        mReadTotalTimeoutConstant = CCParam.CTotal
        mReadTotalTimeoutMultiplier = CCParam.CMult

        mStringaInitA = CCParam.SInitA
        mStringaInitB = CCParam.SInitB
        mStringaHangUp = CCParam.SHangUp
        mStringaCallBack = CCParam.SCallBack
        mStringaNumeroTel = CCParam.SNumeroTel
        ' The phone number and the panel address are also pushed into the driver here; the other
        ' fields are only kept in the m-prefixed fields.
        LclCE64DRv.CE64TDrvStringaModemTelefono = mStringaNumeroTel

        mIndirizzoCentrale = CCParam.CAddress
        LclCE64DRv.CE64TDrvIndirizzoCentrale = mIndirizzoCentrale

        mIndirizzoTastiera = CCParam.TAddress
        mKeyboardSet = CCParam.KyebEnOpt
        mModemOperationTime = CCParam.ModemOpTime

        ' bNoSavePar stays True only while the combos and checkbox are loaded from the stored
        ' values.
        bNoSavePar = True
        Try
            ' An out-of-range stored index throws here, and the controls keep their previous
            ' selection.
            cmbPort.SelectedIndex = mPortaDiComunicazione
            cmbBps.SelectedIndex = mBaudeRate
            chkModem.Checked = mLineaModem
        Catch MyEx
            'quando errore lascia le opzioni come di default
        End Try
        bNoSavePar = False
        ' Runs after the flag is cleared, so control enabling reflects the values just loaded.
        EnableDisableControls()

    End Sub

    '-------------------------------------------------------------------------------
    'DESCRIZIONE: Salva i Parametri di funzionamento attuali del Driver sul file
    '             dei parametri
    'FUNZIONE:    Public
    'INPUT:       ---
    '-------------------------------------------------------------------------------
    Public Sub SalvaParametriCom()
        Dim FN As Short

        ' Copies every m-prefixed connection field back into CCParam, so the file written below
        ' mirrors the in-memory state.
        CCParam.Porta = mPortaDiComunicazione
        CCParam.BRate = mBaudeRate
        CCParam.LModem = mLineaModem
        CCParam.MTImeCB = mMaxTimeCallBack
        CCParam.MTimeCon = mMaxTimeConnection
        CCParam.CDelay = mReadIntervalTimeout
        CCParam.CMult = mReadTotalTimeoutMultiplier
        CCParam.CTotal = mReadTotalTimeoutConstant
        CCParam.SInitA = mStringaInitA
        CCParam.SInitB = mStringaInitB
        CCParam.SHangUp = mStringaHangUp
        CCParam.SCallBack = mStringaCallBack
        CCParam.SNumeroTel = mStringaNumeroTel
        CCParam.CAddress = mIndirizzoCentrale
        CCParam.TAddress = mIndirizzoTastiera
        CCParam.KyebEnOpt = mKeyboardSet
        CCParam.ModemOpTime = mModemOperationTime
        CCParam.IpEndPoint = mIpEndPoint

        'ALLINEA IL DRIVER DOPO UNA CONNESSIONE MODEM
        Dim ConnInfo As CE64TDriver.CE64TDrv.LclIpEndPoint
        ' A new driver end point is built field by field from CCParam and assigned, so the driver
        ' matches the saved host, port and authentication values.
        ConnInfo = New CE64TDriver.CE64TDrv.LclIpEndPoint
        ConnInfo.HostAddress = CCParam.IpEndPoint.HostAddress
        ConnInfo.Port = CCParam.IpEndPoint.Port
        ConnInfo.AuthenticationCode = CCParam.IpEndPoint.AuthenticationCode
        ConnInfo.AuthenticationPort = CCParam.IpEndPoint.AuthenticationPort
        LclCE64DRv.CE64TDrvIpEndPoint = ConnInfo


        FN = FreeFile()
        Dim NomeFile As String = OLD_DRV_PATH & "Param.dat"
        ' Same migration rule as in LeggiParametriCom, so a save never writes before an existing
        ' old file has been copied.
        If File.Exists(NomeFile) AndAlso Not File.Exists(NEW_DRV_PATH & "Param.dat") Then
            FileCopy(NomeFile, NEW_DRV_PATH & "Param.dat")
        End If
        FileOpen(FN, NEW_DRV_PATH & "Param.dat", OpenMode.Binary)
        If Err.Number = 0 Then
            ' The record is written in binary form at the start of the file, with the same layout
            ' that LeggiParametriCom reads.
            Call FilePut(FN, CCParam)
        End If
        FileClose(FN)

    End Sub

    '-------------------------------------------------------------------------------
    'DESCRIZIONE: Attiva/Disattiva la sessione
    'FUNZIONE:    Public
    'INPUT:       OnOff  
    '-------------------------------------------------------------------------------
    Public Function AttivaSessione(ByVal OnOff As Boolean) As Boolean
        Dim StrAppo As String

        ' Starts as True and is set to False when the driver call fails, or when a connect on
        ' RS232 with open documents finds no current panel.
        AttivaSessione = True
        ' The driver call takes no argument; a return of 0 means success, and OnOff only chooses
        ' which UI handling follows.
        If LclCE64DRv.CE64TDrvAbilitaDisabilitaSessione() = 0 Then
            Dim NewElem As CCentrale
            'La sessione si è correttamente connessa/sconnessa
            Select Case LclCE64DRv.CE64TDrvTipoInterfacciaSessione
                Case CE64TDriver.CE64TTipoInterfacciaSessione.CE64TSesRS232
                    If OnOff Then
                        cmdChSessione.Enabled = False
                        ' With no open document, connecting starts the read of the panel that is
                        ' present; otherwise the current panel is marked connected and the menus
                        ' are refreshed.
                        If fmainform.frmChildren.Count = 0 Then
                            fmainform.AbilitaMenu()
                            fmainform.ScaricaPresente()
                        Else
                            If Not CentraleCorrente Is Nothing Then
                                ADebug("CentraleCorrente connessa")
                                CentraleCorrente.Connessa = True
                            Else
                                ADebug("CentraleCorrente=nothing")
                                AttivaSessione = False
                                Exit Function
                            End If
                            BloccaChildForm(True)
                            fmainform.AbilitaMenu()
                            fmainform.SetAllMenu(True)
                            If BkgrndActivity = False And CentraleCorrente.Connessa = True Then
                                Me.Refresh()
                                Dim i As Integer = 0
                                ' Waits while the connection is still being set up, polling every
                                ' 200 ms for at most 30,000 ms (150 polls), then continues either
                                ' way.
                                While LclCE64DRv.CE64TDrvStatoConnessione = CE64TDriver.CE64TStatoDrv.CE64TSesConnInCorso
                                    Thread.Sleep(200)
                                    i = i + 200
                                    If i >= 30 * (1000) Then
                                        Exit While
                                    End If
                                End While
                                If ModelloDaCentrale <> CentraleCorrente.ModelloCentrale Then

                                End If
                            End If
                            ' The modified-panel download runs only when a selection is valid and
                            ' no background activity is running.
                            If LclSelectObj.Valid = True AndAlso (BkgrndActivity = False And Not CentraleCorrente Is Nothing) Then
                                fmainform.ScaricaPresenteModificata()
                            End If
                        End If
                    Else
                        ' Disconnecting marks every known panel as not connected, not only the
                        ' current one, before the menus are recomputed.
                        For Each NewElem In ElencoCentrali.Elenco
                            NewElem.Connessa = False
                        Next NewElem
                        If Not CentraleCorrente Is Nothing Then CentraleCorrente.Connessa = False
                        AzioneSelezionata = Azioni.Nessuna
                        cmdChSessione.Enabled = False
                        BloccaChildForm(True)
                        fmainform.AbilitaMenu()
                        fmainform.SetAllMenu(True)

                    End If
                Case CE64TDriver.CE64TTipoInterfacciaSessione.CE64TSesRS232Tast
                    If OnOff Then
                        cmdChSessione.Enabled = True
                        AzioneSelezionata = Azioni.Nessuna
                        fmainform.AbilitaMenu()
                        ' In keyboard mode the general menus are disabled through
                        ' SetAllMenu(False) while the virtual keyboard session is open.
                        fmainform.SetAllMenu(False)
                        TastieraVirtuale = True
                    Else
                        ' Closing the keyboard session comes before the menus are re-enabled, so
                        ' SetAllMenu sees the keyboard form's new state.
                        frmTastiera.CloseSession()
                        fmainform.AbilitaMenu()
                        fmainform.SetAllMenu(True)
                        cmdChSessione.Enabled = False
                        TastieraVirtuale = False
                        AzioneSelezionata = Azioni.Nessuna
                    End If
                Case CE64TDriver.CE64TTipoInterfacciaSessione.CE64TSesRS232Mon
                    If OnOff Then
                        ApriMonitor()
                    Else
                        ' The monitor session is closed first, for the same reason as the keyboard
                        ' case.
                        frmMonitor.CloseSession()
                        cmdChSessione.Enabled = False
                        fmainform.AbilitaMenu()
                        fmainform.SetAllMenu(True)
                    End If
            End Select
        Else
            ' A nonzero driver result leaves the UI as it was and returns False.
            AttivaSessione = False
        End If
    End Function
End Class
