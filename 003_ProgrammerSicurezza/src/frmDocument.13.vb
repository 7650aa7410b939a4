' Drives one plant's document window: loading it, rebuilding and restoring the plant tree,
' centring each settings group on its page, and handling the closing sequence. Load and the
' closing handlers re-read the shared CentraleCorrente from ElencoCentrali by frmKey, so each acts
' on this window's plant rather than whichever plant was made current last. The partition and
' super-key handlers write bit masks straight into LclTastiera while the lists are edited. The
' flags mInitialized, First and mMainTreeInitInProgress mark the phases during which other
' handlers should not react.
Option Strict Off
Option Explicit On

Imports UserCE64T
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form

    Public Sub frmDocument_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Resets the per-window click and selection state so that a reused form starts with
        ' nothing selected.
        RtTvwMClick = False
        NoNodeClick = False
        Visualizzata = True
        NodoClick = False
        EvSelezionati = 0
        EvCanaleSel = 0
        ' First stays True for the whole load and is cleared at the end.
        First = True

        AggiornaStringhe(Me)

        If Not CentraleCorrente Is Nothing Then
            Me.Text = Trim(CentraleCorrente.Nome) & " - " & Trim(CentraleCorrente.Descrizione)
        End If
        ' GetSetting returns the default "0" when nothing is stored, so large icons are the
        ' default view; any other stored number gives small icons.
        If CShort(GetSetting("CE64T", "Settings", "Icon", CStr(0))) = 0 Then
            lsvwDocument.View = View.LargeIcon
        Else
            lsvwDocument.View = View.SmallIcon
        End If

        ' The combos are filled before the trees are built, because building and selecting nodes
        ' can fire handlers that read them.
        InitComboBoxes()

        InitTreeCentrale(LclSelectObj.ObjectKey)
        InitTreeHardWare(LclSelectObj.ObjectKey)
        ' When the central tree's selection is still its root but the hardware tree selected a
        ' deeper node for the requested key, the hardware tab is shown instead. Keys containing
        ' "W" are excluded because the next block handles them.
        If trvwCentrale.SelectedNode.Equals(trvwCentrale.Nodes.Item(0)) And trvwHardWare.Nodes.Count > 0 Then
            If Not trvwHardWare.SelectedNode.Equals(trvwHardWare.Nodes.Item(0)) And Not LclSelectObj.ObjectKey.Contains("W") Then
                TabControlTrees.SelectedTab = TabPageHardware
            End If
        End If
        If LclSelectObj.ObjectKey.Contains("W") Then
            ' For a "W" key the node's name is formed as "l", then the root's name, then the
            ' object id; with root "C1" and id 5 the search looks for "lC1" followed by 5.
            trvwCentrale.SelectedNode = FindNode(trvwCentrale.Nodes, "l" & trvwCentrale.Nodes.Item(0).Name & LclSelectObj.ObjectId, True)
        End If
        InitPicDocument()

        lsvwDocument.Width = picDocument(0).Width
        ' The list takes the height the tree tab control has beyond the documents tab control.
        lsvwDocument.Height = Me.TabControlTrees.Height - Me.TabControlDocuments.Height

        Me.Height = 745


        Panel1.Left = 3
        ' Panel1 is inset 3 pixels on the left and 6 in total across its host panel; OrderTabs
        ' repeats these figures.
        Panel1.Width = SplitContainerContent.Panel1.Width - 6
        Panel1.Height = SplitContainerContent.Panel2.Height - 3

        First = False
    End Sub

    ''' <summary>
    ''' Centres each page's group box on its picDocument panel, one case per page index. Index 10,
    ''' index 15 and any index above 21 leave their controls where they are.
    ''' </summary>
    Public Sub OrderTabs()
        For indice = 0 To picDocument.Count - 1
            Select Case indice
                Case 0  'Temporizzatori
                    ' Left = half the page width minus half the group width: a page 801 wide and a
                    ' group 500 wide give 400.5 - 250 = 150.5, which CInt rounds to the even 150.
                    groupInfo.Left = CInt((picDocument(indice).Width / 2) - (groupInfo.Width / 2))
                    groupInfo.Top = CInt((picDocument(indice).Height / 2) - (groupInfo.Height / 2))
                Case 1  'Uscite e modalità - Area
                    grpArea.Left = CInt((picDocument(indice).Width / 2) - (grpArea.Width / 2))
                    grpArea.Top = CInt((picDocument(indice).Height / 2) - (grpArea.Height / 2))
                    grpCen.Left = CInt((picDocument(indice).Width / 2) - (grpCen.Width / 2))
                    grpCen.Top = CInt((picDocument(indice).Height / 2) - (grpCen.Height / 2))
                Case 2  'Partizione
                    grpPart.Left = CInt((picDocument(indice).Width / 2) - (grpPart.Width / 2))
                    grpPart.Top = CInt((picDocument(indice).Height / 2) - (grpPart.Height / 2))
                Case 3  'Linea
                    grpLin.Left = CInt((picDocument(indice).Width / 2) - (grpLin.Width / 2))
                    grpLin.Top = CInt((picDocument(indice).Height / 2) - (grpLin.Height / 2))
                Case 4  'Modem
                    grpMod.Left = CInt((picDocument(indice).Width / 2) - (grpMod.Width / 2))
                    grpMod.Top = CInt((picDocument(indice).Height / 2) - (grpMod.Height / 2))
                Case 5  'Manuale Comandi Uscite - Uscite
                    grpOut.Left = CInt((picDocument(indice).Width / 2) - (grpOut.Width / 2))
                    grpOut.Top = CInt((picDocument(indice).Height / 2) - (grpOut.Height / 2))
                Case 6  'Tastiera
                    grpTast.Left = CInt((picDocument(indice).Width / 2) - (grpTast.Width / 2))
                    grpTast.Top = CInt((picDocument(indice).Height / 2) - (grpTast.Height / 2))
                Case 7  'Installatore
                    grpIns.Left = CInt((picDocument(indice).Width / 2) - (grpIns.Width / 2))
                    grpIns.Top = CInt((picDocument(indice).Height / 2) - (grpIns.Height / 2))
                Case 8  'Moduli Uscita
                    grpModOut.Left = CInt((picDocument(indice).Width / 2) - (grpModOut.Width / 2))
                    grpModOut.Top = CInt((picDocument(indice).Height / 2) - (grpModOut.Height / 2))
                Case 9  'Utente
                    grpUt.Left = CInt((picDocument(indice).Width / 2) - (grpUt.Width / 2))
                    grpUt.Top = CInt((picDocument(indice).Height / 2) - (grpUt.Height / 2))
                Case 11  'PArea
                    grpParea.Left = CInt((picDocument(indice).Width / 2) - (grpParea.Width / 2))
                    grpParea.Top = CInt((picDocument(indice).Height / 2) - (grpParea.Height / 2))
                Case 12  'Ascolta Ambiente
                    grpAscAmb.Left = CInt((picDocument(indice).Width / 2) - (grpAscAmb.Width / 2))
                    grpAscAmb.Top = CInt((picDocument(indice).Height / 2) - (grpAscAmb.Height / 2))
                Case 13  'Programmazione orologio centrale
                    grpProgOrCentrale.Left = CInt((picDocument(indice).Width / 2) - (grpProgOrCentrale.Width / 2))
                    grpProgOrCentrale.Top = CInt((picDocument(indice).Height / 2) - (grpProgOrCentrale.Height / 2))
                Case 14  'Azioni
                    grpAz.Left = CInt((picDocument(indice).Width / 2) - (grpAz.Width / 2))
                    grpAz.Top = CInt((picDocument(indice).Height / 2) - (grpAz.Height / 2))
                Case 15  'Aree
                Case 17  'Canale
                    grpCan.Left = CInt((picDocument(indice).Width / 2) - (grpCan.Width / 2))
                    grpCan.Top = CInt((picDocument(indice).Height / 2) - (grpCan.Height / 2))
                Case 16  'Rubrica
                    grpRub.Left = CInt((picDocument(indice).Width / 2) - (grpRub.Width / 2))
                    grpRub.Top = CInt((picDocument(indice).Height / 2) - (grpRub.Height / 2))
                Case 18  'Dialer
                    grpdial.Left = CInt((picDocument(indice).Width / 2) - (grpdial.Width / 2))
                    grpdial.Top = CInt((picDocument(indice).Height / 2) - (grpdial.Height / 2))
                Case 19  'Comando
                    grpCom.Left = CInt((picDocument(indice).Width / 2) - (grpCom.Width / 2))
                    grpCom.Top = CInt((picDocument(indice).Height / 2) - (grpCom.Height / 2))
                Case 20  'Opzioni Suoni
                    fraOptSuoniTastiera.Left = CInt((picDocument(indice).Width / 2) - (fraOptSuoniTastiera.Width / 2))
                    fraOptSuoniTastiera.Top = CInt((picDocument(indice).Height / 2) - (fraOptSuoniTastiera.Height / 2))
                Case 21  'Canale LAN
                    grpLan.Left = CInt((picDocument(indice).Width / 2) - (grpLan.Width / 2))
                    grpLan.Top = CInt((picDocument(indice).Height / 2) - (grpLan.Height / 2))
                Case Else
            End Select
        Next
        Panel1.Left = 3
        Panel1.Width = SplitContainerContent.Panel1.Width - 6
        Panel1.Height = SplitContainerContent.Panel2.Height - 3
    End Sub

    Private Sub frmDocument_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim ind As ToolStripStatusLabel
        Dim UnloadMode As CloseReason = eventArgs.CloseReason


        Dim Risposta As MsgBoxResult
        ' While background work is running the window refuses to close.
        If BkgrndActivity Then
            eventArgs.Cancel = True
            Exit Sub
        End If
        ' A direct close from the main window skips the save prompt and the disconnect steps.
        If frmMain.DirectClose Then
            eventArgs.Cancel = False
            Exit Sub
        End If
        Try
            ' A failing lookup leaves CentraleCorrente as Nothing, which skips everything below.
            CentraleCorrente = ElencoCentrali.GetCentrale(frmKey)
        Catch ex As Exception
            CentraleCorrente = Nothing
        End Try
        If Not CentraleCorrente Is Nothing Then
            ind = DirectCast(fmainform.sbStatusBar.Items.Item(0), ToolStripStatusLabel)
            ind.Text = CentraleCorrente.Descrizione
        End If
        ' The prompt appears only in interactive runs: exit-on-completion unset and exit code 0.
        If LclOptions.ExitOnCompletion = False And LclOptions.ExitCode = 0 Then
            If Not CentraleCorrente Is Nothing Then
                If CentraleCorrente.Modificato Then
                    Risposta = MsgBox(GetLocaleString(IDLingua, "str" & CStr(1123)), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, Me.Text)
                    Select Case Risposta
                        Case MsgBoxResult.Yes
                            ' The window closes once the save succeeds; a save not done (its
                            ' dialog cancelled) keeps it open.
                            eventArgs.Cancel = Not fmainform.SalvaImpianto(CentraleCorrente.Nuovo, True, False)
                            If eventArgs.Cancel = False Then CentraleCorrente.Modificato = False
                        Case MsgBoxResult.No
                            eventArgs.Cancel = False
                        Case MsgBoxResult.Cancel
                            eventArgs.Cancel = True
                            Exit Sub
                    End Select
                End If
                ' Reached with Cancel False after Yes with a successful save, after No, or when
                ' the plant was not modified.
                If eventArgs.Cancel = False Then
                    If CentraleCorrente.Connessa Then
                        fmainform.sbStatusBar.Items.Item(0).Image = Nothing
                        ' When the whole application is exiting through an exit call, the session
                        ' and gauge are left alone and no disconnect is requested.
                        If UnloadMode <> CloseReason.ApplicationExitCall Then
                            fmainform.AttivaSessione(False)
                            fmainform.VisualizzaGaugeBar(False)
                            frmMain.Disconnect_needed = True
                        End If
                    Else
                        fmainform.sbStatusBar.Items.Item(0).Image = Nothing
                    End If
                End If 'fine cancel=false
            End If 'fine centralecorrente
        End If
    End Sub

    Private Sub frmDocument_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Visualizzata = False
        ' The window leaves the main window's list, so a count of 0 tells Connetti to read again.
        If fmainform.frmChildren.Contains(frmKey) Then fmainform.frmChildren.Remove(frmKey)
        Try
            CentraleCorrente = ElencoCentrali.GetCentrale(frmKey)
        Catch ex As Exception
            CentraleCorrente = Nothing
        End Try
        If Not CentraleCorrente Is Nothing Then
            ' The plant is closed only if it is still listed under this window's key.
            ChiudiImpianto()
        End If
        ' Mono makes another window active without raising its Activated: its plant becomes current.
        If TypeOf fmainform.ActiveMdiChild Is frmDocument AndAlso fmainform.ActiveMdiChild IsNot Me Then CType(fmainform.ActiveMdiChild, frmDocument).frmDocument_Activated(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Rebuilds the popup menu and the current node from whichever tree tab is active; if neither
    ''' tab is active nothing happens.
    ''' </summary>
    Public Sub RipristinaPicDocument()
        If IsTabCentraleTreeSelected() Then
            ImpostaPopUpMenu(trvwCentrale.SelectedNode, Me.trvwCentrale)
            SetCurrentTreeNode(trvwCentrale.SelectedNode)
        ElseIf IsTabHardwareTreeSelected() Then
            ImpostaPopUpMenu(trvwHardWare.SelectedNode, Me.trvwHardWare)
            SetCurrentTreeNode(trvwHardWare.SelectedNode)
        End If
    End Sub

    ''' <summary>
    ''' Walks the old node collection depth first and expands, in the new tree padre, the node with
    ''' the same Name as each expanded old node. Children of collapsed nodes are still visited, so
    ''' an expanded grandchild below a collapsed parent is still re-expanded.
    ''' </summary>
    Private Sub RicostruisciAlbero(ByVal albero As TreeNodeCollection, ByVal padre As TreeNodeCollection)
        Dim temp As TreeNode
        Dim expandi As TreeNode
        Dim i As Integer

        ' Se l'albero è vuoto esce senza fare niente
        If albero.Count < 1 Then Exit Sub

        For i = 0 To albero.Count - 1
            'Salvo i nodi espansi
            temp = albero.Item(i)
            If temp.IsExpanded Then
                'come chiave di ricerca di volta in volta utilizzo il nodo
                'so per certo che ogni chiave esiste univoca nell'albero
                expandi = FindNode(padre, temp.Name, True)
                If Not (expandi Is Nothing) Then expandi.Expand()
            End If
            RicostruisciAlbero(temp.Nodes, padre)
        Next
    End Sub

    Public Sub InitTreeCentrale(Optional ByVal object_to_select As String = "")
        ' The flag stays set while the tree is cleared and rebuilt, so handlers that check it can
        ' ignore selection changes caused by the rebuild.
        mMainTreeInitInProgress = True
        ' N.B. gli ObjectKey è un a stringa che identifica l'oggetto in maniera univoca
        ' Il formato dell' ObjectKey è del tipo X####, dove X è C=Centrale, T=tastiera
        ' o ciò che volete = altro elemento, mentre  #### è un numero progressivo univoco
        Dim temp As String
        Dim NodoCorrente As TreeNode
        Dim albero As TreeNodeCollection
        temp = ""
        NodoCorrente = trvwCentrale.SelectedNode
        ' The previous selection is remembered by Name, since the node objects are about to be
        ' discarded.
        If Not NodoCorrente Is Nothing Then temp = NodoCorrente.Name
        Try
            ' The children under the root's first child are kept before Clear, along with their
            ' expanded state; an empty tree, or one without that level, throws and gives Nothing,
            ' so no state is restored.
            albero = trvwCentrale.Nodes(0).Nodes(0).Nodes
        Catch ex As Exception
            albero = Nothing
        End Try
        ' BeginUpdate and EndUpdate stop the control redrawing once for every node added.
        trvwCentrale.BeginUpdate()
        trvwCentrale.Nodes.Clear()
        SetupImages(lsvwDocument.View)
        If IsNothing(CentraleCorrente) Then
            CentraleCorrente = ElencoCentrali.GetCentrale(frmKey)
        End If
        'Aggiungo il primo nodo.
        If Not CentraleCorrente Is Nothing Then
            ' AggiungiNodo builds the whole tree from the plant, using the operator's level and
            ' options.
            CentraleCorrente.AggiungiNodo(frmKey, (trvwCentrale), OperatoreCorrente.Livello, OperatoreCorrente.Opzioni)
        End If

        ' The root is selected before the sub-node list is filled, so InitListaSottoNodi works
        ' from the root.
        trvwCentrale.SelectedNode = trvwCentrale.Nodes(0)
        InitListaSottoNodi()
        trvwCentrale.SelectedNode.Expand()
        If object_to_select <> "" Then
            Dim node As TreeNode
            'NOTA: VEDERE SE é NECESSARIO ESEGUIRE SEMPRE L'EXPAND, PER ORA LO FACCIO ESCLUSIVAMENTE SE LA
            'PROCEDURA é CHIAMATA DALL'HANDLE dello status
            node = FindNode(trvwCentrale.Nodes, object_to_select, True)
            If Not (node Is Nothing) Then
                trvwCentrale.SelectedNode = node
            End If
        End If
        trvwCentrale.EndUpdate()
        Try
            If Not (albero Is Nothing) Then
                ' Restoration runs after EndUpdate: the first two levels are opened again, and
                ' then every node that had been open.
                trvwCentrale.Nodes.Item(0).Expand()
                trvwCentrale.Nodes.Item(0).Nodes.Item(0).Expand()
                RicostruisciAlbero(albero, trvwCentrale.Nodes)
            End If
            ' A previously selected name overrides object_to_select, so that argument only takes
            ' effect when the tree had no selection, as on the first build.
            If temp <> "" Then trvwCentrale.SelectedNode = FindNode(trvwCentrale.Nodes, temp, True)
        Catch ex As Exception
        End Try
        albero = Nothing
        mMainTreeInitInProgress = False
    End Sub

    Public Sub SetupImages(ByVal viewMode As System.Windows.Forms.View)
        ' Only LargeIcon selects the large images; SmallIcon and every other view mode select the
        ' small set.
        If (viewMode = View.LargeIcon) Then
            TabControlTrees.ImageList = imglargeDocument
            trvwCentrale.ImageList = imglargeDocument
            trvwHardWare.ImageList = imglargeDocument

        Else
            TabControlTrees.ImageList = imgsmallDocument
            trvwCentrale.ImageList = imgsmallDocument
            trvwHardWare.ImageList = imgsmallDocument
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the super key's masks from the check state of every row in the list, so after
    ''' each event the bits for the listed rows match their check boxes. List 0 writes the first
    ''' output mask and list 1 the second.
    ''' </summary>
    Private Sub ListPart_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListPart.MouseDoubleClick
        If Not mInitialized Then Exit Sub

        Dim Index As Short = ListPart.GetIndex(sender)
        Dim i As Byte
        Select Case Index
            Case 0
                ' A nonzero count is treated as True; an empty list changes nothing.
                If ListPart(Index).Items.Count Then
                    For i = 0 To ListPart(Index).Items.Count - 1
                        ' The row whose item data equals NMAX_PARTIZIONI is the "total" row, and
                        ' it sets a bit in PartTotSuper instead of in the output mask.
                        If GetItemData(ListPart(Index), i) = NMAX_PARTIZIONI Then
                            If ListPart(Index).GetItemChecked(i) Then
                                ' For key index k the first list uses bit k: with k = 2, 2 ^ 2 = 4
                                ' is ORed in when checked and cleared with And Not when unchecked.
                                LclTastiera.PartTotSuper = LclTastiera.PartTotSuper Or (2 ^ lstSupertasto.SelectedIndex)
                            Else
                                LclTastiera.PartTotSuper = LclTastiera.PartTotSuper And Not (2 ^ lstSupertasto.SelectedIndex)

                            End If
                        ElseIf ListPart(Index).GetItemChecked(i) Then
                            ' Each other row's item data is its bit position: item data 3 gives
                            ' mask 8 in UscitaTasto for the selected key.
                            LclTastiera.UscitaTasto(lstSupertasto.SelectedIndex) = LclTastiera.UscitaTasto(lstSupertasto.SelectedIndex) Or (2 ^ GetItemData(ListPart(Index), i))
                        Else
                            LclTastiera.UscitaTasto(lstSupertasto.SelectedIndex) = LclTastiera.UscitaTasto(lstSupertasto.SelectedIndex) And Not (2 ^ GetItemData(ListPart(Index), i))
                        End If
                    Next i
                End If
            Case 1
                If ListPart(Index).Items.Count Then
                    For i = 0 To ListPart(Index).Items.Count - 1
                        If GetItemData(ListPart(Index), i) = NMAX_PARTIZIONI Then
                            If ListPart(Index).GetItemChecked(i) Then
                                ' The second list uses bit k + 4, so key 2 sets 2 ^ 6 = 64; the
                                ' two lists' bits stay separate while k is below 4.
                                LclTastiera.PartTotSuper = LclTastiera.PartTotSuper Or (2 ^ (lstSupertasto.SelectedIndex + 4))

                            Else
                                LclTastiera.PartTotSuper = LclTastiera.PartTotSuper And Not (2 ^ (lstSupertasto.SelectedIndex + 4))
                            End If
                        ElseIf ListPart(Index).GetItemChecked(i) Then
                            LclTastiera.SecondaUscitaTasto(lstSupertasto.SelectedIndex) = LclTastiera.SecondaUscitaTasto(lstSupertasto.SelectedIndex) Or (2 ^ GetItemData(ListPart(Index), i))
                        Else
                            LclTastiera.SecondaUscitaTasto(lstSupertasto.SelectedIndex) = LclTastiera.SecondaUscitaTasto(lstSupertasto.SelectedIndex) And Not (2 ^ GetItemData(ListPart(Index), i))
                        End If
                    Next i
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Carries the same recomputation as the double-click handler, so changing the selection also
    ''' brings the masks up to date.
    ''' </summary>
    Private Sub ListPart_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListPart.SelectedIndexChanged
        If Not mInitialized Then Exit Sub

        Dim Index As Short = ListPart.GetIndex(eventSender)
        Dim i As Byte
        Select Case Index
            Case 0
                If ListPart(Index).Items.Count Then
                    For i = 0 To ListPart(Index).Items.Count - 1
                        If GetItemData(ListPart(Index), i) = NMAX_PARTIZIONI Then
                            If ListPart(Index).GetItemChecked(i) Then
                                LclTastiera.PartTotSuper = LclTastiera.PartTotSuper Or (2 ^ lstSupertasto.SelectedIndex)
                            Else
                                LclTastiera.PartTotSuper = LclTastiera.PartTotSuper And Not (2 ^ lstSupertasto.SelectedIndex)

                            End If
                        ElseIf ListPart(Index).GetItemChecked(i) Then
                            LclTastiera.UscitaTasto(lstSupertasto.SelectedIndex) = LclTastiera.UscitaTasto(lstSupertasto.SelectedIndex) Or (2 ^ GetItemData(ListPart(Index), i))
                        Else
                            LclTastiera.UscitaTasto(lstSupertasto.SelectedIndex) = LclTastiera.UscitaTasto(lstSupertasto.SelectedIndex) And Not (2 ^ GetItemData(ListPart(Index), i))
                        End If
                    Next i
                End If
            Case 1
                If ListPart(Index).Items.Count Then
                    For i = 0 To ListPart(Index).Items.Count - 1
                        If GetItemData(ListPart(Index), i) = NMAX_PARTIZIONI Then
                            If ListPart(Index).GetItemChecked(i) Then
                                LclTastiera.PartTotSuper = LclTastiera.PartTotSuper Or (2 ^ (lstSupertasto.SelectedIndex + 4))

                            Else
                                LclTastiera.PartTotSuper = LclTastiera.PartTotSuper And Not (2 ^ (lstSupertasto.SelectedIndex + 4))
                            End If
                        ElseIf ListPart(Index).GetItemChecked(i) Then
                            LclTastiera.SecondaUscitaTasto(lstSupertasto.SelectedIndex) = LclTastiera.SecondaUscitaTasto(lstSupertasto.SelectedIndex) Or (2 ^ GetItemData(ListPart(Index), i))
                        Else
                            LclTastiera.SecondaUscitaTasto(lstSupertasto.SelectedIndex) = LclTastiera.SecondaUscitaTasto(lstSupertasto.SelectedIndex) And Not (2 ^ GetItemData(ListPart(Index), i))
                        End If
                    Next i
                End If
        End Select

    End Sub


    Private Sub ListUte_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListUte.MouseDown

    End Sub

    ''' <summary>
    ''' The control-array index of the list that was clicked is passed on unchanged.
    ''' </summary>
    Private Sub lstCanaliConn_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstCanaliConn.DoubleClick
        Dim Index As Short = lstCanaliConn.GetIndex(eventSender)
        AssociaCanaliConn(Index)
    End Sub
    Private Sub lstLineeAssociate_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstLineeAssociate.DoubleClick
        Dim index As Short = lstLineeAssociate.GetIndex(eventSender)
        If Not (NodoCorrente Is Nothing) Then
            ' List 0 calls AssociaLineaPartizione with False and list 1 with True; other indices,
            ' or no current node, do nothing.
            Select Case index
                Case 0
                    AssociaLineaPartizione(False)
                Case 1
                    AssociaLineaPartizione(True)
            End Select
        End If
    End Sub

    Private Sub lstPartArea_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstPartArea.SelectedIndexChanged
        If mInitialized Then
            ' The list runs in the opposite direction to the spinner: with Maximum 8, row 0 gives
            ' 8 and row 3 gives 5.
            UpDownPartArea.Value = UpDownPartArea.Maximum - lstPartArea.SelectedIndex
        End If
    End Sub
    Private Sub lstSupertasto_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSupertasto.SelectedIndexChanged
        ' As the action combos' handler: the list is also refilled (InitComboBoxes, on a language
        ' switch) before any keypad is shown.
        If mInitialized And Not LclTastiera Is Nothing Then

            Dim CentraleTastiera As CTastiera
            Dim utenteCorrente As CUtente
            Dim tmp_par As Byte
            Dim num As Int32


            CentraleTastiera = Nothing
            'Copio le descrizioni delle funzioni dei tasti nelle combo
            InitCmbSupertasto()
            Select Case fmainform.FamigliaCentrale
                Case Pelromex.Utils.PanelFamily.CE64
                    If cmbAzioneSuperTasto(0).Items.Count > 0 Then
                        cmbAzioneSuperTasto(0).Enabled = True
                        ' CE64 panels use only the first combo, which shows the key's action
                        ' from the default indexer.
                        cmbAzioneSuperTasto(0).SelectedIndex = LclTastiera(lstSupertasto.SelectedIndex)

                    End If
                Case Pelromex.Utils.PanelFamily.DEFENDER
                    For tmp_par = 0 To 1
                        If cmbAzioneSuperTasto(tmp_par).Items.Count > 0 And lstSupertasto.SelectedIndex >= 0 Then
                            cmbAzioneSuperTasto(tmp_par).Enabled = True

                            ' A Byte loop variable tests as True only when nonzero, so pass 1
                            ' reads the second action and pass 0 the key's own action from the
                            ' default indexer.
                            If tmp_par Then
                                cmbAzioneSuperTasto(tmp_par).SelectedIndex = LclTastiera.SecondaAzioneTasto(lstSupertasto.SelectedIndex)
                            Else
                                cmbAzioneSuperTasto(tmp_par).SelectedIndex = LclTastiera(lstSupertasto.SelectedIndex)
                            End If
                        End If
                    Next tmp_par
                    If lstSupertasto.SelectedIndex <> -1 Then
                        ' The stored keypad is looked up by the current node's name; if it is not
                        ' found, the users are listed but none are checked.
                        If Not CentraleCorrente Is Nothing AndAlso CentraleCorrente.Tastiere.Contains(NodoCorrente.Name) Then
                            CentraleTastiera = CType(CentraleCorrente.Tastiere.Item(NodoCorrente.Name), CTastiera)
                        End If
                        ListUte.Items.Clear()
                        For Each utenteCorrente In CentraleCorrente.Utenti
                            ' Only active users of type 2 or 4 are offered, each carrying their
                            ' number minus one as item data.
                            If utenteCorrente.Attivo And ((utenteCorrente.Tipo = 2) Or (utenteCorrente.Tipo = 4)) Then
                                num = ListUte.Items.Add(New VB6.ListBoxItem(utenteCorrente.Nome, utenteCorrente.Numero - 1))
                                If Not (CentraleTastiera Is Nothing) Then
                                    ' Bit (Numero - 1) of the key's enable mask sets the check:
                                    ' user 3 tests 2 ^ 2 = 4, so with a mask of 5 (bits 0 and 2)
                                    ' that user is checked.
                                    If CentraleTastiera.AbilitazioneSuperTasti(lstSupertasto.SelectedIndex) And 2 ^ (utenteCorrente.Numero - 1) Then
                                        ListUte.SetItemChecked(num, True)
                                    Else
                                        ListUte.SetItemChecked(num, False)
                                    End If
                                End If
                            End If
                        Next utenteCorrente

                    End If
            End Select
        End If
    End Sub
End Class
