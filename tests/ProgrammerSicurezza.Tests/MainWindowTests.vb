Imports System.IO
Imports System.Windows.Forms
Imports ProgrammerSicurezza
Imports Xunit

''' <summary>
''' Starts the main window the way modCE64.Main does (language from the settings, the default
''' frmMain instance as fmainform) and works it from its menus. One for every test class of the
''' "Program" collection, since the program keeps its state in modules.
''' </summary>
Public Class MainWindowFixture
    Implements IDisposable

    Friend ReadOnly Main As frmMain

    Public Sub New()
        ' The driver seeds its Parametri folder from CE64DRV beside the program.
        Directory.CreateDirectory(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CE64DRV"))
        modCE64.LclOptions.CreatePlant = -1
        ' What GetCommandLineArguments leaves with no arguments: no object to select (frmDocument's
        ' Load reads the key).
        modCE64.LclSelectObj.ObjectKey = String.Empty
        modCE64.LclSelectObj.ObjectId = String.Empty
        modCE64.LclSelectObj.TypeOfObject = String.Empty
        modMain.IDLingua = 0
        modCE64.SetupCultureInfo(modMain.IDLingua)
        modCE64.fmainform = ProgrammerSicurezza.My.MyProject.Forms.frmMain
        Main = modCE64.fmainform
        Main.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Main.Dispose()
    End Sub
End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of MainWindowFixture)
End Class

<Collection("Program")>
Public Class MainWindowTests

    Private ReadOnly Main As frmMain

    Public Sub New(ByVal fixture As MainWindowFixture)
        Main = fixture.Main
    End Sub

    <Fact>
    Public Sub StartShowsItalianMenusToolbarsAndStatusBar()
        Assert.True(Main.IsMdiContainer)
        Assert.Equal("File", Main.mnuFile.Text)
        Assert.Equal("Nuovo", Main.mnuNuovo.Text)
        Assert.Equal("Connessioni", Main.mnuConnessioni.Text)
        Assert.Equal("Connetti", Main.cmdMainConnect.Text)
        Assert.Equal("Nuovo ...", Main._tlbStandard_Button1.ToolTipText)
        Assert.Equal(8, Main.sbStatusBar.Items.Count)
        Assert.True(Main.tlbStandard.Visible And Main.tlbVisualizza.Visible And Main.tlbConnessione.Visible)
        Assert.True(Main.CicloLocale.Enabled)
        Assert.NotNull(Main.LclCE64DRv)
        Assert.EndsWith("Parametri\", modCE64.NEW_DRV_PATH)
    End Sub

    <Fact>
    Public Sub LanguageMenuSwitchesTheWindowTexts()
        Main.mnuSetLingua(2).PerformClick()
        Assert.Equal("Fichier", Main.mnuFile.Text)
        Assert.True(Main.mnuSetLingua(2).Checked)
        Main.mnuSetLingua(1).PerformClick()
        Assert.Equal("File", Main.mnuFile.Text)
        Assert.Equal("Open...", Main.mnuApri.Text)
        Main.mnuSetLingua(0).PerformClick()
        Assert.Equal("Apri...", Main.mnuApri.Text)
        Assert.Equal("0", GetSetting("CE64T", "Settings", "Lingua", ""))
    End Sub

    <Fact>
    Public Sub ToolbarsMenuHidesAndShowsAToolbar()
        Main.mnuToolBars(2).PerformClick()
        Assert.False(Main.tlbVisualizza.Visible)
        Assert.False(Main.mnuToolBars(2).Checked)
        Main.mnuToolBars(2).PerformClick()
        Assert.True(Main.tlbVisualizza.Visible)
        Assert.True(Main.mnuToolBars(2).Checked)
    End Sub

    ''' <summary>
    ''' Connessioni, Tastiera remota with no link and a wrong code in the login box: the panel refuses
    ''' it, and the program is left with the menus of a disconnected one (File's Nuovo, Apri, Importa).
    ''' </summary>
    <Fact>
    Public Sub RefusedKeypadLoginLeavesTheFileMenuOfADisconnectedProgram()
        Using panel As New StandInPanel("123456", "--model", "0")
            PointAt(Main, panel)
            Dim messages As New List(Of String)
            WithDialogs("999999", Nothing, messages, Nothing, Sub() Main.mnuTastieraRemota.PerformClick())
            Assert.Contains(messages, Function(m) m.Contains("Wrong panel code"))
            Assert.True(PumpUntil(Function() Main.mnuNuovo.Enabled And Main.mnuApri.Enabled And Main.mnuImporta.Enabled, 5000))
        End Using
    End Sub

    ''' <summary>
    ''' Started by a calling program for a master (-c the panel code): the first Connetti opens the
    ''' session with that code, a later one asks the code in the login box; a wrong one there with the
    ''' monitor chosen is refused by the panel: one message that says so, and the program disconnected.
    ''' </summary>
    <Fact>
    Public Sub SessionRefusedInCommandLineModeGivesOneMessageAndDisconnects()
        Using panel As New StandInPanel("123456", "--model", "0")
            FromCommandLine(Main, panel, "123456", "MASTER",
                            Sub()
                                Connect(Main, Nothing, Nothing, Nothing, Nothing, 30000)
                                Disconnect(Main)
                                Dim messages As New List(Of String)
                                ' Should the message come again, the link is ended from outside, as the user had to, so the test ends.
                                Dim again As Func(Of Form, Boolean) = Function(f)
                                                                          If f.GetType().Name.Contains("MessageBox") And messages.Count > 0 Then Main.LclCE64DRv.CE64TDrvChiudiConnessione()
                                                                          Return False
                                                                      End Function
                                Connect(Main, "111111", "2", messages, again, 30000)
                                PumpUntil(Function() Not Main.LclCE64DRv.CE64TDrvConnessioneAbilitata, 3000)
                                PumpUntil(Function() messages.Count > 1, 1000)
                                Assert.Equal({"La centrale ha rifiutato la sessione: codice errato"}, messages)
                                Assert.Contains("session monitor refused (1)", panel.ErrorLog)
                                Assert.Equal("Connetti", Main.cmdMainConnect.Text)
                            End Sub)
            CloseDocuments(Main)
        End Using
    End Sub

End Class
