' Drives a panel link through Pelromex.CE64TComm. The Scarica methods queue an upload, which is
' handed to ScaricoDati as an 8-byte request, and the Invia methods queue a download, which is
' handed to InvioDati as a length and a file name. Each queueing method only stores an opcode and
' parameter bytes in private fields. A Windows Forms timer tick then hands over at most one queued
' request, serving a pending upload before a pending download, publishes the opcode in
' CE64TDrvRichiestaPendenteUp or Dn, copies the sent bytes to B0 to B7, and raises evCE64TDrvDiag
' and then evCE64TDrvAggiornaStato. A flag read and written under a one-slot semaphore through
' setSemCcl lets a tick work only while no other tick holds it, and it lets the program pause the
' cycle. The constructor creates the comm object and the timer, prepares the per-user working
' folder and the log configuration, and raises the flag last; most properties just read or write
' the comm object on each access.
Option Strict Off
Option Explicit On

Imports Pelromex
Imports System.IO

''' <summary>
''' Wraps Pelromex.CE64TComm. It holds one pending upload (RichiestaUpLoad) and one pending download
''' (RichiestaDnLoad). The Scarica and Invia methods only record the opcode and Par1 to Par3; the
''' timer tick sends them. A second call before the tick replaces the earlier request of the same
''' direction. Par1 to Par5 are shared by both directions, so queuing a download after an upload
''' changes the parameters that upload will send.
''' </summary>
Public Class CE64TDrv

    Implements IDisposable

#Region "Gestione delle risorse"
    ' Gestione del dispose della classe
    Protected disposed As Boolean = False 'to detect redundant calls
    Private Const IPENDPOINT_COMPORT_INDICATOR As Integer = 16


    ''' <summary>
    ''' Default interval in milliseconds that is handed to GetSetting when no TimerDriver value is
    ''' stored.
    ''' </summary>
    Private Const DRV_TMR_INTERVAL As Integer = 5 ' Intervallo in millis del ciclo di elaborazione richieste

#End Region

#Region "dichiarazioni"

    ''' <summary>
    ''' The comm object that every pass-through member and the tick work on; the constructor creates
    ''' it and Dispose sets it to Nothing.
    ''' </summary>
    Private mCE64TDrv As Pelromex.CE64TComm

    '********* gestione del ciclo di elaborazione delle richieste
    '******************************************************
    Private RichiestaUpLoad As OpCodeConst     ' Richiesta pendente in UpLoad
    ''' <summary>
    ''' Opcode of the pending download, like RichiestaUpLoad above; O_EMPTY (0) means nothing is
    ''' pending. The tick tests both fields with &gt; 0 and clears one only after the comm object
    ''' accepts the request, so a refused request stays queued for the next tick.
    ''' </summary>
    Private RichiestaDnLoad As OpCodeConst     ' Richiesta pendente in DnLoad
    ''' <summary>
    ''' Par4 and Par5 are written only by CE64TDrvKeyPressed, and no method clears them. The tick
    ''' sends them in b(4) and b(5) for an O_IFR_KEY_STRUCT upload and copies Par4 to B4 after a
    ''' download.
    ''' </summary>
    Private Par4 As Byte
    Private Par2 As Byte
    Private Par1 As Byte
    Private Par3 As Byte
    Private Par5 As Byte
    '******************************************************

    '********* Gestione del timer di ciclo
    '*******************************************************
    Private WithEvents mCiclo As System.Windows.Forms.Timer

    '******************************************************
    Private LngTimerID As Integer
    ''' <summary>
    ''' Request length handed to the comm object. The tick sets it to 8 (L_UPLOAD_LEN) for every
    ''' upload and to the GetRequestLen value for most downloads; CE64DRVLenDatiInvio also writes
    ''' it.
    ''' </summary>
    Private LenRichiesta As LStructConst

    'variabili pubbliche *******'
    Public CE64TDrvRichiestaPendenteUp As OpCodeConst

    ''' <summary>
    ''' This field and CE64TDrvRichiestaPendenteUp above hold the opcode last handed over in each
    ''' direction. The tick sets it when ScaricoDati or InvioDati returns 0, sets it to O_EMPTY when
    ''' the call returns anything else, and leaves it alone on ticks with nothing queued in that
    ''' direction. The program reads it to tell which reply it is handling and may store its own
    ''' step values there between ticks.
    ''' </summary>
    Public CE64TDrvRichiestaPendenteDn As OpCodeConst
    ''' <summary>
    ''' Last interval read from or written to the timer, in milliseconds; the CE64TDrvIntervallo
    ''' getter refreshes it from mCiclo.
    ''' </summary>
    Private mIntervallo As Integer

    ''' <summary>
    ''' Gate for the tick: True lets the next tick serve requests, and the tick sets it False while
    ''' it works and True again afterwards. It is read and written only inside setSemCcl, under
    ''' semCcl.
    ''' </summary>
    Private SemaforoCiclo As Boolean
    ''' <summary>
    ''' After an upload, B0 to B7 hold the parameter bytes b(1) to b(8); after a download, B1 to B4
    ''' hold Par1 to Par4.
    ''' </summary>
    Public B0 As Byte
    Public B1 As Byte
    Public B2 As Byte
    Public B3 As Byte
    Public B4 As Byte
    Public B5 As Byte
    Public B6 As Byte
    Public B7 As Byte
    ''' <summary>
    ''' File name handed to both ScaricoDati and InvioDati. Set it before the tick that serves the
    ''' request; this class assigns it only in CE64TDrvKeyPressed, when it is empty.
    ''' </summary>
    Public CE64TDrvNomeFile As String
    ''' <summary>
    ''' Length paired with the last hand-over. For an upload it is the reply length from
    ''' GetRequestLen (0 for an opcode that function does not list). For a download it is
    ''' LenRichiesta + 1, or 8 for O_SW_VERSION_B. Each tick that sends something overwrites it.
    ''' </summary>
    Public CE64TDrvLenRisultato As LStructConst

    '********** variabili eventi pubblici *************
    '*********************************************************

    Public Event evCE64TDrvAggiornaStato(ByVal Connessione As Boolean, ByVal Sessione As Short, ByVal RisultatoConnessione As Short, ByVal RisultatoAutenticazione As Short, ByVal UtenteCorrente As Short, ByVal TipoSessione As Short, ByVal Porta As String)
    ''' <summary>
    ''' Tipo is 0 after an upload is handed over and 1 after a download. Both pass the opcode,
    ''' then Par1 and Par2 (for uploads, as sent in b(1) and b(2)).
    ''' </summary>
    Public Event evCE64TDrvDiag(ByVal Tipo As Byte, ByVal CodOP As OpCodeConst, ByVal Par1 As Byte, ByVal Par2 As Byte)

    ''' <summary>
    ''' Local time (Now) of the last download the comm object accepted; uploads do not change it.
    ''' </summary>
    Public ll As Date

    'semaforo
    Private Const SEM_QUERY As Byte = 0
    ''' <summary>
    ''' Argument values for setSemCcl: 0 only reads the flag, 1 sets it True, and 2 sets it False.
    ''' </summary>
    Private Const SEM_SET As Byte = 1
    Private Const SEM_RESET As Byte = 2

    ''' <summary>
    ''' One-slot semaphore, so setSemCcl reads or changes SemaforoCiclo for one caller at a time. It
    ''' is created with no free slot and released once in the constructor before its first use.
    ''' </summary>
    Private semCcl As System.Threading.Semaphore
#End Region

    ''' <summary>
    ''' Passes straight through to the comm object's richInvioDaTastiera; nothing else in this class
    ''' reads it.
    ''' </summary>
    Property richiestaInvioDaTastiera() As Boolean
        Get
            Return mCE64TDrv.richInvioDaTastiera
        End Get
        Set(ByVal value As Boolean)
            mCE64TDrv.richInvioDaTastiera = value
        End Set
    End Property

    ' proprieta scarico forzato
    Property forceScarico() As Boolean
        Get
            Return mCE64TDrv.forcedUpload
        End Get
        Set(ByVal Value As Boolean)
            mCE64TDrv.forcedUpload = Value
        End Set
    End Property

#Region "codici armonizzazione"

    ''' <summary>
    ''' Byte lengths of the panel structures, which GetRequestLen pairs with OpCodeConst; most _B
    ''' names pair with the _B opcodes. For an upload the value is the reply length; for a download
    ''' the tick adds 1 to it before calling InvioDati.
    ''' </summary>
    Public Enum LStructConst As Integer
        ''' <summary>
        ''' Request length the tick passes for every upload, and also the fixed length used for an
        ''' O_SW_VERSION_B download in place of length + 1.
        ''' </summary>
        L_UPLOAD_LEN = 8

        L_AREA_STRUCT = 74
        L_LINEA_STRUCT = 8
        L_USCITA_STRUCT = 45
        L_PART_STRUCT = 10
        L_USER_STRUCT = 41
        L_PO_STRUCT = 14
        L_ACTION_STRUCT = 12
        L_FEST_STRUCT = 96
        L_KEYB_STRUCT = 11
        L_NOMI = 1025
        L_NOMI_SHORT = 130
        L_MODULI_STRUCT = 9
        L_MOD_IN_OUT_STRUCT = 10
        L_ALIMENT_STRUCT = 24
        L_ASC_AMB_STRUCT = 16
        L_RUBRICA_STRUCT = 35
        L_CANALE_STRUCT = 37
        L_CANALE_AD_STRUCT = 187
        L_COMB_OPT_STRUCT = 68
        L_EEPROM = 1025
        L_MEM_EV_100 = 1000
        L_ENABLE_ADMIN = 2

        L_AREE_STRUCT_ALL = 584
        L_LINEE_STRUCT_ALL = 455
        L_PART_STRUCT_ALL = 288
        L_ACTION_STRUCT_AREA = 401
        L_KEYB_STRUCT_ALL = 160
        L_MODULI_STRUCT_ALL = 80
        L_MOD_IN_OUT_STRUCT_ALL = 270
        L_CHIAVI_EL = 640
        L_SERIALS_MOD = 792
        L_COM_LIN_ALL = 32
        L_CRC_REQ = 106

        L_SW_VERSION = 2
        L_STATO_KEYB = 37
        L_KEY_PRESSED = 5
        L_COM_AREA = 2
        L_COM_USC_ALL = 40
        L_CENTRALE = 7

        L_CRC_REQ_B = 48
        L_SW_VERSION_B = 8
        L_SERIALS_MOD_B = 90
        L_MPE_STRUCT = 2
        L_CHIAVI_EL_B = 81

        L_AREA_STRUCT_B = 36
        L_PART_STRUCT_B = 11
        L_KEYB_STRUCT_B = 7
        L_LINEA_STRUCT_B = 13
        L_USCITA_STRUCT_B = 7
        L_USER_STRUCT_B = 28
        L_ACTION_STRUCT_AREA_B = 202

        L_SUPERT_STRUCT = 7
        L_EVENTI_STRUCT = 6
        L_COMB_OPT_STRUCT_B = 58
        L_COMB_OPT_STRUCT_AREA = 7
        L_CANALE_STRUCT_B = 10
        L_CANALE_AD1_STRUCT = 103
        L_CANALE_AD2_STRUCT = 85
        L_CANALE_SMS_STRUCT = 164
        L_CANALE_TELE_STRUCT = 4
        L_RUBRICA_STRUCT_B = 36
        L_EEPROM_B = 66
        L_MEM_EV = 84

        L_ML_NETWORK_STRUCT = 21
        L_IFR_COMMON_CFG = 55
        L_IFR_DEV_NUM = 70
        L_IFR_DEV_STRUCT = 17
        L_IFR_KEY_STRUCT = 4
        L_IFR_MOD_VIRT_STRUCT = 17

        ''' <summary>
        ''' GetRequestLen gives 0 for O_END_INVIO, so the closing download hands InvioDati a length
        ''' of 1.
        ''' </summary>
        L_END_INVIO = 0

    End Enum

    ''' <summary>
    ''' Endpoint settings that CE64TDrvIpEndPoint copies field by field to and from the comm
    ''' object's HostAddress, HostPort, HostAuthenticationCode and HostAuthenticationPort.
    ''' </summary>
    Public Structure LclIpEndPoint
        Public HostAddress As String
        Public Port As Long
        Public AuthenticationCode As String
        Public AuthenticationPort As Long
    End Structure

    ''' <summary>
    ''' The session the driver reports in evCE64TDrvAggiornaStato (TipoSessione): none or
    ''' programming, remote keypad, monitor. The values of CE64TTipoInterfacciaSessione.
    ''' </summary>
    Public Enum CE64TDrvTipoSessione As Short
        S_NessunaSessione = 0
        S_Tastiera = 1
        S_Monitor = 2
    End Enum

    ''' <summary>
    ''' The kind of link a session switch lands on, compared with CE64TDrvTipoInterfacciaSessione:
    ''' the programming link (telephone or serial), the remote keypad, the monitor.
    ''' </summary>
    Public Enum LclPortType As Short
        letelefono = 0
        leLescIP = 1
        leMonIP = 2
    End Enum

    ''' <summary>
    ''' Codici delle richieste UpLoad (scarico centrale)
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum OpCodeConst As Integer

        ''' <summary>
        ''' Panel opcodes. The tick converts a queued upload opcode with CByte for b(0), so any
        ''' value actually queued must fit in a byte; O_EMPTY (0) marks that nothing is queued.
        ''' </summary>
        O_AREA_STRUCT = 1
        O_LINEA_STRUCT = 2
        O_USCITA_STRUCT = 3
        O_PART_STRUCT = 4
        O_USER_STRUCT = 5
        O_PO_STRUCT = 6
        O_ACTION_STRUCT = 7
        O_FEST_STRUCT = 8
        O_KEYB_STRUCT = 9
        O_NOMI = 10
        O_NOMI_SHORT = 11
        O_MODULI_STRUCT = 12
        O_MOD_IN_OUT_STRUCT = 13
        O_ALIMENT_STRUCT = 14
        O_ASC_AMB_STRUCT = 15
        O_RUBRICA_STRUCT = 16
        O_CANALE_STRUCT = 17
        O_CANALE_AD_STRUCT = 18
        O_COMB_OPT_STRUCT = 19
        O_EEPROM = 20
        O_MEM_EV_100 = 22
        O_ENABLE_ADMIN = 23

        O_AREE_STRUCT_ALL = 24
        O_LINEE_STRUCT_ALL = 25
        O_PART_STRUCT_ALL = 26
        O_ACTION_STRUCT_AREA = 27
        O_KEYB_STRUCT_ALL = 28
        O_MODULI_STRUCT_ALL = 29
        O_MOD_IN_OUT_STRUCT_ALL = 30
        O_CHIAVI_EL = 31
        O_SERIALS_MOD = 112
        O_COM_LIN_ALL = 113
        O_CRC_REQ = 114
        O_SW_VERSION = 115

        O_STATO_KEYB = 49
        O_KEY_PRESSED = 50
        O_COM_AREA = 83
        O_COM_USC_ALL = 84
        O_END_SCARICO = 85
        O_CENTRALE = 122

        O_CRC_REQ_B = 140
        O_SW_VERSION_B = 141
        O_SERIALS_MOD_B = 138
        O_MPE_STRUCT = 126
        O_CHIAVI_EL_B = 137

        O_AREA_STRUCT_B = 116
        O_PART_STRUCT_B = 120
        O_KEYB_STRUCT_B = 124
        O_LINEA_STRUCT_B = 117
        O_USCITA_STRUCT_B = 118
        O_USER_STRUCT_B = 121
        O_ACTION_STRUCT_AREA_B = 139

        O_SUPERT_STRUCT = 125
        O_EVENTI_STRUCT = 119
        O_COMB_OPT_STRUCT_B = 133
        O_COMB_OPT_STRUCT_AREA = 134
        O_CANALE_STRUCT_B = 128
        O_CANALE_AD1_STRUCT = 129
        O_CANALE_AD2_STRUCT = 130
        O_CANALE_SMS_STRUCT = 131
        O_CANALE_TELE_STRUCT = 132
        O_RUBRICA_STRUCT_B = 127
        O_END_INVIO = 142
        O_EEPROM_B = 135
        O_MEM_EV = 136

        O_ML_NETWORK_STRUCT = 143
        O_IFR_COMMON_CFG = 144
        O_IFR_DEV_NUM = 145
        O_IFR_DEV_STRUCT = 146
        O_IFR_KEY_STRUCT = 147
        O_IFR_MOD_VIRT_STRUCT = 148

        O_EMPTY = 0

        ' segnalazione cambio matrice per area
        '*******************************************
        O_MODULI_STRUCT_R = 4096
        O_MPE_STRUCT_R = 4097
        '*******************************************

        ' The program's send and read steps are the opcodes above: the step that handles a reply
        ' is the opcode the driver last sent (CE64TDrvRichiestaPendenteUp/Dn). By 003's step names:
        '   O_EMPTY: Nessuno, Nop, cnsNoAction          O_COM_LIN_ALL: StatoLinee, cnsInvioNomi
        '   O_PO_STRUCT: ProgOrario, cnsInvioFeste       O_COMB_OPT_STRUCT: Dialler, cnsInvioRubrica
        '   O_SW_VERSION: VERS, ReShVerGlobal            O_CRC_REQ: VERS_FW
        '   O_SERIALS_MOD: SERIALS                       O_CHIAVI_EL: CHIAVI, cnsInviaChiaviElettroniche
        '   O_MODULI_STRUCT: MODULI_ESP, ReShBr16tol, cnsInvioInfoModInputServer
        '   O_NOMI: NOMI_UT, LeggiNomi, ReShBr10tol, cnsInvioInfoModOutput
        '   O_AREA_STRUCT: AREA, ReShAr1tol, cnsInvioArea   O_AREE_STRUCT_ALL: Aree
        '   O_PART_STRUCT: PARTIZIONE, cnsInvioPartizione   O_KEYB_STRUCT: TASTIERA, ReShBr9tol, cnsInvioTastiera
        '   O_MOD_IN_OUT_STRUCT: MODULI_IO, cnsInvioModuliIO   O_LINEA_STRUCT: LINEA, cnsInvioLinea
        '   O_USCITA_STRUCT: USCITA, cnsInvioUscita      O_USER_STRUCT: UTENTE, cnsInvioUtente
        '   O_FEST_STRUCT: FESTA, cnsInvioAzioni         O_ACTION_STRUCT_AREA: AZIONI, cnsInvioDialler
        '   O_ENABLE_ADMIN: cnsInvioProgOrario           O_RUBRICA_STRUCT: RUBRICA, cnsInvioNoStop
        '   O_CANALE_STRUCT: cnsInvioCanale              O_CANALE_AD_STRUCT: cnsInvioCanaleEstensione
        '   O_MEM_EV_100: LeggiEventi                    O_MEM_EV: API_READ_MEM_FILE_EVT_GRP
        '   O_EEPROM: BackUpEEPROM, CE64TOpCode32KeyboardScaricoBackUp
        '   O_EEPROM_B: BackUpEEPROM_NP, CE64TOpCode135KeyboardScaricoBackUpNP_enhanced
        '   O_END_SCARICO: ALLINEAMENTO
        ' Steps of the program's send and read sequences that answer no opcode of the panel.
        ' The program keeps them in CE64TDrvRichiestaPendenteUp/Dn between ticks; they lie above
        ' the byte range, so the tick never sends them (they are never queued as requests).
        '*******************************************
        ''' <summary>A complete send asked for, before its first step.</summary>
        cnsInvioCompletoCE = 256
        ''' <summary>The first step of a complete send: the modules' state (KeybPres.dat).</summary>
        cnsInvioMODinamico = 257
        ''' <summary>A complete send asked for by remote management: it starts at cnsInvioMODinamico.</summary>
        TEL_X_COMPLETA = 257
        ''' <summary>After a send, the read of the panel that checks it.</summary>
        cnsDataRequest = 258
        '*******************************************

    End Enum
