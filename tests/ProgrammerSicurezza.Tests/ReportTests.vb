Imports System.Linq
Imports System.Windows.Forms
Imports ProgrammerSicurezza
Imports Xunit

''' <summary>
''' Reports: the report options window (Tools, report settings) and Preview from a plant. Neither
''' CreaDBReport filling the report tables nor ShowReport and its report window is tested: on Mono
''' no DbRecordset (an OleDb adapter) or OleDbCommand can be built without ending the process.
''' </summary>
<Collection("Program")>
Public Class ReportTests

    Private ReadOnly Main As frmMain

    Public Sub New(ByVal fixture As MainWindowFixture)
        Main = fixture.Main
    End Sub

    ''' <summary>
    ''' Opens Tools, report settings as the operator level given, works its boxes once it is shown
    ''' and leaves it with its exit button.
    ''' </summary>
    Private Sub InReportOptions(ByVal level As UserCE64T.COperatore.CE64TLivelli, ByVal action As Action(Of frmSetReport))
        modCE64.OperatoreCorrente.Livello = level
        Dim failure As Exception = Nothing
        ' A fresh window each time, so that it loads and is shown anew.
        ProgrammerSicurezza.My.MyProject.Forms.frmSetReport = Nothing
        Dim f As frmSetReport = ProgrammerSicurezza.My.MyProject.Forms.frmSetReport
        Dim onShown As EventHandler = Sub()
                                          Try
                                              action(f)
                                          Catch ex As Exception
                                              failure = ex
                                          End Try
                                          f.cmdRptOpt(0).PerformClick()
                                      End Sub
        AddHandler f.Shown, onShown
        Try
            Main.mnuSetReport_Click(Main.mnuSetReport, EventArgs.Empty)
        Finally
            RemoveHandler f.Shown, onShown
        End Try
        If failure IsNot Nothing Then Throw failure
    End Sub

    Private Shared Function BoxesWhere(ByVal f As frmSetReport, ByVal state As Func(Of CheckBox, Boolean)) As Integer()
        Return Enumerable.Range(0, 16).Where(Function(i) state(f.chkRptOpt(CShort(i)))).ToArray()
    End Function

    <Fact>
    Public Sub ReportOptionsWindowGivesTheSectionMask()
        modCE64.OpzioniReport = 0
        modCE64.AggiornaModello(Pelromex.Utils.PanelModel.CE64T, "")
        ' The level that printing (RunWorkerCompleted) gives every section: every box, shown on a
        ' CE64; box 15 (the last) is bit 15 and box 3 is bit 3.
        Dim shown As Integer() = Nothing
        InReportOptions(UserCE64T.COperatore.CE64TLivelli.CE64TInstallatore,
                        Sub(f)
                            f.chkRptOpt(3).CheckState = CheckState.Checked
                            f.chkRptOpt(15).CheckState = CheckState.Checked
                            shown = BoxesWhere(f, Function(b) b.Visible AndAlso b.Enabled)
                        End Sub)
        Assert.Equal(Enumerable.Range(0, 16).ToArray(), shown)
        Assert.Equal(CUShort(8 + 32768), modCE64.OpzioniReport)
        Dim ticked As Integer() = Nothing
        InReportOptions(UserCE64T.COperatore.CE64TLivelli.CE64TInstallatore,
                        Sub(f)
                            Assert.True(f.chkRptOpt(3).Checked)
                            f.cmdRptOpt(2).PerformClick()
                            ticked = BoxesWhere(f, Function(b) b.Checked)
                        End Sub)
        Assert.Equal(CUShort(65535), modCE64.OpzioniReport)
        Assert.Equal(shown, ticked)
        InReportOptions(UserCE64T.COperatore.CE64TLivelli.CE64TInstallatore, Sub(f) f.cmdRptOpt(1).PerformClick())
        Assert.Equal(CUShort(0), modCE64.OpzioniReport)
    End Sub

    <Fact>
    Public Sub ReportOptionsSelectAllGivesOtherLevelsOnlyTheirFourSections()
        modCE64.OpzioniReport = 0
        modCE64.AggiornaModello(Pelromex.Utils.PanelModel.DEFENDER64, "")
        Dim enabled As Integer() = Nothing, hidden As Integer() = Nothing
        Dim box11 As String = Nothing
        ' The level that printing gives the four sections, on a DEFENDER: box 11 (bit 2048) is its
        ' external modules, and boxes 7, 12 and 13 are hidden.
        InReportOptions(UserCE64T.COperatore.CE64TLivelli.CE64TAmministratore,
                        Sub(f)
                            f.chkRptOpt(5).CheckState = CheckState.Checked
                            f.cmdRptOpt(2).PerformClick()
                            enabled = BoxesWhere(f, Function(b) b.Enabled)
                            hidden = BoxesWhere(f, Function(b) Not b.Visible)
                            box11 = f.chkRptOpt(11).Text
                        End Sub)
        Assert.Equal({5, 10, 13, 15}, enabled)
        Assert.Equal(CUShort(32 + 1024 + 8192 + 32768), modCE64.OpzioniReport)
        Assert.Equal({7, 12, 13}, hidden)
        Assert.Equal("Modulo esterno", box11)
    End Sub

    ''' <summary>A new plant, as File, New makes it before its document window.</summary>
    Private Shared Sub NewPlant(ByVal model As Byte)
        Dim plant As New CCentrale
        plant.Numero = 90
        plant.Nuovo = True
        plant.ModelloCentrale = model
        modCE64.CentraleCorrente = modCE64.ElencoCentrali.Aggiungi(plant)
        modCE64.AggiornaModello(model, "")
        modCE64.CentraleCorrente.CreaStruttura()
        modCE64.CentraleCorrente.ImpostaUsciteOnBoard()
    End Sub

    Private shownMessage, gaugeWhileShown As String
    Private busyWhileShown As Boolean

    Private Sub CloseMessageBox(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                CType(sender, Timer).Stop()
                busyWhileShown = modMain.BkgrndActivity
                gaugeWhileShown = Main.lblGauge.Text
                shownMessage = Dialogs.MessageText(f)
                f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
                Exit For
            End If
        Next
    End Sub

    <Fact>
    Public Sub PreviewOfAPlantStopsAtTheMissingReportDatabaseAndUnlocksTheWindow()
        NewPlant(3)
        modCE64.OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.CE64TMaster
        modCE64.OpzioniReport = 32
        ' The worker shows its message from its own thread; it is read and closed from here.
        shownMessage = Nothing
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, AddressOf CloseMessageBox
        t.Start()
        Try
            Main.mnuAnteprima.PerformClick()
            Dim deadline As Date = Now.AddSeconds(20)
            While (modMain.BkgrndActivity OrElse Main.BackgroundWorker1.IsBusy) AndAlso Now < deadline
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
        Finally
            t.Dispose()
            modCE64.ElencoCentrali.Elimina(90)
            modCE64.CentraleCorrente = Nothing
        End Try
        Assert.True(busyWhileShown)
        Assert.Equal("Preparazione stampa", gaugeWhileShown)
        Assert.Equal("Impossibile preparare la stampa", shownMessage)
        Assert.False(modMain.BkgrndActivity)
        Assert.False(Main.BackgroundWorker1.IsBusy)
        Assert.Equal("", Main.lblGauge.Text)
        Assert.False(modMain.UpDownActivity)
        Assert.True(Main.mnuNuovo.Enabled And Main.mnuApri.Enabled And Main.tspRepository.Enabled)
        Assert.Empty(Main.RptChildren)
        Assert.Equal("Anteprima", Main._tlbStandard_Button5.ImageKey)
    End Sub

End Class
