' Reads data from the central unit and its external modules as a queue of steps run by a polled
' state machine. IniziaScaricoCompletoSM builds the opcode table and seeds the queue. Each call of
' ScaricoCompletoSM then makes one transition: it takes the next step through ProssimoInvio, sends
' the step's request through the table's request function, and checks for the reply file with the
' table's reply handler. Handlers add further steps with AddScaricoStep as replies show what
' changed. A field set to SCSM_ALL expands into one step per family, index or group. SCSM and
' AzioneSelezionata are shared by every function here; the latter chooses which central-unit
' object each read fills and what happens when the queue runs dry.
Imports Microsoft.VisualBasic.Compatibility

Module SM_Scarico
    ''' <summary>
    ''' State of the running read, kept in the single module field SCSM. Operation holds an Op
    ''' value, CurrentOp is the row of ScaricoOps for CurrentStep, and Filename is the reply file
    ''' the current step waits for; it stays empty until InviaPacchettoRichiesta builds it.
    ''' </summary>
    Structure SCSM_Struct
        Dim Operation As Integer
        Dim CurrentOp As Integer
        ''' <summary>
        ''' When nonzero, Res replaces the table row's resource number in the progress text built by
        ''' InviaPacchettoRichiesta.
        ''' </summary>
        Dim Res As Integer
        Dim CurrentOpcode As Integer
        Dim IndiceCorrente As Integer
        Dim Filename As String
        Dim Par1 As Integer
        Dim Par2 As Integer
        ''' <summary>
        ''' Appended to the progress text. ProssimoInvio sets it to the one-based index for counted
        ''' steps and adds the module's name for external modules.
        ''' </summary>
        Dim ProgressStr As String
        Dim CurrentStep As ScaricoStep
    End Structure

    ''' <summary>
    ''' One queued read. Family, Index and Group may hold SCSM_ALL, which ProssimoInvio expands into
    ''' concrete copies before the step runs. A ModuleAddress equal to INDIRIZZO_CENTRALE targets
    ''' the central unit; any other value targets an external module.
    ''' </summary>
    Structure ScaricoStep
        Dim Opcode As Integer
        Dim Family As Integer
        Dim Index As Integer
        Dim Group As Integer
        Dim ModuleAddress As Integer
    End Structure

    Enum CFG
        Centrale = 0
        MPE
    End Enum

    ''' <summary>
    ''' Family numbers of the opcode 146 rows. ScaricaDevStructIFR checks the step's index against
    ''' the module's device count for the matching family.
    ''' </summary>
    Enum ModWLDevFamilies
        Sensor = 0
        Siren
        RemoteControl
        Keypad
    End Enum

    ''' <summary>
    ''' States of ScaricoCompletoSM, with implicit values Idle 0, Send 1, Receive 2, Err 3, Start 4
    ''' and Fine 5. isScaricoSMRunning counts every value except Idle as running.
    ''' </summary>
    Enum Op
        Idle = 0
        Send
        Receive
        Err
        Start
        Fine
    End Enum

    ''' <summary>
    ''' Symbolic sizes stored in the max and Group fields of ScaricoStepStruct. GetNMAXValue turns
    ''' each one into a count, and None gives 0.
    ''' </summary>
    Enum NMAXs
        None = 0
        Tastiere
        Inseritori
        Moduli_Input
        Moduli_Output
        MPE
        NomiLinee
        NomiUscite
        NomiPartizioni
        NomiTastiere
        NomiInseritori
        NomiModuliInput
        NomiModuliOutput
        NomiUtenti
        NomiAzioni
        NomiMPE
        NomiCanali
        NomiConnessioni
        Partizioni
        Linee
        LineePiu1
        Supertasti
        Uscite
        Led
        GruppiEventiUscite
        Utenti
        Canali
        Connessioni
        TagsGroups
        AreaGroups
        SerialsTastiere
        SerialsInseritori
        SerialsMod_Ingresso
        SerialsMod_Uscita
        SerialsMPE
        GruppiEventi
        GruppiAzioni
        Areas
        ModWLFamilies
        ModWLDevices
        ModWLRCKeys
        ModWLModules
    End Enum

    ''' <summary>
    ''' Same numbering as the Family of the opcode 119 rows: 0 for the Uscite row, 1 for the Led
    ''' row, 2 for the Canali row.
    ''' </summary>
    Enum TipoEventi
        Uscite = 0
        LedTastiere = 1
        Canali = 2
    End Enum

    ''' <summary>
    ''' One row of the opcode table; a step finds its row through opcode plus Family. max and Group
    ''' hold NMAXs members, not counts, so the expansion in ProssimoInvio passes them through
    ''' GetNMAXValue. When a family is expanded, DestModule 0 rows serve the central unit and
    ''' DestModule 1 rows serve external modules.
    ''' </summary>
    Structure ScaricoStepStruct
        Dim opcode As Integer
        Dim max As Integer
        Dim Filename As String
        Dim InviaRichiesta As InviaRichiestaFn
        Dim ElaboraRisposta As ElaboraRispostaFn
        ''' <summary>
        ''' Resource number of the progress text, looked up as "str" followed by the number.
        ''' </summary>
        Dim ResStr As Integer
        Dim Family As Integer
        Dim Group As Integer
        Dim DestModule As Integer

        ''' <summary>
        ''' Argument order differs from the field order: dm, opcode, Family (P1), Group (p2), max,
        ''' then the request function, reply function, file name and resource number.
        ''' </summary>
        Public Sub New(ByVal dm As Integer, ByVal op As Integer, ByVal P1 As Integer, ByVal p2 As Integer, ByVal n_max As Integer, ByVal sfun As InviaRichiestaFn, ByVal ifun As ElaboraRispostaFn, ByVal file As String, ByVal res As Integer)
            Me.opcode = op
            Me.max = n_max
            Me.Filename = file
            Me.InviaRichiesta = sfun
            Me.ResStr = res
            Me.ElaboraRisposta = ifun
            Me.Family = P1
            Me.Group = p2
            Me.DestModule = dm
        End Sub
    End Structure

    ''' <summary>
    ''' Wildcard for the Family, Index or Group of a queued step, and also the not-found result of
    ''' GetListStepIndex. Real families, indexes and table rows must therefore stay below 32768.
    ''' </summary>
    Public Const SCSM_ALL = 32768
    ''' <summary>
    ''' First-in first-out list of pending steps. IniziaScaricoCompletoSM creates or clears it and
    ''' must run before any AddScaricoStep call. Steps added by reply handlers go to the tail, after
    ''' everything already queued.
    ''' </summary>
    Dim ListStep As Queue(Of ScaricoStep)


    ''' <summary>
    ''' Results of InviaPacchettoRichiesta and VerificaInvio. GoNext skips the current step without
    ''' awaiting a reply; Err sends the state machine back to Send to repeat the request.
    ''' </summary>
    Enum ResCode
        Err = -1
        OK = 0
        GoNext = 1
    End Enum


