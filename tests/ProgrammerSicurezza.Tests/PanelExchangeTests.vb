Imports System.Windows.Forms
Imports ProgrammerSicurezza
Imports Xunit

''' <summary>
''' The link to the panel as a user makes it from the main window: port "IP" with the stand-in's
''' ports in the settings, Connetti with the code typed in frmLogin. The stand-in plays a
''' DEFENDER64 (model 3), the model that New offers first.
''' </summary>
<Collection("Program")>
Public Class PanelExchangeTests
    Implements IDisposable

    Private Const PanelCode As String = "123456"
    Private ReadOnly Main As frmMain
    ''' <summary>The texts of the message boxes closed while a step ran.</summary>
    Private ReadOnly Messages As New List(Of String)

    Public Sub New(ByVal fixture As MainWindowFixture)
        Main = fixture.Main
        ' As GetCommandLineArguments leaves them when no object is named on the command line.
        modCE64.LclSelectObj.ObjectKey = String.Empty
        modCE64.LclSelectObj.ObjectId = String.Empty
    End Sub

    ''' <summary>
    ''' Runs the step while a timer answers the dialogs it opens: frmLogin gets the code and OK,
    ''' frmType OK (DEFENDER64/64M), a message box is noted and closed.
    ''' </summary>
    Private Sub WithDialogs(ByVal code As String, ByVal stepToRun As Action)
        Dialogs.WithDialogs(code, Nothing, Messages, Nothing, stepToRun)
    End Sub



    Private Sub Connect(ByVal code As String)
        WithDialogs(code, Sub()
                              Main.cmdMainConnect.PerformClick()
                              PumpUntil(Function() Main.LclCE64DRv.CE64TDrvStatoConnessione <> CE64TDriver.CE64TStatoDrv.CE64TSesConnInCorso AndAlso modCE64.AzioneSelezionata = 0, 150000)
                          End Sub)
    End Sub

    <Fact>
    Public Sub WrongPanelCodeShowsTheRefusalAndStaysDisconnected()
        Using panel As New StandInPanel(PanelCode, "--model", "3")
            PointAt(Main, panel)
            Connect("999999")
            PumpUntil(Function() Messages.Count > 0, 10000)
            Assert.Contains(Messages, Function(m) m.Contains("Wrong panel code"))
            Assert.False(Main.LclCE64DRv.CE64TDrvConnessioneAbilitata)
            Assert.Equal("Connetti", Main.cmdMainConnect.Text)
        End Using
    End Sub

    ''' <summary>
    ''' With no plant open, Connetti reads the panel into a new plant: a CE64's (model 0) has its
    ''' model's areas, partitions, lines and users, and its line folder offers to add a line. Once
    ''' File, Chiudi has closed it, Connetti reads the panel again.
    ''' </summary>
    <Fact>
    Public Sub ConnettiReadsACE64IntoANewPlantAgainAfterClose()
        Using panel As New StandInPanel(PanelCode, "--model", "0")
            PointAt(Main, panel)
            For i As Integer = 1 To 2
                CloseDocuments(Main)
                PumpUntil(Function() Not Main.LclCE64DRv.CE64TDrvConnessioneAbilitata, 10000)
                Connect(PanelCode)
                Dim doc As frmDocument = Assert.Single(Main.MdiChildren.OfType(Of frmDocument)())
                Dim c As CCentrale = modCE64.CentraleCorrente
                Assert.Equal(Pelromex.Utils.PanelFamily.CE64, Main.FamigliaCentrale)
                Assert.Equal({8, 32, 65, 74}, {c.Aree.Count, c.Partizioni.Count, c.Linee.Count, c.Utenti.Count})
                Popup(doc, Nodo(doc, "LA01"))
                Assert.True(Main.mnuAddElement(0).Enabled)
                Main.mnuPopUpTree.HideDropDown()
            Next
        End Using
    End Sub

    ''' <summary>New, frmType's first model: DEFENDER64/64M.</summary>
    Private Sub NewPlant()
        WithDialogs(PanelCode, Sub() Main.mnuNuovo.PerformClick())
    End Sub

    <Fact>
    Public Sub RightPanelCodeConnectsTheOpenPlantAndDisconnects()
        Using panel As New StandInPanel(PanelCode, "--model", "3")
            PointAt(Main, panel)
            NewPlant()
            Connect(PanelCode)
            ' The session stays open: no message ends it (the driver's results are not FAIL).
            PumpUntil(Function() Messages.Count > 0, 1500)
            Assert.Empty(Messages)
            Assert.Equal(CShort(CE64TDriver.CE64TStatoDrv.CE64TSesConnOK), Main.LclCE64DRv.CE64TDrvStatoConnessione)
            Assert.True(modCE64.CentraleCorrente.Connessa)
            Assert.Contains("= ON", Main.sbStatusBar.Items(2).Text)
            Main.cmdMainConnect.PerformClick()
            Assert.True(PumpUntil(Function() Not Main.LclCE64DRv.CE64TDrvConnessioneAbilitata, 10000))
            Assert.False(modCE64.CentraleCorrente.Connessa)
        End Using
    End Sub

    ''' <summary>
    ''' Runs a read or send from its menu item until the request cycle has ended it (a new plant
    ''' sends every user: about 45 seconds).
    ''' </summary>
    Private Sub RunAction(ByVal item As ToolStripItem)
        WithDialogs(PanelCode, Sub()
                                   item.PerformClick()
                                   Assert.True(PumpUntil(Function() modCE64.AzioneSelezionata = 0, 150000), "the action did not end")
                               End Sub)
    End Sub

    ''' <summary>
    ''' In the plant's window: area 2 added from the plant's node, two areas named, three lines added
    ''' to the second one from its popup, each named and typed, a user added to the first one, named
    ''' and typed, two events ticked on output 1's page. Returns the lines' keys.
    ''' </summary>
    Private Function FillPlant() As String()
        Dim c As CCentrale = modCE64.CentraleCorrente
        Dim doc As frmDocument = Main.frmChildren.Item(CStr(c.Numero))
        AggiungiArea(doc)
        For Each a As String() In {New String() {"A01", "Ingresso"}, New String() {"A02", "Garage"}}
            doc.trvwCentrale.SelectedNode = Nodo(doc, a(0))
            doc.txtArea(1).Text = a(1)
        Next
        For n As Integer = 0 To 2
            Popup(doc, Nodo(doc, "LA02"))
            Main.mnuAddElement(0).PerformClick()
            doc.trvwCentrale.SelectedNode = Nodo(doc, "LA02").Nodes(n)
            doc.txtLinea(0).Text = "Porta " & (n + 1)
            doc.cmbTipoLinea.SelectedIndex = n + 1
        Next
        Popup(doc, Nodo(doc, "XA01"))
        Main.mnuAddElement(0).PerformClick()
        doc.trvwCentrale.SelectedNode = Nodo(doc, "XA01").Nodes(0)
        doc.txtUtenti(1).Text = "Mario"
        doc.optTipoUtente(2).Checked = True
        TickOutputEvents(doc, 5, 7)
        Return Nodo(doc, "LA02").Nodes.Cast(Of TreeNode)().Select(Function(l) "L" & Strings.Right(l.Text, 2)).ToArray()
    End Function

    ''' <summary>
    ''' Ticks events (code, no item) on output 1's page. The output is first taken into area 1 with
    ''' the area's outputs folder's "Aggiungi Uscita" (a DEFENDER's output page offers no area).
    ''' </summary>
    Private Sub TickOutputEvents(ByVal doc As frmDocument, ParamArray codici() As Integer)
        If Nodo(doc, "U01") Is Nothing Then
            Popup(doc, Nodo(doc, "OA01"))
            Main.mnuAddElement(0).PerformClick()
        End If
        doc.trvwCentrale.SelectedNode = Nodo(doc, "U01")
        For Each codice As Integer In codici
            ClickNode(doc.trvwEvUscita(0), modCE64.FindNode(doc.trvwEvUscita(0).Nodes, Chr(codice) & Chr(0), True), MouseButtons.Left)
        Next
    End Sub

    <Fact>
    Public Sub SentPlantReadsBackIntoANewPlant()
        Using panel As New StandInPanel(PanelCode, "--model", "3")
            Dim linee As String() = SendFilledPlant(panel)
            Dim sent As CCentrale = modCE64.CentraleCorrente
            ' The panel keeps the short names of lines (table 0) and users (16) and a record an
            ' event of output 1.
            Dim memory As String() = IO.File.ReadAllLines(panel.MemoryFile)
            For Each k As String In {"11 0 0 :", "11 16 0 :", "119 0 0 0 :", "119 0 0 1 :"}
                Assert.Contains(memory, Function(l) l.StartsWith(k))
            Next

            ReadIntoNewPlant()
            Dim c As CCentrale = modCE64.CentraleCorrente
            Assert.Equal("Ingresso", c.Aree("A01").Nome)
            Assert.Equal("Garage", c.Aree("A02").Nome)
            For n As Integer = 0 To 2
                Assert.True(c.Linee(linee(n)).Definita)
                Assert.Equal("Porta " & (n + 1), c.Linee(linee(n)).Nome)
                Assert.Equal(sent.Linee(linee(n)).Tipo, c.Linee(linee(n)).Tipo)
                Assert.Equal(CShort(2), c.Linee(linee(n)).Area)
            Next
            Assert.False(c.Linee("L" & Format(CInt(Strings.Right(linee(2), 2)) + 1, "00")).Definita)
            Assert.Equal("Mario", c.Utenti("XU01").Nome)
            Assert.Equal(CByte(2), c.Utenti("XU01").Tipo)
            Assert.Equal(CByte(1), c.Utenti("XU01").Area)
            Assert.Equal(CShort(2), c.Uscite("U01")(0))
            Assert.Equal({Chr(5) & Chr(0), Chr(7) & Chr(0)}, {c.Uscite("U01").GetEventiUscita(0), c.Uscite("U01").GetEventiUscita(1)})
        End Using
    End Sub

    ''' <summary>Points at the stand-in, connects a new plant filled as FillPlant fills it and sends it whole; returns FillPlant's lines.</summary>
    Private Function SendFilledPlant(ByVal panel As StandInPanel) As String()
        PointAt(Main, panel)
        NewPlant()
        Connect(PanelCode)
        SendFilledPlant = FillPlant()
        RunAction(Main.mnuDownLoad)
    End Function

    ''' <summary>Disconnects, then reads the panel into a new plant through a new connection.</summary>
    Private Sub ReadIntoNewPlant()
        Disconnect(Main)
        NewPlant()
        Connect(PanelCode)
        RunAction(Main.mnuUpload)
    End Sub

    <Fact>
    Public Sub ChangedLineAndOutputEventAloneAreSentAndReadBack()
        Using panel As New StandInPanel(PanelCode, "--model", "3")
            PointAt(Main, panel)
            NewPlant()
            Connect(PanelCode)
            Dim doc As frmDocument = Main.frmChildren.Item(CStr(modCE64.CentraleCorrente.Numero))
            TickOutputEvents(doc)
            ' A new plant goes out whole; then the second line alone is changed and an event ticked
            ' on output 1's page: the line, the output and its event are sent.
            RunAction(Main.mnuDownLoad)
            Dim before As String() = IO.File.ReadAllLines(panel.MemoryFile)
            Dim l As CLinea = modCE64.CentraleCorrente.Linee("L02")
            l.Definita = True
            l.Tipo = 5
            TickOutputEvents(doc, 9)
            RunAction(Main.mnuDownLoad)
            Assert.Equal(3, SM_invio.SISM.Totale)
            Assert.Equal({"117 1", "119 0 0 0"}, IO.File.ReadAllLines(panel.MemoryFile).Except(before).Select(Function(b) b.Substring(0, b.IndexOf(":")).Trim()))

            ReadIntoNewPlant()
            Assert.True(modCE64.CentraleCorrente.Linee("L02").Definita)
            Assert.Equal(CByte(5), modCE64.CentraleCorrente.Linee("L02").Tipo)
            Assert.Equal(Chr(9) & Chr(0), modCE64.CentraleCorrente.Uscite("U01").GetEventiUscita(0))
        End Using
    End Sub

    ''' <summary>
    ''' Backup (Connessioni, first item) reads the panel's 512 EEPROM pages into NEW_BCK_PATH; once a
    ''' changed line is sent, restore (second item) writes them back and a read shows the line as it
    ''' was. A page takes a tick of CicloLocale (100 ms): about 53 seconds each way.
    ''' </summary>
    <Fact>
    Public Sub BackedUpMemoryIsRestoredOverAChangedPlant()
        Using panel As New StandInPanel(PanelCode, "--model", "3")
            Dim linea As String = SendFilledPlant(panel)(1)
            Dim tipo As Byte = modCE64.CentraleCorrente.Linee(linea).Tipo
            RunAction(Main.mnuBackUp(0))
            Assert.True(IO.File.Exists(modCE64.NEW_BCK_PATH & "EEPR511.dat"))
            modCE64.CentraleCorrente.Linee(linea).Tipo = 5
            RunAction(Main.mnuDownLoad)
            RunAction(Main.mnuBackUp(1))

            ReadIntoNewPlant()
            Assert.Equal(tipo, modCE64.CentraleCorrente.Linee(linea).Tipo)
            Assert.Equal("Garage", modCE64.CentraleCorrente.Aree("A02").Nome)
        End Using
    End Sub

    ''' <summary>Each test leaves the program as a user would: the link closed.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Main.LclCE64DRv.CE64TDrvConnessioneAbilitata Then Disconnect(Main)
    End Sub

End Class