#End Region

#Region "gestione del timer"

    ''' <summary>
    ''' Builds the driver in order: the comm object, then the timer and the semaphore, then the
    ''' working folder and the log path, and last the tick flag. Until setSemCcl(1) at the end,
    ''' SemaforoCiclo is False, so a tick that fires earlier does nothing even though the timer is
    ''' already enabled.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()

        ' inizializza l'oggetto
        ' inizializza le variabili private


        mCE64TDrv = New Pelromex.CE64TComm

        ' The timer comes from a new frmAppoggio instance; because mCiclo is declared WithEvents,
        ' this assignment wires its Tick event to mCiclo_Tick.
        mCiclo = New frmAppoggio().tmrDriver

        ' legge il tempo di ciclo da registro (opzionale)
        mCiclo.Interval = CInt(GetSetting("CE64T", "Settings", "TimerDriver", CStr(DRV_TMR_INTERVAL)))
        mCiclo.Interval = 10

        mIntervallo = mCiclo.Interval

        ' crea il semaforo
        semCcl = New System.Threading.Semaphore(0, 1)
        ' rilascia il semaforo inizializzando le risorse del sistema
        semCcl.Release(1)
        ' abilita il ciclo di elaborazione richieste
        mCiclo.Enabled = True

        Dim PathCfgOld As String
        Dim PathCfgNew As String
        Dim PathWorker As String

        ' Log.cfg beside the program is the older location. The first time the working folder
        ' lacks one, that file is moved there rather than copied.
        PathCfgOld = My.Application.Info.DirectoryPath + "\Log.cfg"

        PathWorker = PathParametri()
        PathCfgNew = PathWorker + "\Log.cfg"

        ' First run for this Windows user: create the working folder and its Backup subfolder,
        ' then seed the folder with the .dat files of the CE64DRV folder. This block must come
        ' before the Log.cfg handling, because File.Move below needs the folder to exist. Later
        ' runs find the folder and copy nothing, so .dat files already there are kept.
        If Not (Directory.Exists(PathWorker)) Then
            Dim PathCE64DRV As String = CartellaCE64DRV()
            MkDir(PathWorker)
            MkDir(PathWorker + "\Backup")

            ' File.Copy is called without overwrite; the target folder was just created, so a name
            ' clash would need two sources with the same file name.
            For Each filename As String In System.IO.Directory.GetFiles(PathCE64DRV, "*.dat")
                File.Copy(filename, PathWorker + "\" + System.IO.Path.GetFileName(filename))
            Next

        End If

        ' Three cases: a Log.cfg already in the working folder is used; otherwise one beside the
        ' program is moved there and used; otherwise PathLog is cleared.
        If Not (File.Exists(PathCfgNew)) Then
            ' il file di configurazione non esiste --> veririfica se esiste il file vecchio cfg
            If (File.Exists(PathCfgOld)) Then
                ' esiste il vecchio file di configurazione --> copia/rinomina l'old
                File.Move(PathCfgOld, PathCfgNew)

                mCE64TDrv.PathLog = PathCfgNew
            Else
                mCE64TDrv.PathLog = ""
            End If

        Else
            ' il file di configurazione esiste già --> lo utilizza
            mCE64TDrv.PathLog = PathCfgNew
        End If

        ' Raises the tick flag last, once every resource the tick uses exists.
        setSemCcl(1)
    End Sub

    ''' <summary>
    ''' The CE64DRV folder shipped beside the program. When the program runs from a copy of this
    ''' assembly elsewhere (a shadow copy), the folder is looked for beside the assembly's original
    ''' file too.
    ''' </summary>
    Private Shared Function CartellaCE64DRV() As String
        ' First choice: the CE64DRV folder beside the running program.
        Dim accanto As String = My.Application.Info.DirectoryPath + "\CE64DRV\"
        If Directory.Exists(accanto) Then Return accanto
        ' Second choice: CE64DRV beside the file named by the assembly's CodeBase. CodeBase is a
        ' file URI, and Uri.LocalPath turns it into a file system path before GetDirectoryName
        ' strips the file name.
        Dim originale As String = Path.Combine(Path.GetDirectoryName(New Uri(GetType(CE64TDrv).Assembly.CodeBase).LocalPath), "CE64DRV")
        If Directory.Exists(originale) Then Return originale
        ' When neither folder exists, the first path is returned anyway, and the caller lists it
        ' as it stands.
        Return accanto
    End Function

    ''' <summary>
    ''' The driver's working folder, where the .dat files of CE64DRV are copied on the first run.
    ''' </summary>
    Public Shared Function PathParametri() As String
        ' Rooted in the user's LocalApplicationData, so each Windows user gets a separate copy of
        ' the parameter files and of Log.cfg.
        Return Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\Programmer Sicurezza\Repository\Parametri"
    End Function

    Public Sub New()

        MyBase.New()
        Class_Initialize_Renamed()


    End Sub

    Private Sub Class_Terminate_Renamed()

    End Sub

    ' distruttore dell'oggetto
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' Dispose pattern. With disposing True, the comm object is disposed and dropped and the
        ' timer is stopped. The disposed flag is set on both paths, so a second call releases
        ' nothing. Afterwards, the pass-through members have no comm object to reach.
        If Not Me.disposed Then
            If disposing Then
                ' gestore delle risorse
                ' chiusura porta di comunicazione
                Me.mCE64TDrv.Dispose()
                ' Stopping the timer keeps later ticks from calling AnalizzaRichieste on a comm
                ' object that has been released.
                Me.mCiclo.Enabled = False
                Me.mCE64TDrv = Nothing
            End If
        End If
        Me.disposed = True
    End Sub

    ' metodo che implementa l'interfaccia IDISPOSABLE
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' chiamo il dispose e comunico che le risorse devono
        ' essere rilasciate
        Dispose(True)
        ' prevengo la chiamata al GC !!!
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#Region "gestione CE64"

    Public Function GetParentObject() As Object
        ' restituisce l'oggetto di connessione alla seriale per la gestione esterna
        ' dei fori di comunicazione

        GetParentObject = mCE64TDrv
    End Function

    Public Function GetDriverUpdateInterval() As Integer
        ' restituisce l'intervallo attuale con cui viene aggiornato lo stato del driver
        GetDriverUpdateInterval = mCiclo.Interval

    End Function

    ''' <summary>
    ''' Encrypts one value through the comm object. Dato is narrowed with CByte, so it must lie
    ''' between 0 and 255. The result is returned and also written back into Dato through ByRef.
    ''' </summary>
    Public Function CE64TDrvCripta(ByRef Dato As Short) As Short

        CE64TDrvCripta = mCE64TDrv.Cripta(CByte(Dato))
        Dato = CE64TDrvCripta

    End Function

    ''' <summary>
    ''' Same shape as CE64TDrvCripta but uses DeCripta: narrows Dato with CByte, returns the result
    ''' and writes it back into Dato.
    ''' </summary>
    Public Function CE64TDrvDeCripta(ByRef Dato As Short) As Short

        CE64TDrvDeCripta = mCE64TDrv.DeCripta(CByte(Dato))
        Dato = CE64TDrvDeCripta

    End Function

    ''' <summary>
    ''' Passes Dato ByRef to CifraturaFile and returns its result; unlike CE64TDrvCripta, this
    ''' method does not copy the result into Dato itself.
    ''' </summary>
    Public Function CE64TDrvCifraFile(ByRef Dato As Short) As Short

        CE64TDrvCifraFile = mCE64TDrv.CifraturaFile(Dato)

    End Function

    Public Function CE64TDrvDeCifraFile(ByRef Dato As Short) As Short

        CE64TDrvDeCifraFile = mCE64TDrv.DeCifraturaFile(Dato)

    End Function

    ''' <summary>
    ''' The session user code lives in the comm object; this class keeps no copy.
    ''' </summary>
    Public Property CE64TDrvCodiceUtenteSessione() As String
        Get

            CE64TDrvCodiceUtenteSessione = mCE64TDrv.CodiceUtente

        End Get
        Set(ByVal Value As String)

            mCE64TDrv.CodiceUtente = Value

        End Set
    End Property


    Public ReadOnly Property CE64TDrvConnessioneAbilitata() As Boolean
        Get

            CE64TDrvConnessioneAbilitata = mCE64TDrv.ConnessioneAbilitata

        End Get
    End Property

    ''' <summary>
    ''' Definisce l'enpoint di connessione dell'oggetto 
    ''' </summary>
    ''' <value>LclIpEndPoint (Structure)</value>
    ''' <returns>
    ''' LclIpEndPoint (Structure)
    ''' a) Address -> IP Adress tring tipo "192.168.1.169
    ''' b) Port
    ''' c) HostAuthenticationCode
    ''' d) HostAuthenticationPort
    ''' </returns>
    ''' <remarks>le impostazioni sono salvate sia sulla ComPort sia sull'interfaccia TLX</remarks>
    Property CE64TDrvIpEndPoint() As LclIpEndPoint

        Get

            ' A new structure is filled on each get. Since LclIpEndPoint is a value type, changing
            ' the returned copy does not change the comm object; assign the whole structure back
            ' through the setter.
            Dim EP As New LclIpEndPoint

            EP.HostAddress = mCE64TDrv.HostAddress
            EP.Port = mCE64TDrv.HostPort
            EP.AuthenticationCode = mCE64TDrv.HostAuthenticationCode
            EP.AuthenticationPort = mCE64TDrv.HostAuthenticationPort

            Return EP

        End Get

        Set(ByVal Value As LclIpEndPoint)

            mCE64TDrv.HostAddress() = Value.HostAddress
            mCE64TDrv.HostPort() = Value.Port
            mCE64TDrv.HostAuthenticationCode() = Value.AuthenticationCode
            mCE64TDrv.HostAuthenticationPort() = Value.AuthenticationPort

        End Set

    End Property

    ''' <summary>
    ''' Definisce la velocità di comunicazione
    ''' </summary>
    ''' <value>Long</value>
    ''' <returns>Long </returns>
    ''' <remarks>le impostazioni sono salvate sia su COMPORT sia su TCP come velocitÀ interfaccia VIA TELEFONO
    ''' </remarks>
    ' BAUDE RATE DI COMUNICAZIONE
    ' ---------------------------
    Public Property CE64TDrvBaudeRate() As Integer
        Get

            CE64TDrvBaudeRate = mCE64TDrv.VelocitaComunicazione

        End Get
        Set(ByVal Value As Integer)

            mCE64TDrv.VelocitaComunicazione = Value

        End Set
    End Property

    ''' <summary>
    ''' The name set here also chooses the transport: CE64TDrvApriConnessione and
    ''' CE64TDevGetConnResult treat a name containing "IP" as TCP and any other name as serial. The
    ''' tick also reports this name as Porta in evCE64TDrvAggiornaStato.
    ''' </summary>
    Public Property CE64TDrvPortaDiComunicazione() As String
        ' gestione della porta di comunicazione
        Get
            CE64TDrvPortaDiComunicazione = mCE64TDrv.RisorsaDiComunicazione
        End Get
        Set(ByVal Value As String)

            mCE64TDrv.RisorsaDiComunicazione = Value

        End Set
    End Property


    '*********************
    '* inizializzazione COM
    '* lettura PhoneNumber
    '* Disconnetti=callBack
    '*********************
    ' STATO DELLA CONNESSIONE
    ' -----------------------
    Public ReadOnly Property CE64TDrvStatoConnessione() As Short
        Get
            CE64TDrvStatoConnessione = mCE64TDrv.CicloDiConnessione

        End Get
    End Property

    ' TIPO DI INTERFACCIA DI SESSIONE
    ' --------------------------------
    Public Property CE64TDrvTipoInterfacciaSessione() As Short
        Get
            CE64TDrvTipoInterfacciaSessione = mCE64TDrv.TipoInterfacciaCentrale
        End Get
        Set(ByVal Value As Short)

            mCE64TDrv.TipoInterfacciaCentrale = Value

        End Set
    End Property

    ''' <summary>
    ''' The interface the comm object reports as current; each tick passes it as TipoSessione in
    ''' evCE64TDrvAggiornaStato.
    ''' </summary>
    Public Property CE64TDrvTipoInterfacciaCentraleCorrente() As Short
        Get
            CE64TDrvTipoInterfacciaCentraleCorrente = mCE64TDrv.InterfacciaCentraleAttuale

        End Get
        Set(ByVal Value As Short)

            mCE64TDrv.InterfacciaCentraleAttuale = Value

        End Set
    End Property

    ' RIFERIMENTO AL TIPO Utenti (Utente Utente/
    ' Utente Tecnico)
    ' --------------------------------------------
    ' tipo utente dell'operatore connesso
    Public Property CE64TDrvTipoUtenteSessione() As Short
        Get
            CE64TDrvTipoUtenteSessione = mCE64TDrv.TipoUtente
        End Get
        Set(ByVal Value As Short)

            mCE64TDrv.TipoUtente = Value

        End Set

    End Property

    ' tipo utente dell'ultima centrale connessa o connessa
    Public Property CE64TDrvTipoUtenteCentraleCorrente() As Short
        Get
            ' Each tick reports this value as UtenteCorrente in evCE64TDrvAggiornaStato.
            CE64TDrvTipoUtenteCentraleCorrente = mCE64TDrv.TipoUtenteAttuale
        End Get
        Set(ByVal Value As Short)

            mCE64TDrv.TipoUtenteAttuale = Value

        End Set
    End Property


    ' PROPRIETÀ ASINCRONA CHE MI INDICA SE I DATI PER UNA
    ' RICHIESTA DI LETTURA SONO PRONTI ALLA TRASMISSIONE
    ' ----------------------------------------------------
    Public ReadOnly Property CE64TDrvRisultatoRichiesta() As Short
        Get
            CE64TDrvRisultatoRichiesta = mCE64TDrv.ResultDataReady
        End Get

    End Property

    ' Resetto manualmente il flag di fine invio spedizione
    '-----------------------------------------------------
    Public ReadOnly Property CE64TDrvResetRisultatoRichiesta() As Short
        Get
            CE64TDrvResetRisultatoRichiesta = mCE64TDrv.ResetResultDataReady
        End Get
    End Property

    'RISULTATO DELL'AUTENTICAZIONE UTENTE
    '------------------------------------
    Public ReadOnly Property CE64TDrvRisultatoAutenticazione() As Short
        Get
            ' Each tick also reports this value as RisultatoAutenticazione.
            CE64TDrvRisultatoAutenticazione = mCE64TDrv.Risposta_AUTH_ANSW
        End Get
    End Property

    ' RISULTATO DELLA CONNESSIONE
    '----------------------------
    Public ReadOnly Property CE64TDrvRisultatoConnessione() As Short
        Get
            ' Returned here unfiltered, whereas the tick reports it only while
            ' ConnessioneAbilitata is True and reports 0 otherwise.
            CE64TDrvRisultatoConnessione = mCE64TDrv.Risposta_CONN_ANSW
        End Get
    End Property

    Public ReadOnly Property CE64TDrvInfoDriver() As String
        Get
            CE64TDrvInfoDriver = mCE64TDrv.InfoDriver
        End Get
    End Property

    Public Property CE64TDrvConnessioneModem() As Boolean
        ' gestisce lo stato di abilitazione alla connessione dell'interfaccia
        ' al modem, La connessione viene sempre gestita dall'entità chiamante!!!!
        Get

            CE64TDrvConnessioneModem = mCE64TDrv.flagGestioneModem

        End Get
        Set(ByVal Value As Boolean)

            mCE64TDrv.flagGestioneModem = Value

        End Set
    End Property


    Public ReadOnly Property CE64TDrvModello() As Short
        Get
            CE64TDrvModello = mCE64TDrv.Modello
        End Get

    End Property

    ''' <summary>
    ''' CE64DRVInfoDaCentrale further down reads the same comm object value but has no setter.
    ''' </summary>
    Public Property CE64TDrvInfoDaCentrale() As Short
        Get
            CE64TDrvInfoDaCentrale = mCE64TDrv.InfoDaCentrale
        End Get
        Set(ByVal Value As Short)

            mCE64TDrv.InfoDaCentrale = Value

        End Set
    End Property

    '*******************************
    ' gestione dei valori di default
    '*******************************

    Public Property CE64TDrvModemMaxTimeCallBack() As Short
        Get
            CE64TDrvModemMaxTimeCallBack = mCE64TDrv.ModemMaxTimeCallBack
        End Get
        Set(ByVal Value As Short)

            mCE64TDrv.ModemMaxTimeCallBack = Value

        End Set
    End Property

    Public Property CE64TDrvModemMaxTimeConnection() As Short
        Get
            CE64TDrvModemMaxTimeConnection = mCE64TDrv.ModemMaxTimeConnection
        End Get
        Set(ByVal Value As Short)

            mCE64TDrv.ModemMaxTimeConnection = Value

        End Set
    End Property

    Public Property CE64TDrvModemOperationTime() As Short
        Get
            CE64TDrvModemOperationTime = mCE64TDrv.ModemOperationTime
        End Get
        Set(ByVal Value As Short)

            mCE64TDrv.ModemOperationTime = Value

        End Set
    End Property


    Public Property CE64TDrvReadTotalTimeoutConstant() As Integer
        Get

            CE64TDrvReadTotalTimeoutConstant = mCE64TDrv.ReadTotalTimeoutConstant

        End Get
        Set(ByVal value As Integer)

            mCE64TDrv.ReadTotalTimeoutConstant = value

        End Set
    End Property

    Public Property CE64TDrvReadIntervalTimeout() As Integer
        Get

            CE64TDrvReadIntervalTimeout = mCE64TDrv.ReadIntervalTimeout

        End Get
        Set(ByVal value As Integer)

            mCE64TDrv.ReadIntervalTimeout = value

        End Set
    End Property

    Public Property CE64TDrvReadTotalTimeoutMultiplier() As Integer
        Get

            CE64TDrvReadTotalTimeoutMultiplier = mCE64TDrv.ReadTotalTimeoutMultiplier

        End Get
        Set(ByVal value As Integer)

            mCE64TDrv.ReadTotalTimeoutMultiplier = value

        End Set
    End Property


    Public Property CE64TDrvStringaModemCallBack() As String
        Get
            CE64TDrvStringaModemCallBack = mCE64TDrv.StringaCallBack
        End Get
        Set(ByVal Value As String)
            ' A Nothing value is ignored, and the comm object keeps its previous string; the four
            ' string setters below follow the same rule.
            If Not Value Is Nothing Then mCE64TDrv.StringaCallBack = Value
        End Set
    End Property

    Public Property CE64TDrvStringaModemHangUp() As String
        Get
            'restituisce la stringa di Hang Up per HAyes
            CE64TDrvStringaModemHangUp = mCE64TDrv.StringaHangUp
        End Get
        Set(ByVal Value As String)
            If Not Value Is Nothing Then mCE64TDrv.StringaHangUp = Value
        End Set
    End Property

    Public Property CE64TDrvStringaModemInitA() As String
        Get
            CE64TDrvStringaModemInitA = mCE64TDrv.StringaInizializzazioneA
        End Get
        Set(ByVal Value As String)
            If Not Value Is Nothing Then mCE64TDrv.StringaInizializzazioneA = Value
        End Set
    End Property

    Public Property CE64TDrvStringaModemInitB() As String
        Get
            CE64TDrvStringaModemInitB = mCE64TDrv.StringaInizializzazioneB
        End Get
        Set(ByVal Value As String)
            If Not Value Is Nothing Then mCE64TDrv.StringaInizializzazioneB = Value
        End Set
    End Property

    Public Property CE64TDrvStringaModemTelefono() As String
        Get
            CE64TDrvStringaModemTelefono = mCE64TDrv.StringaTelefono
        End Get
        Set(ByVal Value As String)
            If Not Value Is Nothing Then mCE64TDrv.StringaTelefono = Value
        End Set
    End Property

    Public Property CE64TDrvIndirizzoCentrale() As String
        Get
            CE64TDrvIndirizzoCentrale = mCE64TDrv.IndirizzoCentrale
        End Get
        Set(ByVal Value As String)
            ' The address string is converted with CByte, so it must parse as a number that rounds
            ' into 0 to 255, or the conversion throws. The getter returns the comm object's value
            ' converted to a string.
            If Not Value Is Nothing Then mCE64TDrv.IndirizzoCentrale = CByte(Value)
        End Set
    End Property

    Public Property CE64TDrvIndirizzoModulo() As String
        Get
            CE64TDrvIndirizzoModulo = mCE64TDrv.IndirizzoModulo
        End Get
        Set(ByVal Value As String)
            ' Same conversion rule as CE64TDrvIndirizzoCentrale.
            If Not Value Is Nothing Then mCE64TDrv.IndirizzoModulo = CByte(Value)
        End Set
    End Property

    Public Property CE64TDrvIndirizzoTastiera() As Short
        Get
            CE64TDrvIndirizzoTastiera = mCE64TDrv.KeybAddress
        End Get
        Set(ByVal Value As Short)

            mCE64TDrv.KeybAddress = Value

        End Set
    End Property

    Public Property CE64TDRVKeybSet() As Short
        Get
            CE64TDRVKeybSet = mCE64TDrv.KeybSet
        End Get
        Set(ByVal Value As Short)

            mCE64TDrv.KeybSet = Value

        End Set
    End Property

    ''' <summary>
    ''' The CE64DRVMonitor properties from here on read the comm object's monitor values on every
    ''' get; this class keeps no copy of them, and none of them has a setter.
    ''' </summary>
    Public ReadOnly Property CE64DRVMonitorCentraleAllarmeChiavi() As Short
        Get
            CE64DRVMonitorCentraleAllarmeChiavi = mCE64TDrv.MonitorCentraleAllarmeChiavi
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorCentraleGuasti() As Short
        Get
            CE64DRVMonitorCentraleGuasti = mCE64TDrv.MonitorCentraleGuasti
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorCentraleSovraccarico() As Short
        Get
            CE64DRVMonitorCentraleSovraccarico = mCE64TDrv.MonitorCentraleSovraccarico
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorCentraleStatoAree() As String
        Get
            CE64DRVMonitorCentraleStatoAree = mCE64TDrv.MonitorCentraleStatoAree
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorLineeAllarmeAntintrusione() As String
        Get
            CE64DRVMonitorLineeAllarmeAntintrusione = mCE64TDrv.MonitorLineeAllarmeAntiIntrusione
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorLineeAllarmeAntirapina() As String
        Get
            CE64DRVMonitorLineeAllarmeAntirapina = mCE64TDrv.MonitorLineeAllarmeAntirapina
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorLineeAllarmeEmergenza() As String
        Get
            CE64DRVMonitorLineeAllarmeEmergenza = mCE64TDrv.MonitorLineeAllarmeEmergenza
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorLineeAllarmeMedico() As String
        Get
            CE64DRVMonitorLineeAllarmeMedico = mCE64TDrv.MonitorLineeAllarmeMedico
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorLineeAllarmeTecnologico() As String
        Get
            CE64DRVMonitorLineeAllarmeTecnologico = mCE64TDrv.MonitorLineeAllarmeTecnologico
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorLineeLineeAperte() As String
        Get
            CE64DRVMonitorLineeLineeAperte = mCE64TDrv.MonitorLineeLineeAperte
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorLineeLineeInAllarme() As String
        Get
            CE64DRVMonitorLineeLineeInAllarme = mCE64TDrv.MonitorLineeLineeInAllarme
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorLineeTamper() As String
        Get
            CE64DRVMonitorLineeTamper = mCE64TDrv.MonitorLineeTamper
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorLineeTempoIngresso() As String
        Get
            CE64DRVMonitorLineeTempoIngresso = mCE64TDrv.MonitorLineeTempoIngresso
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorLineeTempoUscita() As String
        Get
            CE64DRVMonitorLineeTempoUscita = mCE64TDrv.MonitorLineeTempoUscita
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorLineeEscluse() As String
        Get
            CE64DRVMonitorLineeEscluse = mCE64TDrv.MonitorLineeEscluse
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorLineeInserite() As String
        Get
            CE64DRVMonitorLineeInserite = mCE64TDrv.MonitorLineeInserite
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorLineeInstallate() As String
        Get
            CE64DRVMonitorLineeInstallate = mCE64TDrv.MonitorLineeInstallate
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorLineeInTest() As String
        Get
            CE64DRVMonitorLineeInTest = mCE64TDrv.MonitorLineeTest
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloInseritoriAnomalie() As String
        Get
            CE64DRVMonitorModuloInseritoriAnomalie = mCE64TDrv.MonitorModuloInseritoriAnomalie
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloInseritoriBatteryLow() As String
        Get
            CE64DRVMonitorModuloInseritoriBatteryLow = mCE64TDrv.MonitorModuloInseritoriBatteryLow
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloInseritoriSovraccarico() As String
        Get
            CE64DRVMonitorModuloInseritoriSovraccarico = mCE64TDrv.MonitorModuloInseritoriSovraccarico
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloInseritoriInstallato() As String
        Get
            CE64DRVMonitorModuloInseritoriInstallato = mCE64TDrv.MonitorModuloInseritoriInstallato
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloInseritoriEscluso() As String
        Get
            CE64DRVMonitorModuloInseritoriEscluso = mCE64TDrv.MonitorModuloInseritoriEscluso
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloInseritoriSupervisione() As String
        Get
            CE64DRVMonitorModuloInseritoriSupervisione = mCE64TDrv.MonitorModuloInseritoriSupervisione
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloInseritoriTamper() As String
        Get
            CE64DRVMonitorModuloInseritoriTamper = mCE64TDrv.MonitorModuloInseritoriTamper
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloLineeAnomalie() As String
        Get
            CE64DRVMonitorModuloLineeAnomalie = mCE64TDrv.MonitorModuloLineeAnomalie
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloLineeBatteryLow() As String
        Get
            CE64DRVMonitorModuloLineeBatteryLow = mCE64TDrv.MonitorModuloLineeBatteryLow
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloLineeSovraccarico() As String
        Get
            CE64DRVMonitorModuloLineeSovraccarico = mCE64TDrv.MonitorModuloLineeSovraccarico
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloLineeInstallato() As String
        Get
            CE64DRVMonitorModuloLineeInstallato = mCE64TDrv.MonitorModuloLineeInstallato
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloLineeEscluso() As String
        Get
            CE64DRVMonitorModuloLineeEscluso = mCE64TDrv.MonitorModuloLineeEscluso
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloLineeSupervisione() As String
        Get
            CE64DRVMonitorModuloLineeSupervisione = mCE64TDrv.MonitorModuloLineeSupervisione
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloLineeTamper() As String
        Get
            CE64DRVMonitorModuloLineeTamper = mCE64TDrv.MonitorModuloLineeTamper
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloTastiereAnomalie() As String
        Get
            CE64DRVMonitorModuloTastiereAnomalie = mCE64TDrv.MonitorModuloTastiereAnomalie
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloTastiereBatteryLow() As String
        Get
            CE64DRVMonitorModuloTastiereBatteryLow = mCE64TDrv.MonitorModuloTastiereBatteryLow
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloTastiereInstallato() As String
        Get
            CE64DRVMonitorModuloTastiereInstallato = mCE64TDrv.MonitorModuloTastiereInstallato
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloTastiereEscluso() As String
        Get
            CE64DRVMonitorModuloTastiereEscluso = mCE64TDrv.MonitorModuloTastiereEscluso
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloTastiereSovraccarico() As String
        Get
            CE64DRVMonitorModuloTastiereSovraccarico = mCE64TDrv.MonitorModuloTastiereSovraccarico
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloTastiereSupervisione() As String
        Get
            CE64DRVMonitorModuloTastiereSupervisione = mCE64TDrv.MonitorModuloTastiereSupervisione
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloTastiereTamper() As String
        Get
            CE64DRVMonitorModuloTastiereTamper = mCE64TDrv.MonitorModuloTastiereTamper
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloUsciteAnomalie() As String
        Get
            CE64DRVMonitorModuloUsciteAnomalie = mCE64TDrv.MonitorModuloUsciteAnomalie
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloUsciteBatteryLow() As String
        Get
            CE64DRVMonitorModuloUsciteBatteryLow = mCE64TDrv.MonitorModuloUsciteBatteryLow
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloUsciteSovraccarico() As String
        Get
            CE64DRVMonitorModuloUsciteSovraccarico = mCE64TDrv.MonitorModuloUsciteSovraccarico
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloUsciteInstallato() As String
        Get
            CE64DRVMonitorModuloUsciteInstallato = mCE64TDrv.MonitorModuloUsciteInstallato
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloUsciteEscluso() As String
        Get
            CE64DRVMonitorModuloUsciteEscluso = mCE64TDrv.MonitorModuloUsciteEscluso
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloUsciteSupervisione() As String
        Get
            CE64DRVMonitorModuloUsciteSupervisione = mCE64TDrv.MonitorModuloUsciteSupervisione
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloUsciteTamper() As String
        Get
            CE64DRVMonitorModuloUsciteTamper = mCE64TDrv.MonitorModuloUsciteTamper
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorUsciteAttive() As String
        Get
            CE64DRVMonitorUsciteAttive = mCE64TDrv.MonitorUsciteAttive
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorUsciteAttiveM() As String
        Get
            CE64DRVMonitorUsciteAttiveM = mCE64TDrv.MonitorUsciteAttiveM
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorUsciteEscluse() As String
        Get
            CE64DRVMonitorUsciteEscluse = mCE64TDrv.MonitorUsciteEscluse
        End Get
    End Property

    Public ReadOnly Property CE64DRVInfoDaCentrale() As Short
        Get
            CE64DRVInfoDaCentrale = mCE64TDrv.InfoDaCentrale
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorUsciteInstallate() As String
        Get
            CE64DRVMonitorUsciteInstallate = mCE64TDrv.MonitorUsciteInstallate
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorUsciteManuali() As String
        Get
            CE64DRVMonitorUsciteManuali = mCE64TDrv.MonitorUsciteManuali
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloAusiliariAnomalie() As String
        Get
            CE64DRVMonitorModuloAusiliariAnomalie = mCE64TDrv.MonitorModuloAusiliariAnomalie
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloAusiliariBatteryLow() As String
        Get
            CE64DRVMonitorModuloAusiliariBatteryLow = mCE64TDrv.MonitorModuloAusiliariBatteryLow
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloAusiliariSovraccarico() As String
        Get
            CE64DRVMonitorModuloAusiliariSovraccarico = mCE64TDrv.MonitorModuloAusiliariSovraccarico
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloAusiliariInstallato() As String
        Get
            CE64DRVMonitorModuloAusiliariInstallato = mCE64TDrv.MonitorModuloAusiliariInstallato
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloAusiliariEscluso() As String
        Get
            CE64DRVMonitorModuloAusiliariEscluso = mCE64TDrv.MonitorModuloAusiliariEscluso
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloAusiliariSupervisione() As String
        Get
            CE64DRVMonitorModuloAusiliariSupervisione = mCE64TDrv.MonitorModuloAusiliariSupervisione
        End Get
    End Property

    Public ReadOnly Property CE64DRVMonitorModuloAusiliariTamper() As String
        Get
            CE64DRVMonitorModuloAusiliariTamper = mCE64TDrv.MonitorModuloAusiliariTamper
        End Get
    End Property

    ''' <summary>
    ''' Interval of the request cycle, in milliseconds.
    ''' </summary>
    Public Property CE64TDrvIntervallo() As Integer

        Get

            ' The getter re-reads the timer, so mIntervallo follows any change made elsewhere, for
            ' example by the constructor.
            mIntervallo = mCiclo.Interval
            Return mIntervallo

        End Get

        Set(ByVal value As Integer)

            ' Besides the interval, the setter enables the timer, so assigning a value also
            ' restarts a cycle that Dispose or other code had stopped.
            mIntervallo = value
            ' assegna l'intervallo al timer
            ' ricordarsi: il contatore del timer va
            ' resettato ad ogni CAMBIO di variabile di
            ' intervallo
            mCiclo.Interval = value
            ' riavvia il ciclo
            mCiclo.Enabled = True
        End Set
    End Property

    ''' <summary>
    ''' Writes the Short into LenRichiesta with no check. The tick overwrites LenRichiesta for every
    ''' upload and for each download outside the first Case of its download Select. A value set here
    ''' therefore reaches InvioDati, plus 1, only for the five opcodes of that Case.
    ''' </summary>
    Public WriteOnly Property CE64DRVLenDatiInvio() As Short
        Set(ByVal Value As Short)
            LenRichiesta = Value
        End Set
    End Property

    ''' <summary>
    ''' Picks the transport from the port name before opening: a name containing "IP"
    ''' (case-sensitive) selects TCP, and any other name, such as "COM3", selects serial. The comm
    ''' object's result is returned unchanged.
    ''' </summary>
    Public Function CE64TDrvApriConnessione() As Short
        If Me.CE64TDrvPortaDiComunicazione.Contains("IP") Then
            mCE64TDrv.ConnectionType = Pelromex.CE64TComm.CONNECTION_TYPE.TCP
        Else
            mCE64TDrv.ConnectionType = Pelromex.CE64TComm.CONNECTION_TYPE.SERIAL
        End If
        CE64TDrvApriConnessione = mCE64TDrv.ApriConnessione
    End Function


    ''' <summary>
    ''' Restituisce lo stato di apertura della connesisone 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>ad oggi può essere invocata per la connesisone TCP con open preliminare schermata NTC e OK 
    ''' sullo stato di abilitazione canale</remarks>
    Public Function CE64TDevGetConnResult() As String

        ' For a port name without "IP", the empty string is returned without asking the comm
        ' object.
        If Me.CE64TDrvPortaDiComunicazione.Contains("IP") Then
            Return mCE64TDrv.GetConnResult
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Ends the connection through SignTerminaConnessione; unlike the two session methods below, it
    ''' leaves queued requests in place.
    ''' </summary>
    Public Function CE64TDrvChiudiConnessione() As Short

        CE64TDrvChiudiConnessione = mCE64TDrv.SignTerminaConnessione


    End Function


    ' abilita/disabilita una sessione con il suo utente
    '-----------------------------------------------------------------
    Public Function CE64TDrvAbilitaDisabilitaSessione() As Short

        ' A request still waiting (a keypad's last status read, kept while no session took it) was
        ' for the session before: sent in the next one, it would stand in for that one's first.
        RichiestaUpLoad = OpCodeConst.O_EMPTY
        RichiestaDnLoad = OpCodeConst.O_EMPTY
        CE64TDrvAbilitaDisabilitaSessione = mCE64TDrv.AbilitaDisabilitaSessione


    End Function

    Public Function CE64TDrvCambiaSessione() As Short

        ' As above: the requests still waiting were for the session before.
        RichiestaUpLoad = OpCodeConst.O_EMPTY
        RichiestaDnLoad = OpCodeConst.O_EMPTY
        CE64TDrvCambiaSessione = mCE64TDrv.RiAbilitaSessione

    End Function

    ''' <summary>
    ''' Opcode 22 is O_MEM_EV_100: the tick sends Area in b(1) and expects a reply of 1000 bytes.
    ''' Par2 and Par3 are zeroed here but are not sent for this opcode.
    ''' </summary>
    Public Sub CE64TDrvScaricaEventi(ByVal Area As Byte)

        RichiestaUpLoad = 22

        ' area vale 0 per prelevare anche gli eventi senza area
        Par1 = Area

        Par2 = 0
        Par3 = 0
        ' definisce la posizione del cursore di 
        ' partenza dalla quale ripartire per lo scarico
        ' degli eventi; i byte dell'evento sono
        '               hh:mm gg:mm:aa Td Descr
        ' posizione     0   3  5   8  10
        '**********
    End Sub

    ''' <summary>
    ''' Opcode 136 is O_MEM_EV: Gruppo goes in b(1), and the expected reply is 84 bytes.
    ''' </summary>
    Public Sub CE64TDrvScaricaEventiMemoriaNP(ByVal Gruppo As Byte)

        RichiestaUpLoad = 136

        Par1 = Gruppo
        Par2 = 0
        Par3 = 0

        ' definisce la posizione del cursore di 
        ' partenza dalla quale ripartire per lo scarico
        ' degli eventi; i byte dell'evento sono
        '               hh:mm gg:mm:aa Td Descr
        ' posizione     0   3  5   8  10
        '**********
    End Sub

    ''' <summary>
    ''' Opcode 23 is O_ENABLE_ADMIN; the tick sends no parameter bytes for it and expects 2 bytes
    ''' back.
    ''' </summary>
    Public Sub CE64TDrvScaricaAbilitazioneAdmin()

        RichiestaUpLoad = 23
        Par1 = 0
        Par2 = 0
        Par3 = 0

    End Sub

    ''' <summary>
    ''' Download of O_ENABLE_ADMIN (23): GetRequestLen gives 2, so InvioDati is handed 3.
    ''' </summary>
    Public Sub CE64TDrvInviaAbilitazioneAdmin()

        RichiestaDnLoad = 23
        Par1 = 0
        Par2 = 0
    End Sub

    ''' <summary>
    ''' Opcode 125 is O_SUPERT_STRUCT: KeybNum goes in b(1) and SupertNum in b(2), and 7 bytes are
    ''' expected. For keypad 2 and super key 1, the request starts 125, 2, 1, followed by zeros.
    ''' </summary>
    Public Sub CE64TDrvScaricaSuperKey(ByVal KeybNum As Byte, ByVal SupertNum As Byte)

        RichiestaUpLoad = 125

        Par1 = KeybNum

        Par2 = SupertNum
        Par3 = 0
    End Sub
    ''' <summary>
    ''' Opcode 9 is O_KEYB_STRUCT and expects 11 bytes; the NP form below uses 124 (O_KEYB_STRUCT_B)
    ''' and expects 7.
    ''' </summary>
    Public Sub CE64TDrvScaricaTastiera(ByVal KeybNum As Byte)

        RichiestaUpLoad = 9
        Par1 = KeybNum
        Par2 = 0
        Par3 = 0
    End Sub
    Public Sub CE64TDrvScaricaTastieraNP(ByVal KeybNum As Byte)

        RichiestaUpLoad = 124
        Par1 = KeybNum
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' Download of opcode 9: InvioDati gets CE64TDrvNomeFile and a length of 12 (11 + 1). Like most
    ''' Invia methods, it sets only the parameters it uses, so after the hand-over B2 and B3 hold
    ''' whatever earlier calls left in Par2 and Par3.
    ''' </summary>
    Public Sub CE64TDrvInviaTastiera(ByVal KeybNum As Byte)

        RichiestaDnLoad = 9
        Par1 = KeybNum
    End Sub

    ''' <summary>
    ''' The NP keypad download hands 8 (7 + 1) to InvioDati.
    ''' </summary>
    Public Sub CE64TDrvInviaTastieraNP(ByVal KeybNum As Byte)

        RichiestaDnLoad = 124
        Par1 = KeybNum
    End Sub

    ''' <summary>
    ''' Opcode 28 is O_KEYB_STRUCT_ALL: no parameter bytes are sent, and 160 bytes are expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaTastiere()

        RichiestaUpLoad = 28
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' Opcode 49 is O_STATO_KEYB: KeybNum goes in b(1), and GetRequestLen gives 37 bytes for the
    ''' reply.
    ''' </summary>
    Public Sub CE64TDrvStatoTastiera(ByVal KeybNum As Byte)

        RichiestaUpLoad = 49
        Par1 = KeybNum
        Par2 = 0
        Par3 = 0
    End Sub

    ''' <summary>
    ''' Opcode 12 is O_MODULI_STRUCT: NFamily goes in b(1), and 9 bytes are expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaModuli(ByVal NFamily As Byte)

        RichiestaUpLoad = 12
        Par1 = NFamily
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' Download of O_MODULI_STRUCT: InvioDati is handed 10 (9 + 1).
    ''' </summary>
    Public Sub CE64TDrvInviaModuli(ByVal NFamily As Byte)

        RichiestaDnLoad = 12
        Par1 = NFamily

    End Sub
    ''' <summary>
    ''' Opcode 29 is O_MODULI_STRUCT_ALL: no parameter bytes are sent, and 80 bytes are expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaModuliALL()

        RichiestaUpLoad = 29
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub

    ''' <summary>
    ''' NType goes in b(1) and NAddr in b(2); 10 bytes are expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaModuloI0(ByVal NType As Byte, ByVal NAddr As Byte)

        RichiestaUpLoad = OpCodeConst.O_MOD_IN_OUT_STRUCT
        Par1 = NType
        Par2 = NAddr
        Par3 = 0
    End Sub

    ''' <summary>
    ''' O_MPE_STRUCT is in the tick's two-byte group, so b(1) and b(2) are sent as 0; 2 bytes are
    ''' expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaModuloEsterni()
        RichiestaUpLoad = OpCodeConst.O_MPE_STRUCT
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub


    ''' <summary>
    ''' Queues the same request as CE64TDrvScaricaConfLAN further down: O_ML_NETWORK_STRUCT with no
    ''' parameter bytes, expecting 21 bytes.
    ''' </summary>
    Public Sub CE64TDrvScaricaModuloLAN()

        RichiestaUpLoad = OpCodeConst.O_ML_NETWORK_STRUCT
        Par1 = 0
        Par2 = 0
        Par3 = 0

    End Sub

    ''' <summary>
    ''' O_IFR_COMMON_CFG: no parameter bytes are sent, and 55 bytes are expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaCommonConfIFR()

        RichiestaUpLoad = OpCodeConst.O_IFR_COMMON_CFG
        Par1 = 0
        Par2 = 0
        Par3 = 0

    End Sub

    ''' <summary>
    ''' O_IFR_DEV_NUM: no parameter bytes are sent, and 70 bytes are expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaDevNumIFR()

        RichiestaUpLoad = OpCodeConst.O_IFR_DEV_NUM
        Par1 = 0
        Par2 = 0
        Par3 = 0

    End Sub

    ''' <summary>
    ''' family and index are Integers stored into Byte fields by the implicit narrowing that Option
    ''' Strict Off allows, so both must lie between 0 and 255. They go in b(1) and b(2), and 17
    ''' bytes are expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaDevStructIFR(ByVal family As Integer, ByVal index As Integer)
        RichiestaUpLoad = OpCodeConst.O_IFR_DEV_STRUCT
        Par1 = family
        Par2 = index
        Par3 = 0
    End Sub

    ''' <summary>
    ''' O_IFR_KEY_STRUCT is the one upload that sends five parameter bytes: RC, index, 0, then Par4
    ''' and Par5 as the last CE64TDrvKeyPressed left them. 4 bytes are expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaKeyStructIFR(ByVal RC As Byte, ByVal index As Integer)
        RichiestaUpLoad = OpCodeConst.O_IFR_KEY_STRUCT
        Par1 = RC
        Par2 = index
        Par3 = 0
    End Sub

    ''' <summary>
    ''' Same bytes as the device request above but with opcode O_IFR_MOD_VIRT_STRUCT; 17 bytes are
    ''' expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaModVirtIFR(ByVal family As Integer, ByVal index As Integer)
        RichiestaUpLoad = OpCodeConst.O_IFR_MOD_VIRT_STRUCT
        Par1 = family
        Par2 = index
        Par3 = 0

    End Sub


    ''' <summary>
    ''' Download of O_MOD_IN_OUT_STRUCT: InvioDati is handed 11 (10 + 1), and after the hand-over
    ''' NModulo and Tipo show in B1 and B2.
    ''' </summary>
    Public Sub CE64TDrvInviaModuliIO(ByVal NModulo As Byte, ByVal Tipo As Byte)

        RichiestaDnLoad = OpCodeConst.O_MOD_IN_OUT_STRUCT
        Par1 = NModulo
        Par2 = Tipo
    End Sub


    ''' <summary>
    ''' O_MOD_IN_OUT_STRUCT_ALL: no parameter bytes are sent, and 270 bytes are expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaModuliI0()
        RichiestaUpLoad = OpCodeConst.O_MOD_IN_OUT_STRUCT_ALL
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub

    ''' <summary>
    ''' O_NOMI: NFamily goes in b(1), and 1025 bytes are expected; the download below hands 1026 to
    ''' InvioDati.
    ''' </summary>
    Public Sub CE64TDrvScaricaNomi(ByVal NFamily As Byte)

        RichiestaUpLoad = OpCodeConst.O_NOMI
        Par1 = NFamily
        Par2 = 0
        Par3 = 0
    End Sub
    Public Sub CE64TDrvInviaNomi(ByVal NFamily As Byte)

        RichiestaDnLoad = OpCodeConst.O_NOMI
        Par1 = NFamily

    End Sub
    ''' <summary>
    ''' O_NOMI_SHORT sends NFamily and NGroup in b(1) and b(2) and expects 130 bytes; the download
    ''' form below hands 131 to InvioDati.
    ''' </summary>
    Public Sub CE64TDrvScaricaNomiBrevi(ByVal NFamily As Byte, ByVal NGroup As Byte)

        RichiestaUpLoad = OpCodeConst.O_NOMI_SHORT
        Par1 = NFamily
        Par2 = NGroup
        Par3 = 0
    End Sub
    Public Sub CE64TDrvInviaNomiBrevi(ByVal NFamily As Byte, ByVal NGruppo As Byte)

        RichiestaDnLoad = OpCodeConst.O_NOMI_SHORT
        Par1 = NFamily
        Par2 = NGruppo
        Par3 = 0
    End Sub

    ''' <summary>
    ''' O_LINEA_STRUCT: NLinea goes in b(1), and 8 bytes are expected; the NP form below,
    ''' O_LINEA_STRUCT_B, expects 13.
    ''' </summary>
    Public Sub CE64TDrvScaricaLinea(ByVal NLinea As Byte)

        RichiestaUpLoad = OpCodeConst.O_LINEA_STRUCT
        Par1 = NLinea
        Par2 = 0
        Par3 = 0
    End Sub
    Public Sub CE64TDrvScaricaLineaNP(ByVal NLinea As Byte)

        RichiestaUpLoad = OpCodeConst.O_LINEA_STRUCT_B
        Par1 = NLinea
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' The line downloads hand 9 here, and 14 for the NP form below, to InvioDati.
    ''' </summary>
    Public Sub CE64TDrvInviaLinea(ByVal NLinea As Byte)

        RichiestaDnLoad = OpCodeConst.O_LINEA_STRUCT
        Par1 = NLinea
        Par2 = 0
        Par3 = 0
    End Sub
    Public Sub CE64TDrvInviaLineaNP(ByVal NLinea As Byte)

        RichiestaDnLoad = OpCodeConst.O_LINEA_STRUCT_B
        Par1 = NLinea
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' O_LINEE_STRUCT_ALL: no parameter bytes are sent, and 455 bytes are expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaLinee()

        RichiestaUpLoad = OpCodeConst.O_LINEE_STRUCT_ALL
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' O_COM_LIN_ALL: no parameter bytes are sent, and 32 bytes are expected;
    ''' CE64TDrvInviaStatoLinee queues the same opcode as a download with length 33.
    ''' </summary>
    Public Sub CE64TDrvScaricaStatoLinee()

        RichiestaUpLoad = OpCodeConst.O_COM_LIN_ALL
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub

    Public Sub CE64TDrvScaricaConfLAN()
        RichiestaUpLoad = OpCodeConst.O_ML_NETWORK_STRUCT
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub

    Public Sub CE64TDrvInviaStatoLinee()

        RichiestaDnLoad = OpCodeConst.O_COM_LIN_ALL
        Par1 = 0
    End Sub

    ''' <summary>
    ''' Download of O_ML_NETWORK_STRUCT: InvioDati is handed 22 (21 + 1).
    ''' </summary>
    Public Sub CE64TDrvInviaConfLAN()

        RichiestaDnLoad = OpCodeConst.O_ML_NETWORK_STRUCT
        Par1 = 0

    End Sub

    ''' <summary>
    ''' The IFR downloads set only Par1. Their lengths are GetRequestLen plus 1: 56 here, then 71,
    ''' 18, 18 and 5 for DEV_NUM, DEV_STRUCT, MOD_VIRT and KEY.
    ''' </summary>
    Public Sub CE64TDrvInviaCommonConfIFR()

        RichiestaDnLoad = OpCodeConst.O_IFR_COMMON_CFG
        Par1 = 0

    End Sub

    Public Sub CE64TDrvInviaDevNumIFR()

        RichiestaDnLoad = OpCodeConst.O_IFR_DEV_NUM
        Par1 = 0

    End Sub

    Public Sub CE64TDrvInviaDevStructIFR()

        RichiestaDnLoad = OpCodeConst.O_IFR_DEV_STRUCT
        Par1 = 0

    End Sub

    Public Sub CE64TDrvInviaVirtModIFR()

        RichiestaDnLoad = OpCodeConst.O_IFR_MOD_VIRT_STRUCT
        Par1 = 0

    End Sub

    Public Sub CE64TDrvInviaKeyStructIFR()

        RichiestaDnLoad = OpCodeConst.O_IFR_KEY_STRUCT
        Par1 = 0

    End Sub

    ''' <summary>
    ''' O_USCITA_STRUCT: NUscita goes in b(1), and 45 bytes are expected; the NP form,
    ''' O_USCITA_STRUCT_B, expects 7.
    ''' </summary>
    Public Sub CE64TDrvScaricaUscita(ByVal NUscita As Byte)

        RichiestaUpLoad = OpCodeConst.O_USCITA_STRUCT
        Par1 = NUscita
        Par2 = 0
        Par3 = 0
    End Sub
    Public Sub CE64TDrvScaricaUscitaNP(ByVal NUscita As Byte)

        RichiestaUpLoad = OpCodeConst.O_USCITA_STRUCT_B
        Par1 = NUscita
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' The output downloads hand 46 here, and 8 for the NP form below, to InvioDati.
    ''' </summary>
    Public Sub CE64TDrvInviaUscita(ByVal NUscita As Byte)

        RichiestaDnLoad = OpCodeConst.O_USCITA_STRUCT
        Par1 = NUscita
    End Sub
    Public Sub CE64TDrvInviaUscitaNP(ByVal NUscita As Byte)

        RichiestaDnLoad = OpCodeConst.O_USCITA_STRUCT_B
        Par1 = NUscita
    End Sub
    ''' <summary>
    ''' Queues a download of O_EVENTI_STRUCT with the output number in Par1; the tick's download
    ''' Select explains how its length is chosen.
    ''' </summary>
    Public Sub CE64TDrvInviaEventiUscita(ByVal NUscita As Byte)

        RichiestaDnLoad = OpCodeConst.O_EVENTI_STRUCT
        Par1 = NUscita
    End Sub

    ''' <summary>
    ''' O_PART_STRUCT: NPart goes in b(1), and 10 bytes are expected; the NP form, O_PART_STRUCT_B,
    ''' expects 11.
    ''' </summary>
    Public Sub CE64TDrvScaricaPartizione(ByVal NPart As Byte)

        RichiestaUpLoad = OpCodeConst.O_PART_STRUCT
        Par1 = NPart
        Par2 = 0
        Par3 = 0
    End Sub

    Public Sub CE64TDrvScaricaPartizioneNP(ByVal NPart As Byte)

        RichiestaUpLoad = OpCodeConst.O_PART_STRUCT_B
        Par1 = NPart
        Par2 = 0
        Par3 = 0
    End Sub

    ''' <summary>
    ''' The literals 4 and 120 in these two methods are O_PART_STRUCT and O_PART_STRUCT_B; their
    ''' downloads hand 11 and 12 to InvioDati.
    ''' </summary>
    Public Sub CE64TDrvInviaPartizione(ByVal NPart As Byte)

        RichiestaDnLoad = 4
        Par1 = NPart
        Par2 = 0
        Par3 = 0
    End Sub
    Public Sub CE64TDrvInviaPartizioneNP(ByVal NPart As Byte)

        RichiestaDnLoad = 120
        Par1 = NPart
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' Opcode 26 is O_PART_STRUCT_ALL: no parameter bytes are sent, and 288 bytes are expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaPartizioni()

        RichiestaUpLoad = 26
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' The one three-byte upload: Tipo, NumOut and NGruppo go in b(1) to b(3), and 6 bytes are
    ''' expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaEventiNP(ByVal Tipo As Byte, ByVal NumOut As Byte, ByVal NGruppo As Byte)
        RichiestaUpLoad = OpCodeConst.O_EVENTI_STRUCT
        Par1 = Tipo
        Par2 = NumOut
        Par3 = NGruppo
    End Sub


    ''' <summary>
    ''' Opcode 24 is O_AREE_STRUCT_ALL: no parameter bytes are sent, and 584 bytes are expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaAree()

        RichiestaUpLoad = 24
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' Opcode 1 is O_AREA_STRUCT: NArea goes in b(1), and 74 bytes are expected; the NP form,
    ''' O_AREA_STRUCT_B, expects 36.
    ''' </summary>
    Public Sub CE64TDrvScaricaArea(ByVal NArea As Byte)

        RichiestaUpLoad = 1
        Par1 = NArea
        Par2 = 0
        Par3 = 0
    End Sub
    Public Sub CE64TDrvScaricaAreaNP(ByVal NArea As Byte)

        RichiestaUpLoad = OpCodeConst.O_AREA_STRUCT_B
        Par1 = NArea
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' Download of opcode 1: InvioDati is handed 75.
    ''' </summary>
    Public Sub CE64TDrvInviaArea(ByVal NArea As Byte)

        RichiestaDnLoad = 1
        Par1 = NArea
    End Sub
    Public Sub CE64TDrvInviaAreaNP(ByVal NArea As Byte)

        RichiestaDnLoad = OpCodeConst.O_AREA_STRUCT_B
        Par1 = NArea
    End Sub
    ''' <summary>
    ''' O_SW_VERSION_B download: the tick fixes the length at 8 for this opcode instead of adding 1
    ''' to GetRequestLen's 8.
    ''' </summary>
    Public Sub CE64TDrvInviaVersioneNP()

        RichiestaDnLoad = OpCodeConst.O_SW_VERSION_B
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub

    ''' <summary>
    ''' O_PO_STRUCT is in none of the tick's parameter groups, so no parameter bytes are sent; 14
    ''' bytes are expected, and the download below hands 15 to InvioDati.
    ''' </summary>
    Public Sub CE64TDrvScaricaProgOrario()

        RichiestaUpLoad = OpCodeConst.O_PO_STRUCT
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub
    ' invia un prog orario alla centrale
    Public Sub CE64TDrvInviaProgOrario()

        RichiestaDnLoad = OpCodeConst.O_PO_STRUCT
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' The area goes in b(1) through Par1 and the action in b(2) through Par2, the reverse of the
    ''' argument order. For action 5 of area 3, the request starts 7, 3, 5; 12 bytes are expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaAzioneArea(ByVal NAzione As Byte, ByVal NArea As Byte)

        RichiestaUpLoad = OpCodeConst.O_ACTION_STRUCT
        Par1 = NArea
        Par2 = NAzione
        Par3 = 0
    End Sub
    ''' <summary>
    ''' Same parameter order as the upload; the download hands 13 to InvioDati.
    ''' </summary>
    Public Sub CE64TDrvInviaAzioneArea(ByVal NAzione As Byte, ByVal NArea As Byte)

        RichiestaDnLoad = OpCodeConst.O_ACTION_STRUCT
        Par1 = NArea
        Par2 = NAzione
        Par3 = 0

    End Sub

    ' Scarica le attivazioni relativi allìarea NÀrea
    Public Sub CE64TDrvScaricaAzioniArea(ByVal NArea As Byte)
        ' O_ACTION_STRUCT_AREA: NArea goes in b(1), and 401 bytes are expected.
        RichiestaUpLoad = OpCodeConst.O_ACTION_STRUCT_AREA
        Par1 = NArea
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' NP form: NArea and NGruppo go in b(1) and b(2), and 202 bytes are expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaAzioniAreaNP(ByVal NArea As Byte, ByVal NGruppo As Byte)
        RichiestaUpLoad = OpCodeConst.O_ACTION_STRUCT_AREA_B
        Par1 = NArea
        Par2 = NGruppo
        Par3 = 0
    End Sub


    ''' <summary>
    ''' The area-action downloads hand 402 here, and 203 for the NP form below, to InvioDati.
    ''' </summary>
    Public Sub CE64TDrvInviaAzioniArea(ByVal NArea As Byte)
        RichiestaDnLoad = OpCodeConst.O_ACTION_STRUCT_AREA
        Par1 = NArea
        Par2 = 0
        Par3 = 0
    End Sub
    Public Sub CE64TDrvInviaAzioniAreaNP(ByVal NArea As Byte, ByVal NGruppo As Byte)

        RichiestaDnLoad = OpCodeConst.O_ACTION_STRUCT_AREA_B
        Par1 = NArea
        Par2 = NGruppo
        Par3 = 0
    End Sub


    ''' <summary>
    ''' The literals 16 and 127 in these methods are O_RUBRICA_STRUCT and O_RUBRICA_STRUCT_B. NConn
    ''' goes in b(1), and 35 or 36 bytes are expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaRubrica(ByVal NConn As Byte)

        RichiestaUpLoad = 16
        Par1 = NConn
        Par2 = 0
        Par3 = 0
    End Sub
    Public Sub CE64TDrvScaricaRubricaNP(ByVal NConn As Byte)

        RichiestaUpLoad = 127
        Par1 = NConn
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' The directory downloads hand 36 and 37 to InvioDati.
    ''' </summary>
    Public Sub CE64TDrvInviaRubrica(ByVal NConn As Byte)

        RichiestaDnLoad = 16
        Par1 = NConn
        Par2 = 0
        Par3 = 0
    End Sub
    Public Sub CE64TDrvInviaRubricaNP(ByVal NConn As Byte)

        RichiestaDnLoad = 127
        Par1 = NConn
        Par2 = 0
        Par3 = 0
    End Sub

    ''' <summary>
    ''' O_END_INVIO has length 0, so InvioDati is handed 1.
    ''' </summary>
    Public Sub CE64TDrvInviachiusura()

        RichiestaDnLoad = OpCodeConst.O_END_INVIO
        Par1 = 0
        Par2 = 0
        Par3 = 0

    End Sub

    ''' <summary>
    ''' The literal 128 is O_CANALE_STRUCT_B: NCanale goes in b(1), and 10 bytes are expected; the
    ''' download below hands 11.
    ''' </summary>
    Public Sub CE64TDrvScaricaCanaliNP(ByVal NCanale As Byte)

        RichiestaUpLoad = 128
        Par1 = NCanale
        Par2 = 0
        Par3 = 0
    End Sub
    Public Sub CE64TDrvInviaCanaliNP(ByVal NCanale As Byte)

        RichiestaDnLoad = OpCodeConst.O_CANALE_STRUCT_B
        Par1 = NCanale
        Par2 = 0
        Par3 = 0
    End Sub


    ''' <summary>
    ''' O_CANALE_AD1_STRUCT: NCanale goes in b(1), and 103 bytes are expected; the download hands
    ''' 104.
    ''' </summary>
    Public Sub CE64TDrvScaricaCanaliAD1(ByVal NCanale As Byte)
        RichiestaUpLoad = OpCodeConst.O_CANALE_AD1_STRUCT
        Par1 = NCanale
        Par2 = 0
        Par3 = 0
    End Sub


    Public Sub CE64TDrvInviaCanaliAD1(ByVal NCanale As Byte)
        RichiestaDnLoad = OpCodeConst.O_CANALE_AD1_STRUCT
        Par1 = NCanale
        Par2 = 0
        Par3 = 0
    End Sub

    ''' <summary>
    ''' O_CANALE_AD2_STRUCT: NCanale goes in b(1), and 85 bytes are expected; the download hands 86.
    ''' </summary>
    Public Sub CE64TDrvScaricaCanaliAD2(ByVal NCanale As Byte)
        RichiestaUpLoad = OpCodeConst.O_CANALE_AD2_STRUCT
        Par1 = NCanale
        Par2 = 0
        Par3 = 0
    End Sub


    Public Sub CE64TDrvInviaCanaliAD2(ByVal NCanale As Byte)
        RichiestaDnLoad = OpCodeConst.O_CANALE_AD2_STRUCT
        Par1 = NCanale
        Par2 = 0
        Par3 = 0
    End Sub

    ''' <summary>
    ''' O_CANALE_SMS_STRUCT: NCanale goes in b(1), and 164 bytes are expected; the download hands
    ''' 165.
    ''' </summary>
    Public Sub CE64TDrvScaricaCanaliSMS(ByVal NCanale As Byte)
        RichiestaUpLoad = OpCodeConst.O_CANALE_SMS_STRUCT
        Par1 = NCanale
        Par2 = 0
        Par3 = 0
    End Sub


    Public Sub CE64TDrvInviaCanaliSMS(ByVal NCanale As Byte)
        RichiestaDnLoad = OpCodeConst.O_CANALE_SMS_STRUCT
        Par1 = NCanale
        Par2 = 0
        Par3 = 0
    End Sub

    ''' <summary>
    ''' O_CANALE_TELE_STRUCT: NCanale goes in b(1), and 4 bytes are expected; the download hands 5.
    ''' </summary>
    Public Sub CE64TDrvScaricaCanaliTELE(ByVal NCanale As Byte)
        RichiestaUpLoad = OpCodeConst.O_CANALE_TELE_STRUCT
        Par1 = NCanale
        Par2 = 0
        Par3 = 0
    End Sub


    Public Sub CE64TDrvInviaCanaliTELE(ByVal NCanale As Byte)
        RichiestaDnLoad = OpCodeConst.O_CANALE_TELE_STRUCT
        Par1 = NCanale
        Par2 = 0
        Par3 = 0
    End Sub

    Public Sub CE64TDrvInviaCentrale()

        '#define O_CENTRALE 		122
        'BYTE0 valore KeybSet nel range 0 .. 4
        RichiestaDnLoad = OpCodeConst.O_CENTRALE
        ' The O_CENTRALE download hands 8 (7 + 1) to InvioDati.
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub

    Public Sub CE64TDrvInviaSuperKey(ByVal NKeyB As Byte, ByVal NSuperKey As Byte)

        '
        '#define O_SUPERT_STRUCT			125
        'This command send all parameters with address war
        'ranted , NKeyB : address , NSuperKey Super key address
        RichiestaDnLoad = OpCodeConst.O_SUPERT_STRUCT
        Par1 = NKeyB
        Par2 = NSuperKey
        Par3 = 0
    End Sub

    ''' <summary>
    ''' O_CANALE_STRUCT: NCanale goes in b(1), and 37 bytes are expected; the download below hands
    ''' 38.
    ''' </summary>
    Public Sub CE64TDrvScaricaCanali(ByVal NCanale As Byte)

        RichiestaUpLoad = OpCodeConst.O_CANALE_STRUCT
        Par1 = NCanale
        Par2 = 0
        Par3 = 0
    End Sub
    Public Sub CE64TDrvInviaCanali(ByVal NCanale As Byte)

        RichiestaDnLoad = OpCodeConst.O_CANALE_STRUCT
        Par1 = NCanale
        Par2 = 0
        Par3 = 0
    End Sub

    ''' <summary>
    ''' O_CANALE_AD_STRUCT: NCanale goes in b(1), and 187 bytes are expected; the download below
    ''' hands 188.
    ''' </summary>
    Public Sub CE64TDrvScaricaCanaliAD(ByVal NCanale As Byte)

        RichiestaUpLoad = OpCodeConst.O_CANALE_AD_STRUCT
        Par1 = NCanale
        Par2 = 0
        Par3 = 0
    End Sub
    Public Sub CE64TDrvInviaCanaliAD(ByVal NCanale As Byte)

        RichiestaDnLoad = OpCodeConst.O_CANALE_AD_STRUCT
        Par1 = NCanale
        Par2 = 0
        Par3 = 0
    End Sub

    ''' <summary>
    ''' O_COMB_OPT_STRUCT: no parameter bytes are sent, and 68 bytes are expected; the NP form below
    ''' expects 58.
    ''' </summary>
    Public Sub CE64TDrvScaricaDialler()

        RichiestaUpLoad = OpCodeConst.O_COMB_OPT_STRUCT
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub
    Public Sub CE64TDrvScaricaDiallerNP()

        RichiestaUpLoad = OpCodeConst.O_COMB_OPT_STRUCT_B
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' O_COMB_OPT_STRUCT_AREA: NArea goes in b(1), and 7 bytes are expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaDiallerArea(ByVal NArea As Byte)

        RichiestaUpLoad = OpCodeConst.O_COMB_OPT_STRUCT_AREA
        Par1 = NArea
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' The dialler downloads hand 69 here, and 59 for the NP form below, to InvioDati.
    ''' </summary>
    Public Sub CE64TDrvInviaDialler()

        RichiestaDnLoad = OpCodeConst.O_COMB_OPT_STRUCT
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub
    Public Sub CE64TDrvInviaDiallerNP()

        RichiestaDnLoad = OpCodeConst.O_COMB_OPT_STRUCT_B
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' The area download takes no area argument: Par1 is set to 0, and InvioDati is handed 8 (7 +
    ''' 1).
    ''' </summary>
    Public Sub CE64TDrvInviaDiallerArea()

        RichiestaDnLoad = OpCodeConst.O_COMB_OPT_STRUCT_AREA
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub

    ''' <summary>
    ''' The literal 20 is O_EEPROM: NumMEM goes in b(1), and 1025 bytes are expected; the download
    ''' below hands 1026.
    ''' </summary>
    Public Sub CE64TDrvScaricaEEPROM(ByVal NumMEM As Byte)

        RichiestaUpLoad = 20
        Par1 = NumMEM
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' The literal 135 is O_EEPROM_B. NumMEM is split into a low byte in Par1 and a high byte in
    ''' Par2, both sent as b(1) and b(2); for example, 300 gives 44 and 1. 66 bytes are expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaEEPROMNP(ByVal NumMEM As Short)

        RichiestaUpLoad = 135
        Par1 = NumMEM And &HFF
        ' For a negative NumMEM, And &HFF still yields the low byte, but \ truncates toward zero,
        ' so -1 gives 255 and 0.
        Par2 = (NumMEM \ 256) And &HFF
        Par3 = 0
    End Sub
    Public Sub CE64TDrvInviaEEPROM(ByVal NumMEM As Byte)

        RichiestaDnLoad = 20
        Par1 = NumMEM
    End Sub
    ''' <summary>
    ''' Same byte split as the upload; the download hands 67 to InvioDati.
    ''' </summary>
    Public Sub CE64TDrvInviaEEPROMNP(ByVal NumMEM As Short)

        RichiestaDnLoad = OpCodeConst.O_EEPROM_B
        Par1 = NumMEM And &HFF
        Par2 = (NumMEM \ 256) And &HFF
    End Sub
    ''' <summary>
    ''' The literal 8 is O_FEST_STRUCT: NFesta goes in b(1), and 96 bytes are expected.
    ''' CE64TDrvScaricaFeste below queues the same opcode with 0 in b(1).
    ''' </summary>
    Public Sub CE64TDrvScaricaFesta(ByVal NFesta As Byte)

        RichiestaUpLoad = 8
        Par1 = NFesta
        Par2 = 0
        Par3 = 0
    End Sub
    Public Sub CE64TDrvScaricaFeste()

        RichiestaUpLoad = 8
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' The O_FEST_STRUCT download hands 97 to InvioDati.
    ''' </summary>
    Public Sub CE64TDrvInviaFeste()

        RichiestaDnLoad = 8
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub

    ''' <summary>
    ''' The download of opcode 5 (O_USER_STRUCT) hands 42 (41 + 1) to InvioDati.
    ''' </summary>
    Public Sub CE64TDrvInviaUtente(ByVal NUtente As Byte)

        '# define O_USER_STRUCT		5
        '	WORD	NUser NO. Utente
        '
        ' esegue l'upload di uno specifico utente
        RichiestaDnLoad = 5
        Par1 = NUtente
        Par2 = 0
        Par3 = 0
    End Sub
    Public Sub CE64TDrvInviaUtenteNP(ByVal NUtente As Byte)

        '# define O_USER_STRUCT		121
        '	WORD	NUser NO. Utente
        '
        ' esegue l'upload di uno specifico utente in DnLoad
        RichiestaDnLoad = OpCodeConst.O_USER_STRUCT_B   '121
        Par1 = NUtente
        Par2 = 0
        Par3 = 0

    End Sub

    ''' <summary>
    ''' Documentazione
    ''' </summary>
    ''' <param name="NUtente">nummero utente da riconoscre in invio (9E)</param>
    ''' <remarks></remarks>
    Public Sub CE64TDrvScaricaUtente(ByVal NUtente As Byte)

        '# define O_USER_STRUCT		5
        '	WORD	NUser NO. Utente
        '
        ' esegue l'upload di uno specifico utente
        RichiestaUpLoad = 5
        ' Opcode 5 expects a reply of 41 bytes, with NUtente in b(1).
        Par1 = NUtente
        Par2 = 0
        Par3 = 0
    End Sub

    ''' <summary>
    ''' O_USER_STRUCT_B: NUtente goes in b(1), and 28 bytes are expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaUtenteNP(ByVal NUtente As Byte)

        '# define O_USER_STRUCT_B		121
        '	WORD	NUser NO. Utente
        '
        ' esegue l'upload di uno specifico utente
        RichiestaUpLoad = OpCodeConst.O_USER_STRUCT_B
        Par1 = NUtente
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' The O_CHIAVI_EL download hands 641; the upload below sends 0 in b(1) and expects 640.
    ''' </summary>
    Public Sub CE64TDrvInviaChiaviEl()

        RichiestaDnLoad = OpCodeConst.O_CHIAVI_EL
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub

    Public Sub CE64TDrvScaricaChiaviEL()

        RichiestaUpLoad = OpCodeConst.O_CHIAVI_EL
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' The O_CHIAVI_EL_B download, with the group in Par1, hands 82; the upload below sends the
    ''' group in b(1) and expects 81.
    ''' </summary>
    Public Sub CE64TDrvInviaChiaviElNP(ByVal NGruppo As Byte)

        RichiestaDnLoad = OpCodeConst.O_CHIAVI_EL_B
        Par1 = NGruppo
        Par2 = 0
        Par3 = 0
    End Sub
    Public Sub CE64TDrvScaricaChiaviELNP(ByVal NGruppo As Byte)

        RichiestaUpLoad = OpCodeConst.O_CHIAVI_EL_B
        Par1 = NGruppo
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' The literal 112 is O_SERIALS_MOD: the download hands 793, and the upload below sends 0 in
    ''' b(1) and expects 792.
    ''' </summary>
    Public Sub CE64TDrvInviaSerialsMod()

        RichiestaDnLoad = 112
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub
    Public Sub CE64TDrvScaricaSerialsMod()

        RichiestaUpLoad = 112
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' Famiglia and Gruppo are ByRef Shorts narrowed into Byte fields, so they must lie between 0
    ''' and 255; neither is changed here. The upload form below sends them in b(1) and b(2) and
    ''' expects 90 bytes.
    ''' </summary>
    Public Sub CE64TDrvInviaSerialsModNP(ByRef Famiglia As Short, ByRef Gruppo As Short)

        RichiestaDnLoad = OpCodeConst.O_SERIALS_MOD_B
        Par1 = Famiglia
        Par2 = Gruppo
        Par3 = 0
    End Sub
    Public Sub CE64TDrvScaricaSerialsModNP(ByRef Famiglia As Short, ByRef Gruppo As Short)

        RichiestaUpLoad = OpCodeConst.O_SERIALS_MOD_B
        Par1 = Famiglia
        Par2 = Gruppo
        Par3 = 0
    End Sub


    ''' <summary>
    ''' The literal 114 is O_CRC_REQ: no parameter bytes are sent, and 106 bytes are expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaCRC()

        RichiestaUpLoad = 114
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' The literal 115 is O_SW_VERSION: no parameter bytes are sent, and GetRequestLen gives 2
    ''' bytes for the reply.
    ''' </summary>
    Public Sub CE64TDrvScaricaVersione()

        RichiestaUpLoad = 115
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub
    ''' <summary>
    ''' O_SW_VERSION_B: no parameter bytes are sent, and 8 bytes are expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaVersioneNP()

        RichiestaUpLoad = OpCodeConst.O_SW_VERSION_B
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub


    ''' <summary>
    ''' Maps an opcode to its structure length in bytes. For an upload, the tick uses the result as
    ''' the reply length; for a download, as the data length before adding 1. For example,
    ''' O_LINEA_STRUCT_B (117) gives 13, so its download is handed 14.
    ''' </summary>
    Private Function GetRequestLen(ByVal richiesta As Integer) As Integer
        Dim length As Integer = 0

        Select Case richiesta
            Case OpCodeConst.O_CENTRALE
                length = LStructConst.L_CENTRALE
            Case OpCodeConst.O_CRC_REQ_B
                length = LStructConst.L_CRC_REQ_B
            Case OpCodeConst.O_SW_VERSION
                length = LStructConst.L_ENABLE_ADMIN
            Case OpCodeConst.O_SW_VERSION_B
                length = LStructConst.L_SW_VERSION_B
            Case OpCodeConst.O_CRC_REQ
                length = LStructConst.L_CRC_REQ
            Case OpCodeConst.O_AREA_STRUCT_B
                length = LStructConst.L_AREA_STRUCT_B
            Case OpCodeConst.O_AREA_STRUCT
                length = LStructConst.L_AREA_STRUCT
            Case OpCodeConst.O_AREE_STRUCT_ALL
                length = LStructConst.L_AREE_STRUCT_ALL
            Case OpCodeConst.O_LINEA_STRUCT
                length = LStructConst.L_LINEA_STRUCT
            Case OpCodeConst.O_LINEA_STRUCT_B
                length = LStructConst.L_LINEA_STRUCT_B
            Case OpCodeConst.O_LINEE_STRUCT_ALL
                length = LStructConst.L_LINEE_STRUCT_ALL
            Case OpCodeConst.O_USCITA_STRUCT
                length = LStructConst.L_USCITA_STRUCT
            Case OpCodeConst.O_USCITA_STRUCT_B
                length = LStructConst.L_USCITA_STRUCT_B
            Case OpCodeConst.O_PART_STRUCT_B
                length = LStructConst.L_PART_STRUCT_B
            Case OpCodeConst.O_PART_STRUCT
                length = LStructConst.L_PART_STRUCT
            Case OpCodeConst.O_PART_STRUCT_ALL
                length = LStructConst.L_PART_STRUCT_ALL
            Case OpCodeConst.O_EVENTI_STRUCT
                length = LStructConst.L_EVENTI_STRUCT
            Case OpCodeConst.O_USER_STRUCT
                length = LStructConst.L_USER_STRUCT
            Case OpCodeConst.O_USER_STRUCT_B
                length = LStructConst.L_USER_STRUCT_B
            Case OpCodeConst.O_PO_STRUCT
                length = LStructConst.L_PO_STRUCT
            Case OpCodeConst.O_ACTION_STRUCT
                length = LStructConst.L_ACTION_STRUCT
            Case OpCodeConst.O_ACTION_STRUCT_AREA
                length = LStructConst.L_ACTION_STRUCT_AREA
            Case OpCodeConst.O_ACTION_STRUCT_AREA_B
                length = LStructConst.L_ACTION_STRUCT_AREA_B
            Case OpCodeConst.O_FEST_STRUCT
                length = LStructConst.L_FEST_STRUCT
            Case OpCodeConst.O_COMB_OPT_STRUCT
                length = LStructConst.L_COMB_OPT_STRUCT
            Case OpCodeConst.O_COMB_OPT_STRUCT_B
                length = LStructConst.L_COMB_OPT_STRUCT_B
            Case OpCodeConst.O_COMB_OPT_STRUCT_AREA
                length = LStructConst.L_COMB_OPT_STRUCT_AREA
            Case OpCodeConst.O_EEPROM
                length = LStructConst.L_EEPROM
            Case OpCodeConst.O_EEPROM_B
                length = LStructConst.L_EEPROM_B
            Case OpCodeConst.O_MEM_EV_100
                length = LStructConst.L_MEM_EV_100
            Case OpCodeConst.O_MEM_EV
                length = LStructConst.L_MEM_EV
            Case OpCodeConst.O_ENABLE_ADMIN
                length = LStructConst.L_ENABLE_ADMIN
            Case OpCodeConst.O_KEYB_STRUCT_B
                length = LStructConst.L_KEYB_STRUCT_B
            Case OpCodeConst.O_SUPERT_STRUCT
                length = LStructConst.L_SUPERT_STRUCT
            Case OpCodeConst.O_KEYB_STRUCT
                length = LStructConst.L_KEYB_STRUCT
            Case OpCodeConst.O_KEYB_STRUCT_ALL
                length = LStructConst.L_KEYB_STRUCT_ALL
            Case OpCodeConst.O_MODULI_STRUCT
                length = LStructConst.L_MODULI_STRUCT
            Case OpCodeConst.O_MODULI_STRUCT_ALL
                length = LStructConst.L_MODULI_STRUCT_ALL
            Case OpCodeConst.O_NOMI
                length = LStructConst.L_NOMI
            Case OpCodeConst.O_NOMI_SHORT
                length = LStructConst.L_NOMI_SHORT
            Case OpCodeConst.O_MOD_IN_OUT_STRUCT
                length = LStructConst.L_MOD_IN_OUT_STRUCT
            Case OpCodeConst.O_MPE_STRUCT
                length = LStructConst.L_MPE_STRUCT
            Case OpCodeConst.O_MOD_IN_OUT_STRUCT_ALL
                length = LStructConst.L_MOD_IN_OUT_STRUCT_ALL
            Case OpCodeConst.O_RUBRICA_STRUCT_B
                length = LStructConst.L_AREA_STRUCT_B
            Case OpCodeConst.O_RUBRICA_STRUCT
                length = LStructConst.L_RUBRICA_STRUCT
            Case OpCodeConst.O_CANALE_STRUCT_B
                length = LStructConst.L_CANALE_STRUCT_B
            Case OpCodeConst.O_CANALE_AD1_STRUCT
                length = LStructConst.L_CANALE_AD1_STRUCT
            Case OpCodeConst.O_CANALE_AD2_STRUCT
                length = LStructConst.L_CANALE_AD2_STRUCT
            Case OpCodeConst.O_CANALE_SMS_STRUCT
                length = LStructConst.L_CANALE_SMS_STRUCT
            Case OpCodeConst.O_CANALE_TELE_STRUCT
                length = LStructConst.L_CANALE_TELE_STRUCT
            Case OpCodeConst.O_CANALE_STRUCT
                length = LStructConst.L_CANALE_STRUCT
            Case OpCodeConst.O_CANALE_AD_STRUCT
                length = LStructConst.L_CANALE_AD_STRUCT
            Case OpCodeConst.O_COM_LIN_ALL
                length = LStructConst.L_COM_LIN_ALL
            Case OpCodeConst.O_CHIAVI_EL
                length = LStructConst.L_CHIAVI_EL
            Case OpCodeConst.O_CHIAVI_EL_B
                length = LStructConst.L_CHIAVI_EL_B
            Case OpCodeConst.O_SERIALS_MOD
                length = LStructConst.L_SERIALS_MOD
            Case OpCodeConst.O_SERIALS_MOD_B
                length = LStructConst.L_SERIALS_MOD_B
            Case OpCodeConst.O_STATO_KEYB
                length = LStructConst.L_CANALE_STRUCT
            Case OpCodeConst.O_ML_NETWORK_STRUCT
                length = LStructConst.L_ML_NETWORK_STRUCT
            Case OpCodeConst.O_IFR_COMMON_CFG
                length = LStructConst.L_IFR_COMMON_CFG
            Case OpCodeConst.O_IFR_DEV_NUM
                length = LStructConst.L_IFR_DEV_NUM
            Case OpCodeConst.O_IFR_DEV_STRUCT
                length = LStructConst.L_IFR_DEV_STRUCT
            Case OpCodeConst.O_IFR_KEY_STRUCT
                length = LStructConst.L_IFR_KEY_STRUCT
            Case OpCodeConst.O_IFR_MOD_VIRT_STRUCT
                length = LStructConst.L_IFR_MOD_VIRT_STRUCT
            Case OpCodeConst.O_KEY_PRESSED
                length = LStructConst.L_KEY_PRESSED
            Case OpCodeConst.O_COM_AREA
                length = LStructConst.L_COM_AREA
            Case OpCodeConst.O_COM_USC_ALL
                length = LStructConst.L_COM_USC_ALL
            Case OpCodeConst.O_END_INVIO
                length = LStructConst.L_END_INVIO

            ' Unlisted values, such as O_EMPTY, O_END_SCARICO or the program's own step values
            ' above 255, give 0.
            Case Else
                length = 0

        End Select
        GetRequestLen = length

    End Function


    Private Sub AnalizzaRichieste_OLD()
        Dim NumeroFile As Integer
        Dim b() As Byte
        b = New Byte(8) {}
        ' pulisce il buffer di invio
        b(0) = 0
        b(1) = 0
        b(2) = 0
        b(3) = 0
        b(4) = 0
        b(5) = 0
        b(6) = 0
        b(7) = 0
        b(8) = 0

        If CInt(RichiestaUpLoad) > 0 Then
            ' acquisisce un file handler libero
            NumeroFile = FreeFile()

            b(0) = CByte(RichiestaUpLoad)
            ' setta il valore della lunghezza della richiesta
            LenRichiesta = LStructConst.L_UPLOAD_LEN


            Select Case RichiestaUpLoad
                '					NOME DEL FILE DI IMPEGNO
                '					------------------------
                '				"CENTRALE.BIN"							O_CENTRALE
                Case OpCodeConst.O_CENTRALE
                    CE64TDrvLenRisultato = LStructConst.L_CENTRALE     'L_UPLOAD_MDP_LEN
                Case OpCodeConst.O_CRC_REQ_B
                    CE64TDrvLenRisultato = LStructConst.L_CRC_REQ_B
                Case OpCodeConst.O_SW_VERSION
                    CE64TDrvLenRisultato = LStructConst.L_ENABLE_ADMIN
                Case OpCodeConst.O_SW_VERSION_B
                    CE64TDrvLenRisultato = LStructConst.L_UPLOAD_LEN
                    '"AREE.BIN"								O_AREE_STRUCT
                Case OpCodeConst.O_CRC_REQ
                    CE64TDrvLenRisultato = LStructConst.L_CRC_REQ
                Case OpCodeConst.O_AREA_STRUCT_B        '116
                    CE64TDrvLenRisultato = LStructConst.L_AREA_STRUCT_B

                    b(1) = Par1
                Case OpCodeConst.O_AREA_STRUCT
                    CE64TDrvLenRisultato = LStructConst.L_AREA_STRUCT
                    b(1) = Par1
                Case OpCodeConst.O_AREE_STRUCT_ALL
                    CE64TDrvLenRisultato = LStructConst.L_AREE_STRUCT_ALL
                    '"LINEA.BIN"								O_LINEA_STRUCT
                Case OpCodeConst.O_LINEA_STRUCT
                    CE64TDrvLenRisultato = LStructConst.L_UPLOAD_LEN
                    b(1) = Par1
                Case OpCodeConst.O_LINEA_STRUCT_B
                    CE64TDrvLenRisultato = LStructConst.L_LINEA_STRUCT_B
                    b(1) = Par1
                Case OpCodeConst.O_LINEE_STRUCT_ALL
                    CE64TDrvLenRisultato = LStructConst.L_LINEE_STRUCT_ALL
                    '"USCITA.BIN"							O_USCITA_STRUCT
                Case OpCodeConst.O_USCITA_STRUCT
                    CE64TDrvLenRisultato = LStructConst.L_USCITA_STRUCT
                    b(1) = Par1

                Case OpCodeConst.O_USCITA_STRUCT_B
                    CE64TDrvLenRisultato = LStructConst.L_CENTRALE
                    b(1) = Par1

                    '"PARTIZIONE.BIN"						O_PART_STRUCT
                Case OpCodeConst.O_PART_STRUCT_B
                    CE64TDrvLenRisultato = LStructConst.L_KEYB_STRUCT
                    b(1) = Par1

                Case OpCodeConst.O_PART_STRUCT
                    CE64TDrvLenRisultato = LStructConst.L_PART_STRUCT
                    b(1) = Par1
                Case OpCodeConst.O_PART_STRUCT_ALL
                    CE64TDrvLenRisultato = LStructConst.L_PART_STRUCT_ALL
                Case OpCodeConst.O_EVENTI_STRUCT
                    CE64TDrvLenRisultato = LStructConst.L_EVENTI_STRUCT
                    b(1) = Par1
                    b(2) = Par2
                    b(3) = Par3
                    '"UTENTE.BIN"							O_USER_STRUCT
                Case OpCodeConst.O_USER_STRUCT
                    CE64TDrvLenRisultato = LStructConst.L_USER_STRUCT
                    b(1) = Par1

                Case OpCodeConst.O_USER_STRUCT_B

                    CE64TDrvLenRisultato = LStructConst.L_USER_STRUCT_B
                    b(1) = Par1

                    '"PO.BIN"								O_PO_STRUCT
                Case OpCodeConst.O_PO_STRUCT
                    CE64TDrvLenRisultato = LStructConst.L_PO_STRUCT
                    '"ACTION.BIN"							O_ACTION_STRUCT
                Case OpCodeConst.O_ACTION_STRUCT
                    CE64TDrvLenRisultato = LStructConst.L_ACTION_STRUCT
                    b(1) = Par1
                    b(2) = Par2

                    '"ACTIONAREA.BIN"					O_ACTION_STRUCT_AREA
                Case OpCodeConst.O_ACTION_STRUCT_AREA
                    CE64TDrvLenRisultato = LStructConst.L_ACTION_STRUCT_AREA
                    b(1) = Par1

                Case OpCodeConst.O_ACTION_STRUCT_AREA_B

                    CE64TDrvLenRisultato = LStructConst.L_ACTION_STRUCT_AREA_B
                    b(1) = Par1
                    b(2) = Par2

                    '"FESTA.BIN"							O_FEST_STRUCT
                Case OpCodeConst.O_FEST_STRUCT
                    CE64TDrvLenRisultato = LStructConst.L_FEST_STRUCT
                    b(1) = Par1

                    '"DIALLER.BIN"						O_COMB_OPT_STRUCT
                Case OpCodeConst.O_COMB_OPT_STRUCT
                    CE64TDrvLenRisultato = LStructConst.L_COMB_OPT_STRUCT

                Case OpCodeConst.O_COMB_OPT_STRUCT_B
                    CE64TDrvLenRisultato = LStructConst.L_COMB_OPT_STRUCT_B

                Case OpCodeConst.O_COMB_OPT_STRUCT_AREA
                    CE64TDrvLenRisultato = LStructConst.L_CENTRALE
                    b(1) = Par1

                    '"EEPROM.BIN"							O_EEPROM
                Case OpCodeConst.O_EEPROM
                    CE64TDrvLenRisultato = LStructConst.L_NOMI
                    b(1) = Par1

                Case OpCodeConst.O_EEPROM_B
                    CE64TDrvLenRisultato = LStructConst.L_EEPROM_B
                    b(1) = Par1
                    b(2) = Par2

                    '"MEM_EV.BIN"							O_MEM_EV_100
                Case OpCodeConst.O_MEM_EV_100

                    CE64TDrvLenRisultato = LStructConst.L_MEM_EV_100
                    b(1) = Par1

                Case OpCodeConst.O_MEM_EV
                    CE64TDrvLenRisultato = LStructConst.L_MEM_EV
                    b(1) = Par1

                    '"\ENABLE_ADMIN.BIN"				O_ENABLE_ADMIN
                Case OpCodeConst.O_ENABLE_ADMIN
                    CE64TDrvLenRisultato = LStructConst.L_ENABLE_ADMIN

                    '"TASTIERA.BIN"						O_KEYB_STRUCT
                Case OpCodeConst.O_KEYB_STRUCT_B
                    CE64TDrvLenRisultato = LStructConst.L_CENTRALE
                    b(1) = Par1

                Case OpCodeConst.O_SUPERT_STRUCT
                    CE64TDrvLenRisultato = LStructConst.L_CENTRALE
                    b(1) = Par1
                    b(2) = Par2

                Case OpCodeConst.O_KEYB_STRUCT
                    CE64TDrvLenRisultato = LStructConst.L_KEYB_STRUCT
                    b(1) = Par1

                Case OpCodeConst.O_KEYB_STRUCT_ALL

                    CE64TDrvLenRisultato = LStructConst.L_KEYB_STRUCT_ALL
                Case OpCodeConst.O_MODULI_STRUCT

                    '"MODULI.BIN"							O_MODULI_STRUCT
                    CE64TDrvLenRisultato = LStructConst.L_MODULI_STRUCT
                    b(1) = Par1

                Case OpCodeConst.O_MODULI_STRUCT_ALL
                    '"MODULYALL.BIN"					O_MODULI_STRUCT_ALL
                    CE64TDrvLenRisultato = LStructConst.L_MODULI_STRUCT_ALL

                Case OpCodeConst.O_NOMI
                    CE64TDrvLenRisultato = LStructConst.L_NOMI
                    b(1) = Par1

                Case OpCodeConst.O_NOMI_SHORT
                    CE64TDrvLenRisultato = LStructConst.L_NOMI_SHORT
                    b(1) = Par1
                    b(2) = Par2

                Case OpCodeConst.O_MOD_IN_OUT_STRUCT
                    '"MODIO.BIN"							O_MOD_IN_OUT_STRUCT
                    CE64TDrvLenRisultato = LStructConst.L_PART_STRUCT
                    b(1) = Par1
                    b(2) = Par2

                Case OpCodeConst.O_MPE_STRUCT
                    CE64TDrvLenRisultato = LStructConst.L_ENABLE_ADMIN
                    b(1) = Par1
                    b(2) = Par2

                Case OpCodeConst.O_MOD_IN_OUT_STRUCT_ALL
                    '"MODIOALL.BIN"					O_MOD_IN_OUT_STRUCT_ALL
                    CE64TDrvLenRisultato = LStructConst.L_MOD_IN_OUT_STRUCT_ALL
                Case OpCodeConst.O_RUBRICA_STRUCT_B '127

                    CE64TDrvLenRisultato = LStructConst.L_AREA_STRUCT_B
                    b(1) = Par1

                    '"RUBRICA.BIN"							O_RUBRICA_STRUCT
                Case OpCodeConst.O_RUBRICA_STRUCT
                    CE64TDrvLenRisultato = LStructConst.L_RUBRICA_STRUCT
                    b(1) = Par1

                Case OpCodeConst.O_CANALE_STRUCT_B
                    CE64TDrvLenRisultato = LStructConst.L_PART_STRUCT
                    b(1) = Par1
                    '"CANALE.BIN"							O_CANALE_AD_STRUCT

                Case OpCodeConst.O_CANALE_AD1_STRUCT
                    ' "CANALEAD1.BIN"          O_CANALE_AD1_STRUCT   
                    CE64TDrvLenRisultato = LStructConst.L_CANALE_AD1_STRUCT
                    b(1) = Par1

                Case OpCodeConst.O_CANALE_AD2_STRUCT
                    ' "CANALEAD2.BIN"          O_CANALE_AD2_STRUCT  
                    CE64TDrvLenRisultato = LStructConst.L_CANALE_AD2_STRUCT
                    b(1) = Par1

                Case OpCodeConst.O_CANALE_SMS_STRUCT
                    ' "CANALESMS.BIN"          O_CANALE_SMS_STRUCT
                    CE64TDrvLenRisultato = LStructConst.L_CANALE_SMS_STRUCT
                    b(1) = Par1

                Case OpCodeConst.O_CANALE_TELE_STRUCT
                    '"CANALETELE.BIN"					O_CANALE_TELE_STRUCT
                    CE64TDrvLenRisultato = LStructConst.L_CANALE_TELE_STRUCT
                    b(1) = Par1

                Case OpCodeConst.O_CANALE_STRUCT
                    '"CANALE.BIN"							O_CANALE_STRUCT
                    CE64TDrvLenRisultato = LStructConst.L_CANALE_STRUCT
                    b(1) = Par1

                Case OpCodeConst.O_CANALE_AD_STRUCT
                    '"CANALEAD.BIN"					O_CANALE_AD_STRUCT
                    CE64TDrvLenRisultato = LStructConst.L_CANALE_AD_STRUCT
                    b(1) = Par1

                Case OpCodeConst.O_COM_LIN_ALL
                    '"COMLINALL.BIN"					O_COM_LIN_ALL
                    CE64TDrvLenRisultato = LStructConst.L_COM_LIN_ALL

                Case OpCodeConst.O_CHIAVI_EL
                    '"CHIAVI_EL.BIN"					O_CHIAVI_EL
                    CE64TDrvLenRisultato = LStructConst.L_CHIAVI_EL
                    b(1) = Par1

                Case OpCodeConst.O_CHIAVI_EL_B
                    '"CHIAVI_EL.BIN"							O_CHIAVI_EL_B
                    CE64TDrvLenRisultato = LStructConst.L_CHIAVI_EL_B
                    b(1) = Par1

                Case OpCodeConst.O_SERIALS_MOD
                    '"SERIAL_MOD.BIN"					O_SERIALS_MOD
                    CE64TDrvLenRisultato = LStructConst.L_SERIALS_MOD
                    b(1) = Par1

                Case OpCodeConst.O_SERIALS_MOD_B
                    ' "SERIAL_MOD.BIN"							O_SERIALS_MOD_B
                    CE64TDrvLenRisultato = LStructConst.L_SERIALS_MOD_B
                    b(1) = Par1

                    b(2) = Par2

                Case OpCodeConst.O_STATO_KEYB
                    '"SERIAL_MOD.BIN"					O_STATO_KEYB
                    CE64TDrvLenRisultato = LStructConst.L_CANALE_STRUCT
                    b(1) = Par1
                Case OpCodeConst.O_ML_NETWORK_STRUCT

                    CE64TDrvLenRisultato = LStructConst.L_ML_NETWORK_STRUCT

                Case OpCodeConst.O_IFR_COMMON_CFG

                    CE64TDrvLenRisultato = LStructConst.L_IFR_COMMON_CFG

                Case OpCodeConst.O_IFR_DEV_NUM

                    CE64TDrvLenRisultato = LStructConst.L_IFR_DEV_NUM

                Case OpCodeConst.O_IFR_DEV_STRUCT

                    CE64TDrvLenRisultato = LStructConst.L_IFR_DEV_STRUCT
                    b(1) = Par1
                    b(2) = Par2

                Case OpCodeConst.O_IFR_KEY_STRUCT

                    CE64TDrvLenRisultato = LStructConst.L_CANALE_TELE_STRUCT
                    b(1) = Par1
                    b(2) = Par2
                    b(3) = Par3
                    b(4) = Par4
                    b(5) = Par5
                Case OpCodeConst.O_IFR_MOD_VIRT_STRUCT

                    CE64TDrvLenRisultato = LStructConst.L_IFR_DEV_STRUCT
                    b(1) = Par1
                    b(2) = Par2

            End Select


            If mCE64TDrv.ScaricoDati(LenRichiesta, CE64TDrvLenRisultato, CE64TDrvNomeFile, b, LenRichiesta) = 0 Then

                ' Se tutto è ok, scrive sul file di scambio
                ' il valore di Richiesta Pendente UpLoad
                CE64TDrvRichiestaPendenteUp = RichiestaUpLoad

                B0 = b(1)
                B1 = b(2)
                B2 = b(3)
                B3 = b(4)
                B4 = b(5)
                B5 = b(6)
                B6 = b(7)
                B7 = b(8)
                RichiestaUpLoad = OpCodeConst.O_EMPTY
                ' solleva il comando di conferma invio comando per il driver
                RaiseEvent evCE64TDrvDiag(0, CType(b(0), OpCodeConst), b(1), b(2))
            Else
                CE64TDrvRichiestaPendenteUp = OpCodeConst.O_EMPTY
            End If
        ElseIf CInt(RichiestaDnLoad) > 0 Then
            ' è pendente una richiesta di DnLoad
            ' il file di Richiesta dnLoad viene costruito in
            ' base al tipo di richiesta specificata
            Select Case RichiestaDnLoad
                '					NOME DEL FILE DI IMPEGNO
                '					------------------------
                Case OpCodeConst.O_CRC_REQ
                    LenRichiesta = LStructConst.L_UPLOAD_LEN
                Case OpCodeConst.O_MODULI_STRUCT
                    LenRichiesta = LStructConst.L_MODULI_STRUCT
                Case OpCodeConst.O_COM_LIN_ALL
                    LenRichiesta = LStructConst.L_COM_LIN_ALL
                Case OpCodeConst.O_NOMI
                    LenRichiesta = LStructConst.L_NOMI
                Case OpCodeConst.O_NOMI_SHORT
                    LenRichiesta = LStructConst.L_NOMI_SHORT
                Case OpCodeConst.O_AREA_STRUCT
                    '"AREE.BIN"								O_AREE_STRUCT
                    LenRichiesta = LStructConst.L_AREA_STRUCT
                Case OpCodeConst.O_SW_VERSION_B
                    LenRichiesta = LStructConst.L_UPLOAD_LEN
                Case OpCodeConst.O_AREA_STRUCT_B
                Case OpCodeConst.O_MOD_IN_OUT_STRUCT
                    LenRichiesta = LStructConst.L_PART_STRUCT
                Case OpCodeConst.O_LINEA_STRUCT
                    LenRichiesta = LStructConst.L_UPLOAD_LEN
                Case OpCodeConst.O_LINEA_STRUCT_B
                    LenRichiesta = LStructConst.L_LINEA_STRUCT_B
                Case OpCodeConst.O_PART_STRUCT
                    LenRichiesta = LStructConst.L_PART_STRUCT
                Case OpCodeConst.O_PART_STRUCT_B
                    LenRichiesta = LStructConst.L_KEYB_STRUCT
                Case OpCodeConst.O_KEYB_STRUCT_B
                    LenRichiesta = LStructConst.L_CENTRALE
                Case OpCodeConst.O_KEYB_STRUCT
                    LenRichiesta = LStructConst.L_KEYB_STRUCT
                Case OpCodeConst.O_SUPERT_STRUCT
                Case OpCodeConst.O_USCITA_STRUCT
                    LenRichiesta = LStructConst.L_USCITA_STRUCT
                Case OpCodeConst.O_USER_STRUCT_B

                Case OpCodeConst.O_EVENTI_STRUCT
                Case OpCodeConst.O_USER_STRUCT
                    LenRichiesta = LStructConst.L_USER_STRUCT
                Case OpCodeConst.O_PO_STRUCT
                    LenRichiesta = LStructConst.L_PO_STRUCT
                Case OpCodeConst.O_FEST_STRUCT
                    LenRichiesta = LStructConst.L_FEST_STRUCT
                Case OpCodeConst.O_ACTION_STRUCT
                    LenRichiesta = LStructConst.L_ACTION_STRUCT
                Case OpCodeConst.O_ACTION_STRUCT_AREA
                    LenRichiesta = LStructConst.L_ACTION_STRUCT_AREA
                Case OpCodeConst.O_ACTION_STRUCT_AREA_B
                    LenRichiesta = LStructConst.L_ACTION_STRUCT_AREA_B

                Case OpCodeConst.O_RUBRICA_STRUCT
                    '"RUBRICA.BIN"							O_RUBRICA_STRUCT
                    LenRichiesta = LStructConst.L_RUBRICA_STRUCT
                Case OpCodeConst.O_RUBRICA_STRUCT_B
                    LenRichiesta = LStructConst.L_AREA_STRUCT_B
                Case OpCodeConst.O_CENTRALE
                    LenRichiesta = LStructConst.L_CENTRALE

                Case OpCodeConst.O_CANALE_STRUCT
                    '"CANALE.BIN"							O_CANALE_AD_STRUCT
                    LenRichiesta = LStructConst.L_CANALE_STRUCT
                Case OpCodeConst.O_CANALE_AD_STRUCT
                    LenRichiesta = LStructConst.L_CANALE_AD_STRUCT
                Case OpCodeConst.O_CANALE_STRUCT_B
                    ' "CANALE.BIN"							O_CANALE_AD_STRUCT
                    LenRichiesta = LStructConst.L_PART_STRUCT
                Case OpCodeConst.O_CANALE_AD1_STRUCT
                    ' "CANALEAD1.BIN"					O_CANALE_AD1_STRUCT  
                    LenRichiesta = LStructConst.L_CANALE_AD1_STRUCT
                Case OpCodeConst.O_CANALE_AD2_STRUCT
                    ' "CANALEAD2.BIN"					O_CANALE_AD2_STRUCT  
                    LenRichiesta = LStructConst.L_CANALE_AD2_STRUCT
                Case OpCodeConst.O_CANALE_SMS_STRUCT
                    ' "CANALESMS.BIN"					O_CANALE_SMS_STRUCT  
                    LenRichiesta = LStructConst.L_CANALE_SMS_STRUCT
                Case OpCodeConst.O_CANALE_TELE_STRUCT
                    ' "CANALETELE.BIN"					O_CANALE_TELE_STRUCT  
                    LenRichiesta = LStructConst.L_CANALE_TELE_STRUCT
                Case OpCodeConst.O_COMB_OPT_STRUCT
                    '"DIALLER.BIN"							O_COMB_OPT_STRUCT

                    LenRichiesta = LStructConst.L_COMB_OPT_STRUCT

                Case OpCodeConst.O_COMB_OPT_STRUCT_B
                    LenRichiesta = LStructConst.L_COMB_OPT_STRUCT_B

                Case OpCodeConst.O_COMB_OPT_STRUCT_AREA

                    LenRichiesta = LStructConst.L_CENTRALE
                    '"EEPROM.BIN"							O_EEPROM
                Case OpCodeConst.O_EEPROM
                    LenRichiesta = LStructConst.L_NOMI
                Case OpCodeConst.O_EEPROM_B
                    LenRichiesta = LStructConst.L_EEPROM_B
                Case OpCodeConst.O_ENABLE_ADMIN
                    '"\ENABLE_ADMIN.BIN"				O_ENABLE_ADMIN
                    LenRichiesta = LStructConst.L_ENABLE_ADMIN
                Case OpCodeConst.O_CHIAVI_EL
                    '"CHIAVI_EL.BIN"					O_CHIAVI_EL
                    LenRichiesta = LStructConst.L_CHIAVI_EL
                Case OpCodeConst.O_CHIAVI_EL_B
                    '"CHIAVI_EL.BIN"					O_CHIAVI_EL
                    LenRichiesta = LStructConst.L_CHIAVI_EL_B
                Case OpCodeConst.O_SERIALS_MOD
                    '"SERIAL_MOD.BIN"					O_SERIALS_MOD
                    LenRichiesta = LStructConst.L_SERIALS_MOD
                Case OpCodeConst.O_SERIALS_MOD_B
                    '
                Case OpCodeConst.O_KEY_PRESSED
                    '"KEYS.BIN"							Comando Invio KEY pressed
                    LenRichiesta = LStructConst.L_KEY_PRESSED

                Case OpCodeConst.O_COM_AREA
                    '"COMAREA.BIN"						O_COM_AREA
                    LenRichiesta = LStructConst.L_ENABLE_ADMIN

                Case OpCodeConst.O_COM_USC_ALL
                    '"COMUSCALL.BIN"					O_COM_USC_ALL
                    LenRichiesta = LStructConst.L_COM_USC_ALL

                Case OpCodeConst.O_END_INVIO
                    LenRichiesta = LStructConst.L_END_INVIO

                Case OpCodeConst.O_ML_NETWORK_STRUCT
                    LenRichiesta = LStructConst.L_ML_NETWORK_STRUCT

                Case OpCodeConst.O_IFR_COMMON_CFG
                    LenRichiesta = LStructConst.L_IFR_COMMON_CFG
                Case OpCodeConst.O_IFR_DEV_NUM
                    LenRichiesta = LStructConst.L_IFR_DEV_NUM
                Case OpCodeConst.O_IFR_DEV_STRUCT
                    LenRichiesta = LStructConst.L_IFR_DEV_STRUCT
                Case OpCodeConst.O_IFR_KEY_STRUCT
                    LenRichiesta = LStructConst.L_CANALE_TELE_STRUCT
                Case OpCodeConst.O_IFR_MOD_VIRT_STRUCT
                    LenRichiesta = LStructConst.L_IFR_DEV_STRUCT

            End Select

            ' gestione tipo di scarico SCHEDE_SPEED 
            If (RichiestaDnLoad = OpCodeConst.O_SW_VERSION_B) Then
                CE64TDrvLenRisultato = LStructConst.L_UPLOAD_LEN
            Else
                CE64TDrvLenRisultato = LenRichiesta + 1
            End If

            ' partenza dell'invio ( adattamento della lunghezza IN MODO DIFFERENZIATO
            ' PER LE SCHEDESPEED e le versioni OLD
            If mCE64TDrv.InvioDati(CE64TDrvLenRisultato, CE64TDrvNomeFile) = 0 Then
                ll = Now
                CE64TDrvRichiestaPendenteDn = RichiestaDnLoad
                B1 = Par1
                B2 = Par2
                B3 = Par3
                B4 = Par4
                RichiestaDnLoad = OpCodeConst.O_EMPTY
                ' solleva il comando di conferma invio comando per il driver
                RaiseEvent evCE64TDrvDiag(1, CE64TDrvRichiestaPendenteDn, Par1, Par2)
            Else
                CE64TDrvRichiestaPendenteDn = OpCodeConst.O_EMPTY
            End If

        End If

    End Sub

    ''' <summary>
    ''' Serves at most one queued request per call from mCiclo_Tick. An upload is built in a buffer
    ''' b with the opcode in b(0) and the parameter bytes its opcode takes, and is handed to
    ''' ScaricoDati with a request length of 8 and the reply length from GetRequestLen. A download
    ''' is handed to InvioDati as a length and CE64TDrvNomeFile, whose content this method does not
    ''' write. A return of 0 counts as accepted; any other result leaves the request queued.
    ''' </summary>
    Private Sub AnalizzaRichieste()

        Dim NumeroFile As Integer
        Dim b() As Byte
        ' New Byte(8) has nine elements, indices 0 to 8; after an accepted upload, B0 to B7 are
        ' copied from b(1) to b(8).
        b = New Byte(8) {}
        ' pulisce il buffer di invio
        b(0) = 0
        b(1) = 0
        b(2) = 0
        b(3) = 0
        b(4) = 0
        b(5) = 0
        b(6) = 0
        b(7) = 0
        b(8) = 0

        ' An upload is served first, so while one is queued, even one the comm object keeps
        ' refusing, no download is handed over.
        If CInt(RichiestaUpLoad) > 0 Then
            ' acquisisce un file handler libero
            NumeroFile = FreeFile()

            ' CByte requires the queued opcode to fit in a byte.
            b(0) = CByte(RichiestaUpLoad)
            ' setta il valore della lunghezza della richiesta
            LenRichiesta = LStructConst.L_UPLOAD_LEN

            ' For example, O_AREA_STRUCT (1) expects 74 bytes, and an opcode GetRequestLen does
            ' not list expects 0.
            CE64TDrvLenRisultato = GetRequestLen(CInt(RichiestaUpLoad))

            ' Parameter bytes per opcode: the first group sends Par1 in b(1), the second group
            ' Par1 and Par2, O_EVENTI_STRUCT three bytes and O_IFR_KEY_STRUCT five. Any other
            ' opcode sends b(0) followed by zeros. For example, CE64TDrvScaricaAzioneArea(5, 3)
            ' gives b = 7, 3, 5, 0, 0, 0, 0, 0, 0.
            Select Case RichiestaUpLoad
                Case OpCodeConst.O_AREA_STRUCT, _
                    OpCodeConst.O_LINEA_STRUCT, _
                    OpCodeConst.O_USCITA_STRUCT, _
                    OpCodeConst.O_PART_STRUCT, _
                    OpCodeConst.O_USER_STRUCT, _
                    OpCodeConst.O_FEST_STRUCT, _
                    OpCodeConst.O_KEYB_STRUCT, _
                    OpCodeConst.O_NOMI, _
                    OpCodeConst.O_MODULI_STRUCT, _
                    OpCodeConst.O_RUBRICA_STRUCT, _
                    OpCodeConst.O_CANALE_STRUCT, _
                    OpCodeConst.O_CANALE_AD_STRUCT, _
                    OpCodeConst.O_EEPROM, _
                    OpCodeConst.O_MEM_EV_100, _
                    OpCodeConst.O_ACTION_STRUCT_AREA, _
                    OpCodeConst.O_CHIAVI_EL, _
                    OpCodeConst.O_STATO_KEYB, _
                    OpCodeConst.O_SERIALS_MOD, _
                    OpCodeConst.O_AREA_STRUCT_B, _
                    OpCodeConst.O_LINEA_STRUCT_B, _
                    OpCodeConst.O_USCITA_STRUCT_B, _
                    OpCodeConst.O_PART_STRUCT_B, _
                    OpCodeConst.O_USER_STRUCT_B, _
                    OpCodeConst.O_KEYB_STRUCT_B, _
                    OpCodeConst.O_RUBRICA_STRUCT_B, _
                    OpCodeConst.O_CANALE_STRUCT_B, _
                    OpCodeConst.O_CANALE_AD1_STRUCT, _
                    OpCodeConst.O_CANALE_AD2_STRUCT, _
                    OpCodeConst.O_CANALE_SMS_STRUCT, _
                    OpCodeConst.O_CANALE_TELE_STRUCT, _
                    OpCodeConst.O_COMB_OPT_STRUCT_AREA, _
                    OpCodeConst.O_MEM_EV, _
                    OpCodeConst.O_CHIAVI_EL_B
                    b(1) = Par1

                Case OpCodeConst.O_ACTION_STRUCT, _
                    OpCodeConst.O_NOMI_SHORT, _
                    OpCodeConst.O_MOD_IN_OUT_STRUCT, _
                    OpCodeConst.O_SUPERT_STRUCT, _
                    OpCodeConst.O_MPE_STRUCT, _
                    OpCodeConst.O_EEPROM_B, _
                    OpCodeConst.O_SERIALS_MOD_B, _
                    OpCodeConst.O_ACTION_STRUCT_AREA_B, _
                    OpCodeConst.O_IFR_DEV_STRUCT, _
                    OpCodeConst.O_IFR_MOD_VIRT_STRUCT
                    b(1) = Par1
                    b(2) = Par2

                Case OpCodeConst.O_EVENTI_STRUCT
                    b(1) = Par1
                    b(2) = Par2
                    b(3) = Par3

                Case OpCodeConst.O_IFR_KEY_STRUCT
                    b(1) = Par1
                    b(2) = Par2
                    b(3) = Par3
                    b(4) = Par4
                    b(5) = Par5

            End Select

            ' LenRichiesta is passed as both the first and the last argument; a return of 0 means
            ' the comm object took the request.
            If mCE64TDrv.ScaricoDati(LenRichiesta, CE64TDrvLenRisultato, CE64TDrvNomeFile, b, LenRichiesta) = 0 Then

                ' Se tutto è ok, scrive sul file di scambio
                ' il valore di Richiesta Pendente UpLoad
                CE64TDrvRichiestaPendenteUp = RichiestaUpLoad

                B0 = b(1)
                B1 = b(2)
                B2 = b(3)
                B3 = b(4)
                B4 = b(5)
                B5 = b(6)
                B6 = b(7)
                B7 = b(8)
                ' Clearing the request only after success lets the next tick move on to a download
                ' or to a newly queued upload.
                RichiestaUpLoad = OpCodeConst.O_EMPTY
                ' solleva il comando di conferma invio comando per il driver
                RaiseEvent evCE64TDrvDiag(0, CType(b(0), OpCodeConst), b(1), b(2))
            Else
                ' On refusal, the opcode stays in RichiestaUpLoad and is offered again on the next
                ' tick.
                CE64TDrvRichiestaPendenteUp = OpCodeConst.O_EMPTY
            End If
        ElseIf CInt(RichiestaDnLoad) > 0 Then
            ' è pendente una richiesta di DnLoad
            ' il file di Richiesta dnLoad viene costruito in
            ' base al tipo di richiesta specificata
            Select Case RichiestaDnLoad
                '					NOME DEL FILE DI IMPEGNO
                '					------------------------
                Case OpCodeConst.O_AREA_STRUCT_B, OpCodeConst.O_EVENTI_STRUCT, OpCodeConst.O_USER_STRUCT_B, OpCodeConst.O_SUPERT_STRUCT, OpCodeConst.O_SERIALS_MOD_B
                Case OpCodeConst.O_LINEA_STRUCT_B, OpCodeConst.O_USCITA_STRUCT_B, OpCodeConst.O_PART_STRUCT_B, OpCodeConst.O_CENTRALE, OpCodeConst.O_KEYB_STRUCT_B, OpCodeConst.O_MPE_STRUCT, OpCodeConst.O_CANALE_STRUCT_B, OpCodeConst.O_CANALE_AD1_STRUCT, OpCodeConst.O_CANALE_AD2_STRUCT, OpCodeConst.O_CANALE_SMS_STRUCT, OpCodeConst.O_CANALE_TELE_STRUCT, OpCodeConst.O_COMB_OPT_STRUCT_B, OpCodeConst.O_COMB_OPT_STRUCT_AREA, OpCodeConst.O_EEPROM_B, OpCodeConst.O_MEM_EV, OpCodeConst.O_CHIAVI_EL_B
                    LenRichiesta = GetRequestLen(CInt(RichiestaDnLoad))
                Case Else
                    LenRichiesta = GetRequestLen(CInt(RichiestaDnLoad))
            End Select

            ' gestione tipo di scarico SCHEDE_SPEED 
            If (RichiestaDnLoad = OpCodeConst.O_SW_VERSION_B) Then
                ' O_SW_VERSION_B is the one download handed a fixed length of 8.
                CE64TDrvLenRisultato = LStructConst.L_UPLOAD_LEN
            Else
                ' One byte is added on top of the structure length. For example, O_KEY_PRESSED (5)
                ' gives 6, matching the six bytes CE64TDrvKeyPressed writes, opcode first, and
                ' O_AREA_STRUCT (74) gives 75.
                CE64TDrvLenRisultato = LenRichiesta + 1
            End If

            ' partenza dell'invio ( adattamento della lunghezza IN MODO DIFFERENZIATO
            ' PER LE SCHEDESPEED e le versioni OLD
            If mCE64TDrv.InvioDati(CE64TDrvLenRisultato, CE64TDrvNomeFile) = 0 Then
                ll = Now
                CE64TDrvRichiestaPendenteDn = RichiestaDnLoad
                ' Only B1 to B4 change here; B0 and B5 to B7 keep the values from the last
                ' accepted upload.
                B1 = Par1
                B2 = Par2
                B3 = Par3
                B4 = Par4
                ' As for uploads, the request is cleared only after success; on refusal, the
                ' download stays queued for the next tick.
                RichiestaDnLoad = OpCodeConst.O_EMPTY
                ' solleva il comando di conferma invio comando per il driver
                RaiseEvent evCE64TDrvDiag(1, CE64TDrvRichiestaPendenteDn, Par1, Par2)
            Else
                CE64TDrvRichiestaPendenteDn = OpCodeConst.O_EMPTY
            End If

        End If

    End Sub

    ''' <summary>
    ''' The keypad display accessors below return the comm object's current values on each call;
    ''' nothing is cached here.
    ''' </summary>
    Public Function CE64TDrvKeybLed() As Short

        CE64TDrvKeybLed = mCE64TDrv.KeybLed

    End Function

    Public Function CE64TDrvKeybLedFunzione() As Short

        CE64TDrvKeybLedFunzione = mCE64TDrv.KeybLedFunzione

    End Function

    Public Function CE64TDrvKeybSound() As Short

        CE64TDrvKeybSound = mCE64TDrv.KeybSound

    End Function

    Public Function CE64TDrvKeybLCD1() As String

        CE64TDrvKeybLCD1 = mCE64TDrv.KeybLcd1

    End Function

    Public Function CE64TDrvKeybLCD2() As String

        CE64TDrvKeybLCD2 = mCE64TDrv.KeybLcd2

    End Function

    Public Function CE64TDrvKeybCurPos1() As Short

        CE64TDrvKeybCurPos1 = mCE64TDrv.PersistenzaMsg1

    End Function

    Public Function CE64TDrvKeybCurPos2() As Short

        CE64TDrvKeybCurPos2 = mCE64TDrv.PersistenzaMsg2

    End Function


    ''' <summary>
    ''' Queues the keys pressed on the remote keypad: writes CE64TDrvNomeFile (or Keys.dat in the
    ''' driver's folder when no name is set) as O_KEY_PRESSED, the keypad address and the four key
    ''' codes, the 6 bytes the next tick sends.
    ''' </summary>
    Public Sub CE64TDrvKeyPressed(ByVal AddrKey As Byte, ByVal Key0 As Byte, ByVal Key1 As Byte, ByVal Key2 As Byte, ByVal Key3 As Byte)
        ' Questo viene trasmesso solo dalla tastiera interattiva

        If String.IsNullOrEmpty(CE64TDrvNomeFile) Then
            ' The default name stays in CE64TDrvNomeFile afterwards, so later downloads are also
            ' handed Keys.dat until the caller sets another name.
            CE64TDrvNomeFile = Path.Combine(PathParametri(), "Keys.dat")
        End If
        ' WriteAllBytes replaces the whole file. For example, keypad 3 with key codes 1, 2, 0, 0
        ' writes 50, 3, 1, 2, 0, 0, where 50 is O_KEY_PRESSED.
        File.WriteAllBytes(CE64TDrvNomeFile, New Byte() {CByte(OpCodeConst.O_KEY_PRESSED), AddrKey, Key0, Key1, Key2, Key3})
        ' Par1 to Par5 mirror the file. After the hand-over, B1 to B4 hold the address and the
        ' first three key codes, and evCE64TDrvDiag reports the address and Key0. Par4 and Par5
        ' also stay set for a later O_IFR_KEY_STRUCT upload.
        Par1 = AddrKey
        Par2 = Key0
        Par3 = Key1
        Par4 = Key2
        Par5 = Key3
        ' Queued as a download; unless an upload is pending, the next tick hands InvioDati this
        ' file with length 6.
        RichiestaDnLoad = OpCodeConst.O_KEY_PRESSED

    End Sub

    ''' <summary>
    ''' O_COM_AREA download: GetRequestLen gives 2, so InvioDati is handed 3. This method puts the
    ''' area only in Par1 and does not write the file.
    ''' </summary>
    Public Sub CE64TDrvInviaComandoArea(ByVal NArea As Byte)

        ' inserisce il Byte0 (valore comando Area ) nel file
        ' di scambio
        RichiestaDnLoad = OpCodeConst.O_COM_AREA
        Par1 = NArea

    End Sub

    ''' <summary>
    ''' O_COM_USC_ALL download: InvioDati is handed 41 (40 + 1); as above, this method does not
    ''' write the file.
    ''' </summary>
    Public Sub CE64TDrvInviaComandoUscita(ByVal NUscita As Byte)

        ' inserisce il byte0 (comando uscita) nel file di scambio

        RichiestaDnLoad = OpCodeConst.O_COM_USC_ALL
        Par1 = NUscita
    End Sub

    ''' <summary>
    ''' Reads or changes SemaforoCiclo under semCcl and returns the flag as it stands afterwards.
    ''' SEM_QUERY (0) or any unlisted value only reads the flag, SEM_SET (1) sets it True, and
    ''' SEM_RESET (2) sets it False. WaitOne blocks until the one slot is free. Because the method
    ''' is public, the program can pause the cycle with SEM_RESET and resume it with SEM_SET.
    ''' </summary>
    Public Function setSemCcl(ByVal v As Short) As Boolean
        ' segnalazione semaforo corrente

        semCcl.WaitOne()


        Select Case v

            Case SEM_QUERY
            Case SEM_SET

                ' il flag del semaforo deve andare a 1
                SemaforoCiclo = True

            Case SEM_RESET

                ' il flag del semaforo deve andare a 0        
                SemaforoCiclo = False

        End Select

        setSemCcl = SemaforoCiclo

        semCcl.Release()
    End Function

    ''' <summary>
    ''' On each tick, when the flag reads True, the tick sets it False, serves one request, raises
    ''' the status event and sets the flag True again. While the flag is False (before the
    ''' constructor finishes, while the program holds it with SEM_RESET, or while another tick is
    ''' still running), the tick does nothing, and the queued work waits for a later tick. The
    ''' status event passes Risposta_CONN_ANSW only while ConnessioneAbilitata is True, and 0
    ''' otherwise.
    ''' </summary>
    Private Sub mCiclo_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mCiclo.Tick
        ' imposta il semaforo di accesso al ciclo analizzaRichieste
        If setSemCcl(SEM_QUERY) Then
            ' il semaforo non e' stato preso !!!! va preso
            ' ogni richiesta di set fallita viene rieseguito
            ' dopo l'intervallo di tempo del timer
            ' e quindi non viene perso nessuno slot
            ' durante la configurazione del semaforo 

            ' prende il semaforo con la richiesta di ResetSemaforoDisabilitazioneSessione
            setSemCcl(SEM_RESET)

            ' Analizza le Richieste
            AnalizzaRichieste()

            ' solleva l'evento testuale di STATO DELLA SESSIONE
            '------------------------------------------------------
            RaiseEvent evCE64TDrvAggiornaStato(Me.mCE64TDrv.ConnessioneAbilitata, _
                                        Me.mCE64TDrv.CicloDiConnessione, _
                                        IIf(Me.mCE64TDrv.ConnessioneAbilitata, Me.mCE64TDrv.Risposta_CONN_ANSW, 0), _
                                        Me.mCE64TDrv.Risposta_AUTH_ANSW, _
                                        Me.mCE64TDrv.TipoUtenteAttuale, _
                                        Me.mCE64TDrv.InterfacciaCentraleAttuale, _
                                        Me.mCE64TDrv.RisorsaDiComunicazione)

            ' prende il semaforo con la richiesta di ReSetSemaforoDisabilitazioneSessione
            setSemCcl(SEM_SET)
        End If
    End Sub


    ''' <summary>
    ''' Builds "CE64Drv - Versione major.minor.build" from the file version of the executing
    ''' assembly's file; the revision part is left out.
    ''' </summary>
    Public Function CE64DrvVersione() As String

        Dim v As System.Reflection.Assembly
        v = System.Reflection.Assembly.GetExecutingAssembly
        Dim myFileVersionInfo As System.Diagnostics.FileVersionInfo

        ' FileVersionInfo reads the version resource of the file at Assembly.Location, which is
        ' the assembly file that is actually loaded.
        myFileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(v.Location)

        Dim major As Integer
        Dim minor As Integer
        Dim build As Integer

        major = myFileVersionInfo.FileMajorPart
        build = myFileVersionInfo.FileBuildPart
        minor = myFileVersionInfo.FileMinorPart

        CE64DrvVersione = "CE64Drv - Versione " _
                    & major.ToString _
                    & "." & minor.ToString _
                    & "." & build.ToString

    End Function

    ''' <summary>
    ''' The literal 122 is O_CENTRALE: no parameter bytes are sent, and 7 bytes are expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaCentrale()
        RichiestaUpLoad = 122
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub

    ''' <summary>
    ''' The literal 140 is O_CRC_REQ_B: no parameter bytes are sent, and 48 bytes are expected.
    ''' </summary>
    Public Sub CE64TDrvScaricaCRC_B()

        RichiestaUpLoad = 140
        Par1 = 0
        Par2 = 0
        Par3 = 0
    End Sub

#End Region

End Class
