Imports System.Windows.Forms
Imports ProgrammerSicurezza
Imports Xunit

''' <summary>
''' The plant file jobs of the main window (New, Export, Import; Save, Save As, Close, Open and the
''' repository browser run in DocumentWindowTests.EditsSurviveSaveAndOpen, with these values) and
''' the plant file, profile and request files of CCentrale they rest on.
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

    Private Sub NewPlant()
        Main.CaricaImpianto(True, Pelromex.Utils.PanelModel.DEFENDER12)
    End Sub

    ''' <summary>Areas, lines, a user, a channel and the dialler's phone book changed from a new plant.</summary>
    Friend Shared Sub Change(ByVal c As CCentrale)
        c.Aree(3).Nome = "Magazzino"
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

    Friend Shared Sub AssertChanged(ByVal c As CCentrale)
        Assert.Equal("Magazzino", Trim(c.Aree(3).Nome))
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
        Dialogs.WhenShown(Function(f) TypeOf f Is frmType,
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

    ''' <summary>
    ''' A new plant with Change's values, filled in its window as PanelExchangeTests fills one:
    ''' area 2 added from the plant's node, the areas named, a user added to area 2 and named,
    ''' output 1 taken into area 1, renamed and given two events. Exported to the file and imported
    ''' from it into a new plant, whose tree shows the same nodes (and nothing more) and whose
    ''' output keeps its name and events. Returns the imported plant.
    ''' </summary>
    Private Function ExportThenImportFromTheMenus(ByVal file As String) As CCentrale
        NewPlant()
        Dim c As CCentrale = modCE64.CentraleCorrente
        Change(c)
        Dim doc As frmDocument = Main.frmChildren.Item(CStr(c.Numero))
        AggiungiArea(doc)
        For Each a As String() In {New String() {"A01", "Garage"}, New String() {"A02", "Ufficio"}}
            doc.trvwCentrale.SelectedNode = Nodo(doc, a(0))
            doc.txtArea(1).Text = a(1)
        Next
        Popup(doc, Nodo(doc, "LA02"))
        Main.mnuAddElement(0).PerformClick()
        doc.trvwCentrale.SelectedNode = Nodo(doc, "LA02").Nodes(0)
        doc.txtLinea(0).Text = "Porta"
        doc.cmbTipoLinea.SelectedIndex = 2
        doc.chkOpzioniLinea(5).CheckState = CheckState.Checked
        Dim linea As String = "L" & Strings.Right(Nodo(doc, "LA02").Nodes(0).Text, 2)
        Popup(doc, Nodo(doc, "XA02"))
        Main.mnuAddElement(0).PerformClick()
        Dim utente As String = Nodo(doc, "XA02").Nodes(0).Name
        doc.trvwCentrale.SelectedNode = Nodo(doc, utente)
        doc.txtUtenti(1).Text = "Luca"
        doc.optTipoUtente(2).Checked = True
        TickOutputEvents(doc, 5, 7)
        doc.txtUscita(0).Text = "Sirena"
        Dialogs.AnswerFileDialog(file)
        Main.mnuEsporta.PerformClick()
        Dialogs.AnswerFileDialog(file)
        Main.mnuImporta.PerformClick()
        Application.DoEvents()
        Dim i As CCentrale = modCE64.CentraleCorrente
        Assert.NotSame(c, i)
        Assert.Equal(file, i.NomeExpFile)
        Assert.Equal(CByte(Pelromex.Utils.PanelModel.DEFENDER12), i.ModelloCentrale)
        Assert.Equal(Albero(doc), Albero(Main.frmChildren.Item(CStr(i.Numero))))
        Assert.Equal({"Porta", c.Linee(linea).Tipo, c.Linee(linea).Opzioni}, {i.Linee(linea).Nome, i.Linee(linea).Tipo, i.Linee(linea).Opzioni})
        Assert.Equal({"Luca", CByte(2)}, {i.Utenti(utente).Nome, i.Utenti(utente).Tipo})
        Assert.Equal("Sirena", i.Uscite("U01").Nome)
        Assert.Equal({Chr(5) & Chr(0), Chr(7) & Chr(0)}, {i.Uscite("U01").GetEventiUscita(0), i.Uscite("U01").GetEventiUscita(1)})
        Return i
    End Function

    ''' <summary>The texts of the plant tree's nodes under its root, each after its parent.</summary>
    Private Shared Function Albero(ByVal doc As frmDocument) As List(Of String)
        Dim testi As New List(Of String)
        Dim aggiungi As Action(Of TreeNodeCollection) = Nothing
        aggiungi = Sub(nodi)
                       For Each n As TreeNode In nodi
                           testi.Add(n.Text)
                           aggiungi(n.Nodes)
                       Next
                   End Sub
        aggiungi(doc.trvwCentrale.Nodes(0).Nodes)
        Return testi
    End Function

    <Fact>
    Public Sub ExportAndImportXmlFromTheMenusKeepAreasLinesUsersAndOutputs()
        ExportThenImportFromTheMenus(Path.Combine(Folder, "impianto.xml"))
    End Sub

    <Fact>
    Public Sub AnIniExportImportedFromTheMenusIntoAnotherPlantGivesTheSameValues()
        AssertChanged(ExportThenImportFromTheMenus(Path.Combine(Folder, "impianto.txt")))
    End Sub

    ''' <summary>XML exports into two folders, then a second into the same one: each leaves every file there.</summary>
    <Fact>
    Public Sub XmlExportsLeaveWhatTheirFoldersHold()
        NewPlant()
        Dim altra As String = Directory.CreateDirectory(Path.Combine(Folder, "altra", "sotto")).Parent.FullName
        File.WriteAllText(Path.Combine(altra, "nota.txt"), "")
        For Each f As String In {Path.Combine(Folder, "a.xml"), Path.Combine(altra, "b.xml"), Path.Combine(altra, "c.xml")}
            Using Risposta As Timer = Dialogs.AnswerFileDialog(f)
                Main.mnuEsporta.PerformClick()
            End Using
        Next
        Assert.Superset(New HashSet(Of String)({"a.dat", "a.xml"}), New HashSet(Of String)(Directory.GetFiles(Folder).Select(AddressOf Path.GetFileName)))
        Assert.Superset(New HashSet(Of String)({"b.dat", "b.xml", "c.dat", "c.xml", "nota.txt"}), New HashSet(Of String)(Directory.GetFiles(altra).Select(AddressOf Path.GetFileName)))
        Assert.True(Directory.Exists(Path.Combine(altra, "sotto")))
    End Sub

    ''' <summary>
    ''' A CE64 plant (as the command line's -OPN0 opens one) saved and exported, then closed; File, Apri
    ''' of its .dat, then File, Importa of its .xml: each refused by its message. Returns the messages.
    ''' </summary>
    Private Function RefuseCE64Files() As List(Of String)
        Main.CaricaImpianto(True, Pelromex.Utils.PanelModel.CE64T)
        For Each m As ToolStripMenuItem In {Main.mnuSalva, Main.mnuEsporta}
            Using Risposta As Timer = Dialogs.AnswerFileDialog(Path.Combine(Folder, "ce64." & If(m Is Main.mnuSalva, "dat", "xml")))
                m.PerformClick()
            End Using
        Next
        Main.mnuChiudi.PerformClick()
        Dim messaggi As New List(Of String)
        For Each m As ToolStripMenuItem In {Main.mnuApri, Main.mnuImporta}
            Using Risposta As Timer = Dialogs.AnswerFileDialog(Path.Combine(Folder, "ce64." & If(m Is Main.mnuApri, "dat", "xml")))
                WithDialogs(Nothing, Nothing, messaggi, Nothing, AddressOf m.PerformClick)
            End Using
        Next
        Return messaggi
    End Function

    ''' <summary>
    ''' With a DEFENDER plant open, after the refusals (and File, Apri of a .dat shorter than a plant's
    ''' header, refused alike) its pages and Salva are its own.
    ''' </summary>
    <Fact>
    Public Sub RefusedFilesLeaveTheOpenPlantCurrent()
        NewPlant()
        Dim doc As frmDocument = Main.frmChildren.Item(CStr(modCE64.CentraleCorrente.Numero))
        doc.trvwCentrale.SelectedNode = Nodo(doc, "A01")
        doc.txtArea(1).Text = "Garage"
        Dim Messaggi As List(Of String) = RefuseCE64Files()
        File.WriteAllBytes(Path.Combine(Folder, "corto.dat"), New Byte(15) {})
        Using Risposta As Timer = Dialogs.AnswerFileDialog(Path.Combine(Folder, "corto.dat"))
            WithDialogs(Nothing, Nothing, Messaggi, Nothing, AddressOf Main.mnuApri.PerformClick)
        End Using
        Assert.Equal(Enumerable.Repeat("Il file non è di un modello supportato", 3), Messaggi)
        doc.trvwCentrale.SelectedNode = doc.trvwCentrale.Nodes(0)
        doc.trvwCentrale.SelectedNode = Nodo(doc, "A01")
        Assert.Equal("Garage", doc.txtArea(1).Text)
        Assert.Equal(Pelromex.Utils.PanelFamily.DEFENDER, Main.FamigliaCentrale)
        Using Risposta As Timer = Dialogs.AnswerFileDialog(Path.Combine(Folder, "defender.dat"))
            Main.mnuSalva.PerformClick()
        End Using
        Assert.True(File.Exists(Path.Combine(Folder, "defender.dat")))
    End Sub

    ''' <summary>With no plant open, after the refusals Connetti reads the panel; Disconnetti leaves File, Esci enabled.</summary>
    <Fact>
    Public Sub AfterTheRefusalsConnettiReadsThePanel()
        CloseDocuments(Main)
        RefuseCE64Files()
        Using panel As New StandInPanel("123456", "--model", "3")
            PointAt(Main, panel)
            Connect(Main, "123456", Nothing, Nothing, Nothing, 30000)
            Assert.Single(Main.MdiChildren.OfType(Of frmDocument)())
            Disconnect(Main)
            Assert.True(Main.mnuEsci.Enabled)
        End Using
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

    ''' <summary>
    ''' For an administrator started with the panel's link, a save also sends the plant: once that send
    ''' is over, the plant read and saved with Salva con nome is not modified, so after Disconnetti
    ''' File, Chiudi asks nothing.
    ''' </summary>
    <Fact>
    Public Sub APlantSavedAsWithThePanelsLinkClosesWithoutAsking()
        Dim Messaggi As New List(Of String)
        Using panel As New StandInPanel("123456", "--model", "3")
            FromCommandLine(Main, panel, "123456", "ADMIN",
                            Sub()
                                CloseDocuments(Main)
                                Connect(Main, Nothing, Nothing, Nothing, Nothing, 30000)
                                Using Risposta As Timer = Dialogs.AnswerFileDialog(Path.Combine(Folder, "letto.dat"))
                                    Main.mnuSaveAs.PerformClick()
                                End Using
                                Assert.True(PumpUntil(Function() modCE64.AzioneSelezionata = 0 And Not modCE64.LclOptions.UploadInProgress, 30000))
                                Disconnect(Main)
                                WithDialogs(Nothing, Nothing, Messaggi, Nothing, AddressOf Main.mnuChiudi.PerformClick)
                                Assert.Empty(Messaggi)
                                Assert.Empty(Main.MdiChildren.OfType(Of frmDocument)())
                            End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' Module 1 made a LAN module on its page (the hardware tree, an administrator's), then File,
    ''' Salva with no panel address set, so no repository key and no XML with the plant file: the
    ''' save ends and clears Modificato.
    ''' </summary>
    <Fact>
    Public Sub APlantWithALanModuleIsSavedWithoutItsXml()
        NewPlant()
        Dim c As CCentrale = modCE64.CentraleCorrente
        Dim doc As frmDocument = Main.frmChildren.Item(CStr(c.Numero))
        Dim Livello As UserCE64T.COperatore.CE64TLivelli = modCE64.OperatoreCorrente.Livello
        modCE64.OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.CE64TAmministratore
        doc.TabControlTrees.SelectedTab = doc.TabPageHardware
        modCE64.OperatoreCorrente.Livello = Livello
        doc.trvwHardWare.SelectedNode = modCE64.FindNode(doc.trvwHardWare.Nodes, "W01", True)
        doc.optMPE(3).Checked = True
        Assert.IsType(Of CModuloLAN)(c.GetMPE(1))
        Assert.True(c.Modificato)
        SalvaSenzaIndirizzo("lan.dat")
        Assert.False(c.Modificato)
    End Sub

    ''' <summary>
    ''' File, Salva (the dialog answered with the file of this name in the test's folder) with no panel
    ''' address set, so no repository key; then the step after, if any, before the address is put back.
    ''' </summary>
    Private Sub SalvaSenzaIndirizzo(ByVal nome As String, Optional ByVal poi As Action = Nothing)
        Dim Indirizzo = Main.IpEndPoint
        Try
            Main.IpEndPoint = New CE64TDriver.CE64TDrv.LclIpEndPoint()
            Using Risposta As Timer = Dialogs.AnswerFileDialog(Path.Combine(Folder, nome))
                Main.mnuSalva.PerformClick()
            End Using
            If poi IsNot Nothing Then poi()
        Finally
            Main.IpEndPoint = Indirizzo
        End Try
    End Sub

    ''' <summary>
    ''' A plant saved under its name, then saved as the end of a read from the panel saves it (for
    ''' the repository alone) with no panel address set, so no repository entry: the plant keeps
    ''' its own file.
    ''' </summary>
    <Fact>
    Public Sub ARepositorySaveWithNoPanelAddressKeepsThePlantsFile()
        NewPlant()
        Dim c As CCentrale = modCE64.CentraleCorrente
        SalvaSenzaIndirizzo("villa.dat", Sub() Main.SalvaImpianto(False, False, True))
        Assert.Equal(Path.Combine(Folder, "villa.dat"), c.NomeFile)
    End Sub

End Class
