Option Strict Off
Option Explicit On

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        ' Percorsi del driver e dei backup: quelli storici accanto al programma, quelli attuali
        ' nella cartella Parametri che il driver crea al primo avvio.
        OLD_DRV_PATH = My.Application.Info.DirectoryPath & "\CE64DRV\"
        NEW_DRV_PATH = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Programmer Sicurezza\Repository\Parametri\"
        OLD_BCK_PATH = OLD_DRV_PATH & "Backup\"
        NEW_BCK_PATH = NEW_DRV_PATH & "Backup\"
        DRV_UP_FILE = NEW_DRV_PATH & "DrvUp.dat"
        DRV_DN_FILE = NEW_DRV_PATH & "DrvDn.dat"

        ' Oggetto driver
        LclCE64DRv = New CE64TDriver.CE64TDrv
        m_ProgressMonitor = New ProgressMonitor(lblGauge, prgBarGauge)
        PlantsRepository = New CE64Repository.CE64Repository
        PlantsRepository.Load()

        ' Connessione LAN indicata sulla riga di comando (-o -t -p -c)
        If LclLanConnectionInfo.Valid Then
            mIpEndPoint.HostAddress = LclLanConnectionInfo.HostAddress
            mIpEndPoint.Port = LclLanConnectionInfo.HostPort
            mIpEndPoint.AuthenticationPort = LclLanConnectionInfo.AuthenticationPort
            mIpEndPoint.AuthenticationCode = LclLanConnectionInfo.AccessCode
            ' The code is active (no login at the first Connetti): it opens the session too.
            CodiceUtenteSessione = LclLanConnectionInfo.AccessCode
        End If

        ' Posizione della finestra (twips, salvata alla chiusura)
        If GetSetting("CE64T", "Settings", "MainWidth", "") <> "" Then
            Me.StartPosition = FormStartPosition.Manual
            Me.Left = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(CSng(GetSetting("CE64T", "Settings", "MainLeft", "0")))
            Me.Top = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(CSng(GetSetting("CE64T", "Settings", "MainTop", "0")))
            Me.Width = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(CSng(GetSetting("CE64T", "Settings", "MainWidth", "0")))
            Me.Height = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(CSng(GetSetting("CE64T", "Settings", "MainHeight", "0")))
        End If

        ' Primo passaggio: parametri della porta da Param.dat e testi dei menu
        First = True
        ImpostaCoolBars()
        AggiornaStringhe(Me)
        First = False
        SetFlagMenu()

        ' Menu secondo il livello dell'operatore
        AbilitaMenu()
        SetAllMenu(True)

        ' Ciclo delle richieste
        Call setSemTmr(1)
        Call setSemAgg(1)
        CicloLocale.Enabled = True
        Visualizzata = True

        ' Opzioni della riga di comando
        If LclOptions.CreatePlant >= 0 Then
            CaricaImpianto(True, LclOptions.CreatePlant)
        End If
        If LclOptions.Connect Then
            cmdMainConnect.PerformClick()
        End If
    End Sub

    Public Sub mnuNuovo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNuovo.Click, _tlbStandard_Button1.Click
        If BkgrndActivity Then Exit Sub

        ' Scelta del modello della nuova centrale
        frmType.RisultatoType = False
        frmType.ShowDialog(Me)
        If frmType.RisultatoType Then
            CaricaImpianto(True, frmType.ModelloType)
        End If
    End Sub

    Public Sub mnuApri_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuApri.Click, _tlbStandard_Button2.Click
        If BkgrndActivity Then Exit Sub

        CaricaImpianto(False, 0)
    End Sub
End Class
