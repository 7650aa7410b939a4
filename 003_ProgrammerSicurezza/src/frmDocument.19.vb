' Turns clicks and key presses on the form's event tree views into the channel's event selection.
' A tick on a node is kept in its ImageIndex (1 ticked, -1 not) and is copied into
' SelectedImageIndex at the end of the click handler. For CE64 panels the selection is a packed
' array, LclCanale.Eventi, counted by EvCanaleSel. For DEFENDER panels each tick goes through
' LclCanale.LetEventiCanale, and the group "ALL" nodes are kept in step with the per-line and
' per-partition nodes in the channel's area. A second tree highlights one node and copies a
' channel number into a text box, and the trvwEvUscita key handlers set the shared NoNodeClick
' flag that trvwEvCanale_NodeClick checks before acting.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Windows.Forms

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set back to False at the end of each DEFENDER click that passes the NoNodeClick and parent
    ''' checks.
    ''' </summary>
    Private NodoClick As Boolean
    ''' <summary>
    ''' Number of filled slots in LclCanale.Eventi for CE64 panels. Slots 1 to EvCanaleSel hold
    ''' event codes, the count is capped at NMAX_EV_CANALE_SEL and is kept from going below 0.
    ''' </summary>
    Private EvCanaleSel As Short
    ''' <summary>
    ''' One-based position of the node picked in trvwEvCanaleAD, taken from the last three digits of
    ''' its name plus one.
    ''' </summary>
    Private EvCanaleCorr As Short

    ''' <summary>
    ''' Toggles the tick on a clicked child node and records the change for the current panel
    ''' family. Root nodes only get their image synced. Families other than CE64 and DEFENDER change
    ''' nothing here except that image sync.
    ''' </summary>
    Private Sub trvwEvCanale_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvwEvCanale.NodeMouseClick
        Dim Node As TreeNode = eventArgs.Node
        Dim ND As TreeNode
        Dim i As Short
        Dim j As Short
        Dim L As CLinea
        Dim P As CPartizione
        Dim All As Boolean
        L = Nothing
        P = Nothing
        Select Case fmainform.FamigliaCentrale
            Case Pelromex.Utils.PanelFamily.CE64
                ' Nothing changes while NoNodeClick is set, for example by trvwEvUscita_KeyDown
                ' for any key other than Space.
                If Not NoNodeClick Then
                    If Node.Parent IsNot Nothing Then
                        If Node.ImageIndex = -1 Then
                            ' When the array is already full, the click leaves the node unticked
                            ' and nothing is recorded.
                            If EvCanaleSel < NMAX_EV_CANALE_SEL Then
                                Node.ImageIndex = 1
                                Node.Parent.ImageIndex = 1
                                EvCanaleSel = EvCanaleSel + 1
                                ' The event code is the node name from its fourth character on,
                                ' converted to the slot's type because Option Strict is Off. For
                                ' example, with EvCanaleSel at 2 and a name whose tail reads "17",
                                ' slot 3 gets 17 and the count becomes 3.
                                LclCanale.Eventi(EvCanaleSel) = Mid(Node.Name, 4)
                            End If
                        Else
                            Node.ImageIndex = -1
                            ' The last ticked event takes the slot of the one unticked.
                            For i = 1 To EvCanaleSel
                                ' Worked example: Eventi holds 5, 9, 12 and EvCanaleSel is 3.
                                ' Unticking 9 copies 12 into slot 2, then slot 3 is zeroed and the
                                ' count drops to 2, leaving 5, 12 with no gap.
                                If LclCanale.Eventi(i) = CByte(Mid(Node.Name, 4)) Then LclCanale.Eventi(i) = LclCanale.Eventi(EvCanaleSel) : Exit For
                            Next i
                            LclCanale.Eventi(EvCanaleSel) = 0
                            EvCanaleSel = EvCanaleSel - 1
                            ' Stops the count from going negative if an untick arrives while the
                            ' count is already 0.
                            If EvCanaleSel <= 0 Then
                                EvCanaleSel = 0
                            End If
                            ' The parent is cleared and then ticked again only if some sibling is
                            ' still ticked. Starting from FirstNode is safe because the clicked
                            ' node itself is one of the children.
                            Node.Parent.ImageIndex = -1
                            ND = Node.Parent.FirstNode
                            Do
                                If ND.ImageIndex = 1 Then
                                    Node.Parent.ImageIndex = 1
                                    Exit Do
                                End If
                                ND = ND.NextNode
                            Loop While Not ND Is Nothing
                        End If
                    End If
                End If
            ' DEFENDER panels register events by node name and keep the four group ALL nodes
            ' consistent with their member nodes.
            Case Pelromex.Utils.PanelFamily.DEFENDER
                If Not NoNodeClick Then
                    If Node.Parent IsNot Nothing Then
                        If Node.ImageIndex = -1 Then
                            ' The names listed are group and summary nodes that are never
                            ' registered one by one. Any other node is ticked, its parent is
                            ' ticked, and the node is registered as active with LetEventiCanale.
                            If StrComp(Node.Name, "EV_ALLARME_LINEE_OFF", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_ALLARME_LINEE_ON", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_ALLARME_LINEE_ALL_OFF", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_ALLARME_LINEE_ALL_ON", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_TAMPER_SISTEMA_OFF", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_TAMPER_SISTEMA_ON", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_GUASTO_SISTEMA_OFF", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_GUASTO_SISTEMA_ON", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_WIRELESS_OFF", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_WIRELESS_ON", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_TAMPER_AREA_OFF", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_TAMPER_AREA_ON", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_ANOMALIE_COMBINATORE", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_TIPO_ALLARME_ON", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_TIPO_ALLARME_OFF", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_INSERIMENTO_PARTIZIONI", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_DISINSERIMENTO_PARTIZIONI", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_INSERIMENTO_PARTIZIONI_ALL", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_DISINSERIMENTO_PARTIZIONI_ALL", vbBinaryCompare) <> 0 Then
                                Node.ImageIndex = 1
                                If Node.Parent IsNot Nothing Then Node.Parent.ImageIndex = 1
                                LclCanale.LetEventiCanale(Node.Name, True, 0)
                            End If

                            ' Ticking this ALL node ticks and registers the node of every
                            ' partition that is assigned and shares LclCanale.Area. Partitions are
                            ' looked up by keys "P01", "P02" and so on; for example, i = 3 gives
                            ' key "P03" and node name Chr(252) & Chr(2).
                            If StrComp(Node.Name, "EV_INSERIMENTO_PARTIZIONI_ALL", vbBinaryCompare) = 0 Then
                                Node.ImageIndex = 1
                                If Node.Parent IsNot Nothing Then Node.Parent.ImageIndex = 1
                                For i = 1 To NMAX_PARTIZIONI
                                    If CentraleCorrente IsNot Nothing Then P = CentraleCorrente.Partizioni.Item("P" & Format(i, "00"))
                                    If Not P Is Nothing Then
                                        If P.Assegnata AndAlso P.Area = LclCanale.Area Then
                                            ' Per-partition node names are a prefix character
                                            ' followed by the character whose code is the
                                            ' partition number minus one. Nodes that are already
                                            ' ticked are not registered a second time.
                                            ND = FindNode(trvwEvCanale.Nodes, Chr(252) & Chr(i - 1), True)
                                            If ND.ImageIndex = -1 Then
                                                ND.ImageIndex = 1
                                                LclCanale.LetEventiCanale(ND.Name, True, 0)
                                            End If
                                        End If
                                    End If
                                Next
                            End If

                            ' Same as the partition ALL case above, but with the Chr(251) node
                            ' family that belongs to EV_DISINSERIMENTO_PARTIZIONI_ALL.
                            If StrComp(Node.Name, "EV_DISINSERIMENTO_PARTIZIONI_ALL", vbBinaryCompare) = 0 Then
                                Node.ImageIndex = 1
                                If Node.Parent IsNot Nothing Then Node.Parent.ImageIndex = 1
                                For i = 1 To NMAX_PARTIZIONI
                                    If CentraleCorrente IsNot Nothing Then P = CentraleCorrente.Partizioni.Item("P" & Format(i, "00"))
                                    If Not P Is Nothing Then
                                        If P.Assegnata AndAlso P.Area = LclCanale.Area Then
                                            ND = FindNode(trvwEvCanale.Nodes, Chr(251) & Chr(i - 1), True)
                                            If ND.ImageIndex = -1 Then
                                                ND.ImageIndex = 1
                                                LclCanale.LetEventiCanale(ND.Name, True, 0)
                                            End If
                                        End If
                                    End If
                                Next
                            End If

                            ' Same pattern over lines: keys "L01" and so on, node names Chr(2) &
                            ' Chr(i - 1), limited to assigned lines in the channel's area.
                            If StrComp(Node.Name, "EV_ALLARME_LINEE_ALL_OFF", vbBinaryCompare) = 0 Then
                                Node.ImageIndex = 1
                                If Node.Parent IsNot Nothing Then Node.Parent.ImageIndex = 1
                                For i = 1 To NMAX_LINEE
                                    If CentraleCorrente IsNot Nothing Then L = CentraleCorrente.Linee.Item("L" & Format(i, "00"))
                                    If Not L Is Nothing Then
                                        If L.Assegnata AndAlso L.Area = LclCanale.Area Then
                                            ND = FindNode(trvwEvCanale.Nodes, Chr(2) & Chr(i - 1), True)
                                            If ND.ImageIndex = -1 Then
                                                ND.ImageIndex = 1
                                                LclCanale.LetEventiCanale(ND.Name, True, 0)
                                            End If
                                        End If
                                    End If
                                Next
                            End If

                            ' Same as the line case above, but with the Chr(3) node family that
                            ' belongs to EV_ALLARME_LINEE_ALL_ON.
                            If StrComp(Node.Name, "EV_ALLARME_LINEE_ALL_ON", vbBinaryCompare) = 0 Then
                                Node.ImageIndex = 1
                                If Node.Parent IsNot Nothing Then Node.Parent.ImageIndex = 1
                                For i = 1 To NMAX_LINEE
                                    If CentraleCorrente IsNot Nothing Then L = CentraleCorrente.Linee.Item("L" & Format(i, "00"))
                                    If Not L Is Nothing Then
                                        If L.Assegnata AndAlso L.Area = LclCanale.Area Then
                                            ND = FindNode(trvwEvCanale.Nodes, Chr(3) & Chr(i - 1), True)
                                            If ND.ImageIndex = -1 Then
                                                ND.ImageIndex = 1
                                                LclCanale.LetEventiCanale(ND.Name, True, 0)
                                            End If
                                        End If
                                    End If
                                Next
                            End If

                            ' Asc reads the code of the first character, so only per-line and
                            ' per-partition nodes match here; names beginning with "EV_" fall
                            ' through. After one item is ticked, the matching ALL node is ticked
                            ' too if every assigned item in the area is now ticked. For example,
                            ' with three such lines and two already ticked, ticking the third
                            ' ticks EV_ALLARME_LINEE_ALL_OFF.
                            If Asc(Node.Name) = 2 Then
                                All = True
                                For i = 1 To NMAX_LINEE
                                    If CentraleCorrente IsNot Nothing Then L = CentraleCorrente.Linee.Item("L" & Format(i, "00"))
                                    ' The loop stops at the first assigned, in-area item whose
                                    ' node is still unticked, leaving All False so the ALL node is
                                    ' not touched.
                                    If L.Assegnata AndAlso L.Area = LclCanale.Area Then
                                        ND = FindNode(trvwEvCanale.Nodes, Chr(2) & Chr(i - 1), True)
                                        If ND.ImageIndex = -1 Then
                                            All = False : Exit For
                                        End If
                                    End If
                                Next
                                If All Then
                                    ND = FindNode(trvwEvCanale.Nodes, "EV_ALLARME_LINEE_ALL_OFF", True)
                                    ND.ImageIndex = 1
                                End If
                            ElseIf Asc(Node.Name) = 252 Then
                                All = True
                                For i = 1 To NMAX_PARTIZIONI
                                    If CentraleCorrente IsNot Nothing Then P = CentraleCorrente.Partizioni.Item("P" & Format(i, "00"))
                                    If P.Assegnata AndAlso P.Area = LclCanale.Area Then
                                        ND = FindNode(trvwEvCanale.Nodes, Chr(252) & Chr(i - 1), True)
                                        If ND.ImageIndex = -1 Then
                                            All = False : Exit For
                                        End If
                                    End If
                                Next
                                If All Then
                                    ND = FindNode(trvwEvCanale.Nodes, "EV_INSERIMENTO_PARTIZIONI_ALL", True)
                                    ND.ImageIndex = 1
                                End If

                            ElseIf Asc(Node.Name) = 3 Then
                                All = True
                                For i = 1 To NMAX_LINEE
                                    If CentraleCorrente IsNot Nothing Then L = CentraleCorrente.Linee.Item("L" & Format(i, "00"))
                                    If L.Assegnata AndAlso L.Area = LclCanale.Area Then
                                        ND = FindNode(trvwEvCanale.Nodes, Chr(3) & Chr(i - 1), True)
                                        If ND.ImageIndex = -1 Then
                                            All = False : Exit For
                                        End If
                                    End If
                                Next
                                If All Then
                                    ND = FindNode(trvwEvCanale.Nodes, "EV_ALLARME_LINEE_ALL_ON", True)
                                    ND.ImageIndex = 1
                                End If
                            ElseIf Asc(Node.Name) = 251 Then
                                All = True
                                For i = 1 To NMAX_PARTIZIONI
                                    If CentraleCorrente IsNot Nothing Then P = CentraleCorrente.Partizioni.Item("P" & Format(i, "00"))
                                    If P.Assegnata AndAlso P.Area = LclCanale.Area Then
                                        ND = FindNode(trvwEvCanale.Nodes, Chr(251) & Chr(i - 1), True)
                                        If ND.ImageIndex = -1 Then
                                            All = False : Exit For
                                        End If
                                    End If
                                Next
                                If All Then
                                    ND = FindNode(trvwEvCanale.Nodes, "EV_DISINSERIMENTO_PARTIZIONI_ALL", True)
                                    If Not ND Is Nothing Then
                                        ND.ImageIndex = 1
                                    End If
                                End If
                            End If
                        Else
                            ' Untick path: an ordinary event node is unticked and unregistered,
                            ' then its parent's tick is worked out again.
                            If StrComp(Node.Name, "EV_ALLARME_LINEE_OFF", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_ALLARME_LINEE_ON", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_ALLARME_LINEE_ALL_OFF", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_ALLARME_LINEE_ALL_ON", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_TAMPER_SISTEMA_OFF", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_TAMPER_SISTEMA_ON", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_GUASTO_SISTEMA_OFF", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_GUASTO_SISTEMA_ON", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_WIRELESS_OFF", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_WIRELESS_ON", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_TAMPER_AREA_OFF", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_TAMPER_AREA_ON", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_ANOMALIE_COMBINATORE", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_TIPO_ALLARME_ON", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_TIPO_ALLARME_OFF", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_INSERIMENTO_PARTIZIONI", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_DISINSERIMENTO_PARTIZIONI", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_INSERIMENTO_PARTIZIONI_ALL", vbBinaryCompare) <> 0 And StrComp(Node.Name, "EV_DISINSERIMENTO_PARTIZIONI_ALL", vbBinaryCompare) <> 0 Then

                                Node.ImageIndex = -1
                                LclCanale.LetEventiCanale(Node.Name, False, 0)


                                ' Eventi(1) sets how many registered entries are scanned below
                                ' through GetEventiCanale(0) to GetEventiCanale(Eventi(1) - 1).
                                ' For example, Eventi(1) = 3 scans j = 0, 1 and 2. When it is 0,
                                ' All stays False and the parent is unticked.
                                If LclCanale.Eventi(1) > 0 Then
                                    i = LclCanale.Eventi(1) - 1
                                    ' Unticking any member clears the ALL node when that node is
                                    ' the parent's first child. Any exception here is swallowed so
                                    ' the rest of the untick still runs.
                                    Try
                                        Select Case Node.Parent.FirstNode.Name
                                            Case "EV_ALLARME_LINEE_ALL_OFF", "EV_ALLARME_LINEE_ALL_ON", "EV_INSERIMENTO_PARTIZIONI_ALL", "EV_DISINSERIMENTO_PARTIZIONI_ALL"
                                                Node.Parent.FirstNode.ImageIndex = -1
                                        End Select
                                    Catch ex As Exception
                                    End Try
                                    ' All is reused here to mean that another registered event
                                    ' still sits under the same parent. It starts False on this
                                    ' path, and parent texts are compared without regard to case.
                                    For j = 0 To i
                                        ND = FindNode(trvwEvCanale.Nodes, LclCanale.GetEventiCanale(j), True)
                                        If Not ND Is Nothing Then
                                            If StrComp(ND.Parent.Text, Node.Parent.Text, vbTextCompare) = 0 Then All = True
                                        End If
                                    Next
                                End If

                                ' The parent is unticked only when no registered event remains in
                                ' its group.
                                If Not All And Not Node.Parent Is Nothing Then Node.Parent.ImageIndex = -1
                            End If

                            ' Unticking this ALL node always clears both it and its parent, then
                            ' unticks and unregisters each ticked node of an assigned partition in
                            ' the area.
                            If StrComp(Node.Name, "EV_INSERIMENTO_PARTIZIONI_ALL", vbBinaryCompare) = 0 Then

                                Node.ImageIndex = -1
                                If Node.Parent IsNot Nothing Then Node.Parent.ImageIndex = -1
                                For i = 1 To NMAX_PARTIZIONI
                                    If CentraleCorrente IsNot Nothing Then P = CentraleCorrente.Partizioni.Item("P" & Format(i, "00"))
                                    If P.Assegnata AndAlso P.Area = LclCanale.Area Then
                                        ND = FindNode(trvwEvCanale.Nodes, Chr(252) & Chr(i - 1), True)
                                        If ND.ImageIndex = 1 Then
                                            ND.ImageIndex = -1
                                            LclCanale.LetEventiCanale(ND.Name, False, 0)
                                        End If
                                    End If
                                Next

                            End If

                            ' Mirror of the partition untick above, but for the Chr(251) node
                            ' family.
                            If StrComp(Node.Name, "EV_DISINSERIMENTO_PARTIZIONI_ALL", vbBinaryCompare) = 0 Then

                                Node.ImageIndex = -1
                                If Node.Parent IsNot Nothing Then Node.Parent.ImageIndex = -1
                                For i = 1 To NMAX_PARTIZIONI
                                    If CentraleCorrente IsNot Nothing Then P = CentraleCorrente.Partizioni.Item("P" & Format(i, "00"))
                                    If P.Assegnata AndAlso P.Area = LclCanale.Area Then
                                        ND = FindNode(trvwEvCanale.Nodes, Chr(251) & Chr(i - 1), True)
                                        If ND.ImageIndex = 1 Then
                                            ND.ImageIndex = -1
                                            LclCanale.LetEventiCanale(ND.Name, False, 0)
                                        End If
                                    End If
                                Next

                            End If

                            ' Mirror of the partition untick above, but for lines and the Chr(2)
                            ' node family.
                            If StrComp(Node.Name, "EV_ALLARME_LINEE_ALL_OFF", vbBinaryCompare) = 0 Then

                                Node.ImageIndex = -1
                                If Node.Parent IsNot Nothing Then Node.Parent.ImageIndex = -1
                                For i = 1 To NMAX_LINEE
                                    If CentraleCorrente IsNot Nothing Then L = CentraleCorrente.Linee.Item("L" & Format(i, "00"))
                                    If L.Assegnata AndAlso L.Area = LclCanale.Area Then
                                        ND = FindNode(trvwEvCanale.Nodes, Chr(2) & Chr(i - 1), True)
                                        If ND.ImageIndex = 1 Then
                                            ND.ImageIndex = -1
                                            LclCanale.LetEventiCanale(ND.Name, False, 0)
                                        End If
                                    End If
                                Next

                            End If

                            ' Mirror of the partition untick above, but for lines and the Chr(3)
                            ' node family.
                            If StrComp(Node.Name, "EV_ALLARME_LINEE_ALL_ON", vbBinaryCompare) = 0 Then

                                Node.ImageIndex = -1
                                If Node.Parent IsNot Nothing Then Node.Parent.ImageIndex = -1
                                For i = 1 To NMAX_LINEE
                                    If CentraleCorrente IsNot Nothing Then L = CentraleCorrente.Linee.Item("L" & Format(i, "00"))
                                    If L.Assegnata AndAlso L.Area = LclCanale.Area Then
                                        ND = FindNode(trvwEvCanale.Nodes, Chr(3) & Chr(i - 1), True)
                                        If ND.ImageIndex = 1 Then
                                            ND.ImageIndex = -1
                                            LclCanale.LetEventiCanale(ND.Name, False, 0)
                                        End If
                                    End If
                                Next

                            End If

                        End If
                        ' Cleared whether the click ticked or unticked.
                        NodoClick = False

                    End If
                End If
        End Select

        ' Copies the tick image to the selected-state image so a highlighted node shows the same
        ' mark. This runs for every panel family and even when the click was ignored.
        Node.SelectedImageIndex = Node.ImageIndex

        If Node.Parent IsNot Nothing Then
            Node.Parent.SelectedImageIndex = Node.Parent.ImageIndex
        End If

    End Sub


    ''' <summary>
    ''' Keeps a single highlighted node in trvwEvCanaleAD, records its position in EvCanaleCorr and
    ''' shows its channel number in txtCanale(9).
    ''' </summary>
    Private Sub trvwEvCanaleAD_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvwEvCanaleAD.NodeMouseClick
        Dim Node As TreeNode = eventArgs.Node

        ' Root nodes are ignored, and the current highlight stays as it is.
        If Node.Parent Is Nothing Then Exit Sub

        ' last holds the node highlighted before this click; resetting its colours keeps only one
        ' node highlighted at a time.
        If last IsNot Nothing Then
            last.BackColor = Color.Transparent
            last.ForeColor = Color.Black
        End If
        last = Node
        ' For example, a name ending in "007" gives 8. CShort throws if the last three characters
        ' are not numeric.
        EvCanaleCorr = CShort(Microsoft.VisualBasic.Right(Node.Name, 3)) + 1
        Node.BackColor = Color.DarkBlue
        Node.ForeColor = Color.White
        ' Takes the three characters just before the text's final character. For example, a text
        ' ending in "012)" gives 12.
        Dim Canale As Short = CShort(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(Node.Text, 4), 3))
        ' The format follows the box's length: with MaxLength 1, 5 is shown as "5"; otherwise the
        ' number is zero-padded to three digits, so 12 becomes "012".
        If (Me.txtCanale(9).MaxLength = 1) Then
            Me.txtCanale(9).Text = Microsoft.VisualBasic.Compatibility.VB6.Format(Canale, "0")
        Else
            Me.txtCanale(9).Text = Microsoft.VisualBasic.Compatibility.VB6.Format(Canale, "000")
        End If
    End Sub

    ''' <summary>
    ''' Space acts like a click on the selected node of the tree that raised the event. Any other
    ''' key sets NoNodeClick until the key is released.
    ''' </summary>
    Private Sub trvwEvUscita_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles trvwEvUscita.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' trvwEvUscita is a control array, so the sender's index picks which tree to act on.
        Dim Index As Short = trvwEvUscita.GetIndex(eventSender)
        Select Case KeyCode
            Case System.Windows.Forms.Keys.Space
                NoNodeClick = False
                ' NoNodeClick is cleared first so the click handler acts. The synthetic event
                ' carries no mouse button and zero coordinates, since only its node is used.
                trvwEvUscita_NodeClick(trvwEvUscita.Item(Index), New System.Windows.Forms.TreeNodeMouseClickEventArgs(trvwEvUscita.Item(Index).SelectedNode, System.Windows.Forms.MouseButtons.None, 0, 0, 0))
            Case Else
                NoNodeClick = True
        End Select
    End Sub

    ''' <summary>
    ''' Releasing any key clears NoNodeClick, so mouse clicks take effect again.
    ''' </summary>
    Private Sub trvwEvUscita_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles trvwEvUscita.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim Index As Short = trvwEvUscita.GetIndex(eventSender)
        NoNodeClick = False
    End Sub

End Class
