' Fills the output-detail controls for the output picked in the hardware tree, in two layouts: one
' for the CE64 model and one for DEFENDER, which shows timings as hh/mm/ss text fields. It
' refreshes one row of the holiday grid and rebuilds the hardware tree while keeping the earlier
' expansion and selection. It also turns the space key on the event-channel tree into a node
' click. The methods share NodoCorrente, CentraleCorrente and LclUscita, and the tree rebuild
' holds mMainTreeInitInProgress True while it runs.
Imports Microsoft.VisualBasic.Compatibility
Imports ProtocolloTelegestione
Imports CE64DipSwitch.CE64DipSwitch
Imports CE64Repository.CE64Repository
Imports UserCE64T

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

#Region "Dichiarazione Variabili Private"

    '*************************************************
    '			Variabili Private
    '*************************************************

    Private NoNodeClick As Boolean

    'programmer
    Private LclFesta As CFeste

#End Region

#Region "Dichiarazione Variabili Pubbliche"

    '*************************************************
    '			Variabili Pubbliche
    '*************************************************

    'chiave documento

    'nodo corrente

    'hardware

#End Region

    ''' <summary>
    ''' Resolves the output behind the current tree node, then loads its exclusion, name, type,
    ''' area, state, safety, timings and flags into the CE64 panel. It lays out the frames and
    ''' finishes by building and ticking the event tree.
    ''' </summary>
    Public Sub RiempiCampiUscitaCE64()

        Dim lclArea As CArea
        Dim lclI As Short
        Dim lclDescItem As String
        Dim lclIDUscita As String

        ' The output key depends on the parent node's name. If it starts with "O" and its second
        ' character is "A", the key is the node name; under any other "O" parent it is the last
        ' three characters of the node text ("ABC 123" gives "123"). Under a "U" parent it is the
        ' node name, and under any other parent it is an empty string.
        If Microsoft.VisualBasic.Left(NodoCorrente.Parent.Name, 1) = "O" Then
            If Mid(NodoCorrente.Parent.Name, 2, 1) = "A" Then
                lclIDUscita = NodoCorrente.Name
            Else
                lclIDUscita = Microsoft.VisualBasic.Right(NodoCorrente.Text, 3)
            End If
        ElseIf Microsoft.VisualBasic.Left(NodoCorrente.Parent.Name, 1) = "U" Then
            lclIDUscita = NodoCorrente.Name
        Else
            lclIDUscita = ""
        End If

        LclUscita = CentraleCorrente.Uscite.Item(lclIDUscita)
        ' When the lookup yields Nothing, nothing below runs and the controls keep what they
        ' showed before.
        If Not LclUscita Is Nothing Then

            chkEscluso(5).CheckState = IIf(LclUscita.Esclusa = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
            'insensibile

            lblUscita(0).Text = CStr(VB6.Format(LclUscita.Numero, "00"))
            txtUscita(0).Text = LclUscita.Nome
            txtUscita(1).Text = LclUscita.Descrizione
            ' A Tipo outside 0 to 2 leaves lblUscita(3) with its previous text.
            Select Case LclUscita.Tipo
                Case 0
                    lblUscita(3).Text = GetLocaleString(IDLingua, "str" & 1223)
                Case 1
                    lblUscita(3).Text = GetLocaleString(IDLingua, "str" & 1224)
                Case 2
                    lblUscita(3).Text = GetLocaleString(IDLingua, "str" & 1225)
            End Select

            ' The area combo is hidden for model 2 but is still filled and selected below.
            If CentraleCorrente.ModelloCentrale = 2 Then
                cmbAreeUScita.Visible = False
                lblUscita(4).Visible = False
            End If

            cmbAreeUScita.Items.Clear()
            ' The list is bracketed by an entry with item data 0 and a last entry with item data
            ' 255. Between them come only areas that are defined and have Dipendenza 0, each
            ' tagged with its area number and shown as "A" plus two digits, e.g. "A03 : name".
            cmbAreeUScita.Items.Add(New VB6.ListBoxItem(GetLocaleString(IDLingua, "str" & 1248), 0))

            For Each lclArea In CentraleCorrente.Aree
                If lclArea.Definita Then
                    If lclArea.Dipendenza = 0 Then
                        cmbAreeUScita.Items.Add(New VB6.ListBoxItem("A" & VB6.Format(lclArea.Numero, "00") & " : " & lclArea.Nome, lclArea.Numero))
                    End If
                End If
            Next
            cmbAreeUScita.Items.Add(New VB6.ListBoxItem(GetLocaleString(IDLingua, "str" & 1265), 255))

            ' Selects the first entry whose item data equals the output's Area. If none matches,
            ' the combo stays unselected, because Items.Clear has just reset the selection.
            For lclI = 0 To cmbAreeUScita.Items.Count - 1
                If LclUscita.Area = VB6.GetItemData(cmbAreeUScita, lclI) Then
                    cmbAreeUScita.SelectedIndex = lclI
                    Exit For
                End If
            Next lclI

            ' Stato, Sicurezza and the UM values are used directly as indexes into the control
            ' arrays and combos, so they must fall within those ranges.
            optStatoUscita(LclUscita.Stato).Checked = True
            'insensibile
            optSicurezzaUscita(LclUscita.Sicurezza).Checked = True
            'insensibile

            UpDownUscita(0).Value = LclUscita.RitardoAttivazione
            cmbHms(0).SelectedIndex = LclUscita.UMRitardoAttivazione

            UpDownUscita(1).Value = LclUscita.Durata
            cmbHms(1).SelectedIndex = LclUscita.UMDurata

            chkUscitaManuale.CheckState = IIf(LclUscita.Manuale = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)

            chkIgnoraPartSet.CheckState = IIf(LclUscita.IngnoraPartSet = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)

            'sistema controls
            fraUscita(1).Width = VB6.TwipsToPixelsX(1400)
            ' Fixed twip positions converted to pixels. Frames 3 and 4 take the top of frame 9,
            ' and the manual and ignore-part-set checkboxes line up with frames 3 and 4.
            fraUscita(2).Left = VB6.TwipsToPixelsX(1570)
            fraUscita(3).Left = VB6.TwipsToPixelsX(3750)
            fraUscita(4).Left = VB6.TwipsToPixelsX(6100)

            fraUscita(3).Top = fraUscita(9).Top
            fraUscita(4).Top = fraUscita(9).Top

            fraUscita(0).Left = fraUscita(4).Left
            chkUscitaManuale.Left = fraUscita(3).Left
            chkIgnoraPartSet.Left = fraUscita(4).Left

            fraEventi.Width = VB6.TwipsToPixelsX(8250)
            cmdAzzeraEventi.Text = GetLocaleString(IDLingua, "str" & 1868)
            trvwEvUscita(0).Enabled = True

            ' The event tree is built first so that ImpostaEventiUscita has nodes to mark.
            InitTreeEventiUscita()
            ImpostaEventiUscita()
        End If

    End Sub

    ''' <summary>
    ''' DEFENDER layout. It shows state options 2 and 3, hides frames 3 and 4 and the second event
    ''' tree, and shows the output's timings as hours, minutes and seconds text fields instead of
    ''' up-down controls.
    ''' </summary>
    Public Sub RiempiCampiUscitaDEFENDER()

        Dim tmp(2) As String
        Dim lclIDUscita As String

        optStatoUscita(2).Visible = True
        optStatoUscita(2).Text = Trim(GetLocaleString(IDLingua, "str" & 8012))

        optStatoUscita(3).Visible = True
        optStatoUscita(3).Text = Trim(GetLocaleString(IDLingua, "str" & 8013))

        fraUscita(3).Visible = False

        fraUscita(4).Visible = False

        'metto più lunga la descrizione
        chkIgnoraPartSet.Text = Mid(GetLocaleString(IDLingua, "str" & 1837), 7)
        fraEventi.Text = GetLocaleString(IDLingua, "str" & 1472)
        trvwEvUscita(0).Width = VB6.TwipsToPixelsX(8100)
        trvwEvUscita(1).Visible = False

        If Microsoft.VisualBasic.Left(NodoCorrente.Parent.Name, 1) = "O" Then
            If Mid(NodoCorrente.Parent.Name, 2, 1) = "A" Then
                lclIDUscita = NodoCorrente.Name
            Else
                lclIDUscita = Microsoft.VisualBasic.Right(NodoCorrente.Text, 3)
            End If
        ElseIf Microsoft.VisualBasic.Left(NodoCorrente.Parent.Name, 1) = "U" Then
            lclIDUscita = NodoCorrente.Name
        Else
            lclIDUscita = ""
        End If

        LclUscita = CentraleCorrente.Uscite.Item(lclIDUscita)
        If Not LclUscita Is Nothing Then

            ' State 0 shows frames 9 and 10, state 1 shows only frame 9, and any other state hides
            ' both.
            Select Case LclUscita.Stato
                Case 0
                    If Not fraUscita(9).Visible Then fraUscita(9).Visible = True
                    If Not fraUscita(10).Visible Then fraUscita(10).Visible = True
                Case 1
                    If Not fraUscita(9).Visible Then fraUscita(9).Visible = True
                    If fraUscita(10).Visible Then fraUscita(10).Visible = False
                Case Else
                    If fraUscita(9).Visible Then fraUscita(9).Visible = False
                    If fraUscita(10).Visible Then fraUscita(10).Visible = False
            End Select

            chkEscluso(5).CheckState = IIf(LclUscita.Esclusa = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)

            ' Module key is "O" plus the two-digit module number, so module 3 gives "O03". When
            ' the module is absent, the exclusion checkbox keeps its current enabled state; when
            ' the module is excluded, the output's own exclusion checkbox is locked.
            Dim ChiaveModulo As String = "O" & VB6.Format(LclUscita.ModuloUscite, "00")
            LclModulo = If(CentraleCorrente.ModuliOutput.Contains(ChiaveModulo), CentraleCorrente.ModuliOutput.Item(ChiaveModulo), Nothing)
            If Not LclModulo Is Nothing Then
                If LclModulo.Escluso Then
                    chkEscluso(5).Enabled = False
                Else
                    chkEscluso(5).Enabled = True
                End If
            End If

            lblUscita(0).Text = CStr(VB6.Format(LclUscita.Numero, "00"))
            txtUscita(0).Text = LclUscita.Nome
            txtUscita(1).Text = LclUscita.Descrizione

            ' An output whose module number equals NMAX_MODULI_OUTPUT skips the module lookup and
            ' shows its Tipo label. Otherwise a wireless module shows a single label regardless of
            ' Tipo.
            If LclUscita.ModuloUscite <> Costanti.NMAX_MODULI_OUTPUT Then
                Dim tmpMod As CModuloInOut = LclUscita.Parent.ModuliOutput.Item(("O" & LclUscita.ModuloUscite.ToString("00")))
                If tmpMod.Wireless Then
                    lblUscita(3).Text = GetLocaleString(IDLingua, "str" & 1135)
                Else
                    Select Case LclUscita.Tipo
                        Case 0
                            lblUscita(3).Text = GetLocaleString(IDLingua, "str" & 1223)
                        Case 1
                            lblUscita(3).Text = GetLocaleString(IDLingua, "str" & 1224)
                        Case 2
                            lblUscita(3).Text = GetLocaleString(IDLingua, "str" & 1225)
                    End Select
                End If
            Else
                Select Case LclUscita.Tipo
                    Case 0
                        lblUscita(3).Text = GetLocaleString(IDLingua, "str" & 1223)
                    Case 1
                        lblUscita(3).Text = GetLocaleString(IDLingua, "str" & 1224)
                    Case 2
                        lblUscita(3).Text = GetLocaleString(IDLingua, "str" & 1225)
                End Select
            End If

            ' The area combo is always hidden in this layout.
            cmbAreeUScita.Visible = False
            lblUscita(4).Visible = False
            optStatoUscita(LclUscita.Stato).Checked = True
            optSicurezzaUscita(LclUscita.Sicurezza).Checked = True

            chkUscitaManuale.CheckState = IIf(LclUscita.Manuale = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
            chkIgnoraPartSet.CheckState = IIf(LclUscita.IngnoraPartSet = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)

            ' Seconds split into hours, minutes and seconds with integer division and Mod. For
            ' example, 3725 gives "01", "02", "05".
            tmp(0) = VB6.Format(LclUscita.RitardoAttivazione \ 3600, "00")
            tmp(1) = VB6.Format((LclUscita.RitardoAttivazione Mod 3600) \ 60, "00")
            tmp(2) = VB6.Format((LclUscita.RitardoAttivazione Mod 60), "00")

            txtRitAtt(0).Text = tmp(0)
            txtRitAtt(1).Text = tmp(1)
            txtRitAtt(2).Text = tmp(2)

            tmp(0) = VB6.Format(LclUscita.Durata \ 3600, "00")
            tmp(1) = VB6.Format((LclUscita.Durata Mod 3600) \ 60, "00")
            tmp(2) = VB6.Format((LclUscita.Durata Mod 60), "00")

            ' The duration fields are indexed in reverse: 5 takes hours, 4 minutes and 3 seconds.
            txtRitAtt(5).Text = tmp(0)
            txtRitAtt(4).Text = tmp(1)
            txtRitAtt(3).Text = tmp(2)

            cmdAzzeraEventi.Text = GetLocaleString(IDLingua, "str" & 1868)
            trvwEvUscita(0).Enabled = True

            InitTreeEventiUscita()
            ImpostaEventiUscita()
        End If

    End Sub

    ''' <summary>
    ''' Grid rows are zero-based while Numero starts at 1, so holiday 1 goes to row 0. A year of
    ''' 9999 shows a localized string instead of the year. The parameter hides the form field of the
    ''' same name.
    ''' </summary>
    Private Sub AggiornaRigaTabellaFesta(ByRef LclFesta As CFeste)
        grdFeste.Rows(LclFesta.Numero - 1).Cells(0).Value = VB6.Format(LclFesta.DataFesta, "dd")
        grdFeste.Rows(LclFesta.Numero - 1).Cells(1).Value = VB6.Format(LclFesta.DataFesta, "mmmm")
        grdFeste.Rows(LclFesta.Numero - 1).Cells(2).Value = IIf(LclFesta.DataFesta.Year = 9999, GetLocaleString(IDLingua, "str" & 1755), VB6.Format(LclFesta.DataFesta, "yyyy"))

    End Sub

    ''' <summary>
    ''' Rebuilds the hardware tree from CentraleCorrente. Only an administrator gets a populated
    ''' tree; any other operator gets an emptied tree, and the method returns at once.
    ''' </summary>
    Public Sub InitTreeHardWare(Optional ByVal object_to_select As String = "")

        If OperatoreCorrente.Livello <> COperatore.CE64TLivelli.CE64TAmministratore Then
            mMainTreeInitInProgress = True
            trvwHardWare.BeginUpdate()
            trvwHardWare.Nodes.Clear()
            trvwHardWare.EndUpdate()
            mMainTreeInitInProgress = False
            Exit Sub
        End If

        mMainTreeInitInProgress = True

        Dim NodoTmp As System.Windows.Forms.TreeNodeCollection
        Dim lclnode As TreeNode
        Dim tmpNodo As TreeNode
        Dim LastSelected As String = ""


        ' The selected node's name and the root's old child collection are captured before Clear
        ' so the previous state can be restored afterwards. The Try covers an empty tree, where
        ' Nodes(0) does not exist.
        tmpNodo = trvwHardWare.SelectedNode
        If tmpNodo IsNot Nothing Then
            LastSelected = tmpNodo.Name
        End If

        Try
            NodoTmp = trvwHardWare.Nodes(0).Nodes
        Catch ex As Exception
            NodoTmp = Nothing
        End Try

        'init tree
        trvwHardWare.BeginUpdate()
        trvwHardWare.Nodes.Clear()

        Call SetupImages(lsvwDocument.View)

        ' The central unit adds its own nodes, so Nodes(0) exists from here on and becomes the
        ' initial selection for InitListaSottoNodi.
        Call CentraleCorrente.AggiungiNodoHW((frmKey), (trvwHardWare))

        trvwHardWare.SelectedNode = trvwHardWare.Nodes(0)

        Call InitListaSottoNodi()

        trvwHardWare.SelectedNode.Expand()

        ' An explicitly requested object is selected by name if found, searching the whole tree.
        If object_to_select <> "" Then
            'forzo l'expand
            trvwHardWare.SelectedNode.Expand()
            lclnode = FindNode(trvwHardWare.Nodes, object_to_select, True)
            If lclnode IsNot Nothing Then
                trvwHardWare.SelectedNode = lclnode
            End If
        End If

        trvwHardWare.EndUpdate()

        ' After EndUpdate, the old expansion is replayed onto the new nodes. The previously
        ' selected name is then searched again and, when non-empty, overrides object_to_select. If
        ' FindNode returns Nothing, the selection is cleared. Any error during the restore is
        ' swallowed, so the tree stays as built.
        Try
            If NodoTmp IsNot Nothing Then
                trvwHardWare.Nodes(0).Expand()
                RicostruisciAlbero(NodoTmp, trvwHardWare.Nodes)
            End If

            If LastSelected <> "" Then
                trvwHardWare.SelectedNode = FindNode(trvwHardWare.Nodes, LastSelected, True)
            End If

        Catch ex As Exception
        End Try
        NodoTmp = Nothing

        mMainTreeInitInProgress = False

    End Sub

    ''' <summary>
    ''' Space sends a synthetic click for the selected node to trvwEvCanale_NodeClick with
    ''' NoNodeClick cleared. Any other key sets NoNodeClick, and KeyUp clears it again.
    ''' </summary>
    Private Sub trvwEvCanale_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles trvwEvCanale.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Dividing KeyData by &H10000 moves the modifier bits down, so Shift gives 1, Control 2
        ' and Alt 4.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.Space
                ' Code a response to space bar
                NoNodeClick = False
                trvwEvCanale_NodeClick(trvwEvCanale, New System.Windows.Forms.TreeNodeMouseClickEventArgs(trvwEvCanale.SelectedNode, Nothing, 0, 0, 0))
            Case Else
                NoNodeClick = True
        End Select

    End Sub
    Private Sub trvwEvCanale_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles trvwEvCanale.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        NoNodeClick = False

    End Sub
End Class