#Region "SCARICI NUOVO PORTING"
    ''' <summary>
    ''' Shared state of the one read that runs at a time; every function in this module reads or
    ''' writes it.
    ''' </summary>
    Public SCSM As SCSM_Struct
    ''' <summary>
    ''' ModuleAddress that denotes the central unit itself. AddScaricoStep defaults to it, and any
    ''' other address is treated as an external module.
    ''' </summary>
    Public Const INDIRIZZO_CENTRALE = 30

    ''' <summary>
    ''' Opcode table, rebuilt by IniziaScaricoCompletoSM so that the request delegates bind to the
    ''' current fmainform.
    ''' </summary>
    Dim ScaricoOps() As ScaricoStepStruct

    ''' <summary>
    ''' The read steps: for each opcode and family the request, the reply's handler, the reply file
    ''' and the progress text. DestModule 1 are the steps of an external module.
    ''' </summary>
    Private Function TabellaOps() As ScaricoStepStruct()
        ' Request functions reached through f are frmMain methods bound to this instance. The
        ' others are this module's own wrappers, which check presence or bounds before calling
        ' frmMain.
        Dim f As frmMain = fmainform
        ' Rows sharing an opcode differ by Family, and GetListStepIndex returns the first match,
        ' so an opcode and family pair must appear only once. Row order also sets the family order
        ' that GetListStepFamilies returns for an expansion.
        Return New ScaricoStepStruct() {
            New ScaricoStepStruct(0, 113, 0, 0, NMAXs.None, AddressOf f.ScaricaStatoLinee, AddressOf LeggiStatoLinee, DRV_STATO_LINEE_FILE, 1658),
            New ScaricoStepStruct(0, 141, 0, 0, NMAXs.None, AddressOf f.ScaricaVersione, AddressOf LeggiVersioneFirmwareNP, DRV_VERSION_FILE, 1764),
            New ScaricoStepStruct(0, 122, 0, 0, NMAXs.None, AddressOf f.ScaricaCentrale, AddressOf AggiornaCentrale, DRV_CENTRALE_FILE, 1661),
            New ScaricoStepStruct(0, 6, 0, 0, NMAXs.None, AddressOf f.ScaricaProgOrario, AddressOf AggiornaProgOrDaCentrale, DRV_PROG_OR_FILE, 1659),
            New ScaricoStepStruct(0, 140, 0, 0, NMAXs.None, AddressOf f.ScaricaCRC_B, AddressOf LeggiCRC_B, DRV_CRC_FILE, 1740),
            New ScaricoStepStruct(0, 138, 0, 0, NMAXs.None, AddressOf f.ScaricaSerialsModNP, AddressOf LeggiSerialsModNP, DRV_SERIALS_FILE, 1630),
            New ScaricoStepStruct(0, 138, 1, 0, NMAXs.None, AddressOf f.ScaricaSerialsModNP, AddressOf LeggiSerialsModNP, DRV_SERIALS_FILE, 1630),
            New ScaricoStepStruct(0, 138, 2, 0, NMAXs.None, AddressOf f.ScaricaSerialsModNP, AddressOf LeggiSerialsModNP, DRV_SERIALS_FILE, 1630),
            New ScaricoStepStruct(0, 138, 3, 0, NMAXs.None, AddressOf f.ScaricaSerialsModNP, AddressOf LeggiSerialsModNP, DRV_SERIALS_FILE, 1630),
            New ScaricoStepStruct(0, 138, 10, 0, NMAXs.None, AddressOf f.ScaricaSerialsModNP, AddressOf LeggiSerialsModNP, DRV_SERIALS_FILE, 1630),
            New ScaricoStepStruct(0, 12, 0, 0, NMAXs.None, AddressOf f.ScaricaInfoModuli, AddressOf LeggiInfoModuliNP, DRV_MOD_PRES_FILE, 1631),
            New ScaricoStepStruct(0, 12, 1, 0, NMAXs.None, AddressOf f.ScaricaInfoModuli, AddressOf LeggiInfoModuliNP, DRV_MOD_PRES_FILE, 1631),
            New ScaricoStepStruct(0, 12, 2, 0, NMAXs.None, AddressOf f.ScaricaInfoModuli, AddressOf LeggiInfoModuliNP, DRV_MOD_PRES_FILE, 1631),
            New ScaricoStepStruct(0, 12, 3, 0, NMAXs.None, AddressOf f.ScaricaInfoModuli, AddressOf LeggiInfoModuliNP, DRV_MOD_PRES_FILE, 1631),
            New ScaricoStepStruct(0, 12, 10, 0, NMAXs.None, AddressOf f.ScaricaInfoModuli, AddressOf LeggiInfoModuliNP, DRV_MOD_PRES_FILE, 1631),
            New ScaricoStepStruct(0, 137, 0, NMAXs.TagsGroups, NMAXs.None, AddressOf f.ScaricaChiaviElNP, AddressOf LeggiTagsNP, DRV_TAGS_FILE, 1649),
            New ScaricoStepStruct(0, 11, Tipi_nomi.Linee, NMAXs.NomiLinee, NMAXs.None, AddressOf f.ScaricaNomiShort, AddressOf LeggiNomiShort, DRV_NOMI_LINEE_FILE, 1642),
            New ScaricoStepStruct(0, 11, Tipi_nomi.Uscite, NMAXs.NomiUscite, NMAXs.None, AddressOf f.ScaricaNomiShort, AddressOf LeggiNomiShort, DRV_NOMI_LINEE_FILE, 1642),
            New ScaricoStepStruct(0, 11, Tipi_nomi.Partizioni, NMAXs.NomiPartizioni, NMAXs.None, AddressOf f.ScaricaNomiShort, AddressOf LeggiNomiShort, DRV_NOMI_LINEE_FILE, 1642),
            New ScaricoStepStruct(0, 11, Tipi_nomi.Utenti, NMAXs.NomiUtenti, NMAXs.None, AddressOf f.ScaricaNomiShort, AddressOf LeggiNomiShort, DRV_NOMI_LINEE_FILE, 1642),
            New ScaricoStepStruct(0, 11, Tipi_nomi.Tastiere, NMAXs.NomiTastiere, NMAXs.None, AddressOf f.ScaricaNomiShort, AddressOf LeggiNomiShort, DRV_NOMI_LINEE_FILE, 1642),
            New ScaricoStepStruct(0, 11, Tipi_nomi.Mod_Ingresso, NMAXs.NomiModuliInput, NMAXs.None, AddressOf f.ScaricaNomiShort, AddressOf LeggiNomiShort, DRV_NOMI_LINEE_FILE, 1642),
            New ScaricoStepStruct(0, 11, Tipi_nomi.Mod_Uscita, NMAXs.NomiModuliOutput, NMAXs.None, AddressOf f.ScaricaNomiShort, AddressOf LeggiNomiShort, DRV_NOMI_LINEE_FILE, 1642),
            New ScaricoStepStruct(0, 11, Tipi_nomi.MPE, NMAXs.NomiMPE, NMAXs.None, AddressOf f.ScaricaNomiShort, AddressOf LeggiNomiShort, DRV_NOMI_LINEE_FILE, 1642),
            New ScaricoStepStruct(0, 11, Tipi_nomi.Azioni, NMAXs.NomiAzioni, NMAXs.None, AddressOf f.ScaricaNomiShort, AddressOf LeggiNomiShort, DRV_NOMI_LINEE_FILE, 1642),
            New ScaricoStepStruct(1, 11, Tipi_nomi.Canali, NMAXs.NomiCanali, NMAXs.None, AddressOf f.ScaricaNomiShort, AddressOf LeggiNomiShort, DRV_NOMI_LINEE_FILE, 1642),
            New ScaricoStepStruct(1, 11, Tipi_nomi.Connessioni, NMAXs.NomiConnessioni, NMAXs.None, AddressOf f.ScaricaNomiShort, AddressOf LeggiNomiShort, DRV_NOMI_LINEE_FILE, 1642),
            New ScaricoStepStruct(0, 116, 0, 0, NMAXs.Areas, AddressOf f.ScaricaAreaNP, AddressOf AggiornaAreaDaCentraleNP, DRV_AREA_FILE, 1650),
            New ScaricoStepStruct(0, 120, 0, 0, NMAXs.Partizioni, AddressOf f.ScaricaPartizioneNP, AddressOf AggiornaPartizioneDaCentraleNP, DRV_PART_FILE, 1651),
            New ScaricoStepStruct(0, 124, 0, 0, NMAXs.Tastiere, AddressOf ScaricaTastieraNP, AddressOf AggiornaTastieraDaCentraleNP, DRV_KEYB_FILE_ALL, 1652),
            New ScaricoStepStruct(0, 125, 0, 0, NMAXs.Supertasti, AddressOf f.ScaricaSupertasti, AddressOf AggiornaSupertasti, DRV_SUPERT_FILE, 1652),
            New ScaricoStepStruct(0, 13, 2, 0, NMAXs.Moduli_Input, AddressOf ScaricaModuliIO, AddressOf AggiornaModIODaCentrale, DRV_MOD_IO_FILE, 1653),
            New ScaricoStepStruct(0, 13, 3, 0, NMAXs.Moduli_Output, AddressOf ScaricaModuliIO, AddressOf AggiornaModIODaCentrale, DRV_MOD_IO_FILE, 1654),
            New ScaricoStepStruct(0, 117, 0, 0, NMAXs.Linee, AddressOf ScaricaLineaNP, AddressOf AggiornaLineaDaCentraleNP, DRV_LINEA_FILE, 1655),
            New ScaricoStepStruct(0, 118, 0, 0, NMAXs.Uscite, AddressOf ScaricaUscitaNP, AddressOf AggiornaUscitaDaCentraleNP, DRV_USCITA_FILE, 1656),
            New ScaricoStepStruct(0, 118, 1, 0, NMAXs.Led, AddressOf ScaricaUscitaNP, AddressOf AggiornaUscitaDaCentraleNP, DRV_USCITA_FILE, 1656),
            New ScaricoStepStruct(0, 121, 2, 0, NMAXs.Utenti, AddressOf ScaricaUtenteNP, AddressOf AggiornaUtenteDaCentraleNP, DRV_USER_FILE, 1657),
            New ScaricoStepStruct(0, 121, 4, 0, NMAXs.None, AddressOf ScaricaUtenteNP, AddressOf AggiornaUtenteDaCentraleNP, DRV_USER_FILE, 1657),
            New ScaricoStepStruct(0, 121, 0, 0, NMAXs.None, AddressOf ScaricaUtenteNP, AddressOf AggiornaUtenteDaCentraleNP, DRV_USER_FILE, 1657),
            New ScaricoStepStruct(0, 8, 0, 0, NMAXs.None, AddressOf ScaricaFeste, AddressOf AggiornaFesteDaCentrale, DRV_FESTA_FILE, 1660),
            New ScaricoStepStruct(0, 139, 0, NMAXs.GruppiAzioni, NMAXs.Areas, AddressOf ScaricaAzioniNP, AddressOf AggiornaAzioneDaCentraleNP, DRV_AZIONI_AREA_FILE, 1662),
            New ScaricoStepStruct(0, 119, 0, NMAXs.GruppiEventiUscite, NMAXs.Uscite, AddressOf ScaricaEventiNP, AddressOf LeggiEventiNP, DRV_AZIONE_FILE, 1663),
            New ScaricoStepStruct(0, 119, 1, NMAXs.GruppiEventiUscite, NMAXs.Led, AddressOf ScaricaEventiNP, AddressOf LeggiEventiNP, DRV_AZIONE_FILE, 1663),
            New ScaricoStepStruct(1, 119, 2, NMAXs.GruppiEventiUscite, NMAXs.Canali, AddressOf ScaricaEventiNP, AddressOf LeggiEventiNP, DRV_AZIONE_FILE, 1663),
            New ScaricoStepStruct(0, 136, 0, NMAXs.GruppiEventi, NMAXs.None, AddressOf ScaricaEventiMemoriaNP, Nothing, DEV_EVNT_GEN_FILE, 1600),
            New ScaricoStepStruct(1, 126, 0, 0, NMAXs.None, AddressOf ScaricaModuliEsterni, AddressOf AggiornaModProDaCentrale, DRV_MOD_EST_FILE, 1631),
            New ScaricoStepStruct(1, 133, 0, 0, NMAXs.None, AddressOf ScaricaDiallerNP, AddressOf AggiornaDiallerDaCentraleNP, DRV_DIALLER_FILE, 1662),
            New ScaricoStepStruct(1, 134, 0, 0, NMAXs.Areas, AddressOf ScaricaDiallerArea, AddressOf AggiornaDiallerAreaDaCentrale, DRV_DIALLER_FILE, 1662),
            New ScaricoStepStruct(1, 128, 0, 0, NMAXs.Canali, AddressOf ScaricaCanali, AddressOf LeggiCanali, DRV_CANALE_FILE, 1662),
            New ScaricoStepStruct(1, 129, 0, 0, NMAXs.Canali, AddressOf ScaricaCanaleAD1, AddressOf LeggiCanali, DRV_CANALE_FILE, 1662),
            New ScaricoStepStruct(1, 130, 0, 0, NMAXs.Canali, AddressOf ScaricaCanaleAD2, AddressOf LeggiCanali, DRV_CANALE_FILE, 1662),
            New ScaricoStepStruct(1, 127, 0, 0, NMAXs.Connessioni, AddressOf ScaricaRubricaNP, AddressOf AggiornaRubricaDaCentraleNP, DRV_CONN_FILE, 1662),
            New ScaricoStepStruct(1, 143, 0, 0, NMAXs.None, AddressOf ScaricaConfLAN, AddressOf LeggiConfModLAN, DRV_MOD_EST_FILE, 1631),
            New ScaricoStepStruct(1, 144, 0, 0, NMAXs.None, AddressOf ScaricaCommonConfIFR, AddressOf LeggiCommonConfIFR, DRV_MOD_EST_FILE, 1631),
            New ScaricoStepStruct(1, 145, 0, 0, NMAXs.None, AddressOf ScaricaDevNumIFR, AddressOf LeggiDevNumIFR, DRV_MOD_EST_FILE, 1631),
            New ScaricoStepStruct(1, 146, ModWLDevFamilies.Sensor, 0, NMAXs.ModWLDevices, AddressOf ScaricaDevStructIFR, AddressOf LeggiDevStructIFR, DRV_MOD_EST_FILE, 1631),
            New ScaricoStepStruct(1, 146, ModWLDevFamilies.Siren, 0, NMAXs.ModWLDevices, AddressOf ScaricaDevStructIFR, AddressOf LeggiDevStructIFR, DRV_MOD_EST_FILE, 1631),
            New ScaricoStepStruct(1, 146, ModWLDevFamilies.RemoteControl, 0, NMAXs.ModWLDevices, AddressOf ScaricaDevStructIFR, AddressOf LeggiDevStructIFR, DRV_MOD_EST_FILE, 1631),
            New ScaricoStepStruct(1, 146, ModWLDevFamilies.Keypad, 0, NMAXs.ModWLDevices, AddressOf ScaricaDevStructIFR, AddressOf LeggiDevStructIFR, DRV_MOD_EST_FILE, 1631),
            New ScaricoStepStruct(1, 147, 0, NMAXs.ModWLRCKeys, NMAXs.ModWLDevices, AddressOf ScaricaKeyStructIFR, AddressOf LeggiKeyStructIFR, DRV_MOD_EST_FILE, 1631),
            New ScaricoStepStruct(1, 148, 0, 0, NMAXs.ModWLModules, AddressOf ScaricamodVirtStructIFR, AddressOf LeggiModVirtStructIFR, DRV_MOD_EST_FILE, 1631),
            New ScaricoStepStruct(1, 148, 1, 0, NMAXs.ModWLModules, AddressOf ScaricamodVirtStructIFR, AddressOf LeggiModVirtStructIFR, DRV_MOD_EST_FILE, 1631)
        }
    End Function

    ''' <summary>
    ''' Each argument is turned into text with CStr and followed by a comma, so two arguments a and
    ''' b give "a,b," with the trailing comma kept.
    ''' </summary>
    Private Function Params2String(ByVal ParamArray var() As VariantType) As String
        Dim s As String = ""
        For i As Integer = LBound(var) To UBound(var)
            s &= CStr(var(i)) & ","
        Next

        Params2String = s
    End Function

    ''' <summary>
    ''' Appends one step to the tail of ListStep. Any of family, Index and Group may be SCSM_ALL, to
    ''' be expanded later. module_address defaults to the central unit, so external-module steps
    ''' must pass the module's address.
    ''' </summary>
    Public Sub AddScaricoStep(ByVal opcode As Integer, Optional ByVal family As Integer = 0, Optional ByVal Index As Integer = 0, Optional ByVal Group As Integer = 0, Optional ByVal module_address As Integer = INDIRIZZO_CENTRALE)
        Dim st As ScaricoStep

        st.Opcode = opcode
        st.Family = family
        st.Index = Index
        st.Group = Group
        st.ModuleAddress = module_address
        ListStep.Enqueue(st)
    End Sub

    ''' <summary>
    ''' Running means any state except Idle; an Operation value outside the Op members also reads as
    ''' not running. Each call writes a debug line with the current state.
    ''' </summary>
    Public Function isScaricoSMRunning() As Boolean
        fmainform.ADebug("isScaricoSMRunning " & CStr(SM_Scarico.SCSM.Operation))
        Select Case SM_Scarico.SCSM.Operation
            Case Op.Send, Op.Receive, Op.Err, Op.Start, Op.Fine
                isScaricoSMRunning = True
            Case Else
                isScaricoSMRunning = False
        End Select
    End Function

    ''' <summary>
    ''' Resets the queue and the table, then seeds the first reads. Upload queues five fixed reads
    ''' ending with opcode 140, while event and monitoring reads queue only 140. The 140 reply
    ''' handler, LeggiCRC_B, decides from the CRC block which further reads are queued. Setting
    ''' Start last lets the next ScaricoCompletoSM call take the first step.
    ''' </summary>
    Public Sub IniziaScaricoCompletoSM()
        If ListStep Is Nothing = True Then
            ListStep = New Queue(Of ScaricoStep)
        Else
            ListStep.Clear()
        End If

        ' Must come before ProssimoInvio runs, because ProssimoInvio looks every step up in
        ' ScaricoOps.
        ScaricoOps = TabellaOps()
        ' When AzioneSelezionata is none of the listed actions, the queue stays empty and Start
        ' goes straight to Fine.
        Select Case AzioneSelezionata
            Case Azioni.Upload
                AddScaricoStep(113)
                AddScaricoStep(141)
                AddScaricoStep(122)
                AddScaricoStep(6)
                AddScaricoStep(140)

            Case Azioni.ScaricoEventi, Azioni.Monitoraggio
                AddScaricoStep(140)
        End Select
        SCSM.Operation = SM_Scarico.Op.Start
    End Sub

    ''' <summary>
    ''' Under Idle, later ScaricoCompletoSM calls do nothing because no Case matches. The queue and
    ''' SCSM keep their contents until the next start.
    ''' </summary>
    Public Sub StopScaricoSM()
        SCSM.Operation = SM_Scarico.Op.Idle
    End Sub

    ''' <summary>
    ''' Performs one transition per call, so it must be called again for each further transition.
    ''' Start takes the first step, Send issues the current request, Receive checks for its reply,
    ''' and Err and Fine close the session.
    ''' </summary>
    Public Sub ScaricoCompletoSM()
        Select Case SCSM.Operation
            Case SM_Scarico.Op.Start
                ' Clears the per-step fields so that no file name or progress text carries over
                ' from a previous run.
                SCSM.CurrentOp = 0
                SCSM.Filename = ""
                SCSM.IndiceCorrente = 0
                SCSM.Par1 = 0
                SCSM.Par2 = 0
                SCSM.ProgressStr = ""

                ' An empty queue, or one whose wildcards expand to nothing, ends the run at once.
                If ProssimoInvio() = True Then
                    SCSM.Operation = SM_Scarico.Op.Send
                Else
                    SCSM.Operation = SM_Scarico.Op.Fine
                End If
                ' The attempt counter belongs to the current step and is reset whenever a new step
                ' is taken.
                N_Attempt = 0

            Case SM_Scarico.Op.Send
                ' Each pass through Send counts as one attempt, including the resend after a
                ' failed Receive. The sixth pass shows the error and moves to Err.
                N_Attempt += 1
                If N_Attempt <= 5 Then
                    Dim InviaRes As Integer

                    ' GoNext loops at once to the next step. A run of skipped steps (absent lines,
                    ' undefined outputs, empty event groups) therefore costs one call in all, not
                    ' one call per step.
                    Do
                        InviaRes = InviaPacchettoRichiesta()
                        Select Case InviaRes
                            Case ResCode.OK
                                SCSM.Operation = SM_Scarico.Op.Receive

                            Case ResCode.Err
                            ' A skipped step resets the attempt counter for the step that follows
                            ' it.
                            Case ResCode.GoNext
                                If ProssimoInvio() = True Then
                                    N_Attempt = 0
                                    SCSM.Operation = SM_Scarico.Op.Send
                                Else
                                    SCSM.Operation = SM_Scarico.Op.Fine
                                    ' Forcing OK ends the Do loop when the queue is exhausted.
                                    InviaRes = 0
                                End If
                        End Select

                    Loop While InviaRes = ResCode.GoNext
                Else
                    MsgBox("Send Error", MsgBoxStyle.Critical)
                    SCSM.Operation = SM_Scarico.Op.Err
                End If


            ' A missing or rejected reply goes back to Send, which repeats the request with the
            ' same file name; VerificaInvio clears SCSM.Filename only on success.
            Case SM_Scarico.Op.Receive
                Dim VerificaRes As Integer

                VerificaRes = VerificaInvio()
                If VerificaRes = ResCode.OK Then
                    N_Attempt = 0

                    If ProssimoInvio() = True Then
                        SCSM.Operation = Op.Send
                    Else
                        SCSM.Operation = Op.Fine
                    End If
                Else
                    SCSM.Operation = Op.Send
                End If

            ' The value 5 is Op.Fine, so after an error the Fine branch still runs once to return
            ' to Idle and hide the gauge. AzioneSelezionata is already 0 by the time Fine runs.
            Case SM_Scarico.Op.Err
                fmainform.VisualizzaGaugeBar(False)
                AzioneSelezionata = 0
                fmainform.ReqDaEvadereUp = 0
                SCSM.Filename = ""
                SCSM.Operation = 5

            Case SM_Scarico.Op.Fine
                ' Idle is set before the closing work, so isScaricoSMRunning already reports False
                ' while that work runs.
                SCSM.Operation = Op.Idle

                Select Case AzioneSelezionata
                    Case Azioni.Upload

                        ' Runs only after the whole queue is drained, so these checks see every
                        ' record read in the session.
                        CentraleXScarico.VerificaLineeUscite()
                        CentraleXScarico.VerificaDatiCaricati()

                        DAINVIO = False

                        fmainform.ApriScaricato(True)
                        DumpCRC(CentraleCorrente.CodiceCRC)

                        ' As a session that starts: the window unlocked, then the transfers of the
                        ' connected plant enabled again (AbilitaMenu turns them off).
                        BloccaChildForm(True)
                        fmainform.SetAllMenu(True)

                        CentraleCorrente.ClearCRCModificato()
                        modCE64.SetToBeSend(False)

                    ' Monitoring shows its window and leaves only the session-change button
                    ' enabled.
                    Case Azioni.Monitoraggio
                        frmMonitor.Show()
                        fmainform.LclCE64DRv.forceScarico = False

                        fmainform.SetAllMenu(False)
                        fmainform.cmdChSessione.Enabled = True

                    Case Azioni.ScaricoEventi
                        If frmEventi.Disponibile() = False Then
                            frmEventi.Show()
                        End If
                        ' Fills one grid block per event group. These are the NMAX_PAC_EV groups
                        ' that opcode 136 read, since that row's Group is NMAXs.GruppiEventi.
                        For i As Integer = 0 To Costanti.NMAX_PAC_EV - 1
                            frmEventi.RiempiGrigliaEventiNP(i)
                        Next
                        fmainform.AbilitaMenu()
                        fmainform.SetAllMenu(True)
                End Select

                ' Common to every ending, including the one after Err.
                fmainform.ReqDaEvadereUp = 0
                AzioneSelezionata = 0
                fmainform.VisualizzaGaugeBar(False)

        End Select

    End Sub

    ''' <summary>
    ''' Sends the request of the current step and updates the progress display. The file name is
    ''' built once per step from NEW_DRV_PATH and the row's file. It is passed by reference, so the
    ''' request function can rewrite it (ScaricaEventiMemoriaNP does), and VerificaInvio then waits
    ''' for the rewritten name. Returns GoNext when the request function declines the step, and OK
    ''' otherwise.
    ''' </summary>
    Private Function InviaPacchettoRichiesta() As Integer
        Dim progress As String = ""
        Dim current_max As Integer
        Dim ProgressValue As Integer

        Dim i As Integer = SCSM.CurrentOp

        ' Kept across resends; Filename is emptied only when a step succeeds or a new step is
        ' taken.
        If SCSM.Filename = "" Then
            SCSM.Filename = NEW_DRV_PATH & ScaricoOps(i).Filename
        End If

        ' Set before the request so that frmMain addresses the step's module; several request
        ' wrappers also set it themselves.
        fmainform.IndirizzoModulo = CStr(SCSM.CurrentStep.ModuleAddress)

        ' The resource number is SCSM.Res when nonzero, else the row's ResStr. The step's
        ' ProgressStr and an ellipsis follow it.
        progress = modMain.GetLocaleString(IDLingua, "str" & CStr(IIf(SCSM.Res <> 0, SCSM.Res, ScaricoOps(i).ResStr))) & " " & SCSM.ProgressStr & "..."

        ' A row without a request function goes straight to the progress update and then to
        ' Receive.
        If Not IsNothing(ScaricoOps(i).InviaRichiesta) Then
            ' False means nothing was sent for this step (an absent or out-of-range item). No
            ' reply will come, so the caller moves on.
            If ScaricoOps(i).InviaRichiesta(SCSM.Filename, SCSM.CurrentStep.Index, SCSM.CurrentStep.Family, SCSM.CurrentStep.Group) = False Then
                Return ResCode.GoNext
            End If
        End If

        current_max = CInt(IIf(GetNMAXValue(ScaricoOps(i).max) > 0, GetNMAXValue(ScaricoOps(i).max), 1) * IIf(ScaricoOps(i).Group > 0, ScaricoOps(i).Group, 1))

        ' Progress position. For rows without groups it is the step index, or 1 when the row has
        ' no count. For grouped rows with a count, group g and index i give (g - 1) * count + i
        ' when g > 0. With a count of 8, group 3 and index 2, the bar stands at 18; group 0 gives
        ' just i.
        If ScaricoOps(i).Group = 0 Then
            ProgressValue = CInt(IIf(GetNMAXValue(ScaricoOps(i).max) > 0, SCSM.CurrentStep.Index, 1))
        Else
            ' Grouped rows without a count, such as the name tables and the event-memory blocks,
            ' show the group number itself.
            If GetNMAXValue(ScaricoOps(i).max) = 0 Then
                ProgressValue = CInt(IIf(ScaricoOps(i).Group > 0, SCSM.CurrentStep.Group, 1))
            Else
                ProgressValue = CInt(IIf(SCSM.CurrentStep.Group > 0, (SCSM.CurrentStep.Group - 1) * GetNMAXValue(ScaricoOps(i).max), 0) + SCSM.CurrentStep.Index)
            End If
        End If

        frmMain.AggiornaGaugeBar(0, current_max, ProgressValue, progress)
        fmainform.ScriviCaption(progress)

        Return ResCode.OK
    End Function

    ''' <summary>
    ''' Checks whether the current step's reply file has arrived and hands it to the row's reply
    ''' handler. OK needs the file to exist and the handler to accept it; acceptance also clears
    ''' SCSM.Filename so the next step builds its own. A row without a handler, such as opcode 136,
    ''' succeeds as soon as the file exists. Err covers both a missing file and a rejected one.
    ''' </summary>
    Private Function VerificaInvio() As Integer
        Dim VerificaRes As Integer

        VerificaRes = ResCode.Err

        If System.IO.File.Exists((SCSM.Filename)) Then
            If Not IsNothing(ScaricoOps(SCSM.CurrentOp).ElaboraRisposta) Then
                ' FileDump runs before the handler, so it sees every reply, accepted or not.
                FileDump(SCSM.Filename)
                If ScaricoOps(SCSM.CurrentOp).ElaboraRisposta(SCSM.Filename, SCSM.CurrentStep.Index, SCSM.CurrentStep.Family, SCSM.CurrentStep.Group) = True Then
                    SCSM.Filename = ""
                    VerificaRes = ResCode.OK
                End If
            Else
                VerificaRes = ResCode.OK
            End If
        End If

        Return VerificaRes
    End Function

    ''' <summary>
    ''' Returns the families of every row with the given opcode whose DestModule fits the address:
    ''' DestModule 0 rows for the central unit's address, DestModule 1 rows for any other.
    ''' ProssimoInvio uses the list to expand a Family of SCSM_ALL. An opcode with no fitting row
    ''' yields an empty list, and the step vanishes. For opcode 148 at an external module, the
    ''' result is 0 then 1, in table order.
    ''' </summary>
    Private Function GetListStepFamilies(ByVal Opcode As Integer, Optional ByVal address As Integer = 0) As List(Of Integer)
        Dim res As List(Of Integer)
        Dim i As Integer

        res = New List(Of Integer)

        For i = 0 To ScaricoOps.Length - 1
            If ScaricoOps(i).opcode = Opcode And ((ScaricoOps(i).DestModule = 0 And address = INDIRIZZO_CENTRALE) Or (ScaricoOps(i).DestModule = 1 And address <> INDIRIZZO_CENTRALE)) Then
                res.Add(ScaricoOps(i).Family)
            End If
        Next

        Return res
    End Function

    ''' <summary>
    ''' Returns the first row with the opcode and family, or the first row with the opcode when
    ''' famiglia is SCSM_ALL. DestModule is not checked here. Returns SCSM_ALL when nothing matches;
    ''' the expansion branches of ProssimoInvio compare the result with SCSM_ALL before using it.
    ''' </summary>
    Private Function GetListStepIndex(ByVal opcode As Integer, Optional ByVal famiglia As Integer = SM_Scarico.SCSM_ALL) As Integer
        Dim i As Integer

        For i = 0 To ScaricoOps.Length - 1
            If famiglia = SCSM_ALL Then
                If ScaricoOps(i).opcode = opcode Then
                    Return i
                End If
            Else
                If ScaricoOps(i).opcode = opcode And ScaricoOps(i).Family = famiglia Then
                    Return i
                End If
            End If
        Next

        Return SCSM_ALL
    End Function

    ''' <summary>
    ''' Takes steps from the queue until one resolves to a table row, and stores it in SCSM as the
    ''' current step. A step with SCSM_ALL in Family, Index or Group is not run. It is replaced at
    ''' the tail by concrete copies, with the fields checked in that order, and the loop takes the
    ''' next step. Because copies go to the tail, a plain step queued later can run before the
    ''' expansions of earlier steps. Returns False when the queue is empty at entry or empties
    ''' during expansion, since Dequeue then throws and the Catch ends the search.
    ''' </summary>
    Private Function ProssimoInvio() As Boolean
        Dim StepNonValido As Boolean = False
        Dim step_data As ScaricoStep
        Dim fs As Integer
        Dim st As Integer
        Dim mx As Integer
        Dim oi As Integer
        Dim g As Integer
        Dim i As Integer

        If ListStep.Count = 0 Then
            Return False
        End If

        While StepNonValido = False
            Try
                step_data = ListStep.Dequeue()

                ' Family expansion also resets Group to 0 while Index keeps its value. A step
                ' queued as (11, ALL, ALL, ALL) at the central unit becomes one (11, f, ALL, 0)
                ' step per DestModule-0 family f, and each is expanded again on its turn.
                If step_data.Family = SCSM_ALL Then
                    For Each fs In GetListStepFamilies(step_data.Opcode, step_data.ModuleAddress)
                        step_data.Group = 0
                        step_data.Family = fs
                        ListStep.Enqueue(step_data)
                    Next
                    Continue While
                End If
                ' Index expansion makes one copy per index from 0 to count - 1, or only index 0
                ' when the row's max is None. A row with a Group adds one copy per group for each
                ' index, overwriting whatever Group held. For opcode 121, family 2 gives
                ' NMAX_UTENTI user steps, while families 4 and 0, with max None, give one step
                ' each.
                If step_data.Index = SCSM_ALL Then
                    i = GetListStepIndex(step_data.Opcode, step_data.Family)
                    If i <> SCSM_ALL Then
                        For st = 0 To CInt(IIf(ScaricoOps(i).max = 0, 0, GetNMAXValue(ScaricoOps(i).max) - 1))
                            step_data.Group = 0
                            step_data.Index = st
                            If ScaricoOps(i).Group > 0 Then
                                ' The 139 row has max Areas and Group GruppiAzioni, so (139, 0,
                                ' ALL) becomes NMAX_AREE indexes times ceiling(NMAX_AZIONI / 20)
                                ' groups. If NMAX_AZIONI were 50, that would be 3 groups per area.
                                For mx = 0 To GetNMAXValue(ScaricoOps(i).Group) - 1
                                    step_data.Group = mx
                                    ListStep.Enqueue(step_data)
                                Next
                            Else
                                ListStep.Enqueue(step_data)
                            End If
                        Next
                    End If
                    ' An opcode and family with no table row drops the step without queuing
                    ' anything.
                    Continue While
                End If
                ' Group expansion keeps Family and Index and enumerates the row's Group count.
                ' (137, 0, 0, ALL) gives groups 0 to 3 from TagsGroups, and (119, f, i, ALL) gives
                ' 256 groups, most of which ScaricaEventiNP later skips. A row whose Group is None
                ' gives no copies.
                If step_data.Group = SCSM_ALL Then
                    oi = GetListStepIndex(step_data.Opcode, step_data.Family)
                    If oi <> SCSM_ALL Then
                        For g = 0 To GetNMAXValue(ScaricoOps(oi).Group) - 1
                            step_data.Group = g
                            ListStep.Enqueue(step_data)
                        Next
                    End If
                    Continue While
                End If

                ' Only a fully concrete step reaches here. Its file name is cleared so that
                ' InviaPacchettoRichiesta builds a fresh one.
                SCSM.CurrentOp = GetListStepIndex(step_data.Opcode, step_data.Family)
                SCSM.CurrentStep = step_data
                SCSM.Filename = ""

                If SCSM.CurrentOp <> SCSM_ALL Then
                    StepNonValido = True
                End If

                If GetNMAXValue(ScaricoOps(SCSM.CurrentOp).max) > 0 Then
                    ' Counted rows show the one-based index, so index 4 is shown as 5.
                    SCSM.ProgressStr = CInt(step_data.Index + 1)
                    Select Case ScaricoOps(SCSM.CurrentOp).opcode
                        Case 138
                            SCSM.ProgressStr = ""
                    End Select
                Else
                    SCSM.ProgressStr = ""
                End If

                ' External-module steps append the module's name, looked up in the object that
                ' belongs to the current action. An address with no module adds nothing.
                If step_data.ModuleAddress <> INDIRIZZO_CENTRALE Then
                    Dim modulo_mpe As CModuloEsterno

                    modulo_mpe = Nothing
                    Select Case AzioneSelezionata
                        Case Azioni.Upload
                            modulo_mpe = CentraleXScarico.GetMPE(SCSM.CurrentStep.ModuleAddress)

                        Case Azioni.Monitoraggio
                            modulo_mpe = CentraleXMonitor.GetMPE(SCSM.CurrentStep.ModuleAddress)

                        Case Azioni.ScaricoEventi
                            modulo_mpe = CentraleXEventi.GetMPE(SCSM.CurrentStep.ModuleAddress)
                    End Select
                    If modulo_mpe IsNot Nothing Then
                        SCSM.ProgressStr &= " " & modulo_mpe.Nome
                    End If
                    modulo_mpe = Nothing
                End If
            Catch ex As Exception
                ' Any exception, including Dequeue on an empty queue, ends the search with False,
                ' which the state machine treats as the end of the queue.
                Return False
            End Try
        End While

        Return StepNonValido
    End Function

    Public Function LeggiStatoLinee(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        ' Reply handlers receive the step's index, family and group as sent. This one always fills
        ' CentraleXScarico, whatever the action.
        Return CentraleXScarico.LeggiStatoLinee(filename, index, Family, Group)
    End Function

    Public Function LeggiVersioneFirmwareNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        ' Version replies go to the object of the current action. An unlisted action returns
        ' False, so the step is sent again.
        Select Case AzioneSelezionata
            Case Azioni.Upload
                Return CentraleXScarico.LeggiVersioneFirmwareNP(filename, index, Family, Group)

            Case Azioni.Monitoraggio
                Return CentraleXMonitor.LeggiVersioneFirmwareNP(filename, index, Family, Group)

            Case Azioni.ScaricoEventi
                Return CentraleXEventi.LeggiVersioneFirmwareNP(filename, index, Family, Group)
        End Select

        Return False
    End Function

    Public Function AggiornaCentrale(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Return CentraleXScarico.AggiornaCentrale(filename, index, Family, Group)
    End Function

    Public Function AggiornaProgOrDaCentrale(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Return CentraleXScarico.AggiornaProgOrDaCentrale(filename, index, Family, Group)
    End Function

    Public Function CercaCentraleConCRC(ByVal crc() As Byte) As CCentrale
        ' Searches the saved units, in list order, for one of the same model as the connected unit
        ' whose CRC block matches byte for byte. Same-model blocks that do not match are dumped in
        ' pairs for comparison. Returns Nothing for an empty list or when nothing matches.
        If ElencoCentrali.Elenco.Count = 0 Then
            Return Nothing
        End If

        For Each item As CCentrale In ElencoCentrali.Elenco()
            If item.ModelloCentrale = fmainform.ModelloDaCentrale Then
                If item.CodiceCRC.SequenceEqual(crc) = True Then
                    Return item
                Else
                    DumpCRC(item.CodiceCRC)
                    DumpCRC(crc)
                End If
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Reply handler of opcode 140, where the rest of the read is planned from the CRC block.
    ''' Upload at the central unit queues reads for each section whose CRC changed; Upload at an
    ''' external module queues that module's own reads by its type. Monitoring and event reads reuse
    ''' a saved unit with the same CRC or queue a basic set of reads. Returns True except for an
    ''' unlisted action.
    ''' </summary>
    Public Function LeggiCRC_B(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        ' Upper bound 105 gives 106 bytes. Each source array copied below must hold at least that
        ' many, or Array.Copy throws.
        Dim crc(105) As Byte

        Select Case AzioneSelezionata
            Case Azioni.Upload
                Dim MPE As CModuloEsterno

                If SCSM.CurrentStep.ModuleAddress = INDIRIZZO_CENTRALE Then
                    Array.Copy(CentraleXScarico.LeggiCRC_B(filename, index, Family, Group), crc, crc.Length)

                    ' The comparison runs before CodiceCRC is replaced, because VerificaCRCNP
                    ' compares the new block with the stored one; swapping the order would compare
                    ' the block with itself.
                    VerificaCRCNP(crc, CentraleXScarico)

                    DumpCRC(CentraleXScarico.CodiceCRC)

                    DumpCRC(crc)
                    CentraleXScarico.CodiceCRC = crc

                    DumpCRC(CentraleXScarico.CodiceCRC)
                Else
                    ' For an external module the block comes from LeggiCRCModuloMPE, without the
                    ' reply-file arguments.
                    Array.Copy(CentraleXScarico.LeggiCRCModuloMPE(), crc, crc.Length)

                    MPE = CentraleXScarico.GetMPE(SCSM.CurrentStep.ModuleAddress)
                    ' Absent modules queue nothing more. Types 0, 1 and 4 are checked against
                    ' their own CRC; type 3 queues a fixed 143 read and type 2 queues 144 and 145,
                    ' all addressed to the module.
                    If MPE IsNot Nothing AndAlso MPE.Presente = True Then
                        Select Case MPE.Tipo
                            Case 0, 1, 4
                                VerificaCRCCombinatoreEsterno(crc, MPE)

                            Case 3
                                AddScaricoStep(143, 0, 0, 0, SCSM.CurrentStep.ModuleAddress)
                            Case 2
                                AddScaricoStep(144, 0, 0, 0, SCSM.CurrentStep.ModuleAddress)
                                AddScaricoStep(145, 0, 0, 0, SCSM.CurrentStep.ModuleAddress)
                        End Select
                    End If
                End If

            Case Azioni.Monitoraggio
                Dim c As CCentrale

                Array.Copy(CentraleXMonitor.LeggiCRC_B(filename, index, Family, Group), crc, crc.Length)

                ' A match replaces the monitoring object with the saved unit and queues nothing.
                ' Otherwise the current object gets the version, every module family, every name
                ' table, every keypad, the 116 record at index 0 and every line.
                c = CercaCentraleConCRC(crc)
                If c IsNot Nothing Then
                    CentraleXMonitor = Nothing
                    CentraleXMonitor = c
                Else
                    AddScaricoStep(141)
                    AddScaricoStep(12, SCSM_ALL)
                    AddScaricoStep(11, SCSM_ALL, SCSM_ALL, SCSM_ALL)
                    AddScaricoStep(124, 0, SCSM_ALL)
                    AddScaricoStep(116)
                    AddScaricoStep(117, 0, SCSM_ALL)
                End If

            Case Azioni.ScaricoEventi
                Dim c As CCentrale

                Array.Copy(CentraleXEventi.LeggiCRC_B(filename, index, Family, Group), crc, crc.Length)

                c = CercaCentraleConCRC(crc)
                If c IsNot Nothing Then
                    CentraleXEventi = Nothing
                    CentraleXEventi = c
                Else
                    AddScaricoStep(141)
                    AddScaricoStep(12, SCSM_ALL)
                    AddScaricoStep(11, SCSM_ALL, SCSM_ALL, SCSM_ALL)
                    AddScaricoStep(124, 0, SCSM_ALL)
                    AddScaricoStep(116)
                    AddScaricoStep(117, 0, SCSM_ALL)
                End If

                ' Event reads always queue every event-memory group, after any reads added above.
                AddScaricoStep(136, 0, 0, SM_Scarico.SCSM_ALL)

            Case Else
                Return False
        End Select

        Return True
    End Function

    ''' <summary>
    ''' Compares the central unit's new CRC block with the stored one, section by section, through
    ''' IsDifferentOrModified with a block offset, and queues a read for each changed section. Some
    ''' offsets drive several reads: 21 drives both opcode 138 family 0 and all keypads, and 1
    ''' drives both 116 and 121. The family 10 steps of 138 and 12 are queued unconditionally. Queue
    ''' order here sets read order, with SCSM_ALL steps expanding at the tail.
    ''' </summary>
    Private Sub VerificaCRCNP(ByVal CRC() As Byte, ByRef centrale As CCentrale)
        DumpCRC(CRC)

        DumpCRC(centrale.CodiceCRC)

        If centrale.IsDifferentOrModified(CRC, 21) Then
            AddScaricoStep(138, 0)
        End If

        If centrale.IsDifferentOrModified(CRC, 25) Then
            AddScaricoStep(138, 1)
        End If

        If centrale.IsDifferentOrModified(CRC, 29) Then
            AddScaricoStep(138, 2)
        End If

        If centrale.IsDifferentOrModified(CRC, 33) Then
            AddScaricoStep(138, 3)
        End If

        AddScaricoStep(138, 10)

        If centrale.IsDifferentOrModified(CRC, 19) Then
            AddScaricoStep(12, 0)
        End If

        If centrale.IsDifferentOrModified(CRC, 23) Then
            AddScaricoStep(12, 1)
        End If

        If centrale.IsDifferentOrModified(CRC, 27) Then
            AddScaricoStep(12, 2)
        End If

        If centrale.IsDifferentOrModified(CRC, 31) Then
            AddScaricoStep(12, 3)
        End If

        AddScaricoStep(12, 10)

        If centrale.IsDifferentOrModified(CRC, 47) Then
            AddScaricoStep(11, SCSM_ALL, SCSM_ALL, SCSM_ALL)
        End If

        If centrale.IsDifferentOrModified(CRC, 39) Then
            AddScaricoStep(137, 0, 0, SCSM_ALL)
        End If

        If centrale.IsDifferentOrModified(CRC, 1) Then
            AddScaricoStep(116, 0, SCSM_ALL)
        End If

        If centrale.IsDifferentOrModified(CRC, 5) Then
            AddScaricoStep(120, 0, SCSM_ALL)
        End If

        If centrale.IsDifferentOrModified(CRC, 21) Then
            AddScaricoStep(124, 0, SCSM_ALL)
        End If

        ' Both module families are read when any of these four sections changed. ScaricaModuliIO
        ' resets lines and outputs on the first record of each family, and these module reads come
        ' before the 117 and 118 reads queued below.
        If centrale.IsDifferentOrModified(CRC, 7) Or centrale.IsDifferentOrModified(CRC, 11) Or centrale.IsDifferentOrModified(CRC, 29) Or centrale.IsDifferentOrModified(CRC, 33) Then
            AddScaricoStep(13, 2, SCSM_ALL)
            AddScaricoStep(13, 3, SCSM_ALL)
        End If

        If centrale.IsDifferentOrModified(CRC, 7) Then
            AddScaricoStep(117, 0, SCSM_ALL)
        End If

        If centrale.IsDifferentOrModified(CRC, 11) Or centrale.IsDifferentOrModified(CRC, 13) Then
            ' (118, ALL, ALL) expands to the two 118 families, outputs and LEDs, each over its own
            ' count.
            AddScaricoStep(118, SCSM_ALL, SCSM_ALL)
        End If

        If centrale.IsDifferentOrModified(CRC, 1) Or centrale.IsDifferentOrModified(CRC, 45) Then
            ' (121, ALL, ALL) yields families 2, 4 and 0 from the table.
            AddScaricoStep(121, SCSM_ALL, SCSM_ALL)
        End If

        If centrale.IsDifferentOrModified(CRC, 43) Then
            AddScaricoStep(8)
        End If

        If centrale.IsDifferentOrModified(CRC, 41) Then
            AddScaricoStep(139, 0, SCSM_ALL)
        End If
    End Sub

    ''' <summary>
    ''' Only offset 1 of an external module's block is checked. A change rereads both of its name
    ''' families, the 133 and 134 records, all channels and all connections, each addressed to
    ''' Modulo.Numero.
    ''' </summary>
    Private Sub VerificaCRCCombinatoreEsterno(ByRef CRC() As Byte, ByVal Modulo As CModuloEsterno)
        If Modulo.IsDifferentOrModified(CRC, 1) Then
            AddScaricoStep(11, 4, SCSM_ALL, 0, Modulo.Numero)
            AddScaricoStep(11, 5, SCSM_ALL, 0, Modulo.Numero)
            AddScaricoStep(133, 0, 0, 0, Modulo.Numero)
            AddScaricoStep(134, 0, 0, 0, Modulo.Numero)
            AddScaricoStep(128, 0, SCSM_ALL, 0, Modulo.Numero)
            AddScaricoStep(127, 0, SCSM_ALL, 0, Modulo.Numero)
        End If
    End Sub

    ''' <summary>
    ''' Returns the read's result unchanged. After the family 10 record, each external module also
    ''' takes its serial from the central unit's table by module number.
    ''' </summary>
    Public Function LeggiSerialsModNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim res As Boolean
        Dim Modulo As CModuloEsterno

        res = CentraleXScarico.LeggiSerialsModNP(filename, index, Family, Group)

        If Family = 10 Then
            For Each Modulo In CentraleXScarico.ModuliEsterni
                Modulo.Serial = CentraleXScarico.GetSerial(Family, Modulo.Numero)
            Next
        End If

        Return res
    End Function

    ''' <summary>
    ''' The family 10 record drives the external-module reads. In Upload, each present module that
    ''' is not excluded gets an opcode 126 step. Each absent module with IsCombinatore set, which
    ''' must then be a CCTBUS, loses its channels and connections. Monitoring only stores the
    ''' record.
    ''' </summary>
    Public Function LeggiInfoModuliNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim addr As Integer

        Select Case AzioneSelezionata
            Case Azioni.Upload
                CentraleXScarico.LeggiInfoModuliNP(filename, index, Family, Group)

                If Family = 10 Then
                    Dim Modulo As CModuloEsterno
                    For addr = 0 To Costanti.NMAX_MPE - 1
                        ' Upload takes modules by position addr + 1 and addresses steps by Numero.
                        ' The event read below looks modules up by addr with GetMPE and addresses
                        ' steps by addr.
                        Modulo = CentraleXScarico.ModuliEsterni(addr + 1)
                        If Modulo.Presente And Modulo.Escluso = False Then
                            AddScaricoStep(126, 0, 0, 0, Modulo.Numero)
                        End If

                        If Modulo.IsCombinatore = True And Modulo.Presente = False Then
                            CType(Modulo, CCTBUS).CancellaCanaliEConnessioni()
                        End If
                        Modulo = Nothing
                    Next
                End If

                Return True

            Case Azioni.Monitoraggio
                CentraleXMonitor.LeggiInfoModuliNP(filename, index, Family, Group)
                Return True

            Case Azioni.ScaricoEventi
                CentraleXEventi.LeggiInfoModuliNP(filename, index, Family, Group)
                If Family = 10 Then
                    Dim Modulo As CModuloEsterno
                    For addr = 0 To Costanti.NMAX_MPE - 1
                        Modulo = CentraleXEventi.GetMPE(addr)
                        If Modulo IsNot Nothing Then
                            If Modulo.Presente And Modulo.Escluso = False Then
                                AddScaricoStep(126, 0, 0, 0, addr)
                            End If
                            If Modulo.IsCombinatore = True And Modulo.Presente = False Then
                                CType(Modulo, CCTBUS).CancellaCanaliEConnessioni()
                            End If
                            Modulo = Nothing
                        End If
                    Next
                End If
                Return True
        End Select

        Return False
    End Function

    Public Function LeggiNomiShort(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        ' The module address routes names to the central unit or to the step's external module.
        Select Case AzioneSelezionata
            Case Azioni.Upload
                Return CentraleXScarico.LeggiNomiShort(filename, index, Family, Group, SCSM.CurrentStep.ModuleAddress)

            Case Azioni.Monitoraggio
                Return CentraleXMonitor.LeggiNomiShort(filename, index, Family, Group, SCSM.CurrentStep.ModuleAddress)

            Case Azioni.ScaricoEventi
                Return CentraleXEventi.LeggiNomiShort(filename, index, Family, Group, SCSM.CurrentStep.ModuleAddress)
        End Select

        Return False
    End Function

    Public Function AggiornaAreaDaCentraleNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Select Case AzioneSelezionata
            Case Azioni.Upload
                Return CentraleXScarico.AggiornaAreaDaCentraleNP(filename, index, Family, Group)

            Case Azioni.Monitoraggio
                Return CentraleXMonitor.AggiornaAreaDaCentraleNP(filename, index, Family, Group)

            Case Azioni.ScaricoEventi
                Return CentraleXEventi.AggiornaAreaDaCentraleNP(filename, index, Family, Group)
        End Select

        Return False
    End Function

    Public Function AggiornaPartizioneDaCentraleNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Return CentraleXScarico.AggiornaPartizioneDaCentraleNP(filename, index, Family, Group)
    End Function

    ''' <summary>
    ''' Requests a line record only for a defined line; index 0 maps to key "L01". An absent or
    ''' undefined line returns False, so the step is skipped.
    ''' </summary>
    Public Function ScaricaLineaNP(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        Dim linea As CLinea

        linea = Nothing
        Select Case AzioneSelezionata
            Case Azioni.Upload
                linea = CentraleXScarico.Linee("L" & VB6.Format((index + 1), "00"))

            Case Azioni.Monitoraggio
                linea = CentraleXMonitor.Linee("L" & VB6.Format((index + 1), "00"))

            Case Azioni.ScaricoEventi
                linea = CentraleXEventi.Linee("L" & VB6.Format((index + 1), "00"))
        End Select

        If linea IsNot Nothing AndAlso linea.Definita Then
            fmainform.ScaricaLineaNP(nomefile, index, family, group)
            linea = Nothing
            Return True
        End If

        linea = Nothing
        Return False
    End Function

    Public Function AggiornaLineaDaCentraleNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Select Case AzioneSelezionata
            Case Azioni.Upload
                Dim res As Boolean
                Dim linea As CLinea
                Dim mdIN As CModuloInOut

                res = CentraleXScarico.AggiornaLineaDaCentraleNP(filename, index, Family, Group)

                ' Upload also marks lines served by a wireless input module. Line index 4 reads
                ' key "L05"; if its ModuloIngressi is 3, that gives input module key "I03", and a
                ' Wireless module sets TipoRFL to 4.
                linea = CentraleXScarico.Linee("L" & (index + 1).ToString("00"))
                mdIN = CentraleXScarico.ModuliInput("I" & linea.ModuloIngressi.ToString("00"))
                If mdIN IsNot Nothing AndAlso mdIN.Wireless Then
                    fmainform.ADebug("Terminazione wireless per linea " & linea.Nome & " " & CStr(linea.ModuloIngressi))
                    linea.TipoRFL = 4
                End If

                Return res

            Case Azioni.Monitoraggio
                Return CentraleXMonitor.AggiornaLineaDaCentraleNP(filename, index, Family, Group)

            Case Azioni.ScaricoEventi
                Return CentraleXEventi.AggiornaLineaDaCentraleNP(filename, index, Family, Group)
        End Select

        Return False
    End Function

    ''' <summary>
    ''' Keypads are keyed by Numero as given, so Numero 0 reads "T00", unlike lines, which add one.
    ''' Only present keypads are requested.
    ''' </summary>
    Public Function ScaricaTastieraNP(ByRef NomeFile As String, ByVal Numero As Short, ByVal family As Integer, ByVal group As Integer) As Boolean
        Dim tastiera As CTastiera

        tastiera = Nothing
        Select Case AzioneSelezionata
            Case Azioni.Upload
                tastiera = CentraleXScarico.Tastiere("T" & VB6.Format(Numero, "00"))

            Case Azioni.Monitoraggio
                tastiera = CentraleXMonitor.Tastiere("T" & VB6.Format(Numero, "00"))

            Case Azioni.ScaricoEventi
                tastiera = CentraleXEventi.Tastiere("T" & VB6.Format(Numero, "00"))
        End Select

        If tastiera IsNot Nothing Then
            If tastiera.Presente = True Then
                tastiera = Nothing

                Return fmainform.ScaricaTastieraNP(NomeFile, Numero, family, group)
            End If
            tastiera = Nothing
        End If

        Return False
    End Function

    Public Function AggiornaTastieraDaCentraleNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim i As Integer
        Select Case AzioneSelezionata
            Case Azioni.Upload
                ' In Upload, each value returned by the update becomes the Group of a 125 step for
                ' the same keypad index. The other actions only update.
                For Each i In CentraleXScarico.AggiornaTastieraDaCentraleNP()
                    AddScaricoStep(125, 0, index, i)
                Next
                Return True

            Case Azioni.Monitoraggio
                CentraleXMonitor.AggiornaTastieraDaCentraleNP()
                Return True

            Case Azioni.ScaricoEventi
                CentraleXEventi.AggiornaTastieraDaCentraleNP()
                Return True
        End Select

        Return False
    End Function

    Public Function AggiornaSupertasti(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        ' Reply handler of the 125 steps queued by AggiornaTastieraDaCentraleNP.
        CentraleXScarico.AggiornaSupertasti()
        Return True
    End Function

    ''' <summary>
    ''' Requests an input (family 2) or output (family 3) module record when the module is present;
    ''' keys use the index as given, so index 3 reads "I03" or "O03". Index 0 of each family first
    ''' resets all lines or all outputs, since the expansion starts there. Absent modules and other
    ''' families return False and are skipped.
    ''' </summary>
    Public Function ScaricaModuliIO(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        If Family = 2 And index = 0 Then
            CentraleXScarico.ResetLinee()
        End If
        If Family = 3 And index = 0 Then
            CentraleXScarico.ResetUscite()
        End If

        Select Case Family
            Case 2
                Dim mod_IO As CModuloInOut

                mod_IO = CentraleXScarico.ModuliInput("I" & VB6.Format(index, "00"))
                If mod_IO IsNot Nothing AndAlso mod_IO.Presente = True Then
                    Return fmainform.ScaricaModuliIO(filename, index, Family, Group)
                End If

            Case 3
                Dim mod_IO As CModuloInOut

                mod_IO = CentraleXScarico.ModuliOutput("O" & VB6.Format(index, "00"))
                If mod_IO IsNot Nothing AndAlso mod_IO.Presente = True Then
                    Return fmainform.ScaricaModuliIO(filename, index, Family, Group)
                End If
        End Select

        Return False
    End Function

    Public Function AggiornaModIODaCentrale(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        ' One update per reply, chosen by family.
        CentraleXScarico.AggiornaModIODaCentrale(Family)
        Return True
    End Function

    Public Function AggiornaUscitaDaCentraleNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        ' When the update reports events to read, the same output or LED index gets a 119 step
        ' over all groups.
        If CentraleXScarico.AggiornaUscitaDaCentraleNP() Then
            AddScaricoStep(119, Family, index, SCSM_ALL)
        End If

        Return True
    End Function

    ''' <summary>
    ''' Family 0 requests an output record for a defined output, keyed by index + 1. Family 1
    ''' requests a LED record when keypad index \ 4 is present, with the request index shifted past
    ''' NMAX_USCITE; LED index 9 checks keypad "T02". Exceptions from a lookup count as absent.
    ''' </summary>
    Public Function ScaricaUscitaNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim uscita As CUscita
        Dim tastiera As CTastiera

        Select Case Family
            Case 0
                uscita = Nothing
                Try
                    uscita = CentraleXScarico.Uscite("U" & VB6.Format(index + 1, "00"))
                Catch ex As Exception
                    uscita = Nothing
                End Try

                If uscita IsNot Nothing AndAlso uscita.Definita Then
                    fmainform.ScaricaUscitaNP(filename, index)
                    uscita = Nothing
                    Return True
                End If

                uscita = Nothing
                Return False

            Case 1
                tastiera = Nothing
                Try
                    tastiera = CentraleXScarico.Tastiere("T" & VB6.Format(index \ 4, "00"))
                Catch ex As Exception
                    tastiera = Nothing
                End Try

                If tastiera IsNot Nothing AndAlso tastiera.Presente Then
                    fmainform.ScaricaUscitaNP(filename, index + Costanti.NMAX_USCITE)
                    tastiera = Nothing
                    Return True
                End If

                tastiera = Nothing
                Return False
        End Select

        Return True
    End Function

    ''' <summary>
    ''' Requests one event group of an output, LED or channel. Group 0 is always read; later groups
    ''' are read only while the item reports MoreEvents, so most of the 256 groups are skipped. LEDs
    ''' are looked up among the outputs at index + NMAX_USCITE + 1.
    ''' </summary>
    Public Function ScaricaEventiNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Select Case Family
            Case 0, 1
                Dim uscita As CUscita

                uscita = CentraleXScarico.Uscite("U" & VB6.Format(CInt(IIf(Family = 1, index + Costanti.NMAX_USCITE + 1, index + 1)), "00"))
                If Not IsNothing(uscita) Then
                    If Group <> 0 AndAlso uscita.MoreEvents = False Then
                        uscita = Nothing
                        Return False
                    End If
                Else
                    uscita = Nothing
                    Return False
                End If
                uscita = Nothing

            Case 2
                Dim canale As CCanale

                ' Channels are looked up in the external module addressed by the step, then by key
                ' "N" plus index + 1, so index 0 reads "N01".
                canale = CentraleXScarico(SCSM.CurrentStep.ModuleAddress)("N" & (index + 1).ToString("00"))
                If Not IsNothing(canale) Then
                    If Group <> 0 AndAlso canale.MoreEvents = False Then
                        canale = Nothing
                        Return False
                    End If
                Else
                    canale = Nothing
                    Return False
                End If
                canale = Nothing
        End Select

        fmainform.IndirizzoModulo = CStr(SCSM.CurrentStep.ModuleAddress)
        fmainform.ScaricaEventiNP(filename, index, Family, Group)
        Return True
    End Function

    Public Function LeggiEventiNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Return CentraleXScarico.LeggiEventiNP(filename, index, Family, Group, SCSM.CurrentStep.ModuleAddress)
    End Function

    ''' <summary>
    ''' Family 2 keeps its index. Families 4 and 0 arrive with index 0 and replace it with
    ''' NMAX_UTENTI_PROTOCOLLO and the number after it. Family 1 is skipped. Select Case does not
    ''' fall through, so the empty Case 2 only keeps family 2 out of the other branches.
    ''' </summary>
    Public Function ScaricaUtenteNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Select Case Family
            Case 2
            Case 4
                fmainform.ADebug("Master")
                index = Costanti.NMAX_UTENTI_PROTOCOLLO
                fmainform.ADebug("Index=" & CStr(index))

            Case 0
                index = Costanti.NMAX_UTENTI_PROTOCOLLO + 1
                fmainform.ADebug("Installatore")
                fmainform.ADebug("Index=" & CStr(index))

            Case 1
                Return False
        End Select

        fmainform.ScaricaUtenteNP(filename, index)
        Return True
    End Function

    Public Function AggiornaUtenteDaCentraleNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        CentraleXScarico.AggiornaUtenteDaCentraleNP()
        Return True
    End Function

    Public Function ScaricaFeste(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        ' The holidays are cleared before the request is sent.
        CentraleXScarico.AzzeraFeste()
        fmainform.ScaricaFeste(filename)
        Return True
    End Function

    Public Function AggiornaFesteDaCentrale(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        CentraleXScarico.AggiornaFesteDaCentrale()
        Return True
    End Function

    ''' <summary>
    ''' The step's area (index) and group of actions: the driver's request takes the area, then the
    ''' group, which frmMain's ScaricaAzioniNP takes as its nArea, then its index.
    ''' </summary>
    Public Function ScaricaAzioniNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        ' The step's index is passed second and its group first, matching frmMain's parameter
        ' order; the last argument is always 0.
        Return fmainform.ScaricaAzioniNP(filename, Group, index, 0)
    End Function

    Public Function AggiornaAzioneDaCentraleNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        CentraleXScarico.AggiornaAzioneDaCentraleNP()
        Return True
    End Function

    Public Function LeggiTagsNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        CentraleXScarico.LeggiTagsNP()
        Return True
    End Function

    Public Function ScaricaModuliEsterni(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        ' Sent to the step's module. Its reply handler, AggiornaModProDaCentrale, queues the
        ' module's CRC read.
        fmainform.IndirizzoModulo = CStr(SCSM.CurrentStep.ModuleAddress)
        fmainform.ScaricaModuliEsterni(filename)
        Return True
    End Function

    ''' <summary>
    ''' Reads the external module's type from its record and applies it with ChangeMPEType, then
    ''' looks the module up again so the checks see it after the change. In Upload, a type-3 module
    ''' with a version below 1.2 shows a notice, and any module found gets an opcode 140 step, which
    ''' LeggiCRC_B turns into that module's reads. Event reads queue both name families for types 0,
    ''' 1 and 4 only. Other actions return False.
    ''' </summary>
    Public Function AggiornaModProDaCentrale(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim ModPro As CModuloEsterno
        Dim ModTipo As Byte

        Select Case AzioneSelezionata
            Case Azioni.Upload
                ModTipo = CentraleXScarico.AggiornaModProDaCentrale(filename, SCSM.CurrentStep.ModuleAddress)
                CentraleXScarico.ChangeMPEType(SCSM.CurrentStep.ModuleAddress, ModTipo, 255)

                ModPro = CentraleXScarico.GetMPE(SCSM.CurrentStep.ModuleAddress)
                If ModPro IsNot Nothing Then
                    Select Case ModPro.Tipo
                        Case 0, 1, 4
                        Case 3
                            If isVersionBelow(ModPro.VersioneString, "1.2") Then
                                MsgBox("" & GetLocaleString(IDLingua, "str" & CStr(9020)) & ": " & ModPro.Numero.ToString & vbCrLf & GetLocaleString(IDLingua, "str" & CStr(9215)) & vbCrLf & GetLocaleString(IDLingua, "str" & CStr(9216)), MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, GetLocaleString(IDLingua, "str" & CStr(1862)))
                            End If
                        Case Else
                    End Select

                    AddScaricoStep(140, 0, 0, 0, SCSM.CurrentStep.ModuleAddress)
                End If
                Return True

            Case Azioni.ScaricoEventi
                ModTipo = CentraleXEventi.AggiornaModProDaCentrale(filename, SCSM.CurrentStep.ModuleAddress)
                ModPro = CentraleXEventi.ModuliEsterni("W" & VB6.Format(SCSM.CurrentStep.ModuleAddress, "00"))
                CentraleXEventi.ChangeMPEType(SCSM.CurrentStep.ModuleAddress, ModTipo, 255)

                ' This second lookup, made after ChangeMPEType, is the one the type check uses.
                ModPro = CentraleXEventi.ModuliEsterni("W" & VB6.Format(SCSM.CurrentStep.ModuleAddress, "00"))
                If ModPro IsNot Nothing Then
                    Select Case ModPro.Tipo
                        Case 0, 1, 4
                        Case Else
                            Return True
                    End Select
                    AddScaricoStep(11, 4, SCSM_ALL, 0, SCSM.CurrentStep.ModuleAddress)
                    AddScaricoStep(11, 5, SCSM_ALL, 0, SCSM.CurrentStep.ModuleAddress)
                End If
                Return True
        End Select

        Return False
    End Function

    Public Function ScaricaDiallerNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        fmainform.IndirizzoModulo = CStr(SCSM.CurrentStep.ModuleAddress)
        fmainform.ScaricaDiallerNP(filename)
        Return True
    End Function

    Public Function AggiornaDiallerDaCentraleNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        ' The CRC block is dumped before and after the update, so the two can be compared.
        DumpCRC(CentraleXScarico.CodiceCRC)
        CentraleXScarico.AggiornaDiallerDaCentraleNP(SCSM.CurrentStep.ModuleAddress)
        DumpCRC(CentraleXScarico.CodiceCRC)

        Return True
    End Function

    Public Function ScaricaDiallerArea(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        fmainform.IndirizzoModulo = CStr(SCSM.CurrentStep.ModuleAddress)
        fmainform.ScaricaDiallerArea(filename, Family)
        Return True
    End Function

    Public Function AggiornaDiallerAreaDaCentrale(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        CentraleXScarico.AggiornaDiallerAreaDaCentrale(SCSM.CurrentStep.ModuleAddress)
        Return True
    End Function

    ''' <summary>
    ''' Steps run up to the global NMAX_CANALI, but a module may hold fewer channels, so indexes at
    ''' or beyond the module's own NMAX_CANALI are skipped. Types 1, 2 and 3 send their own request;
    ''' type 0 queues the 129 and 130 reads of the same channel instead.
    ''' </summary>
    Public Function ScaricaCanali(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim mod_target As CModuloEsterno
        Dim res As Boolean

        res = False
        fmainform.IndirizzoModulo = CStr(SCSM.CurrentStep.ModuleAddress)
        mod_target = CentraleXScarico.ModuliEsterni("W" & VB6.Format(SCSM.CurrentStep.ModuleAddress, "00"))
        If mod_target IsNot Nothing Then
            If mod_target.IsCombinatore AndAlso index < DirectCast(mod_target, CCTBUS).NMAX_CANALI Then
                Dim canale As CCanale
                canale = CentraleXScarico(SCSM.CurrentStep.ModuleAddress)("N" & (index + 1).ToString("00"))
                If canale IsNot Nothing Then
                    Select Case canale.Tipo
                        Case 1
                            fmainform.ScaricaCanaleNP(filename, index)
                        Case 0
                            AddScaricoStep(129, 0, index, 0, SCSM.CurrentStep.ModuleAddress)
                            AddScaricoStep(130, 0, index, 0, SCSM.CurrentStep.ModuleAddress)
                        Case 2
                            fmainform.ScaricaCanaleSMS(filename, index)
                        Case 3
                            fmainform.ScaricaCanaleTELE(filename, index)
                    End Select
                    ' Type 0 sent nothing: no reply is awaited, its two steps read it.
                    res = canale.Tipo <> 0
                    canale = Nothing
                End If
            End If
            mod_target = Nothing
        End If

        Return res
    End Function

    Public Function ScaricaCanaleAD1(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        fmainform.IndirizzoModulo = CStr(SCSM.CurrentStep.ModuleAddress)
        fmainform.ScaricaCanaleAD1(filename, CByte(index))
        Return True
    End Function

    Public Function ScaricaCanaleAD2(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        fmainform.IndirizzoModulo = CStr(SCSM.CurrentStep.ModuleAddress)
        fmainform.ScaricaCanaleAD2(filename, CByte(index))
        Return True
    End Function

    ''' <summary>
    ''' Shared by opcodes 128, 129 and 130. When the channel update reports events, the channel gets
    ''' a 119 family 2 step over all groups for this module.
    ''' </summary>
    Public Function LeggiCanali(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        If CentraleXScarico.AggiornaCanaleDaCentraleNP(SCSM.CurrentStep.ModuleAddress) Then
            AddScaricoStep(119, 2, index, SCSM_ALL, SCSM.CurrentStep.ModuleAddress)
        ElseIf SCSM.CurrentStep.Opcode = 129 AndAlso CentraleXScarico(SCSM.CurrentStep.ModuleAddress)("N" & (index + 1).ToString("00")).Tipo <> 0 Then
            ' The AD record told another type: the channel is read again in its type's record.
            AddScaricoStep(128, 0, index, 0, SCSM.CurrentStep.ModuleAddress)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Connections past the module's own NMAX_CONN are skipped, as for channels.
    ''' </summary>
    Public Function ScaricaRubricaNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim mod_target As CModuloEsterno
        Dim res As Boolean

        res = False
        fmainform.IndirizzoModulo = CStr(SCSM.CurrentStep.ModuleAddress)
        mod_target = CentraleXScarico.ModuliEsterni("W" & VB6.Format(SCSM.CurrentStep.ModuleAddress, "00"))
        If mod_target IsNot Nothing Then
            If mod_target.IsCombinatore AndAlso index < DirectCast(mod_target, CCTBUS).NMAX_CONN Then
                fmainform.ScaricaRubricaNP(filename, index)
                res = True
            End If
            mod_target = Nothing
        End If
        Return res
    End Function

    Public Function AggiornaRubricaDaCentraleNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        CentraleXScarico.AggiornaRubricaDaCentraleNP(SCSM.CurrentStep.ModuleAddress)
        Return True
    End Function

    Public Function ScaricaConfLAN(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        fmainform.IndirizzoModulo = CStr(SCSM.CurrentStep.ModuleAddress)
        fmainform.ScaricaConfLAN(filename)
        Return True
    End Function

    Public Function ScaricaEventiMemoriaNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        ' filename arrives as a format pattern and leaves with Group + 1 in place of {0}, so group
        ' 0 uses 1. The change reaches SCSM.Filename through the by-reference chain, and
        ' VerificaInvio waits for that name. The 136 row has no reply handler, so the file's
        ' presence completes the step.
        filename = String.Format(filename, Group + 1)
        fmainform.ScaricaEventiMemoriaNP(CByte(Group), filename)
        Return True
    End Function
#End Region

#Region "SCARICI MODULI WL"
    Public Function LeggiConfModLAN(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        ' Reply handler of opcode 143, queued by LeggiCRC_B for modules of type 3.
        CentraleXScarico.LeggiConfModLAN(SCSM.CurrentStep.ModuleAddress)

        Return True
    End Function

    Public Function ScaricaCommonConfIFR(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        ' Requests for opcodes 144 to 148 go through CModuloWL. The reply handlers take the module
        ' found by address as a CModuloWL and return False when none is found.
        CModuloWL.ScaricaCommonConf(filename, SCSM.CurrentStep.ModuleAddress)
        Return True
    End Function

    Public Function LeggiCommonConfIFR(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim ModuloWL As CModuloWL

        ModuloWL = CentraleXScarico.GetMPE(SCSM.CurrentStep.ModuleAddress)
        If ModuloWL Is Nothing Then
            Return False
        End If

        Return ModuloWL.leggiCommonConf(filename)
    End Function

    Public Function ScaricaDevNumIFR(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        CModuloWL.ScaricaDevNum(filename, SCSM.CurrentStep.ModuleAddress)
        Return True
    End Function

    Public Function LeggiDevNumIFR(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim ModuloWL As CModuloWL

        ModuloWL = CentraleXScarico.GetMPE(SCSM.CurrentStep.ModuleAddress)
        If ModuloWL Is Nothing Then
            Return False
        End If

        Return ModuloWL.leggiDeviceNumber(filename)
    End Function

    ''' <summary>
    ''' The device index runs to 256 from ModWLDevices, so each family checks it against the
    ''' module's count for that family: sensors, outputs, remote controls or keypads. Indexes past
    ''' the count, and unknown families, are skipped.
    ''' </summary>
    Public Function ScaricaDevStructIFR(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim ModuloWL As CModuloWL

        ModuloWL = CentraleXScarico.GetMPE(SCSM.CurrentStep.ModuleAddress)
        If ModuloWL Is Nothing Then
            Return False
        End If

        Select Case Family
            Case ModWLDevFamilies.Sensor
                If index >= ModuloWL.NumeroSensori Then
                    Return False
                End If
            Case ModWLDevFamilies.Siren
                If index >= ModuloWL.NumeroUscite Then
                    Return False
                End If
            Case ModWLDevFamilies.RemoteControl
                If index >= ModuloWL.NumeroTelecomandi Then
                    Return False
                End If
            Case ModWLDevFamilies.Keypad
                If index >= ModuloWL.NumeroTastiere Then
                    Return False
                End If
            Case Else
                Return False
        End Select

        CModuloWL.ScaricaDevStruct(filename, Family, index, SCSM.CurrentStep.ModuleAddress)

        Return True
    End Function

    Public Function LeggiDevStructIFR(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim ModuloWL As CModuloWL

        ModuloWL = CentraleXScarico.GetMPE(SCSM.CurrentStep.ModuleAddress)
        If ModuloWL Is Nothing Then
            Return False
        End If

        Return ModuloWL.leggiDevice(filename)
    End Function

    ''' <summary>
    ''' Index is the remote control, limited by NumeroTelecomandi. Group is one of the eight key
    ''' slots from ModWLRCKeys.
    ''' </summary>
    Public Function ScaricaKeyStructIFR(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim ModuloWL As CModuloWL

        ModuloWL = CentraleXScarico.GetMPE(SCSM.CurrentStep.ModuleAddress)
        If ModuloWL Is Nothing Then
            Return False
        End If

        If index >= ModuloWL.NumeroTelecomandi Then
            Return False
        End If

        CModuloWL.ScaricaKeyStruct(filename, index, Group, SCSM.CurrentStep.ModuleAddress)

        Return True
    End Function

    Public Function LeggiKeyStructIFR(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim ModuloWL As CModuloWL

        ModuloWL = CentraleXScarico.GetMPE(SCSM.CurrentStep.ModuleAddress)
        If ModuloWL Is Nothing Then
            Return False
        End If

        Return ModuloWL.leggiKey(filename)
    End Function

    Public Function ScaricamodVirtStructIFR(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        ' No bound check here: all six ModWLModules indexes of both families are requested.
        CModuloWL.ScaricaModVirtStruct(filename, Family, index, SCSM.CurrentStep.ModuleAddress)

        Return True
    End Function

    Public Function LeggiModVirtStructIFR(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim ModuloWL As CModuloWL

        ModuloWL = CentraleXScarico.GetMPE(SCSM.CurrentStep.ModuleAddress)
        If ModuloWL Is Nothing Then
            Return False
        End If

        Return ModuloWL.leggiModVirt(filename)
    End Function

#End Region

#Region "FUNZIONI DI UTILITY"
    ''' <summary>
    ''' Turns an NMAXs member into a count. Name tables are read eight names per group, so a count
    ''' of 20 gives ceiling(20 / 8) = 3 groups; serial tables hold 21 per group and action groups
    ''' 20. A value outside the listed members falls off the end and returns 0, the same as None.
    ''' </summary>
    Public Function GetNMAXValue(ByVal type As Integer) As Integer
        Select Case type
            Case NMAXs.None
                Return 0
            Case NMAXs.Tastiere
                Return Costanti.NMAX_TASTIERE
            Case NMAXs.Inseritori
                Return Costanti.NMAX_INSERITORI
            Case NMAXs.Moduli_Input
                Return Costanti.NMAX_MODULI_INPUT
            Case NMAXs.Moduli_Output
                Return Costanti.NMAX_MODULI_OUTPUT
            Case NMAXs.MPE
                Return Costanti.NMAX_MPE
            Case NMAXs.NomiLinee
                Return CInt(Math.Ceiling(Costanti.NMAX_LINEE / 8))
            Case NMAXs.NomiUscite
                Return CInt(Math.Ceiling(Costanti.NMAX_USCITE / 8))
            Case NMAXs.NomiPartizioni
                Return CInt(Math.Ceiling(Costanti.NMAX_PARTIZIONI / 8))
            Case NMAXs.NomiTastiere
                Return CInt(Math.Ceiling(Costanti.NMAX_TASTIERE / 8))
            Case NMAXs.NomiInseritori
                Return CInt(Math.Ceiling(Costanti.NMAX_INSERITORI / 8))
            Case NMAXs.NomiModuliInput
                Return CInt(Math.Ceiling(Costanti.NMAX_MODULI_INPUT / 8))
            Case NMAXs.NomiModuliOutput
                Return CInt(Math.Ceiling(Costanti.NMAX_MODULI_OUTPUT / 8))
            Case NMAXs.NomiUtenti
                Return CInt(Math.Ceiling(Costanti.NMAX_UTENTI / 8))
            Case NMAXs.NomiAzioni
                ' One table for the panel: every area's actions, numbered across areas as CAzione's.
                Return CInt(Math.Ceiling(Costanti.NMAX_AZIONI * Costanti.NMAX_AREE / 8))
            Case NMAXs.NomiMPE
                Return CInt(Math.Ceiling(Costanti.NMAX_MPE / 8))
            Case NMAXs.NomiCanali
                Return CInt(Math.Ceiling(Costanti.NMAX_CANALI / 8))
            Case NMAXs.NomiConnessioni
                Return CInt(Math.Ceiling(Costanti.NMAX_CONN / 8))
            Case NMAXs.Partizioni
                Return Costanti.NMAX_PARTIZIONI
            Case NMAXs.Linee
                Return Costanti.NMAX_LINEE
            Case NMAXs.LineePiu1
                Return Costanti.NMAX_LINEE + 1
            Case NMAXs.Supertasti
                Return Costanti.NMAX_SUPERTASTI
            Case NMAXs.Uscite
                Return Costanti.NMAX_USCITE
            Case NMAXs.Led
                Return CShort(Costanti.NMAX_TASTIERE * Costanti.NMAX_LED_TASTIERE)
            Case NMAXs.GruppiEventiUscite
                ' Fixed group count, independent of Costanti.
                Return 256
            Case NMAXs.Utenti
                Return Costanti.NMAX_UTENTI
            Case NMAXs.Canali
                Return Costanti.NMAX_CANALI
            Case NMAXs.Connessioni
                Return Costanti.NMAX_CONN
            Case NMAXs.TagsGroups
                Return 4
            Case NMAXs.AreaGroups
                Return 2
            Case NMAXs.SerialsTastiere
                Return CInt(Math.Ceiling(Costanti.NMAX_TASTIERE / 21))
            Case NMAXs.SerialsInseritori
                Return CInt(Math.Ceiling(Costanti.NMAX_INSERITORI / 21))
            Case NMAXs.SerialsMod_Ingresso
                Return CInt(Math.Ceiling(Costanti.NMAX_MODULI_INPUT / 21))
            Case NMAXs.SerialsMod_Uscita
                Return CInt(Math.Ceiling(Costanti.NMAX_MODULI_OUTPUT / 21))
            Case NMAXs.SerialsMPE
                Return CInt(Math.Ceiling(Costanti.NMAX_MPE / 21))
            Case NMAXs.GruppiEventi
                Return Costanti.NMAX_PAC_EV
            Case NMAXs.Areas
                Return Costanti.NMAX_AREE
            Case NMAXs.GruppiAzioni
                Return CInt(Math.Ceiling(Costanti.NMAX_AZIONI / 20))
            Case NMAXs.ModWLFamilies
                Return 4
            Case NMAXs.ModWLDevices
                Return 256
            Case NMAXs.ModWLRCKeys
                Return 8 'Associazioni chiavi telecomando
            Case NMAXs.ModWLModules
                Return 6
        End Select
    End Function
#End Region


    ''' <summary>
    ''' Shared shape of request and reply functions: the step's file name by reference, then index,
    ''' family and group. A request that returns False is skipped without a reply; a reply that
    ''' returns False leads to the request being sent again.
    ''' </summary>
    Public Delegate Function InviaRichiestaFn(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
    Public Delegate Function ElaboraRispostaFn(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean

End Module
