Imports System.Windows.Forms
Imports ProgrammerSicurezza
Imports Xunit

''' <summary>
''' The main window's jobs that need open documents (Window arrange, icon size) and its dialogs
''' (About, the model picker's buttons), and Exit up to the point where the window would close.
''' </summary>
<Collection("Program")>
Public Class WindowJobsTests

    Private ReadOnly Main As frmMain

    Public Sub New(ByVal fixture As MainWindowFixture)
        Main = fixture.Main
    End Sub

    ''' <summary>File, New: the model picker comes up; its button (index) closes it, with the model (index) chosen.</summary>
    Private Sub NewPlant(ByVal button As Integer, Optional ByVal model As Integer = 0)
        Dialogs.WhenShown(Of frmType)(Sub(f)
                                          f.MenuModello.SelectedIndex = model
                                          f.ComOk(button).PerformClick()
                                      End Sub)
        Main.mnuNuovo.PerformClick()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub ModelPickerButtonsReachTheHandlerWithTheirIndex()
        Try
            NewPlant(1)
            Assert.False(ProgrammerSicurezza.My.MyProject.Forms.frmType.RisultatoType)
            Assert.Empty(Main.MdiChildren.OfType(Of frmDocument)())
            NewPlant(0)
            Assert.True(ProgrammerSicurezza.My.MyProject.Forms.frmType.RisultatoType)
            Assert.Equal(3, CInt(ProgrammerSicurezza.My.MyProject.Forms.frmType.ModelloType))
            Assert.Single(Main.MdiChildren.OfType(Of frmDocument)())
        Finally
            CloseDocuments(Main)
        End Try
    End Sub

    <Fact>
    Public Sub TwoDocumentsTiledCascadedAndKeptAcrossALanguageChange()
        Try
            NewPlant(0, 3)  ' a DEFENDER64T, whose line types a DEFENDER64's lack
            NewPlant(0)
            Dim docs() As frmDocument = Main.MdiChildren.OfType(Of frmDocument)().ToArray()
            Assert.Equal(2, docs.Length)
            For Each d As Form In docs
                d.WindowState = FormWindowState.Normal
            Next

            Main.mnuWindowTileVertical.PerformClick()
            Application.DoEvents()
            Assert.Equal(docs(0).Top, docs(1).Top)
            Assert.NotEqual(docs(0).Left, docs(1).Left)

            Main.mnuWindowTileHorizontal.PerformClick()
            Application.DoEvents()
            Assert.Equal(docs(0).Left, docs(1).Left)
            Assert.NotEqual(docs(0).Top, docs(1).Top)

            Main.mnuWindowCascade.PerformClick()
            Application.DoEvents()
            Assert.NotEqual(docs(0).Left, docs(1).Left)
            Assert.NotEqual(docs(0).Top, docs(1).Top)

            ' A language chosen: each window keeps its caption and shows its own plant and model.
            Dim Finestra As Func(Of frmDocument, String) = Function(d) d.Text & " / " & d.trvwCentrale.Nodes(0).Text & " / " & d.cmbTipoLinea.Items.Count
            Dim Prima() As String = docs.Select(Finestra).ToArray()
            Main.mnuSetLingua(1).PerformClick()
            Main.mnuSetLingua(0).PerformClick()
            Assert.Equal(Prima, docs.Select(Finestra))

            ' A right-click into a window's tree (Mono gives the tree the focus, and makes no window
            ' active) makes its plant the one edited: the status bar names it and a line added from
            ' the popup lands in it and in its tree.
            For Each d As frmDocument In docs
                d.trvwCentrale.Focus()
                Application.DoEvents()
                Dim Impianto As CCentrale = modCE64.ElencoCentrali.GetCentrale(CShort(d.frmKey))
                Assert.Equal(Impianto.Descrizione, Main.sbStatusBar.Items(0).Text)
                Popup(d, Nodo(d, "LA01"))
                Main.mnuAddElement(0).PerformClick()
                Main.mnuPopUpTree.HideDropDown()
                Assert.Equal(1, Impianto.Linee.Cast(Of CLinea).Count(Function(l) l.Assegnata))
                Assert.Equal(1, Nodo(d, "LA01").Nodes.Count)
            Next
            ' Closing one window (File, Chiudi) leaves the other's plant the one edited.
            modCE64.ElencoCentrali.GetCentrale(CShort(docs(1).frmKey)).Modificato = False
            Main.mnuChiudi.PerformClick()
            Application.DoEvents()
            Dim Altro As CCentrale = modCE64.ElencoCentrali.GetCentrale(CShort(docs(0).frmKey))
            Assert.Equal(Altro.Descrizione, Main.sbStatusBar.Items(0).Text)
            Popup(docs(0), Nodo(docs(0), "LA01"))
            Main.mnuAddElement(0).PerformClick()
            Main.mnuPopUpTree.HideDropDown()
            Assert.Equal(2, Altro.Linee.Cast(Of CLinea).Count(Function(l) l.Assegnata))
        Finally
            CloseDocuments(Main)
        End Try
    End Sub

    <Fact>
    Public Sub ViewToolbarSwitchesTheIconSize()
        Try
            NewPlant(0)
            Dim doc As frmDocument = CType(Main.ActiveMdiChild, frmDocument)
            ' The menu saves the choice for the next document; the toolbar only switches the view.
            Main.mnuVisTipo(1).PerformClick()
            Assert.Equal(View.SmallIcon, doc.lsvwDocument.View)
            Assert.Equal(16, doc.trvwCentrale.ItemHeight)
            Assert.True(Main.mnuVisTipo(1).Checked And Main._tlbVisualizza_Button2.Checked)
            Assert.Equal("1", GetSetting("CE64T", "Settings", "Icon", ""))

            Main._tlbVisualizza_Button1.PerformClick()
            Assert.Equal(View.LargeIcon, doc.lsvwDocument.View)
            Assert.Equal(32, doc.trvwCentrale.ItemHeight)
            Assert.True(Main.mnuVisTipo(0).Checked And Not Main.mnuVisTipo(1).Checked)
        Finally
            SaveSetting("CE64T", "Settings", "Icon", "0")
            CloseDocuments(Main)
        End Try
    End Sub

    <Fact>
    Public Sub HelpAboutShowsTheProgramAndItsVersion()
        Dim title As String = Nothing, version As String = Nothing
        Dialogs.WhenShown(Of frmAbout)(Sub(f)
                                           title = f.lblTitle.Text
                                           version = f.lblVersion.Text
                                           f.cmdOK.PerformClick()
                                       End Sub)
        Main.mnuHelpAbout.PerformClick()
        Assert.Equal("Programmer Sicurezza", title)
        Assert.Matches("^Versione.* \d+\.\d+\.\d+$", version)
        Assert.False(ProgrammerSicurezza.My.MyProject.Forms.frmAbout.Visualizzata())
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindowUnlessAConfigurationIsBeingSent()
        Dim closing As FormClosingEventArgs = Nothing
        ' Runs after the program's own FormClosing handler; keeps the shared window open.
        Dim keepOpen As FormClosingEventHandler = Sub(s, e)
                                                      closing = New FormClosingEventArgs(e.CloseReason, e.Cancel)
                                                      e.Cancel = True
                                                  End Sub
        AddHandler Main.FormClosing, keepOpen
        Try
            Main.mnuEsci.PerformClick()
            Assert.NotNull(closing)
            Assert.False(closing.Cancel)

            closing = Nothing
            ' What File, Send sets while the configuration goes to the panel.
            modCE64.LclOptions.UploadInProgress = True
            Main.mnuEsci.PerformClick()
            Assert.True(closing.Cancel)
        Finally
            modCE64.LclOptions.UploadInProgress = False
            RemoveHandler Main.FormClosing, keepOpen
        End Try
        Assert.True(Main.Visible)
    End Sub

    <Fact>
    Public Sub AlarmSecondsTypedOnALinePageKeepItsMinutes()
        Try
            NewPlant(0)
            Dim d As frmDocument = CType(Main.ActiveMdiChild, frmDocument)
            Popup(d, Nodo(d, "LA01"))
            Main.mnuAddElement(0).PerformClick()
            ChiudiPopup()
            Dim Linea As TreeNode = Nodo(d, "LA01").Nodes(0)
            d.trvwCentrale.SelectedNode = Linea
            d.txtTempoAllarme(0).Text = "5"
            d.txtTempoAllarme(1).Text = "10"
            Assert.Equal(310, CInt(modCE64.CentraleCorrente.Linee(Linea.Name).TAllarme))
        Finally
            CloseDocuments(Main)
        End Try
    End Sub

End Class
