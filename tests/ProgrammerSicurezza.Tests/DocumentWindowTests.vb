Imports System.Reflection
Imports System.Windows.Forms
Imports ProgrammerSicurezza
Imports Xunit

''' <summary>
''' The plant document (frmDocument) as File, New opens it: the model is picked in frmType, whose
''' OK a timer clicks. Each test opens its own plant.
''' </summary>
<Collection("Program")>
Public Class DocumentWindowTests

    Private ReadOnly Main As frmMain

    Public Sub New(ByVal fixture As MainWindowFixture)
        Main = fixture.Main
        ' A session the class before left closing (its Dispose waits 10 s at most) keeps the program
        ' busy: File, Open would then show no dialog.
        Dialogs.PumpUntil(Function() Not modMain.BkgrndActivity AndAlso Not Main.LclCE64DRv.CE64TDrvConnessioneAbilitata)
    End Sub

    Private Function NuovoImpianto(Optional ByVal Modello As String = "DEFENDER64/64M") As frmDocument
        Dim Tipo As frmType = ProgrammerSicurezza.My.MyProject.Forms.frmType
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               If Tipo.Visible Then t.Stop() : Tipo.MenuModello.SelectedItem = Modello : Tipo._ComOk_0.PerformClick()
                           End Sub
        t.Start()
        Main.mnuNuovo.PerformClick()
        Application.DoEvents()
        Return Main.frmChildren.Item(CStr(modCE64.CentraleCorrente.Numero))
    End Function

    ''' <summary>Shows the hardware tree (its tab, which an administrator's login shows) and selects a node of it.</summary>
    Private Shared Sub NodoHW(ByVal Doc As frmDocument, ByVal Chiave As String)
        Dim Livello As UserCE64T.COperatore.CE64TLivelli = modCE64.OperatoreCorrente.Livello
        modCE64.OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.CE64TAmministratore
        Doc.TabControlTrees.SelectedTab = Doc.TabPageHardware
        modCE64.OperatoreCorrente.Livello = Livello
        Doc.trvwHardWare.SelectedNode = modCE64.FindNode(Doc.trvwHardWare.Nodes, Chiave, True)
    End Sub

    ''' <summary>The keys of the nodes in the hardware tree's folder of a kind (its letter and the root's key).</summary>
    Private Shared Function CartellaHW(ByVal Doc As frmDocument, ByVal Lettera As String) As IEnumerable(Of String)
        Return modCE64.FindNode(Doc.trvwHardWare.Nodes, Lettera & Doc.trvwHardWare.Nodes(0).Name, True).Nodes.Cast(Of TreeNode).Select(Function(n) n.Name)
    End Function

    ''' <summary>
    ''' On the line page, sensitivity mode 1 chosen; the pulses typed (and the box left), the
    ''' sensitivity raised with its arrow. Returns the two values shown.
    ''' </summary>
    Private Shared Function Sensibilità(ByVal Doc As frmDocument) As Decimal()
        Doc.optSensibilità(1).PerformClick()
        Doc.UpDownLinea(0).Text = "3"
        GetType(NumericUpDown).GetMethod("ValidateEditText", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Doc.UpDownLinea(0), Nothing)
        Doc.UpDownLinea(5).UpButton()
        Assert.Equal(3D, Doc.UpDownLinea(0).Value)
        Return {Doc.UpDownLinea(0).Value, Doc.UpDownLinea(5).Value}
    End Function

    Private Shared Sub Tasto(ByVal Doc As frmDocument, ByVal Key As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Doc.trvwCentrale, {New KeyEventArgs(Key)})
    End Sub

    <Fact>
    Public Sub SelectingANodeShowsItsPageFilledFromThePlant()
        ' A CE64 plant, as the command line's -OPN0 makes it.
        Main.CaricaImpianto(True, Pelromex.Utils.PanelModel.CE64T)
        Application.DoEvents()
        Dim Doc As frmDocument = Main.frmChildren.Item(CStr(modCE64.CentraleCorrente.Numero))
        modCE64.CentraleCorrente.Aree("A01").Nome = "Ingresso"
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "A01")
        Assert.True(Doc.picDocument(1).Visible)
        Assert.Equal("01", Doc.txtArea(0).Text)
        Assert.Equal("Ingresso", Doc.txtArea(1).Text)
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "LA01")
        Assert.True(Doc.picDocument(10).Visible)
        ' A new line (type 0) shows its page with its type.
        Main.mnuAddElement(0).PerformClick()
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "LA01").Nodes(0)
        Assert.True(Doc.picDocument(3).Visible)
        Assert.Equal(0, Doc.cmbTipoLinea.SelectedIndex)
        Dim Linea As String = "L" & Strings.Right(Nodo(Doc, "LA01").Nodes(0).Text, 2)
        Dim Valori As Decimal() = Sensibilità(Doc)
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "PA01")
        Assert.True(Doc.picDocument(11).Visible)
        Assert.Equal(Nodo(Doc, "PA01").Nodes.Count, Doc.lstPartArea.Items.Count)
        ' An output added to area 1: an event ticked on its page is kept in its slots and shown again.
        Popup(Doc, Nodo(Doc, "OA01"))
        Main.mnuAddElement(0).PerformClick()
        Dim Uscita As String = Nodo(Doc, "OA01").Nodes(0).Name
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, Uscita)
        ClickNode(Doc.trvwEvUscita(0), modCE64.FindNode(Doc.trvwEvUscita(0).Nodes, "Ev3005", True), MouseButtons.Left)
        Assert.Equal(CShort(5), modCE64.CentraleCorrente.Uscite(Uscita)(0))
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "A01")
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, Uscita)
        Assert.Equal(1, modCE64.FindNode(Doc.trvwEvUscita(0).Nodes, "Ev3005", True).ImageIndex)
        ' Stabile hides its delay and duration (frames 3, 4), and shows no DEFENDER frame over them.
        Doc.optStatoUscita(1).PerformClick()
        Assert.Equal({False, False, False}, {Doc.fraUscita(3).Visible, Doc.fraUscita(4).Visible, Doc.fraUscita(9).Visible})
        ' The line shown again (File, Open takes no CE64 plant) shows the values it keeps.
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, Linea)
        Assert.Equal({True, True}, {Doc.UpDownLinea(0).Visible, Doc.UpDownLinea(5).Visible})
        Assert.Equal(Valori, {Doc.UpDownLinea(0).Value, Doc.UpDownLinea(5).Value})
        modCE64.CentraleCorrente.Modificato = False   ' the name set above: no save prompt on Close
        Doc.Close()
    End Sub

    ''' <summary>
    ''' Digits typed in the window, as Mono hands a typed key to the form (its dialog chars), are
    ''' no shortcuts of the hidden module pages' line and output counts ("&amp;2", "&amp;4", "&amp;8"):
    ''' with no module on show, that ended the program.
    ''' </summary>
    <Fact>
    Public Sub DigitsTypedInTheWindowLeaveTheHiddenModulePagesAlone()
        Dim Doc As frmDocument = NuovoImpianto()
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "A01")
        For Each Cifra As Char In "248"
            GetType(Control).GetMethod("ProcessDialogChar", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Doc.TabControlTrees, {Cifra})
        Next
        Doc.Close()
    End Sub

    <Fact>
    Public Sub EditingTheAreaNameRenamesItsNode()
        Dim Doc As frmDocument = NuovoImpianto()
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "A01")
        Doc.txtArea(1).Text = "Garage"
        Assert.Equal("Garage", modCE64.CentraleCorrente.Aree("A01").Nome)
        Assert.Equal("A01: Garage", Nodo(Doc, "A01").Text)
        Assert.True(modCE64.CentraleCorrente.Modificato)
        modCE64.CentraleCorrente.Modificato = False
        Doc.Close()
    End Sub

    <Fact>
    Public Sub EditsSurviveSaveAndOpen()
        Dim Doc As frmDocument = NuovoImpianto()
        ' Values set in the plant (areas, lines, a user, a channel, the phone book), besides the pages' edits.
        PlantFileTests.Change(modCE64.CentraleCorrente)
        ' The panel's clock board (SchedaRTC, as a read from the panel sets it) shows the node.
        modCE64.CentraleCorrente.SchedaRTC = 1
        Doc.InitTreeCentrale("")
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "GY")
        Assert.True(Doc.picDocument(13).Visible)
        modCE64.CentraleCorrente.Modificato = False
        Doc.dtpProgOr(0).Value = New Date(2026, 3, 4, 5, 6, 0)
        Assert.True(modCE64.CentraleCorrente.Modificato)
        Doc.dtpProgOr(1).Value = New Date(2026, 3, 29, 2, 0, 0)
        ' A holiday: its row in the table, then a double click on the day in the calendar.
        Doc.grdFeste.CurrentCell = Doc.grdFeste.Rows(2).Cells(0)
        Doc.mvwProgOr.SetDate(New Date(2026, 12, 25))
        For i As Integer = 1 To 2
            GetType(MyCalendar).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Doc.mvwProgOr, {New MouseEventArgs(MouseButtons.Left, 1, -5, -5, 0)})
        Next
        Assert.Equal("25", Doc.grdFeste.Rows(2).Cells(0).Value)
        ' An action of area 1 (the clock board's folder shows it): a DEFENDER's has days, dates and
        ' time at once, its days ticked and its time set on its page.
        Popup(Doc, Nodo(Doc, "GA01"))
        Main.mnuAddElement(0).PerformClick()
        Dim Azione As String = Assert.Single(Nodo(Doc, "GA01").Nodes).Name
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, Azione)
        Assert.True(Doc.chkAzioneWeek(0).Enabled)
        Assert.Equal({"Lunedì", "Mercoledì", "Festivi"}, {Doc.chkAzioneWeek(0).Text, Doc.chkAzioneWeek(2).Text, Doc.chkAzioneWeek(7).Text})
        Doc.chkAzioneWeek(0).CheckState = CheckState.Checked
        Doc.chkAzioneWeek(2).CheckState = CheckState.Checked
        Doc.dtpDataAzione(2).Value = Today.AddHours(7.5)
        Dim C As CCentrale = modCE64.CentraleCorrente
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "LA01")
        Main.mnuAddElement(0).PerformClick()
        ' Module 1 (found by a read from the panel) made a combiner on its page: its channels
        ' present, in area 1.
        C.GetMPE(1).Presente = True
        NodoHW(Doc, "W01")
        Doc.optMPE(1).Checked = True
        Assert.IsType(Of CCTBUS)(C.GetMPE(1))
        Doc.TabControlTrees.SelectedTab = Doc.TabPageCentale
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "N01-1")
        Assert.True(Doc.picDocument(17).Visible)
        Assert.Equal(C(1)("N01").Nome, Doc.txtCanale(1).Text)
        Assert.Equal("01", Doc.lblcanale(0).Text)
        Doc.txtCanale(7).Text = "30"   ' its test interval
        ' The alarm of the area's line 1 (Chr(3), line - 1) becomes one of the channel's events.
        Dim Evento As TreeNode = modCE64.FindNode(Doc.trvwEvCanale.Nodes, Chr(3) & Chr(0), True)
        C.Modificato = False
        ClickNode(Doc.trvwEvCanale, Evento, MouseButtons.Left)
        Assert.True(C.Modificato)
        ' Area 1's keypad attempts and lock time (tab Centrale) and an option ticked.
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "A01")
        Doc.UpDownArea(4).Value = 3
        Doc.UpDownArea(5).Value = 60
        Doc.chkOptArea(11).CheckState = CheckState.Checked
        AggiungiArea(Doc)
        ' An output added from area 2's outputs folder: its name renames its node.
        Assert.Equal("Uscite", Nodo(Doc, "OA02").Text)
        Popup(Doc, Nodo(Doc, "OA02"))
        Main.mnuAddElement(0).PerformClick()
        Dim Uscita As String = Nodo(Doc, "OA02").Nodes(0).Name
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, Uscita)
        Doc.txtUscita(0).Text = "Sirena"
        Assert.Equal(Uscita & ": Sirena - " & Uscita, Nodo(Doc, Uscita).Text)
        Doc.optStatoUscita(1).PerformClick()
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "A02")
        Doc.txtArea(1).Text = "Cantina"
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "LA02")
        Main.mnuAddElement(0).PerformClick()
        Dim Linea As String = "L" & Strings.Right(Nodo(Doc, "LA02").Nodes(0).Text, 2)
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "LA02").Nodes(0)
        Assert.True(Doc.picDocument(3).Visible)
        Doc.cmbTipoLinea.SelectedIndex = 2
        Assert.True(Doc.chkOpzioniLinea(1).Enabled)    ' one of a DEFENDER monostable line's options
        Dim Valori As Decimal() = Sensibilità(Doc)
        Doc.chkOpzioniLinea(5).CheckState = CheckState.Checked
        ' Two partitions of area 2, the first described on its page.
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "PA02")
        Tasto(Doc, Keys.Insert)
        Tasto(Doc, Keys.Insert)
        Dim Partizioni As String() = Nodo(Doc, "PA02").Nodes.Cast(Of TreeNode).Select(Function(n) n.Name).ToArray()
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, Partizioni(0))
        Doc.txtPartizione(2).Text = "Piano terra"
        ' A user of area 2 arms both, chosen on the user's partitions tab, the first moved down
        ' with the arrows; a second user is deleted.
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "XA02")
        Tasto(Doc, Keys.Insert)
        Tasto(Doc, Keys.Insert)
        Dim Utente As String = Nodo(Doc, "XA02").Nodes(0).Name
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "XA02").Nodes(1)
        Tasto(Doc, Keys.Delete)
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, Utente)
        Doc.txtUtenti(2).Text = "Titolare"
        Doc.tabControlUtente.SelectedTab = Doc.TabPage33
        Doc.optAttUser(2).Checked = True
        For i As Integer = 0 To 1
            Doc.lstUtentePartizioni(0).SelectedIndex = i
            Doc.cmdUtentePartizioni(0).PerformClick()
        Next
        Doc.lstUtentePartizioni(1).SelectedIndex = 0
        Doc._UpDownUtentePartizioni_0.ButtonDown.PerformClick()
        ' Its expiry option (CheckState, as a click sets it) enables the expiry date.
        Doc.chkoptUtente(2).CheckState = CheckState.Checked
        Assert.True(Doc.dtpValidita(2).Enabled)
        Doc.dtpValidita(2).Value = New Date(2030, 2, 28)
        ' Two input modules, two keypads, an output module, two inserters, an audio module and two
        ' external modules (W00 and W02, beside module 1) added from their folders' popups in the
        ' hardware tree; the second module, the first keypad, the second inserter, the audio
        ' module and W00 deleted with their popup's Elimina; the other keypad of area 2 as well,
        ' ticked on its page.
        For Each Cartella As String In {"I", "I", "T", "T", "O", "C", "C", "H", "W", "W"}
            NodoHW(Doc, Cartella & Doc.trvwHardWare.Nodes(0).Name)
            ClickNode(Doc.trvwHardWare, Doc.trvwHardWare.SelectedNode, MouseButtons.Right)
            If Cartella = "C" Then Assert.Equal("Aggiungi Inseritore", Main.mnuAddElement(0).Text)
            Main.mnuAddElement(If(Cartella = "I", 1, 0)).PerformClick()
        Next
        For Each Atteso As String() In {"C C00 C01", "H H00", "W W00 W01 W02"}.Select(Function(a) a.Split(" "c))
            Assert.Equal(Atteso.Skip(1), CartellaHW(Doc, Atteso(0)).OrderBy(Function(n) n))
        Next
        ' The audio module's page shows its number; its name typed there names its node.
        NodoHW(Doc, "H00")
        Assert.Equal("00", Doc.txtModAscolto(0).Text)
        Doc.txtModAscolto(1).Text = "Ascolto"
        Assert.Equal("H00: Ascolto", Doc.trvwHardWare.SelectedNode.Text)
        For Each Chiave As String In {"I01", "T00", "C01", "H00", "W00"}
            NodoHW(Doc, Chiave)
            ClickNode(Doc.trvwHardWare, Doc.trvwHardWare.SelectedNode, MouseButtons.Right)
            Main.mnuDelElement.PerformClick()
        Next
        ' The deleted module's lines (L11 to L18, after I00's) go to the next module added; the
        ' output module shows its 8 terminals.
        NodoHW(Doc, "I" & Doc.trvwHardWare.Nodes(0).Name)
        ClickNode(Doc.trvwHardWare, Doc.trvwHardWare.SelectedNode, MouseButtons.Right)
        Main.mnuAddElement(1).PerformClick()
        ChiudiPopup()
        NodoHW(Doc, "I01")
        Assert.StartsWith("L11", Doc.grdModuloIN(0))
        NodoHW(Doc, "O00")
        Assert.True(Doc.optNUscite(1).Checked)
        NodoHW(Doc, "T01")
        Doc.chkAreeTastiera(1).CheckState = CheckState.Checked
        NodoHW(Doc, "C00")
        Doc.chkAreeInseritore(1).CheckState = CheckState.Checked
        Doc.chkEscluso(7).CheckState = CheckState.Checked
        Doc = SalvaERiapri(Doc)
        Assert.Equal(CByte(Pelromex.Utils.PanelModel.DEFENDER64), modCE64.CentraleCorrente.ModelloCentrale)
        Assert.Equal(65, modCE64.CentraleCorrente.Linee.Count)   ' the model's lines and the one after them
        PlantFileTests.AssertChanged(modCE64.CentraleCorrente)
        Assert.Equal(New Date(2026, 3, 4, 5, 6, 0), modCE64.CentraleCorrente.ProgrammatoreOrario.DataOraCentrale)
        Assert.Equal(New Date(2026, 3, 29, 2, 0, 0), modCE64.CentraleCorrente.ProgrammatoreOrario.DataOraLegale)
        Assert.Equal(25, CInt(modCE64.CentraleCorrente.Feste("F03").Giorno))
        Assert.Equal(12, CInt(modCE64.CentraleCorrente.Feste("F03").Mese))
        Assert.Equal(Chr(3) & Chr(0), modCE64.CentraleCorrente(1)("N01").GetEventiCanale(0))
        Assert.Equal("Sirena", modCE64.CentraleCorrente.Uscite(Uscita).Nome)
        Assert.Equal(32, modCE64.CentraleCorrente.Linee(Linea).Opzioni And 32)
        With modCE64.CentraleCorrente.Utenti(Utente)
            Assert.Equal(New Date(2030, 2, 28), New Date(.AnnoScadenza, .MeseScadenza, .GiornoScadenza))
        End With
        Assert.Equal("Cantina", modCE64.CentraleCorrente.Aree("A02").Nome)
        Assert.Equal(2, modCE64.CentraleCorrente.Linee(Linea).Area)
        Assert.Equal(2, CInt(modCE64.CentraleCorrente.Linee(Linea).Tipo))
        ' The line was left unnamed: an opened plant gives it its default name.
        Assert.Equal(modCE64.CentraleCorrente.Linee(Linea).GetDefaultName(modCE64.CentraleCorrente.ModelloCentrale), modCE64.CentraleCorrente.Linee(Linea).Nome)
        Assert.Equal({CInt(Strings.Right(Partizioni(1), 2)) - 1, CInt(Strings.Right(Partizioni(0), 2)) - 1}, {CInt(modCE64.CentraleCorrente.Utenti(Utente)(1)), CInt(modCE64.CentraleCorrente.Utenti(Utente)(2))})
        Assert.False(modCE64.CentraleCorrente.Modificato)
        ' The opened plant's tree and pages show what was stored.
        Assert.Equal({"A01", "A02"}, Doc.trvwCentrale.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Name))
        Assert.Equal("A02: Cantina", Nodo(Doc, "A02").Text)
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "A01")
        Assert.Equal({3D, 60D, CheckState.Checked}, {Doc.UpDownArea(4).Value, Doc.UpDownArea(5).Value, Doc.chkOptArea(11).CheckState})
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "A02")
        Assert.Equal("02", Doc.txtArea(0).Text)
        Assert.Equal({0D, 1D, CheckState.Unchecked}, {Doc.UpDownArea(4).Value, Doc.UpDownArea(5).Value, Doc.chkOptArea(11).CheckState})   ' a new DEFENDER area's
        ' The DEFENDER's Stabile output shows its delay in h/m/s (frame 9) alone.
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, Uscita)
        Assert.True(Doc.optStatoUscita(1).Checked)
        Assert.Equal({True, False, False, False}, {Doc.fraUscita(9).Visible, Doc.fraUscita(10).Visible, Doc.fraUscita(3).Visible, Doc.fraUscita(4).Visible})
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, Linea)
        Assert.True(Doc.chkOpzioniLinea(1).Enabled)
        Assert.Equal({True, True}, {Doc.UpDownLinea(0).Visible, Doc.UpDownLinea(5).Visible})
        Assert.Equal(Valori, {Doc.UpDownLinea(0).Value, Doc.UpDownLinea(5).Value})
        Assert.Equal(CheckState.Checked, Doc.chkOpzioniLinea(5).CheckState)
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, Partizioni(0))
        Assert.Equal("Piano terra", Doc.txtPartizione(2).Text)
        Assert.Equal("A02: Cantina", Doc.cmbPartArea.Text)
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, Partizioni(1))
        Assert.Equal(Strings.Right(Partizioni(1), 2), Doc.txtPartizione(0).Text)
        Assert.Equal("", Doc.txtPartizione(2).Text)
        Assert.Single(Nodo(Doc, "XA02").Nodes)
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, Utente)
        Assert.Equal("Titolare", Doc.txtUtenti(2).Text)
        Assert.True(Doc.optAttUser(2).Checked)
        Assert.Equal(CheckState.Checked, Doc.chkoptUtente(2).CheckState)
        Assert.Equal(Partizioni(1), Strings.Left(Doc.lstUtentePartizioni(1).Items(0), 3))
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, Azione)
        Assert.Equal({True, False, True}, {Doc.chkAzioneWeek(0).Checked, Doc.chkAzioneWeek(1).Checked, Doc.chkAzioneWeek(2).Checked})
        Assert.Equal("07:30", Doc.dtpDataAzione(2).Value.ToString("HH:mm"))
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "N01-1")
        Assert.Equal("30", Doc.txtCanale(7).Text)
        NodoHW(Doc, "I00")
        Assert.False(modCE64.CentraleCorrente.Modificato)   ' the pages shown, then the hardware tree, change nothing
        For Each Atteso As String() In {"I I00 I01", "T T01", "C C00", "H", "W W01 W02"}.Select(Function(a) a.Split(" "c))
            Assert.Equal(Atteso.Skip(1), CartellaHW(Doc, Atteso(0)))
        Next
        ' The keypad's page: its number and address, areas 1 (a new keypad's) and 2, LED and buzzer (a new keypad's).
        NodoHW(Doc, "T01")
        Assert.Equal({"01", "1", "True", "True", "False", "True", "True"}, {Doc.txtTastiera(0).Text, CStr(Doc.DipSwitch(6).Indirizzo), CStr(Doc.chkAreeTastiera(0).Checked), CStr(Doc.chkAreeTastiera(1).Checked), CStr(Doc.chkAreeTastiera(2).Checked), CStr(Doc.optRLLED(1).Checked), CStr(Doc.chkBZTastiera(4).Checked)})
        ' The inserter's page: area 2 and Modulo Escluso, as ticked there.
        NodoHW(Doc, "C00")
        Assert.Equal({True, True}, {Doc.chkAreeInseritore(1).Checked, Doc.chkEscluso(7).Checked})
        Doc.Close()
    End Sub

    ''' <summary>
    ''' Saves the plant with File, Save (a new plant asks for its name; saved, it is in the repository,
    ''' which the browser lists) and Save As another file; then a customer field typed on the plant page
    ''' (the tree's root) marks it changed and Save writes that file without asking, another typed is
    ''' saved by Yes to File, Chiudi's question, and File, Open opens the file with both shown.
    ''' </summary>
    Private Function SalvaERiapri(ByVal Doc As frmDocument) As frmDocument
        Dim Cartella As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Dim NomeFile As String = Path.Combine(Cartella, "impianto.dat")
        Dim StandAlone As Boolean = Main.standAloneMode
        ' As modCE64.Main starts without a LAN connection: a save is not sent to the panel.
        Main.standAloneMode = True
        ' The repository folder is this test's own: the one plant the browser lists is this one.
        CE64Repository.CE64Repository.RepositoryFolder = Path.Combine(Cartella, "Repository")
        Try
            ' Each answer is dropped once its menu returns: one left waiting would answer a later
            ' test's dialog with this (deleted) file.
            Using Risposta As Timer = Dialogs.AnswerFileDialog(Path.Combine(Cartella, "villa.dat"))
                Main.mnuSalva.PerformClick()
            End Using
            Assert.True(File.Exists(Path.Combine(Cartella, "villa.dat")))
            Assert.False(modCE64.CentraleCorrente.Modificato)
            Assert.NotEmpty(Directory.GetFiles(Path.Combine(CE64Repository.CE64Repository.RepositoryFolder, "PSPLANT_" & Main.IpKey), "*.DAT"))
            Main.tspRepository.PerformClick()
            Dim Browser = Application.OpenForms.OfType(Of RepositoryBrowser.MainForm)().Single()
            Assert.Single(DirectCast(Browser.Controls.Find("lstPlants", True).Single(), ListBox).Items)
            Browser.Close()
            Using Risposta As Timer = Dialogs.AnswerFileDialog(NomeFile)
                Main.mnuSaveAs.PerformClick()
            End Using
            Assert.True(File.Exists(NomeFile))
            Doc.trvwCentrale.SelectedNode = Doc.trvwCentrale.Nodes(0)
            Doc.txtcliente(2).Text = "Milano"
            Assert.True(modCE64.CentraleCorrente.Modificato)
            ' A dialog shown is cancelled.
            Using Chiesto As Timer = Dialogs.WhenShown(Function(f) f.GetType().Name = "DialogForm", Sub(f) f.Close())
                Main.mnuSalva.PerformClick()
            End Using
            Assert.False(modCE64.CentraleCorrente.Modificato)
            Doc.txtcliente(1).Text = "Via Roma 1"
            Using Si As Timer = Dialogs.WhenShown(Function(f) f.GetType().Name.Contains("MessageBox"),
                                                  Sub(f) Dialogs.AllControls(f).OfType(Of Button)().First(Function(b) b.Text.Contains("Yes")).PerformClick())
                Main.mnuChiudi.PerformClick()
                Application.DoEvents()
            End Using
            ' Plants other test classes left open stay.
            Assert.DoesNotContain(Doc, Main.MdiChildren)
            Dim Aperti As Integer = Main.MdiChildren.OfType(Of frmDocument)().Count()
            Using Risposta As Timer = Dialogs.AnswerFileDialog(NomeFile)
                Main.mnuApri.PerformClick()
            End Using
            Application.DoEvents()
            Assert.Equal(Aperti + 1, Main.MdiChildren.OfType(Of frmDocument)().Count())
            Assert.Equal(NomeFile, modCE64.CentraleCorrente.NomeFile)
            Doc = Main.frmChildren.Item(CStr(modCE64.CentraleCorrente.Numero))
            Doc.trvwCentrale.SelectedNode = Doc.trvwCentrale.Nodes(0)
            Assert.Equal({"Via Roma 1", "Milano"}, {Doc.txtcliente(1).Text, Doc.txtcliente(2).Text})
            Return Doc
        Finally
            CE64Repository.CE64Repository.RepositoryFolder = String.Empty
            Main.standAloneMode = StandAlone
            Directory.Delete(Cartella, True)
        End Try
    End Function

    <Fact>
    Public Sub AreaCopiedAndPastedFromTheMenu()
        Dim Doc As frmDocument = NuovoImpianto()
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "A01")
        Doc.txtArea(1).Text = "Uffici"
        Main.mnuCopia.PerformClick()
        AggiungiArea(Doc)
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "A02")
        Main.mnuIncolla.PerformClick()
        Assert.Equal("Uffici", modCE64.CentraleCorrente.Aree("A02").Nome)
        Assert.Equal(2, modCE64.CentraleCorrente.Aree("A02").Numero)
        ' The tree built again keeps the areas' names.
        Assert.Equal("A02: Uffici", Nodo(Doc, "A02").Text)
        modCE64.CentraleCorrente.Modificato = False
        Doc.Close()
    End Sub

    <Fact>
    Public Sub ANewHybridShowsItsWirelessReceiverAndItsPage()
        ' The receiver inside a DEFENDER HYBRID is the plant's module 0, which area 1's tree shows.
        Dim Doc As frmDocument = NuovoImpianto("DEFENDER HYBRID")
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "A01").Nodes(0)
        Assert.Equal(3, Doc.trvwCentrale.SelectedNode.Nodes.Count)  ' sensors, outputs, remotes
        Assert.Equal("60 min", Doc.IFR_Supervisione.Text)
        ' Each folder's popup adds a device, which its tree, its folder's list and its page show;
        ' saved and opened again, the folders list them.
        Dim Nomi As New List(Of String)
        Dim Riga As Func(Of TreeNode, String) = Function(c) CStr({Doc.ListaSensoriWL, Doc.ListaUsciteWL, Doc.ListaTelecomandiWL}(c.Index).Rows(0).Cells(0).Value)
        For Each Cartella As TreeNode In Doc.trvwCentrale.SelectedNode.Nodes
            Popup(Doc, Cartella)
            Main.mnuAddElement(0).PerformClick()
            Main.mnuPopUpTree.HideDropDown()
            Nomi.Add(Riga(Cartella))
            Doc.trvwCentrale.SelectedNode = Cartella.Nodes(0)
        Next
        ' A house address typed on the sensor's page (left as the Tab key leaves it) is kept.
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "A01").Nodes(0).Nodes(0).Nodes(0)
        Doc.IFR_Sen_HA.Text = "12AB34-64"
        GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Doc.IFR_Sen_HA, {EventArgs.Empty})
        Assert.Equal(Nomi, {Doc.IFR_sen_Nome.Text, Doc.IFR_Usc_nome.Text, Doc.IFR_TC_Nome.Text})
        ' A second sensor taken off by its popup's Elimina frees its line: the next one added takes it.
        Dim Sensori As TreeNode = Nodo(Doc, "A01").Nodes(0).Nodes(0)
        Dim Linee As New List(Of String)
        For i As Integer = 1 To 2
            Popup(Doc, Sensori)
            Main.mnuAddElement(0).PerformClick()
            Linee.Add(CStr(Doc.ListaSensoriWL.Rows(1).Cells(3).Value))
            Popup(Doc, Sensori.Nodes(1))
            Main.mnuDelElement.PerformClick()
            Assert.Single(Sensori.Nodes)
        Next
        ChiudiPopup()
        Assert.Equal(Linee(0), Linee(1))
        Doc = SalvaERiapri(Doc)
        Assert.Single(Nodo(Doc, "A01").Nodes(0).Nodes(0).Nodes)
        For Each Cartella As TreeNode In Nodo(Doc, "A01").Nodes(0).Nodes
            Doc.trvwCentrale.SelectedNode = Cartella
            Assert.Equal(Nomi(Cartella.Index), Riga(Cartella))
        Next
        Assert.Equal("12AB34-64", Doc.ListaSensoriWL.Rows(0).Cells(1).Value)
        modCE64.CentraleCorrente.Modificato = False
        Doc.Close()
    End Sub

    <Fact>
    Public Sub LinesAndUsersAddedCopiedPastedAndDeletedFromThePopupAndKeys()
        Dim Doc As frmDocument = NuovoImpianto()
        For Each Cartella As String In {"LA01", "XA01"}
            Popup(Doc, Nodo(Doc, Cartella))
            If Cartella = "LA01" Then Assert.Equal("Aggiungi Linea", Main.mnuAddElement(0).Text)
            Main.mnuAddElement(0).PerformClick()
            Tasto(Doc, Keys.Insert)
            Dim Primo As TreeNode = Nodo(Doc, Cartella).Nodes(0)
            Doc.trvwCentrale.SelectedNode = Primo
            If Cartella = "LA01" Then Doc.txtLinea(0).Text = "Porta" Else Doc.txtUtenti(1).Text = "Porta"
            Popup(Doc, Primo)
            Main.mnuCopia.PerformClick()
            Popup(Doc, Nodo(Doc, Cartella).Nodes(1))
            Main.mnuIncolla.PerformClick()
            Assert.Contains("Porta", Nodo(Doc, Cartella).Nodes(1).Text)
        Next
        ' The pasted user (its node made anew) is deleted with the Delete key.
        Dim Copia As CUtente = modCE64.CentraleCorrente.Utenti(Nodo(Doc, "XA01").Nodes(1).Name)
        Tasto(Doc, Keys.Delete)
        Assert.False(Copia.Attivo)
        Assert.Equal(1, Nodo(Doc, "XA01").Nodes.Count)
        ' A line leaves a partition with the Delete key (from its area's folder a CE64's is deleted,
        ' not a DEFENDER's); it joins first.
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "PA01")
        Tasto(Doc, Keys.Insert)
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "PA01").Nodes(0)
        Tasto(Doc, Keys.Insert)
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "PA01").Nodes(0).Nodes(0)
        Tasto(Doc, Keys.Delete)
        Assert.Equal(0, Nodo(Doc, "PA01").Nodes(0).Nodes.Count)
        Assert.Equal(0, CInt(modCE64.CentraleCorrente.Linee(Nodo(Doc, "LA01").Nodes(0).Name).Partizione))
        ChiudiPopup()
        modCE64.CentraleCorrente.Modificato = False
        Doc.Close()
    End Sub

    <Fact>
    Public Sub LineDraggedOntoAnotherArea()
        Dim Doc As frmDocument = NuovoImpianto()
        AggiungiArea(Doc)
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "LA01")
        Main.mnuAddElement(0).PerformClick()
        Dim Linea As TreeNode = Nodo(Doc, "LA01").Nodes(0)
        Dim Verso As TreeNode = Nodo(Doc, "LA02")
        Verso.EnsureVisible()
        ' The drag the line's ItemDrag starts, over and onto the other area's lines.
        Dim Punto As Drawing.Point = Doc.trvwCentrale.PointToScreen(Verso.Bounds.Location + New Drawing.Size(2, 2))
        Dim Dati As New DataObject(Linea)
        For Each Passo As String In {"OnDragOver", "OnDragDrop"}
            GetType(Control).GetMethod(Passo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Doc.trvwCentrale, {New DragEventArgs(Dati, 0, Punto.X, Punto.Y, DragDropEffects.Move, DragDropEffects.None)})
        Next
        Assert.Equal(2, modCE64.CentraleCorrente.Linee(Linea.Name).Area)
        Assert.Equal(1, Nodo(Doc, "LA02").Nodes.Count)
        Assert.Equal(0, Nodo(Doc, "LA01").Nodes.Count)
        Assert.True(modCE64.CentraleCorrente.Modificato)
        modCE64.CentraleCorrente.Modificato = False
        Doc.Close()
    End Sub

    <Fact>
    Public Sub AKeypadSuperKeyTakesItsSecondAction()
        Dim Doc As frmDocument = NuovoImpianto()
        Dim Tastiera As CTastiera = modCE64.CentraleCorrente.Tastiere("T01")
        Tastiera.Presente = True    ' as a read from the panel finds it
        NodoHW(Doc, "T01")
        Doc.lstSupertasto.SelectedIndex = 3
        Assert.Equal(8, Doc.cmbAzioneSuperTasto(1).Items.Count)
        Doc.cmbAzioneSuperTasto(1).SelectedIndex = 5
        Assert.Equal(5, CInt(Tastiera.SecondaAzioneTasto(3)))
        ' The key chosen again shows it.
        Doc.lstSupertasto.SelectedIndex = 0
        Doc.lstSupertasto.SelectedIndex = 3
        Assert.Equal(5, Doc.cmbAzioneSuperTasto(1).SelectedIndex)
        ' Another node shown, a language chosen sets the key list's text again: no keypad then.
        Doc.trvwHardWare.SelectedNode = Doc.trvwHardWare.Nodes(0)
        Main.mnuSetLingua(1).PerformClick()
        Main.mnuSetLingua(0).PerformClick()
        modCE64.CentraleCorrente.Modificato = False
        Doc.Close()
    End Sub

    ''' <summary>An administrator's CE64 tree: the area's actions folder adds an action from its popup, which shows its page; the action's Elimina takes it out.</summary>
    <Fact>
    Public Sub ACE64ActionIsAddedFromItsAreaFolder()
        SignIn("ADMIN")
        Try
            Main.CaricaImpianto(True, Pelromex.Utils.PanelModel.CE64T)
            Application.DoEvents()
            Dim Doc As frmDocument = Main.frmChildren.Item(CStr(modCE64.CentraleCorrente.Numero))
            Popup(Doc, Nodo(Doc, "GA01"))
            Main.mnuAddElement(0).PerformClick()
            Doc.trvwCentrale.SelectedNode = Assert.Single(Nodo(Doc, "GA01").Nodes)
            Assert.True(Doc.picDocument(14).Visible)
            Assert.Equal("01", Doc.lblAzione(0).Text)
            ' A second action; the first made Settimanale on days 1 and 3 at 07:30, the second
            ' Periodo from 1/3 to 15/4/2027: each page shows its own after the other's.
            Popup(Doc, Nodo(Doc, "GA01"))
            Main.mnuAddElement(0).PerformClick()
            Dim Azioni As TreeNodeCollection = Nodo(Doc, "GA01").Nodes
            Doc.trvwCentrale.SelectedNode = Azioni(0)
            Doc.optAzioni(0).PerformClick()
            Doc.chkAzioneWeek(0).CheckState = CheckState.Checked
            Doc.chkAzioneWeek(2).CheckState = CheckState.Checked
            Doc.dtpDataAzione(2).Value = Today.AddHours(7.5)
            Doc.trvwCentrale.SelectedNode = Azioni(1)
            Doc.optAzioni(1).PerformClick()
            Doc.dtpDataAzione(0).Value = New Date(2027, 3, 1)
            Doc.dtpDataAzione(1).Value = New Date(2027, 4, 15)
            Doc.trvwCentrale.SelectedNode = Azioni(0)
            Assert.True(Doc.optAzioni(0).Checked)
            Assert.Equal({True, False, True, False, False, False, False, False}, Enumerable.Range(0, 8).Select(Function(i) Doc.chkAzioneWeek(i).Checked))
            Assert.Equal("07:30", Doc.dtpDataAzione(2).Value.ToString("HH:mm"))
            Doc.trvwCentrale.SelectedNode = Azioni(1)
            Assert.True(Doc.optAzioni(1).Checked)
            Assert.DoesNotContain(True, Enumerable.Range(0, 8).Select(Function(i) Doc.chkAzioneWeek(i).Checked))
            Assert.Equal({New Date(2027, 3, 1), New Date(2027, 4, 15)}, {Doc.dtpDataAzione(0).Value.Date, Doc.dtpDataAzione(1).Value.Date})
            ' The first's popup Elimina takes it out: no longer defined, gone from the folder.
            Popup(Doc, Nodo(Doc, "Z101"))
            Main.mnuDelElement.PerformClick()
            ChiudiPopup()
            Assert.Equal("Z102", Assert.Single(Nodo(Doc, "GA01").Nodes).Name)
            Assert.False(modCE64.CentraleCorrente.Azioni("Z101").Definita)
            modCE64.CentraleCorrente.Modificato = False
            Doc.Close()
        Finally
            SignIn("INST")
        End Try
    End Sub

    <Fact>
    Public Sub AUserCodeAnotherUserHasIsRefused()
        Dim Doc As frmDocument = NuovoImpianto()
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "XA01")
        Tasto(Doc, Keys.Insert)
        Tasto(Doc, Keys.Insert)
        Dim Primo As CUtente = modCE64.CentraleCorrente.Utenti(Nodo(Doc, "XA01").Nodes(0).Name)
        Dim Secondo As CUtente = modCE64.CentraleCorrente.Utenti(Nodo(Doc, "XA01").Nodes(1).Name)
        Dim Richieste As New List(Of String)
        ' The code box asks for the code, then for it again; the second user's same code is
        ' refused and asked for anew, and cancelling leaves the code as it was. A message box
        ' (the code taken, its confirmation cancelled) is closed and kept, so the test fails.
        Dim Messaggi As Timer = Dialogs.WhenShown(Function(f) f.GetType().Name.Contains("MessageBox"),
                                                  Sub(f)
                                                      Richieste.Add(Dialogs.MessageText(f))
                                                      f.Close()
                                                  End Sub)
        For Each Risposte As String() In {New String() {"1234", "1234"}, New String() {"1234", Nothing}}
            Doc.trvwCentrale.SelectedNode = Nodo(Doc, "XA01").Nodes(If(Risposte(1) Is Nothing, 1, 0))
            Assert.Equal(Strings.Right(Doc.trvwCentrale.SelectedNode.Name, 2), Doc.lblUtenti(0).Text)   ' the user's number
            Dialogs.AnswerInputBox(Richieste, Risposte)
            GetType(Control).GetMethod("OnEnter", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Doc.txtUtenti(3), {EventArgs.Empty})
        Next
        Messaggi.Dispose()
        Assert.Equal("1234", modMain.BytesArrayToString(Primo.Codice).TrimEnd(Chr(&HFF)))
        Assert.Equal("", modMain.BytesArrayToString(Secondo.Codice).TrimEnd(Chr(&HFF)))
        Assert.Contains(modMain.GetLocaleString(modMain.IDLingua, "str1861"), Richieste(3))
        Assert.StartsWith("Attenzione", Richieste(3))
        modCE64.CentraleCorrente.Modificato = False
        Doc.Close()
    End Sub


    <Fact>
    Public Sub AreaAddedFromTheMenuAndDeletedWithTheDeleteKey()
        Dim Doc As frmDocument = NuovoImpianto()
        Dim Libera As CArea
        Doc.trvwCentrale.SelectedNode = Doc.trvwCentrale.Nodes(0)
        ' Area 1 can never be deleted: the second one added can, being the last.
        Main.mnuAddElement(0).PerformClick()
        Assert.Equal({"A01", "A02"}, Doc.trvwCentrale.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Name))
        Libera = modCE64.CentraleCorrente.PrimaAreaLibera
        Main.mnuAddElement(0).PerformClick()
        Assert.True(Libera.Definita)
        Assert.True(modCE64.CentraleCorrente.Modificato)
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "A" & Libera.Numero.ToString("00"))
        Tasto(Doc, Keys.Delete)
        Assert.False(Libera.Definita)
        modCE64.CentraleCorrente.Modificato = False
        Doc.Close()
    End Sub

    <Fact>
    Public Sub LineDraggedOntoPartition32JoinsThatPartitionAlone()
        Dim Doc As frmDocument = NuovoImpianto()
        For i As Integer = 1 To 32   ' the Insert key on the area's partitions adds the next one
            Doc.trvwCentrale.SelectedNode = Nodo(Doc, "PA01")
            Tasto(Doc, Keys.Insert)
        Next
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "LA01")
        Main.mnuAddElement(0).PerformClick()
        Dim Linea As TreeNode = Nodo(Doc, "LA01").Nodes(0)
        Dim Verso As TreeNode = Nodo(Doc, "P32")
        Verso.EnsureVisible()
        Dim Punto As Drawing.Point = Doc.trvwCentrale.PointToScreen(Verso.Bounds.Location + New Drawing.Size(2, 2))
        Dim Dati As New DataObject(Linea)
        For Each Passo As String In {"OnDragOver", "OnDragDrop"}
            GetType(Control).GetMethod(Passo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Doc.trvwCentrale, {New DragEventArgs(Dati, 0, Punto.X, Punto.Y, DragDropEffects.Move, DragDropEffects.None)})
        Next
        Assert.Equal(CLng(2 ^ 31), modCE64.CentraleCorrente.Linee(Linea.Name).Partizione)
        modCE64.CentraleCorrente.Modificato = False
        Doc.Close()
    End Sub

    ''' <summary>
    ''' The area's users folder double-clicked in the list of the area's entries, after a user's page
    ''' was shown: no user is taken out.
    ''' </summary>
    <Fact>
    Public Sub TheUsersFolderDoubleClickedInTheAreasListLeavesItsUserActive()
        Dim Doc As frmDocument = NuovoImpianto()
        Popup(Doc, Nodo(Doc, "XA01"))
        Main.mnuAddElement(0).PerformClick()
        ChiudiPopup()
        Dim Utente As CUtente = modCE64.CentraleCorrente.Utenti(Nodo(Doc, "XA01").Nodes(0).Name)
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "XA01").Nodes(0)
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "A01")
        Doc.lsvwDocument.Items("XA01").Selected = True
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Doc.lsvwDocument, {EventArgs.Empty})
        Assert.True(Utente.Attivo)
        modCE64.CentraleCorrente.Modificato = False
        Doc.Close()
    End Sub

    ''' <summary>
    ''' Module 1 made a dialler (as a read finds it) and its SIM expiry ticked on the dialler's page: a
    ''' year before 2008 picked is refused with a message, and 2008 (stored as 0) taken.
    ''' </summary>
    <Fact>
    Public Sub ASimExpiryBefore2008IsRefused()
        Dim Doc As frmDocument = NuovoImpianto()
        Dim C As CCentrale = modCE64.CentraleCorrente
        C.GetMPE(1).Presente = True
        NodoHW(Doc, "W01")
        Doc.optMPE(1).Checked = True
        Doc.TabControlTrees.SelectedTab = Doc.TabPageCentale
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "D" & Doc.trvwCentrale.Nodes(0).Name & "1")
        Doc.chkOptTelefono(1).CheckState = CheckState.Checked
        Assert.True(Doc.dtpScadenzaSIM.Enabled)
        Dim Messaggi As New List(Of String)
        Dialogs.WithDialogs(Nothing, Nothing, Messaggi, Nothing, Sub() Doc.dtpScadenzaSIM.Value = New Date(2007, 6, 1))
        Assert.Single(Messaggi)
        Assert.Equal(New Date(2008, 6, 1), Doc.dtpScadenzaSIM.Value)
        Assert.Equal(0, CInt(CType(C.GetMPE(1), CCTBUS).Dialler.AnnoSIM))
        C.Modificato = False
        Doc.Close()
    End Sub

End Class
