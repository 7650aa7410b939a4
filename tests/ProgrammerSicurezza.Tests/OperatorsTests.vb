Imports System.Windows.Forms
Imports ProgrammerSicurezza
Imports UserCE64T
Imports Xunit

''' <summary>
''' Operators (001's COperatore) through the program's forms: the silent check at start
''' (frmVerifica.Authenticate), Tools, Operators (frmOperatori, frmParOperatori, frmPassword) and
''' the menus an operator's level leaves enabled. Under the test runner there is no entry
''' assembly, so COperatore's application name falls back to "UserCE64T.COperatore": the
''' program's own operator list (under its title, ProgrammerSicurezza) is never touched.
''' </summary>
<Collection("Program")>
Public Class OperatorsTests
    Implements IDisposable

    Private ReadOnly Main As frmMain
    Private ReadOnly App As String = modCE64.OperatoreCorrente.NomeApp

    Public Sub New(ByVal fixture As MainWindowFixture)
        Main = fixture.Main
        Assert.NotEqual("ProgrammerSicurezza", App)
        ForgetOperators()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ForgetOperators()
        modCE64.OperatoreCorrente.Livello = COperatore.CE64TLivelli.CE64TInstallatore
        Main.AbilitaMenu()
    End Sub

    Private Sub ForgetOperators()
        Try
            DeleteSetting(App)
        Catch ex As ArgumentException
        End Try
    End Sub

    Private Shared Sub ClickNode(ByVal tree As TreeView, ByVal node As TreeNode)
        tree.SelectedNode = node
        Dialogs.ClickNode(tree, node, MouseButtons.Left)
    End Sub

    <Fact>
    Public Sub SilentCheckKnowsTheFourBuiltInNamesOnly()
        Assert.False(SignIn("NESSUNO"))
        Assert.True(SignIn("ADMIN"))
        Assert.Equal(COperatore.CE64TLivelli.CE64TAmministratore, modCE64.OperatoreCorrente.Livello)
        Assert.Equal("1", GetSetting(App, "ADMIN", "Livello", ""))
        Assert.True(SignIn("admin"))
    End Sub

    <Fact>
    Public Sub OperatorsDialogAddsSetsAndRemovesAnOperator()
        Assert.True(SignIn("INST"))
        ' The areas the list offers are those of the plant's model (8 for a DEFENDER64).
        modCE64.AggiornaModello(3, "")
        Dim added As String = Nothing, options As String = Nothing, password As String = Nothing, confirm As String = Nothing
        Dim removed, signsIn, closeShown, confirmShown As Boolean
        Dim texts As String() = Nothing
        Dim passwordBox As frmPassword = Nothing
        Dialogs.WhenShown(Of frmOperatori)(
            Sub(f)
                texts = {f.CmdOp(0).Text, f.CmdOp(3).Text, f.CmdOp(4).Text}
                closeShown = f.CmdOp(0).Bottom <= f.ClientSize.Height
                Dim tree As TreeView = f.treeOperatore
                ' Add under the "user" level: "inst" is taken ("already present"), so the name is typed again.
                ClickNode(tree, tree.Nodes("LVL3"))
                Dialogs.AnswerInputBox("inst", "", "tecnico1")
                f.CmdOp(1).PerformClick()
                added = GetSetting(App, "TECNICO1", "Livello", "")
                signsIn = SignIn("TECNICO1")
                SignIn("INST")
                ' Its area: the third of the list (below the installer's level "all areas" is not offered).
                ClickNode(tree, tree.Nodes("LVL3").Nodes(0))
                Dialogs.WhenShown(Of frmParOperatori)(Sub(p)
                                                          p.cmbOpzioni.SelectedIndex = 2
                                                          p.cmdOperatore(0).PerformClick()
                                                          p.cmdOperatore(1).PerformClick()
                                                      End Sub)
                f.CmdOp(4).PerformClick()
                options = GetSetting(App, "TECNICO1", "Opzioni", "")
                ' The signed-in operator's own password.
                ClickNode(tree, tree.Nodes("LVL0").Nodes(0))
                Dialogs.WhenShown(Of frmPassword)(Sub(p)
                                                      passwordBox = p
                                                      confirm = p.cmdOperatore(0).Text
                                                      confirmShown = p.cmdOperatore(0).Bottom <= p.ClientSize.Height
                                                      p.txtPwd(0).Text = "segreta"
                                                      p.txtPwd(1).Text = "segreta"
                                                      p.cmdOperatore(0).PerformClick()
                                                  End Sub)
                f.CmdOp(3).PerformClick()
                password = GetSetting(App, "INST", "Password", "")
                ' Remove the one added.
                ClickNode(tree, tree.Nodes("LVL3").Nodes(0))
                f.CmdOp(2).PerformClick()
                removed = tree.Nodes("LVL3").Nodes.Count = 0
                f.CmdOp(0).PerformClick()
            End Sub)
        Main.mnuOperatori.PerformClick()

        Assert.Equal({"Chiudi", "Modifica password", "Proprietà"}, texts)
        Assert.Equal("Modifica password", confirm)
        ' The buttons lie within the dialogs (under Mono a caption set after the client size hid them).
        Assert.True(closeShown And confirmShown)
        ' Closed, the password dialog is disposed: its finalizer no longer ends the program at Exit.
        Assert.True(passwordBox.IsDisposed)
        Assert.Equal("3", added)
        Assert.True(signsIn)
        Assert.Equal("3", options)
        Assert.Equal("segreta", password)
        Assert.True(removed)
        Dim check As New COperatore With {.Nome = "TECNICO1"}
        Assert.False(check.Esiste())
    End Sub

    <Fact>
    Public Sub AMaintainerFindsNewOpenAndImportDisabled()
        Dim maintainer As New COperatore With {.Nome = "MANUT", .Livello = COperatore.CE64TLivelli.CE64TLivelloManutentore}
        maintainer.Salva()
        Assert.True(SignIn("MANUT"))
        Main.AbilitaMenu()
        Assert.False(Main.mnuNuovo.Enabled Or Main.mnuApri.Enabled Or Main.mnuImporta.Enabled)

        Assert.True(SignIn("INST"))
        Main.AbilitaMenu()
        Assert.True(Main.mnuNuovo.Enabled And Main.mnuApri.Enabled And Main.mnuImporta.Enabled)
    End Sub

End Class
