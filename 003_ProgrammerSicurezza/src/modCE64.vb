Imports System.io
Imports System.Security
Imports CentralSoftware
Imports RemoteInterface
Imports System.Runtime.Remoting.Channels.Ipc
Imports System.Runtime.Remoting.Channels
Imports System.Runtime.Remoting
Imports Pelromex.Utils
Imports System.globalization
Imports Microsoft.VisualBasic.Compatibility
Imports UserCE64T
Imports CE64TDriver

Partial Module modCE64
    Public ElencoCentrali As New CCentrali
    Dim pp As Byte
    Public Const NUM_TENTATIVI_UP As Short = 5
    Public Const NUM_TENTATIVI_DN As Short = 5
    Public N_Attempt As Short             'Numero di ripetizione di una telegestione
    Public OperatoreCorrente As New COperatore
    Public TastieraVirtuale As Boolean
    Public N_Famiglia As Byte
    Public OpzioniReport As UShort
    Public fmainform As frmMain
    Public CentraleCorrente As CCentrale
    Public CentraleXEventi As CCentrale
    Public CentraleXMonitor As CCentrale
    Public CentraleXScarico As CCentrale
    Public StatoSessioneCorrente As Short
    Public StatoRichiesta As Short
    Public LenFileAttesa As Short
    Public NAreaDati As Byte
    Public LastFirwareVersionRead As String
    Public USCITA As Boolean         'Booleano che indica all'applicazione di uscire (X la Shell)
    Public CodiceOperatoreAttivo As Boolean
    Public AzioneSelezionata As Short
    Public NumeroDaScaricare As Byte
    Public NumeroDaScaricare_int As Short
    Public TipoDaScaricare As Byte
    Public OLD_DRV_PATH As String            'path storico driver
    Public NEW_DRV_PATH As String           'path attuale driver
    Public NEW_BCK_PATH As String           'path attuale backup
    Public OLD_BCK_PATH As String           'path storico backup
    Public DRV_UP_FILE As String             'file driver up
    Public DRV_DN_FILE As String             'file drive down
    Public CopiaDiArea As CArea
    Public CopiaDiLinea As CLinea
    Public CopiaDiUscita As CUscita
    Public CopiaDiCanale As CCanale
    Public CopiaDiUtente As CUtente
    Public CopiaDiAzione As CAzione
    Public CopiaDiConnessione As CConnessione
    Public CopiaDiTastiera As CTastiera
    Public CopiaDiInseritore As CInseritore
    Public CopiaDiModAudio As CMicrofono
    Public CopiaDiWLDevice As CWLDevice
    Public Const CRCLen As Integer = 106
    Public LclLanConnectionInfo As TypeLclLanConnectionInfo
    Public LclSelectObj As TypeLclSelectObj
    Public LclOptions As TypeLclOptions
    Public riConfiguration As Configuration
    Private ipcCh As IpcServerChannel

    Public Const SND_ALIAS As Integer = 65536
    Public Const SND_ALIAS_ID As Integer = 1114112
    Public Const SND_ALIAS_START As Short = 0
    Public Const SND_APPLICATION As Integer = 128
    Public Const SND_ASYNC As Integer = 1
    Public Const SND_FILENAME As Integer = 131072
    Public Const SND_LOOP As Integer = 8
    Public Const SND_MEMORY As Integer = 4
    Public Const SND_NODEFAULT As Integer = 2
    Public Const SND_NOSTOP As Integer = 16
    Public Const SND_NOWAIT As Integer = 8192
    Public Const SND_PURGE As Integer = 64
    Public Const SND_RESERVED As Integer = -16777216
    Public Const SND_RESOURCE As Integer = 262148
    Public Const SND_SYNC As Integer = 0
    Public Const SND_TYPE_MASK As Integer = 1507335
    Public Const SND_VALID As Integer = 31
    Public Const SND_VALIDFLAGS As Integer = 1515551
    Public Declare Function PlaySound Lib "winmm.dll" Alias "PlaySoundA" (ByVal lpszName As String, ByVal hModule As Integer, ByVal dwFlags As Integer) As Integer

    Public Falso As New VB6.FixedLengthString(5)

    Public Function Main() As Integer
        Dim RetVal As Integer
        Dim ExeName As String
        Dim AppName As String
        RetVal = 0
        USCITA = False
        LenFileAttesa = 0
        NumeroDaScaricare = 0
        TipoDaScaricare = 0
        CodiceOperatoreAttivo = False
        AzioneSelezionata = 0
        ' Process names are looked up without the extension, so the file name is stripped first;
        ' for example "App.exe" becomes "App".
        ExeName = Process.GetCurrentProcess().MainModule.ModuleName
        AppName = System.IO.Path.GetFileNameWithoutExtension(ExeName)

        Application.EnableVisualStyles()

        ' The language id is read before the single-instance check so that the error message below
        ' can already be localized. It defaults to "0" when the registry value is missing.
        IDLingua = GetSetting("CE64T", "Settings", "Lingua", CStr(0))
        SetupCultureInfo(IDLingua)
        ' GetProcessesByName includes this process too, so a count above 1 means another copy with
        ' the same executable name is running. End then stops the process immediately.
        If Process.GetProcessesByName(AppName).Length > 1 Then
            MsgBox(GetLocaleString(IDLingua, "str" & CStr(1945)), vbCritical, My.Application.Info.Title)
            End
        End If

        RegisterApplicationIntoRegistry()
        StartRemoteService()
        ' This must run before the authentication branch below, because it fills
        ' LclLanConnectionInfo and sets its Valid flag.
        GetCommandLineArguments()
        fmainform = frmMain
        frmVerifica.CurrOp = OperatoreCorrente

        ' LAN mode needs both Valid (a non-empty -o host and -c code) and a non-empty -u user.
        ' Otherwise the operator typed into frmVerifica is used, upper-cased, and the main form is
        ' marked stand-alone.
        If LclLanConnectionInfo.Valid And LclLanConnectionInfo.LocalUser.Length > 0 Then
            frmVerifica.Authenticate(LclLanConnectionInfo.LocalUser, LclLanConnectionInfo.LocalPassword, False)
            fmainform.standAloneMode = False
        Else
            frmVerifica.Authenticate(UCase(frmVerifica.txtOperatore(0).Text), frmVerifica.txtOperatore(1).Text, True)
            fmainform.standAloneMode = True
        End If
        ' The main form is only shown if authentication set VerOK. Either way the exit code below
        ' is returned.
        If frmVerifica.VerOK Then
            Application.Run(fmainform)
        End If
        ' ExitCode starts at 0 in GetCommandLineArguments. Whatever value it holds when the
        ' message loop ends becomes the process return value.
        RetVal = LclOptions.ExitCode
        Main = RetVal
    End Function

    ''' <summary>
    ''' Builds ObjectKey from a one-letter type code plus the id padded to at least two digits. For
    ''' example, -SOTAREA -SOI5 gives "A05", and an id of 123 gives "A123". An unlisted type leaves
    ''' ObjectKey empty.
    ''' </summary>
    Private Sub ValidateSelectedObject()
        Dim CodeObj As String
        Dim IdObj As Integer
        ' Both a type and an id are required. A PLANT selection given without -SOI is marked Valid
        ' during parsing but returns here with an empty ObjectKey.
        If LclSelectObj.TypeOfObject = String.Empty Then
            Exit Sub
        End If
        If LclSelectObj.ObjectId = String.Empty Then
            Exit Sub
        End If
        CodeObj = ""
        Select Case LclSelectObj.TypeOfObject
            Case "PLANT"
                CodeObj = "Y"
            Case "AREA"
                CodeObj = "A"
            Case "AUDIOMODULE"
                CodeObj = "H"
            Case "EXTERNALMODULE"
                CodeObj = "W"
            Case "INMODULE"
                CodeObj = "I"
            Case "INSERITORE"
                CodeObj = "C"
            Case "KEYBOARD"
                CodeObj = "T"
            Case "LINE"
                CodeObj = "L"
            Case "LINE"
                CodeObj = "L"
            Case "OUTMODULE"
                CodeObj = "O"
            Case "OUTPUT"
                CodeObj = "U"
            Case "PARTITION"
                CodeObj = "P"
        End Select
        If CodeObj.Length > 0 Then
            ' Int truncates toward negative infinity, so a fractional id such as "7.9" becomes 7.
            ' Negative results leave ObjectKey unchanged.
            IdObj = CInt(Int(LclSelectObj.ObjectId))
            If IdObj >= 0 Then
                LclSelectObj.ObjectKey = CodeObj & IdObj.ToString("00")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens an IPC server channel named "RemoteProgrammerSicurezza" and publishes Configuration as
    ''' a Singleton, so every client call reaches one shared server-side instance. Any exception is
    ''' caught and its message kept only in a local variable, so startup continues without the
    ''' remote interface.
    ''' </summary>
    Private Sub StartRemoteService()
        Dim ht As Hashtable
        Dim srvEntries As WellKnownServiceTypeEntry()
        Try
            ht = New Hashtable()
            ht.Add("portName", "RemoteProgrammerSicurezza")
            ' With exclusiveAddressUse False the channel does not take exclusive ownership of its
            ' port name. With secure False no channel-level authentication or encryption is
            ' requested.
            ht.Add("exclusiveAddressUse", False)
            ht.Add("secure", False)
            ipcCh = New IpcServerChannel(ht, Nothing)
            ChannelServices.RegisterChannel(ipcCh, False)
            RemotingConfiguration.RegisterWellKnownServiceType(GetType(Configuration), "ConfigurationRemoteInterfaceURI", System.Runtime.Remoting.WellKnownObjectMode.Singleton)
            srvEntries = RemotingConfiguration.GetRegisteredWellKnownServiceTypes()
        Catch ex As Exception
            Dim msg As String = ex.Message
        End Try
    End Sub

    Private Sub RegisterApplicationIntoRegistry()
        ' Registra il percorso e la versione del programma nelle impostazioni
        SaveSetting("CE64T", "Settings", "Path", My.Application.Info.DirectoryPath)
        SaveSetting("CE64T", "Settings", "Version", My.Application.Info.Version.ToString())
    End Sub

    ''' <summary>
    ''' Resets LclLanConnectionInfo, LclSelectObj and LclOptions to fixed defaults, then overrides
    ''' them from the command-line switches. Defaults hold when no arguments are given.
    ''' </summary>
    Private Sub GetCommandLineArguments()
        Dim arg As String
        Dim i As Integer
        'local access to host
        Dim ConnectionInfoDefined As Boolean
        Dim AccessCodeSpecified As Boolean
        Dim Strarr() As String

        LclLanConnectionInfo.LocalUser = ""
        LclLanConnectionInfo.LocalPassword = ""

        LclLanConnectionInfo.HostAddress = "127.0.0.1"
        LclLanConnectionInfo.HostPort = 50002
        LclLanConnectionInfo.AuthenticationPort = -1
        LclLanConnectionInfo.AccessCode = ""
        LclLanConnectionInfo.IpAddress1 = 127
        LclLanConnectionInfo.IpAddress2 = 0
        LclLanConnectionInfo.IpAddress3 = 0
        LclLanConnectionInfo.IpAddress4 = 1
        LclLanConnectionInfo.IpAddress5 = 0
        LclLanConnectionInfo.IpAddress6 = 0
        LclLanConnectionInfo.Valid = False

        LclSelectObj.Valid = False
        LclSelectObj.DatabaseName = String.Empty
        LclSelectObj.ObjectId = String.Empty
        LclSelectObj.ObjectKey = String.Empty
        LclSelectObj.TypeOfObject = String.Empty

        LclOptions.Connect = False
        LclOptions.ExitOnCompletion = False
        LclOptions.BackGround = False
        LclOptions.VirtualKeyboardMode = False
        LclOptions.CreatePlant = -1
        LclOptions.ExitCode = 0
        LclOptions.UploadExecuted = False
        LclOptions.UploadInProgress = False
        LclOptions.FromSaveBtn = False
        LclOptions.FromDownloadBtn = False
        LclOptions.DownloadInProgress = False
        LclOptions.DownloadFinished = False
        LclOptions.AutoConnect = False

        If Environment.GetCommandLineArgs().Length > 1 Then
            ConnectionInfoDefined = False
            AccessCodeSpecified = False
            ' Index 0 is the executable path, so parsing starts at 1.
            For i = 1 To Environment.GetCommandLineArgs().Length - 1
                arg = Environment.GetCommandLineArgs().GetValue(i).ToString()
                ' Arguments shorter than two characters are skipped. Two-letter switches are
                ' tested first, and the four-letter ones are only reached when no two-letter
                ' prefix matched.
                If arg.Length < 2 Then
                ElseIf arg.Substring(0, 2) = "-o" Then
                    LclLanConnectionInfo.HostAddress = arg.Substring(2, arg.Length - 2)
                    If LclLanConnectionInfo.HostAddress.Length > 0 Then
                        ConnectionInfoDefined = True
                    End If
                ElseIf arg.Substring(0, 2) = "-i" Then
                    ' Up to six dot-separated parts are converted in order. A bad part stops
                    ' conversion there, and earlier parts keep their new values. For example,
                    ' -i192.168.x.1 sets 192 and 168, while the third and fourth parts keep their
                    ' defaults of 0 and 1.
                    Strarr = arg.Substring(2, arg.Length - 2).Split(New Char() {"."c})
                    Try
                        If Strarr.Length > 0 Then
                            LclLanConnectionInfo.IpAddress1 = Convert.ToUInt16(Strarr(0))
                        End If
                        If Strarr.Length > 1 Then
                            LclLanConnectionInfo.IpAddress2 = Convert.ToUInt16(Strarr(1))
                        End If
                        If Strarr.Length > 2 Then
                            LclLanConnectionInfo.IpAddress3 = Convert.ToUInt16(Strarr(2))
                        End If
                        If Strarr.Length > 3 Then
                            LclLanConnectionInfo.IpAddress4 = Convert.ToUInt16(Strarr(3))
                        End If
                        If Strarr.Length > 4 Then
                            LclLanConnectionInfo.IpAddress5 = Convert.ToUInt16(Strarr(4))
                        End If
                        If Strarr.Length > 5 Then
                            LclLanConnectionInfo.IpAddress6 = Convert.ToUInt16(Strarr(5))
                        End If
                    Catch ex As FormatException
                    Catch ex As OverflowException
                    End Try
                ElseIf arg.Substring(0, 2) = "-p" Then
                    ' Unlike -i, the -p and -t conversions sit outside any Try block. A
                    ' non-numeric or out-of-range value therefore raises an exception out of this
                    ' method.
                    LclLanConnectionInfo.AuthenticationPort = Convert.ToInt32(arg.Substring(2, arg.Length - 2))
                ElseIf arg.Substring(0, 2) = "-t" Then
                    LclLanConnectionInfo.HostPort = Convert.ToInt32(arg.Substring(2, arg.Length - 2))
                ElseIf arg.Substring(0, 2) = "-c" Then
                    LclLanConnectionInfo.AccessCode = arg.Substring(2, arg.Length - 2)
                    If LclLanConnectionInfo.AccessCode.Length > 0 Then
                        AccessCodeSpecified = True
                    End If
                ElseIf arg.Substring(0, 2) = "-u" Then
                    LclLanConnectionInfo.LocalUser = arg.Substring(2, arg.Length - 2)
                ElseIf arg.Substring(0, 2) = "-s" Then
                    LclLanConnectionInfo.LocalPassword = arg.Substring(2, arg.Length - 2)

                ElseIf arg.Length < 4 Then
                ElseIf arg.Substring(0, 4) = "-SOT" Then
                    ' PLANT needs no id, so it alone makes the selection valid. Other types wait
                    ' for -SOI.
                    LclSelectObj.TypeOfObject = arg.Substring(4, arg.Length - 4)
                    If LclSelectObj.TypeOfObject = "PLANT" Then
                        LclSelectObj.Valid = True
                    End If
                ElseIf arg.Substring(0, 4) = "-SOI" Then
                    ' -SOI is only honoured if -SOT appeared earlier on the command line, so
                    ' argument order matters here.
                    If LclSelectObj.TypeOfObject <> String.Empty Then
                        LclSelectObj.ObjectId = arg.Substring(4, arg.Length - 4)
                        LclSelectObj.Valid = True
                    End If
                ElseIf arg.Substring(0, 4) = "-SOD" Then
                    LclSelectObj.DatabaseName = arg.Substring(4, arg.Length - 4)
                ElseIf arg.Substring(0, 4) = "-OPC" Then
                    ' -OPC sets both AutoConnect and Connect.
                    LclOptions.AutoConnect = True
                    LclOptions.Connect = True
                ElseIf arg.Substring(0, 4) = "-OPE" Then
                    LclOptions.ExitOnCompletion = True
                ElseIf arg.Substring(0, 4) = "-OPB" Then
                    LclOptions.BackGround = True
                ElseIf arg.Substring(0, 4) = "-OPK" Then
                    LclOptions.VirtualKeyboardMode = True
                ElseIf arg.Substring(0, 4) = "-OPN" Then
                    Dim prova As String
                    prova = arg.Substring(4, arg.Length - 4)
                    ' TryParse writes 0 into CreatePlant on failure, so the -1 default has to be
                    ' restored explicitly.
                    If Int32.TryParse(prova, LclOptions.CreatePlant) = False Then
                        LclOptions.CreatePlant = -1
                    End If
                End If
            Next
            ' LAN mode requires both a non-empty host and a non-empty access code. -u and -s alone
            ' do not enable it.
            If ConnectionInfoDefined And AccessCodeSpecified Then
                LclLanConnectionInfo.Valid = True
                CodiceOperatoreAttivo = True
            End If
        End If
        ' This runs even without arguments. It then returns at once because TypeOfObject is empty.
        Call ValidateSelectedObject()
    End Sub

    ''' <summary>
    ''' For CE64 panels, a download counts as running while ReqDaEvadereDn holds a non-zero request
    ''' code, such as the one set by IniziaInvioCompleto. DEFENDER panels delegate the check to
    ''' SM_invio, and every other family reports False.
    ''' </summary>
    Public Function isDownloadRunning() As Boolean
        Dim t As Boolean
        Select Case fmainform.FamigliaCentrale
            Case Pelromex.Utils.PanelFamily.CE64
                If fmainform.ReqDaEvadereDn = 0 Then
                    t = False
                Else
                    t = True
                End If
            Case Pelromex.Utils.PanelFamily.DEFENDER
                t = SM_invio.isInvioSMRunning()
            Case Else
                t = False
        End Select
        Return t
    End Function
    ''' <summary>
    ''' Starts a full send to the current panel with the attempt counter reset to 0. The path taken
    ''' depends on the panel family held by fmainform.
    ''' </summary>
    Public Sub IniziaInvioCompleto()
        Dim modest As CModuloEsterno
        N_Attempt = 0
        Select Case fmainform.FamigliaCentrale
            Case Pelromex.Utils.PanelFamily.CE64 'Se 64 invio CE!
                ' For CE64 panels nothing happens unless InfoDaCentrale is 3 or 114.
                If fmainform.InfoDaCentrale = 3 Or fmainform.InfoDaCentrale = 114 Then
                    ' Pending serials are sent first and the flag is cleared. This means the
                    ' full-send request is only queued on a later call, once ToBeSent_Serials is
                    ' False.
                    If CentraleCorrente.ToBeSent_Serials = True Then
                        fmainform.InviaSerialsMod(GetLocaleString(IDLingua, "str" & CStr(1665)))
                        CentraleCorrente.ToBeSent_Serials = False
                    Else
                        fmainform.ReqDaEvadereDn = CE64TDrv.OpCodeConst.TEL_X_COMPLETA
                    End If
                End If
            Case Pelromex.Utils.PanelFamily.DEFENDER
                Dim tmpform As frmDocument
                ' Each external module is checked in turn. Modified only refreshes the panel's
                ' document view and continues. Errore refreshes the view, clears the selected
                ' action, re-enables the menus and returns before the SM send starts. The send is
                ' therefore reached only when no module reports Errore.
                For Each modest In CentraleCorrente.ModuliEsterni
                    Select Case modest.CheckSetup()
                        Case Costanti.Check.OK
                        Case Costanti.Check.Modified
                            ' The child document form is looked up by the current panel's number.
                            tmpform = CType(fmainform.frmChildren(CentraleCorrente.Numero), frmDocument)
                            tmpform.InitTreeCentrale("")
                            tmpform.InitTreeHardWare("")
                            tmpform.InitPicDocument()
                        Case Costanti.Check.Errore
                            tmpform = CType(fmainform.frmChildren(CentraleCorrente.Numero), frmDocument)

                            tmpform.InitTreeCentrale("")
                            tmpform.InitTreeHardWare("")
                            tmpform.InitPicDocument()
                            AzioneSelezionata = 0
                            fmainform.SetAllMenu(True)
                            BloccaChildForm(True)
                            Return
                    End Select
                Next
                SM_invio.IniziaInvioCompletoSM()
        End Select
    End Sub

End Module
