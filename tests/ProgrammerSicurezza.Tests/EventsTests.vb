Imports System.Windows.Forms
Imports ProgrammerSicurezza
Imports Xunit

''' <summary>
''' The panel's event log on a CE64 panel (the stand-in as model 0) and a DEFENDER panel (model 3, the
''' new protocol) as a user reaches it: Connetti, Download events, the grid of frmEventi, its details,
''' read again and export.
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
        Dialogs.Connect(Main, Code, Nothing, Nothing, Nothing, 60000)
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

    ''' <summary>The text of the strings files' id, in the program's language.</summary>
    Private Shared Function Testo(ByVal id As Integer) As String
        Return GetLocaleString(IDLingua, "str" & id)
    End Function

    ''' <summary>Export, answering the save dialog with a new file: the file's lines; suggested is the name the dialog offered.</summary>
    Private Function Export(ByVal ev As frmEventi, ByRef suggested As String) As String()
        Dim csv As String = Path.Combine(Path.GetTempPath(), "eventi-" & Guid.NewGuid().ToString("N") & ".csv")
        Dim seen As String = Nothing
        Try
            Dialogs.AnswerFileDialog(csv, Sub(f) seen = Main.dlgCommonDialogSave.FileName)
            ev.cmdEsportaEventi.PerformClick()
            suggested = seen
            Return File.ReadAllLines(csv)
        Finally
            If File.Exists(csv) Then File.Delete(csv)
        End Try
    End Function

    ''' <summary>A row as the grid shows it: its number, then its visible cells, each quoted as in the CSV file.</summary>
    Private Shared Function Csv(ByVal ev As frmEventi, ByVal r As DataGridViewRow) As String
        Dim cells = ev.fgrdEventi.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) r.Cells(c.Index).Value)
        Return String.Join(",", {r.HeaderCell.Value}.Concat(cells).Select(Function(v) """" & CStr(v) & """"))
    End Function

    ''' <summary>
    ''' Download events on a CE64 panel (the stand-in as model 0) after area 1 armed, line 2 opened
    ''' and closed in it and area 1 disarmed: each event once, newest first from the grid's first
    ''' row (no "!" row before it), in its area, with the description 003 gives its code: the line's
    ''' restore (2) and alarm (3) line 2 by number and the stand-in's name for it, the disarms (7) and
    ''' arms (6) user 1 and the partition, the session opened (5) the panel's own. Export writes the
    ''' rows shown to the file picked; the window ends within the main window's area (maximised, it
    ''' takes that area's width); the read-again button reads an arm made since.
    ''' </summary>
    <Fact>
    Public Sub CE64DownloadShowsEachEventOnceInOrderAndExportsIt()
        Using panel As New StandInPanel(PanelCode, "--model", "0")
            Dim ev As frmEventi = Download(panel, "arm 1", "open Line 2", "close Line 2", "disarm 1")
            Dim r = ev.fgrdEventi.Rows.Cast(Of DataGridViewRow).ToList()
            Assert.Equal({"7", "7", "2", "3", "6", "6", "5"}, r.Select(Function(x) CStr(x.Cells(3).Value)))
            Assert.Equal({"1", "1", "1", "1", "1", "1", "S"}, r.Select(Function(x) CStr(x.Cells(1).Value)))
            Assert.StartsWith(Now.ToString("dd/MM/yyyy"), CStr(r(0).Cells(0).Value))
            Assert.Equal(Testo(5002) & " " & Testo(1053) & " n. 02 - Line 2", r(2).Cells(2).Value)
            Assert.Equal(Testo(5003) & " " & Testo(1053) & " n. 02 - Line 2", r(3).Cells(2).Value)
            Assert.StartsWith(Testo(5006) & " - " & Testo(1289) & " n. 01", CStr(r(5).Cells(2).Value))
            Assert.Contains(" - Part. 01 - ", CStr(r(5).Cells(2).Value))
            Assert.Contains(" - Part. 02 - ", CStr(r(0).Cells(2).Value))

            Dim suggested As String = Nothing
            Dim lines As String() = Export(ev, suggested)
            Assert.Equal("Eventi_Area_1.csv", suggested)
            ' The area line, the header, then one line a row shown.
            Assert.Equal({"""" & Testo(1051) & " 1""", lines(1)}.Concat(r.Select(Function(x) Csv(ev, x))), lines)

            Dim area As Control = Main.Controls.OfType(Of MdiClient)().Single()
            Assert.InRange(ev.Bottom, 0, area.ClientSize.Height)
            ev.WindowState = FormWindowState.Maximized
            Application.DoEvents()
            Assert.Equal(area.ClientSize.Width, ev.ClientSize.Width)
            Assert.InRange(ev.cmdEventi.Right, 0, ev.picEventi.ClientSize.Width)

            ReadAgain(ev, panel)
            Assert.Equal({"6", "6", "7"}, ev.fgrdEventi.Rows.Cast(Of DataGridViewRow).Take(3).Select(Function(x) CStr(x.Cells(3).Value)))
        End Using
    End Sub

    ''' <summary>Once the download is over, the read-again button (enabled while the session is open) after an arm made on the panel.</summary>
    Private Sub ReadAgain(ByVal ev As frmEventi, ByVal panel As StandInPanel)
        Assert.True(PumpUntil(Function() ev.cmdEventi.Enabled, 10000))
        panel.Command("arm 1")
        WithDialogs(Sub()
                        ev.cmdEventi.PerformClick()
                        PumpUntil(Function() modCE64.AzioneSelezionata = 0, 120000)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Download events on a DEFENDER panel (the stand-in as model 3, the new protocol) after area 1
    ''' armed, line 2 opened and closed in it, area 1 disarmed and area 2 armed: each event of area
    ''' 1 and the panel once, newest first, with the description 003 gives its code (area 2's, which
    ''' a DEFENDER's grid does not show, left out): the disarms (53) and arms (52) of a total arm,
    ''' multiple events ("+"), the line's restore (2) and alarm (3) with line 2 (from 0) as their
    ''' subcode, the session opened (128). A double-click on the first arm opens its details: its
    ''' code and its type bytes (the partition, 1 for a total arm). Export writes the rows shown, to
    ''' the file name it suggests for this family; the read-again button reads an arm made since.
    ''' </summary>
    <Fact>
    Public Sub DefenderDownloadShowsEachEventOnceInOrderAndExportsIt()
        Using panel As New StandInPanel(PanelCode, "--model", "3", "--partition", "1:1", "--partition", "2:1", "--partition", "3:2")
            Dim ev As frmEventi = Download(panel, "arm 1", "open Line 2", "close Line 2", "disarm 1", "arm 2")
            Dim r = Rows(ev)
            Assert.Equal({"53", "53", "2", "3", "52", "52", "128"}, r.Select(Function(x) CStr(x.Cells(3).Value)))
            Assert.All(r, Sub(x) Assert.StartsWith(Now.ToString("dd/MM/yyyy"), CStr(x.Cells(0).Value)))
            Assert.Equal({"1", "1"}, {r(2), r(3)}.Select(Function(x) CStr(x.Cells(4).Value)))
            Assert.Equal(Testo(7002) & " - " & Testo(1079), r(2).Cells(1).Value)
            Assert.Equal(Testo(7003) & " - " & Testo(1079), r(3).Cells(1).Value)
            Assert.Equal({"+", "+", " ", " ", "+", "+", " "}, r.Select(Function(x) CStr(x.Cells(2).Value)))
            Assert.StartsWith(Testo(7052) & " - " & Testo(1974), CStr(r(5).Cells(1).Value))

            ev.fgrdEventi.CurrentCell = r(5).Cells(0)
            Dim details As New List(Of String)
            Dialogs.WhenShown(Of frmAdvanceEventi)(Sub(f)
                                                       For Each d As DataGridViewRow In f.fgrdAdvanceEventi.Rows
                                                           details.Add(d.Cells(0).Value & "=" & d.Cells(1).Value)
                                                       Next
                                                       f.Close()
                                                   End Sub)
            GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ev.fgrdEventi, {EventArgs.Empty})
            Assert.Contains("Cod.=52", details)
            Assert.Contains("Tipo 0=001 - 00000001", details)
            Assert.Contains("Tipo 1=001 - 00000001", details)

            Dim suggested As String = Nothing
            Dim lines As String() = Export(ev, suggested)
            Assert.Equal("Memoria_Eventi.csv", suggested)
            Assert.StartsWith("""N."",", lines(0))
            Assert.Equal({lines(0)}.Concat(r.Select(Function(x) Csv(ev, x))), lines)

            ReadAgain(ev, panel)
            Assert.Equal({"52", "52", "53"}, Rows(ev).Take(3).Select(Function(x) CStr(x.Cells(3).Value)))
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
