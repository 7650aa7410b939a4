Imports System.Windows.Forms
Imports ProgrammerSicurezza
Imports Xunit

''' <summary>
''' The panel's event log on a DEFENDER panel (the stand-in as model 3, the new protocol) as a user
''' reaches it: Connetti, Download events, the grid of frmEventi, its details, read again and export.
''' </summary>
<Collection("Program")>
Public Class EventsTests
    Implements IDisposable

    Private Const PanelCode As String = "123456"
    ''' <summary>The code frmLogin is answered with: PanelCode (area 1) unless a test takes another.</summary>
    Private Code As String = PanelCode
    Private ReadOnly Main As frmMain
    ''' <summary>The download takes the panel's model for the program: given back by Dispose.</summary>
    Private ReadOnly Modello As Pelromex.Utils.PanelModel

    Public Sub New(ByVal fixture As MainWindowFixture)
        Main = fixture.Main
        Modello = Main.Modello
        modCE64.LclSelectObj.ObjectKey = String.Empty
        modCE64.LclSelectObj.ObjectId = String.Empty
    End Sub

    ''' <summary>Runs the step while a timer answers frmLogin (the code, OK), frmType (OK) and closes message boxes.</summary>
    Private Sub WithDialogs(ByVal stepToRun As Action)
        Dialogs.WithDialogs(Code, Nothing, Nothing, Nothing, stepToRun)
    End Sub

    ''' <summary>
    ''' File, New, then Connetti to the stand-in (port "IP", 127.0.0.1, its ports); the stand-in takes
    ''' the commands (by default it arms area 1 and opens a line in it); Download events ends with
    ''' frmEventi shown.
    ''' </summary>
    Private Function Download(ByVal panel As StandInPanel, ParamArray commands() As String) As frmEventi
        PointAt(Main, panel)
        Assert.True(PumpUntil(Function() Main.mnuNuovo.Enabled, 10000))
        WithDialogs(Sub() Main.mnuNuovo.PerformClick())
        WithDialogs(Sub()
                        Main.cmdMainConnect.PerformClick()
                        PumpUntil(Function() Main.LclCE64DRv.CE64TDrvStatoConnessione <> CE64TDriver.CE64TStatoDrv.CE64TSesConnInCorso AndAlso modCE64.AzioneSelezionata = 0, 60000)
                    End Sub)
        For Each c As String In If(commands.Length = 0, {"arm 1", "open Line 1"}, commands)
            panel.Command(c)
        Next
        Dim ev As frmEventi = Nothing
        WithDialogs(Sub()
                        Main.mnuScaricoEventi.PerformClick()
                        PumpUntil(Function()
                                      ev = Application.OpenForms.OfType(Of frmEventi)().FirstOrDefault(Function(f) f.Visible)
                                      Return ev IsNot Nothing AndAlso modCE64.AzioneSelezionata = 0
                                  End Function, 120000)
                    End Sub)
        Assert.NotNull(ev)
        Return ev
    End Function

    ''' <summary>The rows of the grid that hold an event (not the "!" fillers).</summary>
    Private Shared Function Rows(ByVal ev As frmEventi) As List(Of DataGridViewRow)
        Return ev.fgrdEventi.Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells(0).Value) <> "!").ToList()
    End Function

    ''' <summary>
    ''' Download events on a DEFENDER panel lists the arm (code 52, a multiple event "+") and the
    ''' line's alarm with today's time and a description.
    ''' </summary>
    <Fact>
    Public Sub DefenderDownloadShowsTheArmAndTheLinesAlarm()
        Using panel As New StandInPanel(PanelCode, "--model", "3")
            Dim ev As frmEventi = Download(panel)
            Dim today As String = Now.ToString("dd/MM/yyyy")
            Dim r = Rows(ev)
            Assert.Contains(r, Function(x) CStr(x.Cells(0).Value).StartsWith(today) AndAlso CStr(x.Cells(3).Value) = "52" AndAlso CStr(x.Cells(2).Value) = "+" AndAlso CStr(x.Cells(1).Value) <> "")
            Assert.Contains(r, Function(x) CStr(x.Cells(3).Value) = "3" AndAlso CStr(x.Cells(1).Value) <> "")
        End Using
    End Sub

    ''' <summary>
    ''' A double-click on a multiple event (the arm, "+") opens its details in frmAdvanceEventi:
    ''' its code and the two type bytes the arm carries (the partition, 1 for a total arm).
    ''' </summary>
    <Fact>
    Public Sub DoubleClickOnAMultipleEventShowsItsDetails()
        Using panel As New StandInPanel(PanelCode, "--model", "3")
            Dim ev As frmEventi = Download(panel)
            ev.fgrdEventi.CurrentCell = Rows(ev).First(Function(x) CStr(x.Cells(2).Value) = "+").Cells(0)
            Dim details As New List(Of String)
            Dialogs.WhenShown(Of frmAdvanceEventi)(Sub(f)
                                                       For Each r As DataGridViewRow In f.fgrdAdvanceEventi.Rows
                                                           details.Add(r.Cells(0).Value & "=" & r.Cells(1).Value)
                                                       Next
                                                       f.Close()
                                                   End Sub)
            GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ev.fgrdEventi, {EventArgs.Empty})
            Assert.Contains("Cod.=52", details)
            Assert.Contains("Tipo 1=001 - 00000001", details)
        End Using
    End Sub

    ''' <summary>
    ''' Once the download is over, cmdEventi is enabled while the session is open, and reads the
    ''' events again: a disarm made on the panel since shows (CE64: event 2; DEFENDER: code 53).
    ''' </summary>
    <Theory>
    <InlineData("0", "2")>
    <InlineData("3", "53")>
    Public Sub ReadAgainShowsTheEventsSinceTheDownload(ByVal model As String, ByVal disarm As String)
        Using panel As New StandInPanel(PanelCode, "--model", model)
            Dim ev As frmEventi = Download(panel)
            Assert.DoesNotContain(Rows(ev), Function(x) CStr(x.Cells(3).Value) = disarm)
            Assert.True(PumpUntil(Function() ev.cmdEventi.Enabled, 10000))
            panel.Command("disarm 1")
            WithDialogs(Sub()
                            ev.cmdEventi.PerformClick()
                            PumpUntil(Function() modCE64.AzioneSelezionata = 0, 60000)
                        End Sub)
            Assert.Contains(Rows(ev), Function(x) CStr(x.Cells(3).Value) = disarm)
        End Using
    End Sub

    ''' <summary>
    ''' The newest hundred events all of area 2, which a DEFENDER's grid does not show (only area 1
    ''' and the panel's own): Export is enabled all the same and writes the header alone, to the
    ''' file name it suggests for the new protocol.
    ''' </summary>
    <Fact>
    Public Sub ExportWithNoEventShownWritesTheHeaderAlone()
        Dim csv As String = Path.Combine(Path.GetTempPath(), "eventi-" & Guid.NewGuid().ToString("N") & ".csv")
        Using panel As New StandInPanel(PanelCode, "--model", "3", "--partition", "1:1", "--partition", "2:1", "--partition", "3:2")
            Try
                Dim line9 = Enumerable.Range(1, 50).SelectMany(Function(i) {"open Line 9", "close Line 9"})
                Dim ev As frmEventi = Download(panel, {"arm 2"}.Concat(line9).ToArray())
                Assert.Empty(Rows(ev))
                Assert.True(ev.cmdEsportaEventi.Enabled)
                Dim suggested As String = Nothing
                Dialogs.WhenShown(Function(f) f.GetType().FullName.Contains("CommonDialog"),
                                  Sub(f)
                                      suggested = Main.dlgCommonDialogSave.FileName
                                      For Each c As Control In Dialogs.AllControls(f)
                                          If TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = csv
                                      Next
                                      For Each c As Control In Dialogs.AllControls(f)
                                          If TypeOf c Is Button AndAlso (c.Text.Contains("Save") OrElse c.Text.Contains("Salva")) Then CType(c, Button).PerformClick()
                                      Next
                                  End Sub)
                ev.cmdEsportaEventi.PerformClick()
                Assert.Equal("Memoria_Eventi.csv", suggested)
                Dim lines As String() = File.ReadAllLines(csv)
                Assert.Equal(1, lines.Length)
                Assert.StartsWith("""N."",", lines(0))
            Finally
                If File.Exists(csv) Then File.Delete(csv)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' On a CE64 the window ends within the main window's area for windows, so its buttons show;
    ''' maximised, it takes that area's width (its Resize forced the width and never ended).
    ''' </summary>
    <Fact>
    Public Sub TheWindowAndItsButtonsFitTheMainWindowMaximisedOrNot()
        Using panel As New StandInPanel(PanelCode, "--model", "0")
            Dim ev As frmEventi = Download(panel)
            Dim area As Control = Main.Controls.OfType(Of MdiClient)().Single()
            Assert.InRange(ev.Bottom, 0, area.ClientSize.Height)
            ev.WindowState = FormWindowState.Maximized
            Application.DoEvents()
            Assert.Equal(area.ClientSize.Width, ev.ClientSize.Width)
            Assert.InRange(ev.cmdEventi.Right, 0, ev.picEventi.ClientSize.Width)
        End Using
    End Sub

    ''' <summary>
    ''' A code of every area (first digit 9) enables the eight area buttons on a CE64; area 2, whose
    ''' events were never read, shows no event (its fill read past the end of the empty file and threw).
    ''' </summary>
    <Fact>
    Public Sub AnAreaNeverReadShowsNoEvent()
        Code = "912345"
        File.Delete(DRV_EVNT_FILE(modCE64.NEW_DRV_PATH, 2))
        Using panel As New StandInPanel(Code, "--model", "0")
            Dim ev As frmEventi = Download(panel)
            Assert.NotEmpty(Rows(ev))
            ev.optAreaEv(1).PerformClick()
            Assert.Equal(1, ev.EvArea)
            Assert.Empty(Rows(ev))
        End Using
    End Sub

    ''' <summary>Each test leaves the program as a user would: the events window and the link closed.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As frmEventi In Application.OpenForms.OfType(Of frmEventi)().ToList()
            f.Close()
        Next
        Main.Modello = Modello
        If Main.LclCE64DRv.CE64TDrvConnessioneAbilitata Then Disconnect(Main)
    End Sub
End Class
