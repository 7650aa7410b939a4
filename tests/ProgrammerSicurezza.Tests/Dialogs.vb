Imports System.Windows.Forms

''' <summary>
''' Works a modal window (ShowDialog, MsgBox, InputBox) that a job opens: a timer of the test's
''' thread waits for the first open form that fits and hands it to the action, which closes it.
''' </summary>
Friend Module Dialogs

    Friend Function WhenShown(ByVal fits As Func(Of Form, Boolean), ByVal action As Action(Of Form)) As Timer
        Dim tmr As New Timer With {.Interval = 50}
        Dim started As Date = Now
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms
                                     If f.Visible AndAlso fits(f) Then
                                         tmr.Dispose()
                                         ' Queued, so the dialog's own loop is running when it closes.
                                         Dim shown As Form = f
                                         shown.BeginInvoke(Sub() action(shown))
                                         Return
                                     End If
                                 Next
                                 If (Now - started).TotalSeconds > 20 Then tmr.Dispose()
                             End Sub
        tmr.Start()
        Return tmr      ' disposed, it waits no more
    End Function

    Friend Sub WhenShown(Of T As Form)(ByVal action As Action(Of T))
        WhenShown(Function(f) TypeOf f Is T, Sub(f) action(DirectCast(f, T)))
    End Sub

    ''' <summary>
    ''' Types each answer into the next input box (a form of the VB run-time) in turn and presses OK;
    ''' a message box between them takes its OK only.
    ''' </summary>
    Friend Sub AnswerInputBox(ByVal ParamArray answers As String())
        AnswerInputBox(Nothing, answers, Nothing)
    End Sub

    ''' <summary>As above, keeping each box's prompt in prompts; an answer Nothing presses Cancel.</summary>
    Friend Sub AnswerInputBox(ByVal prompts As List(Of String), ByVal answers As String())
        AnswerInputBox(Nothing, answers, prompts)
    End Sub

    Private Sub AnswerInputBox(ByVal answered As Form, ByVal answers As String(), ByVal prompts As List(Of String))
        WhenShown(Function(f) f IsNot answered AndAlso (f.GetType().Namespace Is Nothing OrElse Not f.GetType().Namespace.StartsWith("Programmer")),
                  Sub(f)
                      If prompts IsNot Nothing Then prompts.Add(String.Join(" ", AllControls(f).OfType(Of Label).Select(Function(l) l.Text)))
                      If answers.Length > 1 Then AnswerInputBox(f, answers.Skip(1).ToArray(), prompts)
                      For Each c As Control In AllControls(f)
                          If TypeOf c Is TextBox Then c.Text = answers(0)
                      Next
                      For Each c As Control In AllControls(f)
                          If TypeOf c Is Button AndAlso c.Text = If(answers(0) Is Nothing, "Cancel", "OK") Then DirectCast(c, Button).PerformClick()
                      Next
                  End Sub)
    End Sub

    ''' <summary>
    ''' Types the file name into the next Open or Save dialog and confirms it; seen first looks at
    ''' the dialog as shown. Disposed, the answer waits no more.
    ''' </summary>
    Friend Function AnswerFileDialog(ByVal fileName As String, Optional ByVal seen As Action(Of Form) = Nothing) As Timer
        Return WhenShown(Function(f) f.GetType().FullName.Contains("CommonDialog"),
                  Sub(f)
                      If seen IsNot Nothing Then seen(f)
                      For Each c As Control In AllControls(f)
                          If TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = fileName
                      Next
                      f.AcceptButton.PerformClick()
                  End Sub)
    End Function

    Friend Iterator Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        For Each c As Control In parent.Controls
            Yield c
            For Each d As Control In AllControls(c)
                Yield d
            Next
        Next
    End Function

    ''' <summary>Runs the window's messages until the condition holds or the time is out.</summary>
    Friend Function PumpUntil(ByVal condition As Func(Of Boolean), Optional ByVal timeoutMs As Integer = 30000) As Boolean
        Dim sw As Stopwatch = Stopwatch.StartNew()
        While sw.ElapsedMilliseconds < timeoutMs
            Application.DoEvents()
            If condition() Then Return True
            Threading.Thread.Sleep(5)
        End While
        Return condition()
    End Function

    ''' <summary>Mono's message box draws its text itself: it is in a field of the form.</summary>
    Friend Function MessageText(ByVal box As Form) As String
        Dim fld = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(fld Is Nothing, box.Text, CStr(fld.GetValue(box)))
    End Function

    ''' <summary>
    ''' As modCE64.Main does for the operator a calling program gives (-u): a new frmVerifica checks it
    ''' without asking, and it becomes the current operator.
    ''' </summary>
    Friend Function SignIn(ByVal user As String) As Boolean
        Using verifica As New ProgrammerSicurezza.frmVerifica
            verifica.CurrOp = ProgrammerSicurezza.modCE64.OperatoreCorrente
            Return verifica.Authenticate(user, "", False)
        End Using
    End Function

    ''' <summary>The settings point the link at the stand-in: port "IP", host 127.0.0.1, its ports; no code kept.</summary>
    Friend Sub PointAt(ByVal main As ProgrammerSicurezza.frmMain, ByVal panel As StandInPanel)
        Dim ep As New CE64TDriver.CE64TDrv.LclIpEndPoint()
        ep.HostAddress = "127.0.0.1"
        ep.Port = panel.ConfigPort
        ep.AuthenticationPort = panel.AuthPort
        main.IpEndPoint = ep
        main.cmbPort.SelectedIndex = main.cmbPort.Items.IndexOf("IP")
        main.standAloneMode = True
        main.CodiceUtenteSessione = ""
    End Sub

    ''' <summary>
    ''' Runs the step as the program started with -o127.0.0.1 -t -p (the stand-in's ports) -c code -u user
    ''' is left by GetCommandLineArguments, modCE64.Main and frmMain's Load (LeggiParametriCom hands the
    ''' end point to the driver); then stand-alone again, as the installer.
    ''' </summary>
    Friend Sub FromCommandLine(ByVal main As ProgrammerSicurezza.frmMain, ByVal panel As StandInPanel, ByVal code As String, ByVal user As String, ByVal stepToRun As Action)
        ProgrammerSicurezza.modCE64.LclLanConnectionInfo.Valid = True
        ProgrammerSicurezza.modCE64.CodiceOperatoreAttivo = True
        SignIn(user)
        main.standAloneMode = False
        main.mIpEndPoint = New CE64TDriver.CE64TDrv.LclIpEndPoint With {.HostAddress = "127.0.0.1", .Port = panel.ConfigPort, .AuthenticationPort = panel.AuthPort, .AuthenticationCode = code}
        main.CodiceUtenteSessione = code
        main.LeggiParametriCom()
        Try
            stepToRun()
        Finally
            ProgrammerSicurezza.modCE64.LclLanConnectionInfo.Valid = False
            SignIn("INST")
            main.standAloneMode = True
        End Try
    End Sub

    ''' <summary>The node of the plant's tree with this key.</summary>
    Friend Function Nodo(ByVal Doc As ProgrammerSicurezza.frmDocument, ByVal Chiave As String) As TreeNode
        Return ProgrammerSicurezza.modCE64.FindNode(Doc.trvwCentrale.Nodes, Chiave, True)
    End Function

    ''' <summary>Clicks the node of a tree with the mouse button.</summary>
    Friend Sub ClickNode(ByVal tree As TreeView, ByVal n As TreeNode, ByVal button As MouseButtons)
        GetType(TreeView).GetMethod("OnNodeMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tree, {New TreeNodeMouseClickEventArgs(n, button, 1, 0, 0)})
    End Sub

    ''' <summary>Right-clicks the node: the tree's popup (frmMain's add, copy, paste and delete items) set for it.</summary>
    Friend Sub Popup(ByVal Doc As ProgrammerSicurezza.frmDocument, ByVal n As TreeNode)
        ClickNode(Doc.trvwCentrale, n, MouseButtons.Right)
    End Sub

    ''' <summary>
    ''' Closes the tree's popup and leaves its items as a fresh start leaves them, enabled: the other
    ''' tests click them without a popup.
    ''' </summary>
    Friend Sub ChiudiPopup()
        Dim Main As ProgrammerSicurezza.frmMain = ProgrammerSicurezza.modCE64.fmainform
        Main.mnuPopUpTree.HideDropDown()
        For Each Voce As ToolStripMenuItem In {Main.mnuAddElement(0), Main.mnuCopia, Main.mnuIncolla, Main.mnuDelElement}
            Voce.Enabled = True
        Next
    End Sub

    ''' <summary>Adds the plant's next area from its node, as a user adds area 2 to a new plant.</summary>
    Friend Sub AggiungiArea(ByVal Doc As ProgrammerSicurezza.frmDocument)
        Doc.trvwCentrale.SelectedNode = Doc.trvwCentrale.Nodes(0)
        ProgrammerSicurezza.modCE64.fmainform.mnuAddElement(0).PerformClick()
    End Sub

    ''' <summary>
    ''' Ticks events (code, no item) on output 1's page. The output is first taken into area 1 with
    ''' the area's outputs folder's "Aggiungi Uscita" (a DEFENDER's output page offers no area).
    ''' </summary>
    Friend Sub TickOutputEvents(ByVal Doc As ProgrammerSicurezza.frmDocument, ParamArray codici() As Integer)
        If Nodo(Doc, "U01") Is Nothing Then
            Popup(Doc, Nodo(Doc, "OA01"))
            ProgrammerSicurezza.modCE64.fmainform.mnuAddElement(0).PerformClick()
        End If
        Doc.trvwCentrale.SelectedNode = Nodo(Doc, "U01")
        For Each codice As Integer In codici
            ClickNode(Doc.trvwEvUscita(0), ProgrammerSicurezza.modCE64.FindNode(Doc.trvwEvUscita(0).Nodes, Chr(codice) & Chr(0), True), MouseButtons.Left)
        Next
    End Sub

    ''' <summary>Closes every plant window with File, Chiudi; their changes are thrown away (no save question).</summary>
    Friend Sub CloseDocuments(ByVal main As ProgrammerSicurezza.frmMain)
        For Each plant As ProgrammerSicurezza.CCentrale In ProgrammerSicurezza.modCE64.ElencoCentrali.Elenco
            plant.Modificato = False
        Next
        For Each doc As Form In main.MdiChildren.OfType(Of ProgrammerSicurezza.frmDocument)()
            doc.Activate()
            main.mnuChiudi.PerformClick()
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>Closes the link as a user does (Connetti again) and waits until it is off.</summary>
    Friend Sub Disconnect(ByVal main As ProgrammerSicurezza.frmMain)
        main.cmdMainConnect.PerformClick()
        PumpUntil(Function() Not main.LclCE64DRv.CE64TDrvConnessioneAbilitata, 10000)
    End Sub

    ''' <summary>Connetti, frmLogin answered as WithDialogs does; waits until the session is made or refused and the program idle.</summary>
    Friend Sub Connect(ByVal main As ProgrammerSicurezza.frmMain, ByVal code As String, ByVal session As String,
                       ByVal messages As List(Of String), ByVal skip As Func(Of Form, Boolean), ByVal timeoutMs As Integer)
        WithDialogs(code, session, messages, skip,
                    Sub()
                        main.cmdMainConnect.PerformClick()
                        PumpUntil(Function() main.LclCE64DRv.CE64TDrvStatoConnessione <> CE64TDriver.CE64TStatoDrv.CE64TSesConnInCorso AndAlso ProgrammerSicurezza.modCE64.AzioneSelezionata = 0, timeoutMs)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Runs the step while a timer answers the dialogs it opens: frmLogin gets the session whose name
    ''' starts with session (where one is given), the code (where its box takes one) and OK, as a user
    ''' can in its enabled list and box; frmType OK (DEFENDER64/64M), a message
    ''' box is noted in messages (where given) and closed. A form that skip takes is left to it.
    ''' </summary>
    Friend Sub WithDialogs(ByVal code As String, ByVal session As String, ByVal messages As List(Of String),
                           ByVal skip As Func(Of Form, Boolean), ByVal stepToRun As Action)
        Dim t As New Timer()
        t.Interval = 50
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If Not f.Visible OrElse (skip IsNot Nothing AndAlso skip(f)) Then Continue For
                    If TypeOf f Is ProgrammerSicurezza.frmLogin Then
                        Dim l As ProgrammerSicurezza.frmLogin = CType(f, ProgrammerSicurezza.frmLogin)
                        For i As Integer = 0 To If(session Is Nothing Or Not l.cmbTipoInterfaccia.Enabled, -1, l.cmbTipoInterfaccia.Items.Count - 1)
                            If CStr(l.cmbTipoInterfaccia.Items(i)).StartsWith(session) Then l.cmbTipoInterfaccia.SelectedIndex = i
                        Next
                        If l.txtLogin.Enabled Then l.txtLogin.Text = code
                        l.ssCmdNumeri(12).PerformClick()
                    ElseIf TypeOf f Is ProgrammerSicurezza.frmType Then
                        CType(f, ProgrammerSicurezza.frmType)._ComOk_0.PerformClick()
                    ElseIf f.GetType().Name.Contains("MessageBox") Then
                        If messages IsNot Nothing Then messages.Add(MessageText(f))
                        f.Close()
                    End If
                Next
            End Sub
        t.Start()
        Try
            stepToRun()
        Finally
            t.Stop()
            t.Dispose()
        End Try
    End Sub
End Module
