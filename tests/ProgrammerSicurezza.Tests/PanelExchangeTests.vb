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
        Dialogs.Connect(Main, code, Nothing, Messages, Nothing, 150000)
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
    ''' model's areas, partitions, lines and users, and its line folder offers to add a line: one is
    ''' added and sent, with area 2 and a partition added to area 1. Disconnetti and Connetti again
    ''' with the plant open: an output added to area 1 from its folder's popup is sent and stays in
    ''' the tree, and the partition is named. Once File, Chiudi has closed it, Connetti reads the
    ''' panel, no longer blank, again: the line, the partition and the output show in their folders.
    ''' The area and the output renamed on that plant, the partition moved to area 2 on its page and
    ''' a second output added from the popup alone are sent and read back, with their names.
    ''' A DEFENDER HYBRID's (model 7) read the same way has its own
    ''' wireless receiver: a sensor added from its folder's popup is listed; given an address on its
    ''' page and sent, it is listed with it once File, Chiudi and Connetti have read the panel again,
    ''' and area 2, added from the plant's node and sent with it, is shown with area 1.
    ''' </summary>
    <Fact>
    Public Sub ConnettiReadsACE64IntoANewPlantAgainAfterClose()
        Using panel As New StandInPanel(PanelCode, "--model", "0")
            PointAt(Main, panel)
            For i As Integer = 1 To 3
                Dim doc As frmDocument = ReadAgain()
                Dim c As CCentrale = modCE64.CentraleCorrente
                Assert.Equal(Pelromex.Utils.PanelFamily.CE64, Main.FamigliaCentrale)
                Assert.Equal({8, 32, 65, 74}, {c.Aree.Count, c.Partizioni.Count, c.Linee.Count, c.Utenti.Count})
                Assert.Equal(Math.Min(i - 1, 1), Nodo(doc, "LA01").Nodes.Count)
                Assert.Equal(i - 1, Nodo(doc, "OA01").Nodes.Count)
                Assert.Equal(If(i = 2, 1, 0), Nodo(doc, "PA01").Nodes.Count)
                Popup(doc, Nodo(doc, "LA01"))
                Assert.True(Main.mnuAddElement(0).Enabled)
                If i = 1 Then
                    Main.mnuAddElement(0).PerformClick()
                    AggiungiArea(doc)
                    Popup(doc, Nodo(doc, "PA01"))
                    Main.mnuAddElement(0).PerformClick()
                Else
                    Main.mnuPopUpTree.HideDropDown()
                End If
                If i = 2 Then
                    doc.trvwCentrale.SelectedNode = Nodo(doc, "A01")
                    doc.txtArea(1).Text = "Ingresso"
                    doc.trvwCentrale.SelectedNode = Nodo(doc, "P01")
                    doc.cmbPartArea.SelectedIndex = doc.cmbPartArea.FindString("A02")
                    doc.trvwCentrale.SelectedNode = Nodo(doc, "OA01").Nodes(0)
                    doc.txtUscita(0).Text = "Sirena"
                    Popup(doc, Nodo(doc, "OA01"))
                    Main.mnuAddElement(0).PerformClick()
                End If
                If i < 3 Then
                    Assert.True(PumpUntil(Function() Main.mnuDownLoad.Enabled, 10000))
                    RunAction(Main.mnuDownLoad)
                End If
                If i = 1 Then
                    Disconnect(Main)
                    Connect(PanelCode)
                    Popup(doc, Nodo(doc, "OA01"))
                    Main.mnuAddElement(0).PerformClick()
                    doc.trvwCentrale.SelectedNode = Nodo(doc, "PA01").Nodes(0)
                    doc.txtPartizione(1).Text = "Notte"
                    RunAction(Main.mnuDownLoad)
                    Assert.Equal(1, Nodo(doc, "OA01").Nodes.Count)
                End If
                If i = 3 Then Assert.Equal("P01", Nodo(doc, "PA02").Nodes(0).Name)
            Next
            Dim c3 As CCentrale = modCE64.CentraleCorrente
            Assert.Equal({"Ingresso", "Sirena", "Notte"}, {c3.Aree("A01").Nome, c3.Uscite("U01").Nome, c3.Partizioni("P01").Nome})
        End Using
        Using panel As New StandInPanel(PanelCode, "--model", "7")
            PointAt(Main, panel)
            Dim doc As frmDocument = ReadAgain()
            Popup(doc, Nodo(doc, "A01").Nodes(0).Nodes(0))
            Main.mnuAddElement(0).PerformClick()
            Assert.Equal(1, doc.ListaSensoriWL.RowCount)
            doc.trvwCentrale.SelectedNode = Nodo(doc, "A01").Nodes(0).Nodes(0).Nodes(0)
            doc.IFR_Sen_HA.Text = "12AB34-64"
            GetType(Control).GetMethod("OnLostFocus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(doc.IFR_Sen_HA, {EventArgs.Empty})
            AggiungiArea(doc)
            RunAction(Main.mnuDownLoad)
            doc = ReadAgain()
            Assert.Equal({"A01", "A02"}, doc.trvwCentrale.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Name))
            doc.trvwCentrale.SelectedNode = Nodo(doc, "A01").Nodes(0).Nodes(0)
            Assert.Equal("12AB34-64", doc.ListaSensoriWL.Rows(0).Cells(1).Value)
        End Using
    End Sub

    ''' <summary>
    ''' A CE64's send (an area renamed on the plant read) loses its link (the stand-in stops once
    ''' the send has written its first block): the plant's window is usable again. Started again on
    ''' the same memory, Connetti takes up the open plant and Invia ends, its menus back.
    ''' </summary>
    <Fact>
    Public Sub ACE64SendEndsAfterADroppedLink()
        Dim Memoria As String = Path.GetTempFileName()
        Dim Doc As frmDocument
        Using panel As New StandInPanel(PanelCode, "--model", "0", "--memory", Memoria)
            PointAt(Main, panel)
            Doc = ReadAgain()
            Doc.trvwCentrale.SelectedNode = Nodo(Doc, "A01")
            Doc.txtArea(1).Text = "Casa"
            Assert.True(PumpUntil(Function() Main.mnuDownLoad.Enabled, 10000))
            Main.mnuDownLoad.PerformClick()
            Assert.True(PumpUntil(Function() New FileInfo(Memoria).Length > 0, 30000))
        End Using
        Assert.True(PumpUntil(Function() Not Main.LclCE64DRv.CE64TDrvConnessioneAbilitata, 10000))
        Assert.True(PumpUntil(Function() Doc.Enabled, 5000))
        Using panel As New StandInPanel(PanelCode, "--model", "0", "--memory", Memoria)
            PointAt(Main, panel)
            Connect(PanelCode)
            RunAction(Main.mnuDownLoad)
            Assert.True(PumpUntil(Function() Main.mnuDownLoad.Enabled, 10000))
            ' Disconnetti before the panel goes, so no dropped link is left to the next test.
            Disconnect(Main)
        End Using
        File.Delete(Memoria)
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
    ''' and typed, two events, the first line's and all lines' alarm ticked on output 1's page and its
    ''' Stato chosen. Returns the lines' keys.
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
        Dim linee As String() = Nodo(doc, "LA02").Nodes.Cast(Of TreeNode)().Select(Function(l) "L" & Strings.Right(l.Text, 2)).ToArray()
        ClickNode(doc.trvwEvUscita(0), EventoLinea(doc, linee(0)), MouseButtons.Left)
        ClickNode(doc.trvwEvUscita(0), EventoTutteLeLinee(doc), MouseButtons.Left)
        doc.optStatoUscita(1).PerformClick()
        Return linee
    End Function

    ''' <summary>The line's node in the line events of the output's page (its text starts with the line's key).</summary>
    Private Shared Function EventoLinea(ByVal doc As frmDocument, ByVal linea As String) As TreeNode
        Return doc.trvwEvUscita(0).Nodes("EAU_LINEE").Nodes.Cast(Of TreeNode)().First(Function(n) n.Text.StartsWith(linea & " "))
    End Function

    Private Shared Function EventoTutteLeLinee(ByVal doc As frmDocument) As TreeNode
        Return doc.trvwEvUscita(0).Nodes("EAU_LINEE").Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = "Allarme (tutte le linee)")
    End Function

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
            Dim doc As frmDocument = Main.frmChildren(CStr(c.Numero))
            Assert.Equal(linee, Nodo(doc, "LA02").Nodes.Cast(Of TreeNode)().Select(Function(l) l.Name))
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
            Assert.Equal(CShort(4), c.Uscite("U01")(0))
            Assert.Equal({Chr(5) & Chr(0), Chr(7) & Chr(0)}, {c.Uscite("U01").GetEventiUscita(0), c.Uscite("U01").GetEventiUscita(1)})
            doc.trvwCentrale.SelectedNode = Nodo(doc, "U01")
            Assert.Equal(1, EventoLinea(doc, linee(0)).ImageIndex)
            Assert.Equal(1, EventoTutteLeLinee(doc).ImageIndex)
            Assert.True(doc.optStatoUscita(1).Checked)

            ' An area and output 1 renamed on the plant read, and a partition added and named, are
            ' sent and read back.
            doc.txtUscita(0).Text = "Sirena"
            doc.trvwCentrale.SelectedNode = Nodo(doc, "A02")
            doc.txtArea(1).Text = "Cantina"
            Popup(doc, Nodo(doc, "PA02"))
            Main.mnuAddElement(0).PerformClick()
            Dim partizione As String = Nodo(doc, "PA02").Nodes(0).Name
            doc.trvwCentrale.SelectedNode = Nodo(doc, partizione)
            doc.txtPartizione(1).Text = "Notte"
            RunAction(Main.mnuDownLoad)
            ReadIntoNewPlant()
            c = modCE64.CentraleCorrente
            Assert.Equal({"Cantina", "Sirena", "Notte"}, {c.Aree("A02").Nome, c.Uscite("U01").Nome, c.Partizioni(partizione).Nome})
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

    ''' <summary>Points at the stand-in, connects a new plant and reads the panel into it; returns its window.</summary>
    Private Function ReadPanel(ByVal panel As StandInPanel) As frmDocument
        PointAt(Main, panel)
        NewPlant()
        Connect(PanelCode)
        RunAction(Main.mnuUpload)
        Return Main.frmChildren(CStr(modCE64.CentraleCorrente.Numero))
    End Function

    ''' <summary>File, Chiudi and Connetti: the plant closed, the link let go and the panel read again; the plant's window.</summary>
    Private Function ReadAgain() As frmDocument
        CloseDocuments(Main)
        PumpUntil(Function() Not Main.LclCE64DRv.CE64TDrvConnessioneAbilitata, 10000)
        Connect(PanelCode)
        Return Assert.Single(Main.MdiChildren.OfType(Of frmDocument)())
    End Function

    <Fact>
    Public Sub ChangedLineAndOutputEventAloneAreSentAndReadBack()
        Using panel As New StandInPanel(PanelCode, "--model", "3")
            PointAt(Main, panel)
            NewPlant()
            Connect(PanelCode)
            Dim doc As frmDocument = Main.frmChildren.Item(CStr(modCE64.CentraleCorrente.Numero))
            TickOutputEvents(doc)
            ' A new plant with a line added to area 1 from its popup goes out whole; then the line
            ' alone is typed on its page and an event ticked on output 1's page: the line, the
            ' output and its event are sent.
            Popup(doc, Nodo(doc, "LA01"))
            Main.mnuAddElement(0).PerformClick()
            RunAction(Main.mnuDownLoad)
            Dim before As String() = IO.File.ReadAllLines(panel.MemoryFile)
            doc.trvwCentrale.SelectedNode = Nodo(doc, "LA01").Nodes(0)
            doc.cmbTipoLinea.SelectedIndex = 5
            Dim chiave As String = doc.trvwCentrale.SelectedNode.Name
            Dim l As CLinea = modCE64.CentraleCorrente.Linee(chiave)
            TickOutputEvents(doc, 9)
            RunAction(Main.mnuDownLoad)
            Assert.Equal(3, SM_invio.SISM.Totale)
            Assert.Equal({"117 " & (l.Numero - 1), "119 0 0 0"}, IO.File.ReadAllLines(panel.MemoryFile).Except(before).Select(Function(b) b.Substring(0, b.IndexOf(":")).Trim()))

            ReadIntoNewPlant()
            Assert.True(modCE64.CentraleCorrente.Linee(chiave).Definita)
            Assert.Equal(l.Tipo, modCE64.CentraleCorrente.Linee(chiave).Tipo)
            Assert.NotEqual(CByte(0), l.Tipo)
            Assert.Equal(Chr(9) & Chr(0), modCE64.CentraleCorrente.Uscite("U01").GetEventiUscita(0))
        End Using
    End Sub

    ''' <summary>
    ''' Backup (Connessioni, first item) reads the panel's 512 EEPROM pages into NEW_BCK_PATH; once a
    ''' changed line is sent, restore (second item) writes them back and a read shows the line as it
    ''' was; disconnected, restore is not offered. A page takes a tick of CicloLocale (100 ms): about
    ''' 53 seconds each way.
    ''' </summary>
    <Fact>
    Public Sub BackedUpMemoryIsRestoredOverAChangedPlant()
        Using panel As New StandInPanel(PanelCode, "--model", "3")
            Dim linea As String = SendFilledPlant(panel)(1)
            Dim tipo As Byte = modCE64.CentraleCorrente.Linee(linea).Tipo
            RunAction(Main.mnuBackUp(0))
            Assert.True(IO.File.Exists(modCE64.NEW_BCK_PATH & "EEPR511.dat"))
            Dim doc As frmDocument = Main.frmChildren.Item(CStr(modCE64.CentraleCorrente.Numero))
            doc.trvwCentrale.SelectedNode = Nodo(doc, linea)
            doc.cmbTipoLinea.SelectedIndex = 5
            Assert.NotEqual(tipo, modCE64.CentraleCorrente.Linee(linea).Tipo)
            RunAction(Main.mnuDownLoad)
            RunAction(Main.mnuBackUp(1))

            ReadIntoNewPlant()
            Assert.Equal(tipo, modCE64.CentraleCorrente.Linee(linea).Tipo)
            Assert.Equal("Garage", modCE64.CentraleCorrente.Aree("A02").Nome)
            ' Disconnected, a new plant shown: restore waits for the session, as backup does.
            Disconnect(Main)
            NewPlant()
            Assert.False(Main.mnuBackUp(1).Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' Runs the step logged in as the administrator, the one operator who sees the hardware tree,
    ''' as modCE64.Main logs in the user of its command line (-u); then as the installer again.
    ''' </summary>
    Private Shared Sub AsAdministrator(ByVal stepToRun As Action)
        Dim Verifica As frmVerifica = ProgrammerSicurezza.My.MyProject.Forms.frmVerifica
        Verifica.CurrOp = modCE64.OperatoreCorrente
        Verifica.Authenticate("ADMIN", "", False)
        Try
            stepToRun()
        Finally
            Verifica.Authenticate("INST", "", False)
        End Try
    End Sub

    ''' <summary>
    ''' A panel with a keypad, an input module of 8 terminals, an output module, a LAN module and a
    ''' dialler read into a new plant: the hardware tree shows them; the input module's page its address
    ''' on the DIP switches and the lines the read tied to its terminals, after the board's 8; the
    ''' output module's its terminals; the plant's tree the dialler's receivers as the read gave them,
    ''' with their page, where a phone number and a name typed are sent and read back, as the names
    ''' typed on the pages of the keypad, the modules and the dialler, with the modules' edits (an
    ''' output module excluded, an input module added at its address, another deleted). A CE64's
    ''' input module at address 2, read by Connetti with no plant open, shows the same way; its
    ''' output module at address 3 is read as an output module, not as I03; its keypad's name typed
    ''' is sent and read back.
    ''' </summary>
    <Fact>
    Public Sub ReadShowsTheInstalledModulesAndTheirLines()
        Dim Memoria As String = Path.GetTempFileName()
        File.WriteAllText(Memoria, "W2 127 0 : 000101" & New String("0"c, 66))
        Using panel As New StandInPanel(PanelCode, "--model", "3", "--module", "keypad:1", "--module", "input:2:8", "--module", "output:0:4", "--module", "lan:1", "--module", "dialler:2", "--memory", Memoria)
            AsAdministrator(Sub()
                                Dim Doc As frmDocument = ReadPanel(panel)
                                Doc.TabControlTrees.SelectedTab = Doc.TabPageHardware
                                For Each Chiave As String In {"T01", "I02", "O00", "W01"}
                                    Assert.NotNull(modCE64.FindNode(Doc.trvwHardWare.Nodes, Chiave, True))
                                Next
                                Doc.trvwHardWare.SelectedNode = modCE64.FindNode(Doc.trvwHardWare.Nodes, "I02", True)
                                Assert.True(Doc.picDocument(4).Visible)
                                Assert.Equal(2, CInt(Doc.DipSwitch(4).Indirizzo))
                                Assert.Equal(8, Doc.grdModuloIN.RowCount)
                                For n As Integer = 1 To 8
                                    Assert.EndsWith("L" & (8 + n).ToString("00"), Doc.grdModuloIN(n - 1))
                                    Assert.Equal(2, CInt(modCE64.CentraleCorrente.Linee("L" & (8 + n).ToString("00")).ModuloIngressi))
                                Next
                                Assert.True(modCE64.CentraleCorrente.Uscite("U08").Definita)
                                Assert.False(modCE64.CentraleCorrente.Uscite("U09").Definita)
                                Doc.trvwHardWare.SelectedNode = modCE64.FindNode(Doc.trvwHardWare.Nodes, "O00", True)
                                Assert.True(Doc.optNUscite(0).Checked)
                                ' Sent with the phone number below: O00 ticked excluded on its page, I00 added from
                                ' the "Moduli linee" folder's popup (at O00's address), I02 deleted with its popup's Elimina.
                                Doc.chkEscluso(8).CheckState = CheckState.Checked
                                For Each Chiave As String In {"I" & Doc.trvwHardWare.Nodes(0).Name, "I02"}
                                    Doc.trvwHardWare.SelectedNode = modCE64.FindNode(Doc.trvwHardWare.Nodes, Chiave, True)
                                    ClickNode(Doc.trvwHardWare, Doc.trvwHardWare.SelectedNode, MouseButtons.Right)
                                    If Chiave = "I02" Then Main.mnuDelElement.PerformClick() Else Main.mnuAddElement(1).PerformClick()
                                Next
                                ChiudiPopup()
                                ' Names typed on the pages of output module O00, keypad T01, input module I00 and the dialler W02.
                                Doc.trvwHardWare.SelectedNode = modCE64.FindNode(Doc.trvwHardWare.Nodes, "O00", True)
                                Doc.txtModuloOUT.Text = "ModOUT"
                                Doc.trvwHardWare.SelectedNode = modCE64.FindNode(Doc.trvwHardWare.Nodes, "T01", True)
                                Doc.txtTastiera(1).Text = "Ingresso"
                                Doc.trvwHardWare.SelectedNode = modCE64.FindNode(Doc.trvwHardWare.Nodes, "I00", True)
                                Doc.txtModuloIN.Text = "ModIN"
                                Doc.trvwHardWare.SelectedNode = modCE64.FindNode(Doc.trvwHardWare.Nodes, "W02", True)
                                Doc.txtMPE(0).Text = "Comb1"
                                ' The dialler's receivers in the plant's tree, the hardware tree shown: R01 alone, defined in area 1 in the panel's memory; its page shows.
                                Doc.TabControlTrees.SelectedTab = Doc.TabPageCentale
                                Assert.Equal({"R01-2"}, modCE64.FindNode(Doc.trvwCentrale.Nodes, "RA012", True).Nodes.Cast(Of TreeNode).Select(Function(n) n.Name))
                                Dim Connessione As TreeNode = modCE64.FindNode(Doc.trvwCentrale.Nodes, "R01-2", True)
                                Doc.trvwCentrale.SelectedNode = Connessione
                                Assert.Equal(Connessione.Text, "R01-2: " & Doc.txtConnessione(1).Text)
                                Assert.Equal("01", Doc.lblConnessione(0).Text)
                                Assert.Equal("N01 - " & Trim(CType(modCE64.CentraleCorrente.GetMPE(2), CCTBUS).Canali("N01").Nome), Doc.lstCanaliConn(0).Items(0).ToString())
                                ' Its phone number and name typed there are sent and read back, with the names above.
                                Doc.txtConnessione(3).Text = "0551234"
                                Doc.txtConnessione(1).Text = "Vigilanza"
                                RunAction(Main.mnuDownLoad)
                                ReadIntoNewPlant()
                                Doc = Main.frmChildren(CStr(modCE64.CentraleCorrente.Numero))
                                Doc.trvwCentrale.SelectedNode = modCE64.FindNode(Doc.trvwCentrale.Nodes, "R01-2", True)
                                Assert.Equal({"0551234", "Vigilanza"}, {Doc.txtConnessione(3).Text, Doc.txtConnessione(1).Text})
                                Doc.TabControlTrees.SelectedTab = Doc.TabPageHardware
                                Doc.trvwHardWare.SelectedNode = modCE64.FindNode(Doc.trvwHardWare.Nodes, "T01", True)
                                Assert.Equal("Ingresso", Doc.txtTastiera(1).Text)
                                Assert.Null(modCE64.FindNode(Doc.trvwHardWare.Nodes, "I02", True))
                                Doc.trvwHardWare.SelectedNode = modCE64.FindNode(Doc.trvwHardWare.Nodes, "I00", True)
                                Assert.Equal(CheckState.Unchecked, Doc.chkEscluso(4).CheckState)
                                Assert.Equal(8, Doc.grdModuloIN.RowCount)
                                Assert.Equal("ModIN", Doc.txtModuloIN.Text)
                                Doc.trvwHardWare.SelectedNode = modCE64.FindNode(Doc.trvwHardWare.Nodes, "W02", True)
                                Assert.Equal("Comb1", Doc.txtMPE(0).Text)
                                Doc.trvwHardWare.SelectedNode = modCE64.FindNode(Doc.trvwHardWare.Nodes, "O00", True)
                                Assert.Equal(CheckState.Checked, Doc.chkEscluso(8).CheckState)
                                Assert.Equal("ModOUT", Doc.txtModuloOUT.Text)
                            End Sub)
        End Using
        File.Delete(Memoria)
        Using panel As New StandInPanel(PanelCode, "--model", "0", "--module", "keypad:1", "--module", "input:2", "--module", "output:3")
            PointAt(Main, panel)
            AsAdministrator(Sub()
                                Dim Doc As frmDocument = ReadAgain()
                                Doc.TabControlTrees.SelectedTab = Doc.TabPageHardware
                                Doc.trvwHardWare.SelectedNode = modCE64.FindNode(Doc.trvwHardWare.Nodes, "I02", True)
                                Assert.True(Doc.picDocument(4).Visible)
                                Assert.Equal(2, CInt(Doc.DipSwitch(4).Indirizzo))
                                ' The output module at 3 is in its own folder alone.
                                Assert.Equal({"I02"}, modCE64.FindNode(Doc.trvwHardWare.Nodes, "I" & Doc.trvwHardWare.Nodes(0).Name, True).Nodes.Cast(Of TreeNode).Select(Function(n) n.Name))
                                Assert.NotNull(modCE64.FindNode(Doc.trvwHardWare.Nodes, "O03", True))
                                ' The keypad's name typed on its page alone is sent and read back.
                                Doc.trvwHardWare.SelectedNode = modCE64.FindNode(Doc.trvwHardWare.Nodes, "T01", True)
                                Doc.txtTastiera(1).Text = "Ingresso"
                                Assert.True(PumpUntil(Function() Main.mnuDownLoad.Enabled, 10000))
                                RunAction(Main.mnuDownLoad)
                                Disconnect(Main)
                                CloseDocuments(Main)
                                Connect(PanelCode)
                                Assert.Equal("Ingresso", modCE64.CentraleCorrente.Tastiere("T01").Nome)
                            End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' A DEFENDER HYBRID read for an administrator (started with -u ADMIN): its wireless receiver, W00
    ''' in the hardware tree, shows on its page its own number, name, version, serial and type.
    ''' </summary>
    <Fact>
    Public Sub TheHybridsReceiverShowsItsOwnPage()
        Using panel As New StandInPanel(PanelCode, "--model", "7")
            CloseDocuments(Main)
            PumpUntil(Function() Not Main.LclCE64DRv.CE64TDrvConnessioneAbilitata, 10000)
            FromCommandLine(Main, panel, PanelCode, "ADMIN",
                            Sub()
                                Connect(Nothing)
                                ' Connect may return before the session is under way: the read's window, the read over.
                                Assert.True(PumpUntil(Function() Main.MdiChildren.OfType(Of frmDocument)().Any() AndAlso modCE64.AzioneSelezionata = 0, 60000), "no read: " & String.Join(" | ", Messages) & " " & Main.sbStatusBar.Items(2).Text & " " & panel.ErrorLog)
                                Dim Doc As frmDocument = Assert.Single(Main.MdiChildren.OfType(Of frmDocument)())
                                Doc.TabControlTrees.SelectedTab = Doc.TabPageHardware
                                Doc.trvwHardWare.SelectedNode = modCE64.FindNode(Doc.trvwHardWare.Nodes, "W00", True)
                                Dim Ricevitore As CModuloEsterno = modCE64.CentraleCorrente.GetMPE(0)
                                Assert.True(Doc.picDocument(19).Visible)
                                Assert.Equal({"00", Ricevitore.Nome, Ricevitore.VersioneString, Ricevitore.SerialString}, {Doc.txtMPE(2).Text, Doc.txtMPE(0).Text, Doc.Versione_MPE.Text, Doc.Serial_MPE.Text})
                                Assert.True(Doc.optMPE(4).Checked)
                                CloseDocuments(Main)
                            End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' Started with -u ADMIN and the panel's code, the first Connetti opens the session without the
    ''' login box: the status bar tells the administrator's level, as after the box, not the installer's.
    ''' </summary>
    <Fact>
    Public Sub TheCommandLinesAdministratorIsTheSessionsUser()
        Using panel As New StandInPanel(PanelCode, "--model", "0")
            FromCommandLine(Main, panel, PanelCode, "ADMIN",
                            Sub()
                                Main.TipoUtenteSessione = 0     ' as a new start's driver
                                CloseDocuments(Main)
                                Connect(Nothing)
                                Assert.Equal("Tecnico in configurazione", Main.sbStatusBar.Items(1).Text)
                                CloseDocuments(Main)
                            End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' A keypad read from the panel: the action chosen for one of its super keys on its page (in the
    ''' hardware tree, an administrator's) is sent and read back into a new plant.
    ''' </summary>
    <Fact>
    Public Sub KeypadSuperKeySurvivesSendAndReadBack()
        Using panel As New StandInPanel(PanelCode, "--model", "3", "--module", "keypad:1")
            AsAdministrator(Sub()
                                Dim Doc As frmDocument = ReadPanel(panel)
                                Doc.TabControlTrees.SelectedTab = Doc.TabPageHardware
                                Doc.trvwHardWare.SelectedNode = modCE64.FindNode(Doc.trvwHardWare.Nodes, "T01", True)
                                Doc.lstSupertasto.SelectedIndex = 2
                                Doc.cmbAzioneSuperTasto(1).SelectedIndex = 5
                                RunAction(Main.mnuDownLoad)

                                ReadIntoNewPlant()
                                Assert.Equal(5, CInt(modCE64.CentraleCorrente.Tastiere("T01").SecondaAzioneTasto(2)))
                            End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' A CT-BUS dialler read from the panel, whose memory holds its first channel in area 1: an event
    ''' chosen for the channel on its page (in the plant tree, the installer's: the program's start
    ''' login) and a prefix typed on the dialler's page, with its area options Blocco Accesso and
    ''' Numero tentativi (past the options' low byte), are sent to the module and read back once
    ''' File, Chiudi and Connetti have read the panel again (a read asks the module's 32 channels
    ''' and 64 receivers: about 25 seconds). Output 1, taken into area 1, is sent with them; the
    ''' board's output 2, never sent, is still on the panel: the area's outputs folder adds it.
    ''' </summary>
    <Fact>
    Public Sub DiallerChannelEventSurvivesSendAndReadBack()
        Dim Memoria As String = Path.GetTempFileName()
        File.WriteAllText(Memoria, "W2 129 0 : 00000101" & New String("0"c, 198))
        Using panel As New StandInPanel(PanelCode, "--model", "3", "--module", "dialler:2", "--memory", Memoria)
            Dim Doc As frmDocument = ReadPanel(panel)
            Doc.trvwCentrale.SelectedNode = modCE64.FindNode(Doc.trvwCentrale.Nodes, "LA01", True)
            Main.mnuAddElement(0).PerformClick()
            Doc.trvwCentrale.SelectedNode = modCE64.FindNode(Doc.trvwCentrale.Nodes, "N01-2", True)
            Assert.True(Doc.picDocument(17).Visible)
            ' The alarm of the area's line 1 (Chr(3), line - 1) becomes one of the channel's events.
            Dim Evento As TreeNode = modCE64.FindNode(Doc.trvwEvCanale.Nodes, Chr(3) & Chr(0), True)
            ClickNode(Doc.trvwEvCanale, Evento, MouseButtons.Left)
            TickOutputEvents(Doc, 5)
            Dim Dialler As String = "D" & Doc.trvwCentrale.Nodes(0).Name & "2"
            Doc.trvwCentrale.SelectedNode = Nodo(Doc, Dialler)
            Doc.txtDialler(1).Text = "7"
            Doc.chkOptTelegest(1).CheckState = CheckState.Checked
            Doc.chkOptTelegest(2).CheckState = CheckState.Checked
            Doc.txtOptTelegest(0).Text = "3"
            RunAction(Main.mnuDownLoad)

            Doc = ReadAgain()
            Assert.Equal(Chr(3) & Chr(0), modCE64.CentraleCorrente(2)("N01").GetEventiCanale(0))
            Doc.trvwCentrale.SelectedNode = Nodo(Doc, Dialler)
            Assert.Equal("7", Doc.txtDialler(1).Text)
            Assert.Equal(CheckState.Checked, Doc.chkOptTelegest(2).CheckState)
            Assert.Equal("3", Doc.txtOptTelegest(0).Text)
            Popup(Doc, Nodo(Doc, "OA01"))
            Main.mnuAddElement(0).PerformClick()
            Assert.NotNull(Nodo(Doc, "U02"))
        End Using
        File.Delete(Memoria)
    End Sub

    ''' <summary>
    ''' A LAN module read from the panel: its page, under an area of the plant, keeps its address,
    ''' DHCP and port through Invia and a read into a new plant, and offers the upload
    ''' once the link is up, and a file chosen with its button goes to the driver's host (the
    ''' stand-in's, 127.0.0.1) on the FTP port, where pyftpdlib plays the module. Sent before the
    ''' server is started, the upload says it failed.
    ''' </summary>
    <Fact>
    Public Sub FileUploadedFromTheLanModulePageArrivesAtTheModule()
        Dim Cartella As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Dim Sorgente As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".bin")
        File.WriteAllText(Sorgente, "firmware")
        Dim Server As Process = Nothing
        Dim Doc As frmDocument = Nothing
        Using panel As New StandInPanel(PanelCode, "--model", "3", "--module", "lan:1")
            Try
                Doc = ReadPanel(panel)
                Dim Pagina As Action = Sub() Doc.trvwCentrale.SelectedNode = modCE64.FindNode(Doc.trvwCentrale.Nodes, "l" & Doc.trvwCentrale.Nodes(0).Name & "1", True)
                Pagina()
                ' Its network settings edited there are sent and read back into a new plant.
                Doc.chkDMCD.Checked = False
                Doc.txtIP.Text = "192.168.1.50"
                Doc.txtApp.Text = "50100"
                RunAction(Main.mnuDownLoad)
                ReadIntoNewPlant()
                Doc = Main.frmChildren(CStr(modCE64.CentraleCorrente.Numero))
                Pagina()
                Assert.Equal({"192.168.1.50", "False", "50100"}, {Doc.txtIP.Text, CStr(Doc.chkDMCD.Checked), Doc.txtApp.Text})
                Assert.True(Doc.picDocument(21).Visible)
                Assert.True(Doc.cmdUp.Visible)
                Using Risposta As Timer = Dialogs.AnswerFileDialog(Sorgente)
                    Clic(Doc.cmdUp)
                End Using
                Clic(Doc.cmdConnect)
                Assert.True(PumpUntil(Function() Doc.Enabled AndAlso Doc.lblInfo(5).Text = "Invio non riuscito", 10000), Doc.lblInfo(5).Text)
                Server = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m pyftpdlib -i 127.0.0.1 -p 21 -w -d " & Cartella) With {.UseShellExecute = False})
                Assert.True(PumpUntil(Function()
                                          Try
                                              Using c As New Net.Sockets.TcpClient("127.0.0.1", 21)
                                              End Using
                                              Return True
                                          Catch ex As Net.Sockets.SocketException
                                              Return False
                                          End Try
                                      End Function, 10000), "pyftpdlib does not listen on port 21")
                Clic(Doc.cmdConnect)
                Dim Arrivato As String = Path.Combine(Cartella, Path.GetFileName(Sorgente))
                ' The upload thread's state changes wait for the window.
                PumpUntil(Function() File.Exists(Arrivato) AndAlso File.ReadAllText(Arrivato) = "firmware", 10000)
                Assert.Equal("firmware", File.ReadAllText(Arrivato))
            Finally
                ' The upload thread ends on its "written" message box, then re-enables the window.
                PumpUntil(Function() Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType().Name.Contains("MessageBox")), 5000)
                For Each Box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name.Contains("MessageBox")).ToList()
                    Box.Close()
                Next
                If Doc IsNot Nothing Then PumpUntil(Function() Doc.Enabled)
                If Server IsNot Nothing Then Server.Kill()
                File.Delete(Sorgente)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' A DEFENDER HYBRID whose receiver has 4 wireless keypads, the first defined with its address
    ''' (the stand-in's memory: configuration 144, the internal receiver with 40 sensors as a new plant
    ''' sends it, map of devices 145, keypad 146 3 0): read by the installer, the receiver is the
    ''' panel's internal one and the keypad is listed in the receiver's "Tastiere" folder; the receiver, sent with
    ''' Invia, still lists it once File, Chiudi and Connetti have read the panel again. Taken off by its
    ''' popup's Elimina and sent, the next read lists none.
    ''' </summary>
    <Fact>
    Public Sub AHybridsWirelessKeypadIsReadAndSentBack()
        Dim Memoria As String = Path.GetTempFileName()
        File.WriteAllLines(Memoria, {"W0 144 : 000228041004" & New String("0"c, 98),
                                     "W0 145 : " & New String("0"c, 76) & "01" & New String("0"c, 62),
                                     "W0 146 3 0 : 03000A0012AB34FFFF0003" & New String("0"c, 12)})
        Using panel As New StandInPanel(PanelCode, "--model", "7", "--memory", Memoria)
            PointAt(Main, panel)
            For Lettura As Integer = 1 To 3
                Dim Doc As frmDocument = ReadAgain()
                Assert.True(CType(modCE64.CentraleCorrente.GetMPE(0), CModuloWL).InternalModule)
                If Lettura = 3 Then
                    Assert.Empty(Nodo(Doc, "kA01w0").Nodes)
                Else
                    Dim Tastiera As TreeNode = Assert.Single(Nodo(Doc, "kA01w0").Nodes.Cast(Of TreeNode)())
                    Assert.Equal("k01w0", Tastiera.Name)
                    If Lettura = 2 Then
                        Popup(Doc, Tastiera)
                        Main.mnuDelElement.PerformClick()
                        ChiudiPopup()
                        Assert.Empty(Nodo(Doc, "kA01w0").Nodes)
                    End If
                    Assert.True(PumpUntil(Function() Main.mnuDownLoad.Enabled, 10000))
                    RunAction(Main.mnuDownLoad)
                End If
            Next
        End Using
        File.Delete(Memoria)
    End Sub

    ''' <summary>A left click on the button, whose handler is its MouseClick.</summary>
    Private Shared Sub Clic(ByVal Pulsante As Control)
        GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Pulsante, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
    End Sub

    ''' <summary>
    ''' Started for an administrator with the panel's link while the panel is down, Connetti fails. Once
    ''' the panel is up on its ports, Connetti's login box takes the code and the panel is read: the
    ''' failed Connetti leaves nothing that closes the new link.
    ''' </summary>
    <Fact>
    Public Sub AnAdministratorsConnettiAfterAFailedOneReadsThePanel()
        Dim Spenta As New StandInPanel(PanelCode, "--model", "0")
        Spenta.Dispose()
        FromCommandLine(Main, Spenta, PanelCode, "ADMIN",
                        Sub()
                            CloseDocuments(Main)
                            Connect(Nothing)
                            Assert.Contains(Messages, Function(m) m.StartsWith("Connessione alla centrale non riuscita"))
                            ' The program idle a moment, as a user is before Connetti again: nothing left pending.
                            Assert.True(PumpUntil(Function() Not Main.Disconnect_needed, 2000))
                            Using panel As New StandInPanel(PanelCode, "--model", "0", "--auth-port", CStr(Spenta.AuthPort), "--config-port", CStr(Spenta.ConfigPort), "--command-port", "0", "--monitor-port", "0")
                                Connect(PanelCode)
                                Assert.Single(Main.MdiChildren.OfType(Of frmDocument)())
                                CloseDocuments(Main)
                            End Using
                        End Sub)
    End Sub

    ''' <summary>Each test leaves the program as a user would: the link closed.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Main.LclCE64DRv.CE64TDrvConnessioneAbilitata Then Disconnect(Main)
    End Sub

    ''' <summary>
    ''' A DEFENDER whose panel record tells an RTC board (122 in the stand-in's memory): on the area's
    ''' "Utente standard di Area" page (the installer's) the summer and winter times' dates are set to
    ''' 29 March and 31 October and 25 December added to the holidays; sent, all are there once File,
    ''' Chiudi and Connetti have read the panel.
    ''' </summary>
    <Fact>
    Public Sub TimeProgrammeAndHolidaysSurviveSendAndReadBack()
        Dim Memoria As String = Path.GetTempFileName()
        File.WriteAllText(Memoria, "122 : 03010000000000")
        Using panel As New StandInPanel(PanelCode, "--model", "3", "--memory", Memoria)
            Dim Doc As frmDocument = ReadPanel(panel)
            Doc.trvwCentrale.SelectedNode = Nodo(Doc, "GY")
            Doc.dtpProgOr(1).Value = New Date(Now.Year, 3, 29)
            Doc.dtpProgOr(2).Value = New Date(Now.Year, 10, 31)
            Doc.grdFeste.CurrentCell = Doc.grdFeste.Rows(0).Cells(0)
            Doc.mvwProgOr.SetDate(New Date(Now.Year, 12, 25))
            Doc.cmdAddFesta(0).PerformClick()
            RunAction(Main.mnuDownLoad)

            Doc = ReadAgain()
            Doc.trvwCentrale.SelectedNode = Nodo(Doc, "GY")
            Assert.Equal({29, 3, 31, 10}, {Doc.dtpProgOr(1).Value.Day, Doc.dtpProgOr(1).Value.Month, Doc.dtpProgOr(2).Value.Day, Doc.dtpProgOr(2).Value.Month})
            Assert.Equal("25", Doc.grdFeste.Rows(0).Cells(0).Value)
        End Using
        File.Delete(Memoria)
    End Sub

    ''' <summary>
    ''' The same panel read for an administrator: an action added from the area's "Admin di
    ''' area(Senza Chiave)" popup, made Inserimento and named on its page is sent and read back.
    ''' </summary>
    <Fact>
    Public Sub AreaActionSurvivesSendAndReadBack()
        Dim Memoria As String = Path.GetTempFileName()
        File.WriteAllText(Memoria, "122 : 03010000000000")
        Using panel As New StandInPanel(PanelCode, "--model", "3", "--memory", Memoria)
            AsAdministrator(Sub()
                                Dim Doc As frmDocument = ReadPanel(panel)
                                Popup(Doc, Nodo(Doc, "GA01"))
                                Main.mnuAddElement(0).PerformClick()
                                Doc.trvwCentrale.SelectedNode = Nodo(Doc, "Z101")
                                Doc.optTipoAzione(1).Checked = True
                                Assert.True(Doc.txtAzione(1).Enabled)
                                Doc.txtAzione(1).Text = "Apertura"
                                RunAction(Main.mnuDownLoad)

                                ReadIntoNewPlant()
                                Doc = Main.frmChildren(CStr(modCE64.CentraleCorrente.Numero))
                                Dim Azione As TreeNode = Nodo(Doc, "Z101")
                                Assert.NotNull(Azione)
                                Doc.trvwCentrale.SelectedNode = Azione
                                Assert.True(Doc.optTipoAzione(1).Checked)
                                Assert.Equal("Apertura", Doc.txtAzione(1).Text)
                            End Sub)
        End Using
        File.Delete(Memoria)
    End Sub

    ''' <summary>
    ''' A CT-BUS dialler read from the panel, whose memory holds its first three channels in area 1:
    ''' on their pages they are made Vocale, SMS (with its text and a name) and Telecomando, sent and
    ''' read back once File, Chiudi and Connetti have read the panel again: each page shows its type,
    ''' the SMS channel's its text and name. The SMS tab's delay is each channel's own. Receiver R01-1
    ''' (defined in the panel's memory) named and the LAN module's page set after that send, the plant
    ''' saved with Salva con nome, closed and opened again, takes the name typed for channel N01-1;
    ''' Invia sends it with the file's receiver name and network settings, which the LAN page was not
    ''' opened for.
    ''' </summary>
    <Fact>
    Public Sub DiallerChannelTypesSurviveSendAndReadBack()
        Dim Memoria As String = Path.GetTempFileName()
        File.WriteAllLines(Memoria, {0, 1, 2}.Select(Function(i) "W1 129 " & i & " : 0" & i & "000101" & New String("0"c, 198)).Append("W1 127 0 : 000101" & New String("0"c, 66)))
        Dim Impianto As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".dat")
        Using panel As New StandInPanel(PanelCode, "--model", "3", "--module", "dialler:1", "--module", "lan:2", "--memory", Memoria)
            Dim Doc As frmDocument = ReadPanel(panel)
            For Tipo As Integer = 1 To 3
                Doc.trvwCentrale.SelectedNode = Nodo(Doc, "N0" & Tipo & "-1")
                Doc.optTipoCanale(Tipo).PerformClick()
            Next
            Doc.trvwCentrale.SelectedNode = Nodo(Doc, "N02-1")
            Doc.txtSMS.Text = "Allarme ingresso"
            Doc.txtCanale(1).Text = "Vigilanza"
            Doc.txtCanaleSMS.Text = "20"
            Doc.trvwCentrale.SelectedNode = Nodo(Doc, "N03-1")
            Assert.Equal("0", Doc.txtCanaleSMS.Text)
            Doc.trvwCentrale.SelectedNode = Nodo(Doc, "N02-1")
            Assert.Equal("20", Doc.txtCanaleSMS.Text)
            RunAction(Main.mnuDownLoad)
            Doc.trvwCentrale.SelectedNode = Nodo(Doc, "R01-1")
            Doc.txtConnessione(1).Text = "Questura"
            Dim Lan As Action = Sub() Doc.trvwCentrale.SelectedNode = Nodo(Doc, "l" & Doc.trvwCentrale.Nodes(0).Name & "2")
            Lan()
            Doc.chkDMCD.Checked = False
            Doc.txtIP.Text = "192.168.1.50"
            Doc.txtApp.Text = "50100"
            Using Risposta As Timer = Dialogs.AnswerFileDialog(Impianto)
                Main.mnuSaveAs.PerformClick()
            End Using
            Assert.True(PumpUntil(Function() modCE64.AzioneSelezionata = 0 And Not modCE64.LclOptions.UploadInProgress, 30000))
            Disconnect(Main)
            CloseDocuments(Main)
            Using Risposta As Timer = Dialogs.AnswerFileDialog(Impianto)
                Main.mnuApri.PerformClick()
            End Using
            Connect(PanelCode)
            Doc = Main.frmChildren(CStr(modCE64.CentraleCorrente.Numero))
            Doc.trvwCentrale.SelectedNode = Nodo(Doc, "N01-1")
            Doc.txtCanale(1).Text = "Portineria"
            RunAction(Main.mnuDownLoad)

            Doc = ReadAgain()
            For Tipo As Integer = 1 To 3
                Doc.trvwCentrale.SelectedNode = Nodo(Doc, "N0" & Tipo & "-1")
                Assert.True(Doc.optTipoCanale(Tipo).Checked, "N0" & Tipo & "-1")
            Next
            Doc.trvwCentrale.SelectedNode = Nodo(Doc, "N01-1")
            Assert.Equal("Portineria", Doc.txtCanale(1).Text)
            Doc.trvwCentrale.SelectedNode = Nodo(Doc, "N02-1")
            Assert.Equal("Allarme ingresso", Doc.txtSMS.Text)
            Assert.Equal("Vigilanza", Doc.txtCanale(1).Text)
            Doc.trvwCentrale.SelectedNode = Nodo(Doc, "R01-1")
            Assert.Equal("Questura", Doc.txtConnessione(1).Text)
            Lan()
            Assert.Equal({"192.168.1.50", "False", "50100"}, {Doc.txtIP.Text, CStr(Doc.chkDMCD.Checked), Doc.txtApp.Text})
        End Using
        File.Delete(Memoria)
        File.Delete(Impianto)
    End Sub

End Class
