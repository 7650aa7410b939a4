Imports System.Windows.Forms
Imports ProgrammerSicurezza
Imports Xunit

''' <summary>
''' The plant file jobs of the main window (New, Save, Save As, Close, Open, Export, Import, the
''' repository browser) and the plant file, profile and request files of CCentrale they rest on.
''' Files and the repository go to a temporary folder.
''' </summary>
<Collection("Program")>
Public Class PlantFileTests
    Implements IDisposable

    Private ReadOnly Main As frmMain
    Private ReadOnly Folder As String
    Private ReadOnly WasStandAlone As Boolean

    Public Sub New(ByVal fixture As MainWindowFixture)
        Main = fixture.Main
        ' As modCE64.Main starts without a LAN connection on the command line: a save is not sent.
        WasStandAlone = Main.standAloneMode
        Main.standAloneMode = True
        Folder = Path.Combine(Path.GetTempPath(), "plantfile-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        CE64Repository.CE64Repository.RepositoryFolder = Path.Combine(Folder, "Repository")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each child As Form In Main.MdiChildren
            ' A changed plant asks whether to save it on Close: these are thrown away.
            If TypeOf child Is frmDocument Then modCE64.ElencoCentrali.GetCentrale(CShort(DirectCast(child, frmDocument).frmKey)).Modificato = False
            child.Close()
        Next
        CE64Repository.CE64Repository.RepositoryFolder = String.Empty
        Main.standAloneMode = WasStandAlone
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>Runs an action on the first visible form that fits, once a modal loop shows it.</summary>
    Private Shared Sub WhenShown(ByVal fits As Func(Of Form, Boolean), ByVal action As Action(Of Form))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.Visible AndAlso fits(f) Then
                                           timer.Dispose()
                                           action(f)
                                           Exit Sub
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Answers the next Open or Save dialog with a file name, as a user types it and presses OK.</summary>
    Private Shared Sub AnswerFileDialog(ByVal fileName As String)
        WhenShown(Function(f) f.GetType().Name = "DialogForm",
                  Sub(f)
                      For Each c As Control In f.Controls
                          If c.GetType() Is GetType(ComboBox) AndAlso DirectCast(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = fileName
                      Next
                      f.AcceptButton.PerformClick()
                  End Sub)
    End Sub

    Private Sub NewPlant()
        Main.CaricaImpianto(True, Pelromex.Utils.PanelModel.DEFENDER12)
    End Sub

    ''' <summary>Areas, lines, a user, a channel and the dialler's phone book changed from a new plant.</summary>
    Private Shared Sub Change(ByVal c As CCentrale)
        c.Aree(2).Nome = "Magazzino"
        c.Linee(3).Nome = "Porta retro"
        Dim u As CUtente = c.Utenti(4)
        u.Nome = "Mario"
        u.Codice = New Byte() {1, 2, 3, 4, 5, 6}
        u.Partizioni(3) = 1
        u.Validità = 1
        u.GiornoScadenza = 28 : u.MeseScadenza = 2 : u.AnnoScadenza = 2030
        Dim n As CCanale = c.Canali(2)
        n.Eventi(5) = 1
        n.Opzioni = &H21
        c.Connessioni(1).NumeroTelefonico = "0123456789"
        c.Dialler.Connessioni(1) = 7
    End Sub

    Private Shared Sub AssertChanged(ByVal c As CCentrale)
        Assert.Equal("Magazzino", Trim(c.Aree(2).Nome))
        Assert.Equal("Porta retro", Trim(c.Linee(3).Nome))
        Dim u As CUtente = c.Utenti(4)
        Assert.Equal("Mario", Trim(u.Nome))
        Assert.Equal(New Byte() {1, 2, 3, 4, 5, 6}, u.Codice.Take(6).ToArray())
        Assert.Equal(1, u.Partizioni(3))
        Assert.Equal(1, u.Validità)
        Assert.Equal({28, 2, 2030}, {CInt(u.GiornoScadenza), u.MeseScadenza, u.AnnoScadenza})
        Assert.Equal(1, c.Canali(2).Eventi(5))
        Assert.Equal(&H21, c.Canali(2).Opzioni)
        Assert.Equal("0123456789", Trim(c.Connessioni(1).NumeroTelefonico))
        Assert.Equal(7, c.Dialler.Connessioni(1))
    End Sub

    <Fact>
    Public Sub NewFromTheMenuOpensTheDocumentWithThePlantsTree()
        WhenShown(Function(f) TypeOf f Is frmType,
                  Sub(f)
                      DirectCast(f, frmType).MenuModello.Text = "DEFENDER12"
                      DirectCast(f, frmType)._ComOk_0.PerformClick()
                  End Sub)
        Main.mnuNuovo.PerformClick()
        Application.DoEvents()
        Assert.Equal(CByte(Pelromex.Utils.PanelModel.DEFENDER12), modCE64.CentraleCorrente.ModelloCentrale)
        ' The model's lines (12) and the one after them.
        Assert.Equal(13, modCE64.CentraleCorrente.Linee.Count)
        Dim doc = DirectCast(Main.ActiveMdiChild, frmDocument)
        Assert.True(doc.trvwCentrale.Nodes.Count > 0)
    End Sub

    <Fact>
    Public Sub SaveAsThenCloseThenOpenFromTheMenusGivesTheSameValues()
        NewPlant()
        Change(modCE64.CentraleCorrente)
        Dim file As String = Path.Combine(Folder, "impianto.dat")
        AnswerFileDialog(file)
        Main.mnuSaveAs.PerformClick()
        Assert.True(IO.File.Exists(file))
        ' The plant page (the tree's root): a customer field typed marks the plant changed, and
        ' Save then writes the same file without asking for a name (a dialog shown is cancelled).
        Dim doc = DirectCast(Main.ActiveMdiChild, frmDocument)
        doc.trvwCentrale.SelectedNode = doc.trvwCentrale.Nodes(0)
        doc.txtcliente(2).Text = "Milano"
        Assert.True(modCE64.CentraleCorrente.Modificato)
        Using asked As Timer = Dialogs.WhenShown(Function(f) f.GetType().Name = "DialogForm", Sub(f) f.Close())
            Main.mnuSalva.PerformClick()
        End Using
        Assert.False(modCE64.CentraleCorrente.Modificato)
        ' Changed again, Close asks whether to save: Yes saves and closes.
        doc.txtcliente(1).Text = "Via Roma 1"
        Using yes As Timer = Dialogs.WhenShown(Function(f) f.GetType().Name.Contains("MessageBox"),
                                               Sub(f) Dialogs.AllControls(f).OfType(Of Button)().First(Function(b) b.Text.Contains("Yes")).PerformClick())
            Main.mnuChiudi.PerformClick()
            Application.DoEvents()
        End Using
        Assert.Empty(Main.MdiChildren.OfType(Of frmDocument)())
        AnswerFileDialog(file)
        Main.mnuApri.PerformClick()
        Application.DoEvents()
        Assert.Equal(file, modCE64.CentraleCorrente.NomeFile)
        AssertChanged(modCE64.CentraleCorrente)
        Assert.Single(Main.MdiChildren.OfType(Of frmDocument)())
        doc = DirectCast(Main.ActiveMdiChild, frmDocument)
        doc.trvwCentrale.SelectedNode = doc.trvwCentrale.Nodes(0)
        Assert.Equal({"Via Roma 1", "Milano"}, {doc.txtcliente(1).Text, doc.txtcliente(2).Text})
    End Sub

    <Fact>
    Public Sub SaveOfANewPlantAddsItToTheRepositoryThatTheBrowserLists()
        NewPlant()
        AnswerFileDialog(Path.Combine(Folder, "villa.dat"))
        Main.mnuSalva.PerformClick()
        Assert.True(IO.File.Exists(Path.Combine(Folder, "villa.dat")))
        Dim plantDir As String = Path.Combine(CE64Repository.CE64Repository.RepositoryFolder, "PSPLANT_" & Main.IpKey)
        Assert.NotEmpty(Directory.GetFiles(plantDir, "*.DAT"))
        Main.tspRepository.PerformClick()
        Dim browser = Application.OpenForms.OfType(Of RepositoryBrowser.MainForm)().Single()
        Dim list = DirectCast(browser.Controls.Find("lstPlants", True).Single(), ListBox)
        ' The repository folder is this test's own: the one plant listed is the one just saved.
        Assert.Single(list.Items)
        browser.Close()
    End Sub

    Private Sub ExportThenImportFromTheMenus(ByVal file As String)
        NewPlant()
        Change(modCE64.CentraleCorrente)
        AnswerFileDialog(file)
        Main.mnuEsporta.PerformClick()
        AnswerFileDialog(file)
        Main.mnuImporta.PerformClick()
        Application.DoEvents()
        Assert.Equal(file, modCE64.CentraleCorrente.NomeExpFile)
        Assert.Equal(CByte(Pelromex.Utils.PanelModel.DEFENDER12), modCE64.CentraleCorrente.ModelloCentrale)
    End Sub

    <Fact>
    Public Sub ExportAndImportXmlFromTheMenusKeepAreasAndLines()
        ExportThenImportFromTheMenus(Path.Combine(Folder, "impianto.xml"))
        ' The repository document holds areas, partitions, lines, outputs, keypads and modules.
        Assert.Equal("Magazzino", Trim(modCE64.CentraleCorrente.Aree(2).Nome))
        Assert.Equal("Porta retro", Trim(modCE64.CentraleCorrente.Linee(3).Nome))
    End Sub

    <Fact>
    Public Sub AnIniExportImportedFromTheMenusIntoAnotherPlantGivesTheSameValues()
        ExportThenImportFromTheMenus(Path.Combine(Folder, "impianto.txt"))
        AssertChanged(modCE64.CentraleCorrente)
    End Sub

    <Fact>
    Public Sub APlantSavedAndLoadedIntoANewCCentraleHasTheSameValues()
        NewPlant()
        Change(modCE64.CentraleCorrente)
        modCE64.CentraleCorrente.NomeFile = Path.Combine(Folder, "rk.dat")
        modCE64.CentraleCorrente.Salva(Nothing, "")
        Dim loaded As New CCentrale With {.NomeFile = Path.Combine(Folder, "rk.dat")}
        loaded.Carica(Nothing)
        Assert.Equal(CByte(Pelromex.Utils.PanelModel.DEFENDER12), loaded.ModelloCentrale)
        Assert.Equal(13, loaded.Linee.Count)
        AssertChanged(loaded)
    End Sub

    <Fact>
    Public Sub AnAreaAndAUserAreWrittenForThePanelAtTheLengthsTheSenderChecks()
        NewPlant()
        Change(modCE64.CentraleCorrente)
        ' A DEFENDER panel takes the new protocol's records (opcode, then 36 and 28 bytes)...
        modCE64.CentraleCorrente.ScriviArea(1)
        Assert.Equal(37, FileLen(modCE64.NEW_DRV_PATH & "Area.dat"))
        modCE64.CentraleCorrente.ScriviUtente(3)
        Assert.Equal(29, FileLen(modCE64.NEW_DRV_PATH & "Utente.dat"))
        ' ...a CE64 panel the old ones, whose lengths modCE64.4 checks before sending.
        Dim modello = Main.Modello
        Try
            Main.Modello = Pelromex.Utils.PanelModel.CE64T
            modCE64.CentraleCorrente.ScriviArea(1)
            Assert.Equal(75, FileLen(modCE64.NEW_DRV_PATH & "Area.dat"))
            modCE64.CentraleCorrente.ScriviUtente(3)
            Assert.Equal(42, FileLen(modCE64.NEW_DRV_PATH & "Utente.dat"))
        Finally
            Main.Modello = modello
        End Try
    End Sub

End Class
