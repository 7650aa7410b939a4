Imports System.Windows.Forms
Imports ProgrammerSicurezza
Imports Xunit

''' <summary>
''' The modem options as a user reaches them from the main window's connection bar (cmdOption),
''' and the sessions with the stand-in panel that frmLogin chooses (remote keypad, monitor).
''' </summary>
<Collection("Program")>
Public Class MonitorAndEventsTests
    Implements IDisposable

    Private Const PanelCode As String = "123456"
    Private ReadOnly Main As frmMain
    ''' <summary>The texts of the message boxes closed while a step ran.</summary>
    Private ReadOnly Messages As New List(Of String)
    ''' <summary>Answers a dialog of the step (besides frmLogin, frmType and message boxes); True when it did.</summary>
    Private OtherDialog As Func(Of Form, Boolean) = Function(f) False
    ''' <summary>The session frmLogin's list offers as "N - ...": 0 configuration, 1 remote keypad, 2 monitor.</summary>
    Private Session As String = "0"

    Public Sub New(ByVal fixture As MainWindowFixture)
        Main = fixture.Main
        modCE64.LclSelectObj.ObjectKey = String.Empty
        modCE64.LclSelectObj.ObjectId = String.Empty
    End Sub

    ''' <summary>Runs the step while a timer answers its dialogs: frmLogin the code and OK, frmType OK, a message box noted and closed.</summary>
    Private Sub WithDialogs(ByVal stepToRun As Action)
        Dialogs.WithDialogs(PanelCode, Session, Messages, OtherDialog, stepToRun)
    End Sub

    <Fact>
    Public Sub ModemOptionsAreSavedAndReadAgainByANewMainWindow()
        Dim param As String = modCE64.NEW_DRV_PATH & "Param.dat"
        Dim before As Byte() = If(File.Exists(param), File.ReadAllBytes(param), Nothing)
        OtherDialog = Function(f)
                          If Not TypeOf f Is frmModemOption Then Return False
                          Dim m As frmModemOption = CType(f, frmModemOption)
                          m.txtModem(0).Text = "ATZ&F1"
                          m.txtModem(2).Text = "0123456789"
                          m.txtModem(5).Text = "45"
                          m.cmdOK.PerformClick()
                          Return True
                      End Function
        Try
            WithDialogs(Sub() Main.cmdOption.PerformClick())
            Assert.Equal("ATZ&F1", Main.StringaInitA)
            ' A restart: a new main window with its own driver reads Param.dat as its Load does
            ' (the rest of Load would open a second plant in this shared process).
            Using again As New frmMain()
                again.LclCE64DRv = New CE64TDriver.CE64TDrv()
                again.LeggiParametriCom()
                Assert.Equal("ATZ&F1", again.StringaInitA)
                Assert.Equal("0123456789", again.StringaNumeroTel)
                Assert.Equal(45S, CShort(again.MaxTimeCallback))
            End Using
        Finally
            If before IsNot Nothing Then File.WriteAllBytes(param, before)
        End Try
    End Sub

    ''' <summary>Connetti, answering frmLogin with the code and the session chosen; waits for the session.</summary>
    Private Sub Connect()
        Dialogs.Connect(Main, PanelCode, Session, Messages, OtherDialog, 30000)
    End Sub

    ''' <summary>
    ''' Connessioni, Tastiera remota in a configuration session of a new plant, for a master (the operator
    ''' a calling program gives): the document closes, the login box comes with the keypad session chosen and the session changes to it
    ''' on the same link; the keypad shows the stand-in keypad's display, the keys typed change it (a code
    ''' and ENT arm the first area), and closing the keypad ends the session and the link, as closing a
    ''' document does: Connetti again (configuration) reads the panel into a plant, the menus on.
    ''' </summary>
    <Fact>
    Public Sub RemoteKeypadShowsThePanelsDisplayAndAKeyChangesIt()
        Using panel As New StandInPanel(PanelCode, "--model", "0")
            PointAt(Main, panel)
            Try
                Assert.True(SignIn("MASTER"))
                Assert.True(PumpUntil(Function() Main.mnuNuovo.Enabled, 10000))
                WithDialogs(Sub() Main.mnuNuovo.PerformClick())
                Connect()
                Session = Nothing
                WithDialogs(Sub() Main.mnuTastieraRemota.PerformClick())
                Dim keypad As frmTastiera = ProgrammerSicurezza.My.MyProject.Forms.frmTastiera
                Assert.True(PumpUntil(Function() keypad.Visible AndAlso keypad.lblLCD2.Text.StartsWith("ENTER CODE"), 15000))
                Assert.True(Main.LclCE64DRv.CE64TDrvConnessioneAbilitata)
                Assert.StartsWith("A1 UNARMED", keypad.lblLCD1.Text)
                keypad.cmdTasto(1).PerformClick()
                Assert.True(PumpUntil(Function() keypad.lblLCD2.Text.StartsWith("CODE *"), 10000), keypad.lblLCD2.Text)
                For Each k As Integer In {2, 3, 4, 5, 6, 11}
                    keypad.cmdTasto(k).PerformClick()
                Next
                Assert.True(PumpUntil(Function() keypad.lblLCD1.Text.StartsWith("A1 TOTAL ARMED"), 10000), keypad.lblLCD1.Text)
                ' ENT, the last key, lies inside the window a user sees.
                Assert.True(keypad.ClientRectangle.Contains(keypad.cmdTasto(11).Bounds))
                keypad.Close()
                Assert.True(PumpUntil(Function() Not Main.LclCE64DRv.CE64TDrvConnessioneAbilitata, 10000))
                Assert.True(PumpUntil(Function() Main.mnuNuovo.Enabled, 5000))
                CloseDocuments(Main)
                Connect()
                Assert.Single(Main.MdiChildren.OfType(Of frmDocument)())
                Assert.True(PumpUntil(Function() Main.mnuUpload.Enabled And Main.mnuDownLoad.Enabled, 5000))
                CloseDocuments(Main)
            Finally
                Session = "0"
                SignIn("INST")
            End Try
        End Using
    End Sub

    ''' <summary>Each test leaves the program as a user would: the link closed.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Main.LclCE64DRv.CE64TDrvConnessioneAbilitata Then Disconnect(Main)
    End Sub

    ''' <summary>
    ''' A program just started (a new driver) reads a CE64 panel (line 1 in area 1 in its memory), then
    ''' the monitor session chosen at login: frmMonitor opens on the stand-in's areas and takes the plant
    ''' read for its lines; its arm key (the second command key) arms area 1 on the stand-in, the area's lamp
    ''' turns green (and is drawn green), and a line opened in the armed area turns it orange (alarm).
    ''' The lines page draws the line's open lamp green until it closes, every line's lamp and the legend
    ''' in their colours; the areas page keeps both areas after it. Change session to the keypad (chosen
    ''' in the login's list) closes the monitor and keeps the link: the keypad shows the panel's display.
    ''' </summary>
    <Fact>
    Public Sub MonitorShowsThePanelsAreasAndItsArmKeyArmsAnArea()
        Dim memory As String = Path.GetTempFileName()
        File.WriteAllText(memory, "2 0 : 0001000100000000" & vbLf)
        Dim drv As CE64TDriver.CE64TDrv = Main.LclCE64DRv
        Using panel As New StandInPanel(PanelCode, "--model", "0", "--memory", memory)
            Main.LclCE64DRv = New CE64TDriver.CE64TDrv()
            Main.cmbPort.SelectedIndex = -1
            PointAt(Main, panel)
            ' A master's login (the operator a calling program gives) offers the monitor session.
            Assert.True(SignIn("MASTER"))
            Try
                CloseDocuments(Main)
                Connect()
                Disconnect(Main)
                Session = "2"
                Connect()
                Dim mon As frmMonitor = ProgrammerSicurezza.My.MyProject.Forms.frmMonitor
                Assert.True(PumpUntil(Function() mon.Visible AndAlso modCE64.AzioneSelezionata = 0, 30000))
                Assert.True(mon.ObjFrameA(0).Visible And mon.ObjFrameA(1).Visible)
                mon.CmdPerPagina(1).PerformClick()
                Assert.True(PumpUntil(Function() Drawing.ColorTranslator.ToOle(mon.shpStatoA(0).FillColor) = 65280, 10000), mon.shpStatoA(0).FillColor.ToString())
                ' As drawn: the lamp's middle is green, not only its FillColor.
                Assert.Equal(Drawing.Color.Lime.ToArgb(), Drawn(mon.shpStatoA(0)))
                Assert.StartsWith("Area 1 TOTAL ARMED", panel.Command("status"))
                panel.Command("open Line 1")
                Assert.True(PumpUntil(Function() Drawing.ColorTranslator.ToOle(mon.shpStatoA(0).FillColor) = 33023, 10000), mon.shpStatoA(0).FillColor.ToString())
                mon.SSCmdPagine(2).PerformClick()
                Assert.True(PumpUntil(Function() mon.ObjFrame(0).Enabled AndAlso Drawn(mon.shpStato4(0)) = Drawing.Color.Lime.ToArgb(), 10000))
                panel.Command("close Line 1")
                Assert.True(PumpUntil(Function() mon.shpStato4(0).FillColor = Drawing.SystemColors.Control, 10000))
                Assert.Equal(mon.shpStato1(63).FillColor.ToArgb(), Drawn(mon.shpStato1(63)))
                Assert.Equal(Drawing.Color.Lime.ToArgb(), Drawn(mon.shpLegend(3)))   ' the legend's colour of an open line
                mon.SSCmdPagine(0).PerformClick()
                Assert.True(mon.ObjFrameA(1).Visible And mon.ObjFrameA(0).Text = "A. 01")
                Session = "1"
                WithDialogs(Sub() Main.cmdChSessione.PerformClick())
                Dim keypad As frmTastiera = ProgrammerSicurezza.My.MyProject.Forms.frmTastiera
                Assert.True(PumpUntil(Function() keypad.Visible AndAlso keypad.lblLCD2.Text.StartsWith("ENTER CODE"), 15000), keypad.lblLCD2.Text)
                Assert.False(mon.Visible)
                Assert.True(Main.LclCE64DRv.CE64TDrvConnessioneAbilitata)
            Finally
                Session = "0"
                SignIn("INST")
                If Main.LclCE64DRv.CE64TDrvConnessioneAbilitata Then Disconnect(Main)
                Main.LclCE64DRv = drv
                File.Delete(memory)
            End Try
        End Using
    End Sub

    ''' <summary>The colour a lamp is drawn in at its middle, as its container paints it.</summary>
    Private Shared Function Drawn(ByVal lamp As PowerPacks.SimpleShape) As Integer
        Using bmp As New Drawing.Bitmap(lamp.Parent.Width, lamp.Parent.Height)
            lamp.Parent.DrawToBitmap(bmp, New Drawing.Rectangle(Drawing.Point.Empty, bmp.Size))
            Return bmp.GetPixel(lamp.Left + lamp.Width \ 2, lamp.Top + lamp.Height \ 2).ToArgb()
        End Using
    End Function

    ''' <summary>
    ''' One step of the monitor's download (ScaricaDatiXMonitor) on a driver of its own: the answer to
    ''' request (a reply of the length awaited, 10, unless length says) with the family Parametro0 the
    ''' driver gives back in b(1); then check, before the program's driver and action are put back.
    ''' </summary>
    Private Sub MonitorStep(ByVal request As CE64TDriver.CE64TDrv.OpCodeConst, ByVal parametro0 As Byte, ByVal check As Action, Optional ByVal length As Integer = 10)
        Dim drv As CE64TDriver.CE64TDrv = Main.LclCE64DRv
        Dim azione As Short = modCE64.AzioneSelezionata
        Dim reply As String = Path.GetTempFileName()
        Try
            Main.LclCE64DRv = New CE64TDriver.CE64TDrv()
            modCE64.N_Attempt = 0
            File.WriteAllBytes(reply, New Byte(length - 1) {})
            modCE64.LenFileAttesa = 10
            Main.LclCE64DRv.CE64TDrvNomeFile = reply
            Main.ReqDaEvadereUp = request
            Main.Parametro0 = parametro0
            Main.Parametro1 = 0
            modCE64.ScaricaDatiXMonitor()
            check()
        Finally
            Main.LclCE64DRv = drv
            modCE64.AzioneSelezionata = azione
            File.Delete(reply)
        End Try
    End Sub

    ''' <summary>
    ''' The monitor's names step (O_NOMI) asks next for the family after the one just read: after the
    ''' UAT names (family 1) come the partitions' (NomiParca.dat). A names file that came short is
    ''' asked for again.
    ''' </summary>
    <Fact>
    Public Sub MonitorNamesStepAsksForTheFamilyAfterTheOneRead()
        MonitorStep(CE64TDriver.CE64TDrv.OpCodeConst.O_NOMI, 1,
                    Sub() Assert.Equal(modCE64.NEW_DRV_PATH & "NomiParca.dat", Main.NomeFile()))
        MonitorStep(CE64TDriver.CE64TDrv.OpCodeConst.O_NOMI, 1,
                    Sub() Assert.Equal(CE64TDriver.CE64TDrv.OpCodeConst.O_NOMI, Main.ReqDaEvadereUp), 4)
    End Sub

    ''' <summary>
    ''' The monitor's presence step (O_MODULI_STRUCT) asks next for the family of the file after the
    ''' one read: after the input modules' come the output modules' (OutPres.dat), family 3.
    ''' </summary>
    <Fact>
    Public Sub MonitorPresenceStepAsksForTheOutputModulesFamily()
        MonitorStep(CE64TDriver.CE64TDrv.OpCodeConst.O_MODULI_STRUCT, 2,
                    Sub()
                        Assert.Equal(modCE64.NEW_DRV_PATH & "OutPres.dat", Main.NomeFile())
                        ' The family goes to the panel as the request's first parameter.
                        Assert.Equal(CByte(3), GetType(CE64TDriver.CE64TDrv).GetField("Par1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Main.LclCE64DRv))
                    End Sub)
    End Sub

    ''' <summary>
    ''' The monitor of a DEFENDER panel (the stand-in as model 3), read through SM_Scarico. The plant
    ''' (lines 1 to 3 in area 1) is sent and read back first, so it holds the panel's CRC and model
    ''' and the monitor takes it for the panel's areas and lines. Its arm key (the third command key
    ''' on this family) arms area 1 on the stand-in; the lines page shows line 1 in its area, with
    ''' its open lamp lit (green) once the line is opened.
    ''' </summary>
    <Fact>
    Public Sub DefenderMonitorShowsThePlantsLinesAndArmsAnArea()
        Using panel As New StandInPanel(PanelCode, "--model", "3")
            PointAt(Main, panel)
            Assert.True(PumpUntil(Function() Main.mnuNuovo.Enabled, 10000))
            WithDialogs(Sub() Main.mnuNuovo.PerformClick())
            Connect()
            Dim doc As frmDocument = Main.frmChildren.Item(CStr(modCE64.CentraleCorrente.Numero))
            For n As Integer = 1 To 3
                Popup(doc, Nodo(doc, "LA01"))
                Main.mnuAddElement(0).PerformClick()
            Next
            For Each item As ToolStripItem In {Main.mnuDownLoad, Main.mnuUpload}
                WithDialogs(Sub()
                                item.PerformClick()
                                PumpUntil(Function() modCE64.AzioneSelezionata = 0, 150000)
                            End Sub)
            Next
            Disconnect(Main)
            Session = "2"
            Assert.True(SignIn("MASTER"))
            Try
                Connect()
                Dim mon As frmMonitor = ProgrammerSicurezza.My.MyProject.Forms.frmMonitor
                Assert.True(PumpUntil(Function() mon.Visible AndAlso modCE64.AzioneSelezionata = 0, 30000))
                Assert.Same(modCE64.CentraleCorrente, modCE64.CentraleXMonitor)
                mon.CmdPerPagina(2).PerformClick()
                Assert.True(PumpUntil(Function() panel.Command("status").StartsWith("Area 1 TOTAL ARMED"), 10000))
                panel.Command("open Line 1")
                mon.SSCmdPagine(2).PerformClick()
                Assert.True(PumpUntil(Function() mon.ObjFrame(0).Enabled AndAlso Drawing.ColorTranslator.ToOle(mon.shpStato4(0).FillColor) = 65280, 10000))
            Finally
                Session = "0"
                SignIn("INST")
                If Main.LclCE64DRv.CE64TDrvConnessioneAbilitata Then Disconnect(Main)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The monitor session chosen at the first login of a program just started (a new driver) on a
    ''' DEFENDER panel (the stand-in as model 3, a line record in its memory, so no plant has its
    ''' CRC): the monitor lays out its pages for the model the panel tells when the session opens,
    ''' and its short read takes the stand-in's line names (the names step, opcode 11).
    ''' </summary>
    <Fact>
    Public Sub FirstDefenderMonitorSessionTakesThePanelsModelAndLineNames()
        Dim memory As String = Path.GetTempFileName()
        File.WriteAllText(memory, "117 0 : 00010001000000000000000000" & vbLf)
        Dim drv As CE64TDriver.CE64TDrv = Main.LclCE64DRv
        Using panel As New StandInPanel(PanelCode, "--model", "3", "--memory", memory)
            Try
                Main.LclCE64DRv = New CE64TDriver.CE64TDrv()
                Main.cmbPort.SelectedIndex = -1
                PointAt(Main, panel)
                Session = "2"
                Assert.True(SignIn("MASTER"))
                Connect()
                Dim mon As frmMonitor = ProgrammerSicurezza.My.MyProject.Forms.frmMonitor
                Assert.True(PumpUntil(Function() mon.Visible AndAlso modCE64.AzioneSelezionata = 0, 30000))
                ' This family's areas page: one area frame (a CE64T's shows two).
                Assert.True(PumpUntil(Function() mon.ObjFrameA(0).Visible AndAlso Not mon.ObjFrameA(1).Visible, 10000))
                Assert.Equal("Line 1", modCE64.CentraleXMonitor.Linee("L01").Nome)
            Finally
                Session = "0"
                SignIn("INST")
                If Main.LclCE64DRv.CE64TDrvConnessioneAbilitata Then Disconnect(Main)
                Main.LclCE64DRv = drv
                File.Delete(memory)
            End Try
        End Using
    End Sub
End Class
