' Builds the tree of LED events that can be tied to one keypad output, shows which events that
' output already holds, and saves the user's choices back into it. InitTreeEventiLed fills
' trvwEvLed from CentraleCorrente. Each selectable node gets a Name made of an event code
' character and an index character, and that Name is the event identifier stored in the output and
' looked up again later. ImpostaEventiLed marks the nodes whose identifiers the output already
' holds. Clicks, or Space, go through trvwEvLed_NodeClick, which toggles a node, updates the
' output and keeps parent and grandparent marks in step. ImageIndex 1 marks a chosen event and -1
' an unchosen one.
Option Strict Off
Option Explicit On

Imports CE64TDriver
Imports Pelromex.Repositories
Imports Pelromex.Utils
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form
#Region "Eventi Led"
    ''' <summary>
    ''' Rebuilds the whole tree from scratch, so any marks are lost and must be reapplied
    ''' afterwards, as ImpostaEventiLed does. Fixed events get Chr(0) as their index character.
    ''' Per-item events (partitions, outputs, lines) use the item number minus one, so item 1 gets
    ''' Chr(0).
    ''' </summary>
    Public Sub InitTreeEventiLed()
        Dim nodo As System.Windows.Forms.TreeNode
        Dim nodo_link As System.Windows.Forms.TreeNode
        Dim nodo_link_alarm As System.Windows.Forms.TreeNode
        Dim nodo_cen_lnk As System.Windows.Forms.TreeNode
        Dim nodo_cen_lnk_alarm As System.Windows.Forms.TreeNode
        Dim nodo_cen_prt As System.Windows.Forms.TreeNode
        Dim nodo_uscite As System.Windows.Forms.TreeNode
        Dim Trovato As Boolean
        Dim lcl_CPartizione As CPartizione
        Dim lcl_CLinea As CLinea = Nothing
        Dim lcl_CUscita As CUscita
        Dim lcl_Evento As Long
        Dim lcl_UsciteWLpresente As Boolean
        Dim lcl_CModuloDef As CModuloEsterno
        Dim lcl_CModuloDet As CModuloEsterno
        Dim n_link As Integer

        ' BeginUpdate and EndUpdate keep the control from repainting after every Add while the
        ' tree is being filled.
        trvwEvLed.BeginUpdate()

        trvwEvLed.Nodes.Clear()

        nodo_cen_lnk = trvwEvLed.Nodes.Add("EAU_CENTRALE", GetLocaleString(IDLingua, "str" & 1473)) 'eventi centrale
        nodo_cen_lnk.Collapse()
        ' Each fixed event is keyed by its code character followed by Chr(0). The Text is only the
        ' localized label.
        nodo_cen_lnk.Nodes.Add(Chr(75) & Chr(0), GetLocaleString(IDLingua, "str" & 1453))
        nodo_cen_lnk.Nodes.Add(Chr(76) & Chr(0), GetLocaleString(IDLingua, "str" & 1454))
        nodo_cen_lnk.Nodes.Add(Chr(86) & Chr(0), GetLocaleString(IDLingua, "str" & 1610))

        nodo_cen_prt = nodo_cen_lnk.Nodes.Add("EAU_PARTIZIONI_INSERITE_L", GetLocaleString(IDLingua, "str" & 1455)) 'partizioni inserite
        nodo_cen_prt.Collapse()
        ' A partition is listed only if at least one defined line belongs to it. Without a current
        ' panel, only the "no partition" entry below is added.
        If Not CentraleCorrente Is Nothing Then
            For Each lcl_CPartizione In CentraleCorrente.Partizioni
                Trovato = False
                For Each lcl_CLinea In CentraleCorrente.Linee
                    If lcl_CLinea.Definita Then
                        ' Line.Partizione is a bit mask with bit (Numero - 1) for each partition.
                        ' For example, partition 3 tests the value 4, and a line with mask 5
                        ' (binary 101) gives 4, which is nonzero, so the line belongs to it.
                        lcl_Evento = lcl_CLinea.Partizione And CLng(Math.Pow(2, lcl_CPartizione.Numero - 1))
                        ' Under Option Strict Off, Not Trovato becomes -1 or 0 as a Long, so this
                        ' bitwise And keeps lcl_Evento only while the partition has not been added
                        ' yet. Trovato keeps each partition from being added more than once, even
                        ' when several lines share it.
                        If lcl_Evento And Not Trovato Then
                            nodo_cen_prt.Nodes.Add("W" & Chr(lcl_CPartizione.Numero - 1), lcl_CPartizione.IDChar & VB6.Format(lcl_CPartizione.Numero, "00") & " - " & Trim(lcl_CPartizione.Nome))
                            Trovato = True
                        End If
                    End If
                Next
            Next
        End If
        ' The "no partition" entry uses index NMAX_PARTIZIONI_PROTOCOLLO. That value is one past
        ' the highest index a real partition can get (Numero - 1), so it cannot collide with one.
        nodo_cen_prt.Nodes.Add("W" & Chr(NMAX_PARTIZIONI_PROTOCOLLO), GetLocaleString(IDLingua, "str" & 1974)) 'Nessuna Partizione

        nodo_cen_lnk.Nodes.Add(Chr(74) & Chr(0), GetLocaleString(IDLingua, "str" & 3523))
        nodo_cen_lnk.Nodes.Add(Chr(77) & Chr(0), GetLocaleString(IDLingua, "str" & 1456))
        nodo_cen_lnk.Nodes.Add(Chr(78) & Chr(0), GetLocaleString(IDLingua, "str" & 1053) & " 24h")
        nodo_cen_lnk.Nodes.Add(Chr(80) & Chr(0), GetLocaleString(IDLingua, "str" & 1565))
        nodo_cen_lnk.Nodes.Add(Chr(79) & Chr(0), GetLocaleString(IDLingua, "str" & 1457))
        nodo_cen_lnk.Nodes.Add(Chr(81) & Chr(0), GetLocaleString(IDLingua, "str" & 1567))
        nodo_cen_lnk.Nodes.Add(Chr(82) & Chr(0), GetLocaleString(IDLingua, "str" & 1568))
        nodo_cen_lnk.Nodes.Add(Chr(83) & Chr(0), GetLocaleString(IDLingua, "str" & 1458))
        nodo_cen_lnk.Nodes.Add(Chr(84) & Chr(0), GetLocaleString(IDLingua, "str" & 1459))

        nodo_cen_lnk_alarm = nodo_cen_lnk.Nodes.Add("EAU_CENTRALE_USCITA_L", GetLocaleString(IDLingua, "str" & 1160))
        nodo_cen_lnk_alarm.Collapse()
        If Not CentraleCorrente Is Nothing Then
            For Each lcl_CUscita In CentraleCorrente.Uscite
                ' Only defined outputs with a number up to NMAX_USCITE are offered here.
                If lcl_CUscita.Definita And lcl_CUscita.Numero <= NMAX_USCITE Then
                    nodo_cen_lnk_alarm.Nodes.Add(Chr(106) & Chr(lcl_CUscita.Numero - 1), lcl_CUscita.IDChar & VB6.Format(lcl_CUscita.Numero, "00") & " - " & Trim(lcl_CUscita.Nome))
                End If
            Next
        End If


        nodo_link = trvwEvLed.Nodes.Add("EAU_LINEE", GetLocaleString(IDLingua, "str" & 1847)) 'eventi linee
        nodo_link.Collapse()

        nodo = nodo_link.Nodes.Add("EAU_LINEE_APERTE_L", GetLocaleString(IDLingua, "str" & 1606))
        nodo.Collapse()
        nodo.Nodes.Add(Chr(90) & Chr(0), GetLocaleString(IDLingua, "str" & 3516)) 'Nessuna Linea
        ' Lines are fetched by keys from "L01" to the "L" key for NMAX_LINEE. The Nothing check
        ' skips any key that gives no line, and undefined lines are skipped too.
        For n_link = 1 To NMAX_LINEE
            If Not (CentraleCorrente Is Nothing) Then lcl_CLinea = CentraleCorrente.Linee("L" & VB6.Format(n_link, "00"))
            If Not lcl_CLinea Is Nothing Then
                If lcl_CLinea.Definita Then
                    nodo.Nodes.Add("X" & Chr(lcl_CLinea.Numero - 1), lcl_CLinea.IDChar & VB6.Format(lcl_CLinea.Numero, "00") & " - " & Trim(lcl_CLinea.Nome))
                End If
            End If
        Next

        nodo_link.Nodes.Add(Chr(98) & Chr(0), GetLocaleString(IDLingua, "str" & 1460))
        nodo_link.Nodes.Add(Chr(105) & Chr(0), GetLocaleString(IDLingua, "str" & 1461))
        nodo_link.Nodes.Add(Chr(99) & Chr(0), GetLocaleString(IDLingua, "str" & 1462))

        ' This group lists the same defined lines as the group above, but under a different event
        ' code character, so each line can be chosen separately for both events.
        nodo_link_alarm = nodo_link.Nodes.Add("EAU_LINEE_MEM_ALLARME_L", GetLocaleString(IDLingua, "str" & 1453))
        nodo_link_alarm.Collapse()
        For n_link = 1 To NMAX_LINEE
            If Not (CentraleCorrente Is Nothing) Then lcl_CLinea = CentraleCorrente.Linee("L" & VB6.Format(n_link, "00"))
            If Not lcl_CLinea Is Nothing Then
                If lcl_CLinea.Definita Then
                    nodo_link_alarm.Nodes.Add(Chr(89) & Chr(lcl_CLinea.Numero - 1), lcl_CLinea.IDChar & VB6.Format(lcl_CLinea.Numero, "00") & " - " & Trim(lcl_CLinea.Nome))
                End If
            End If
        Next

        nodo_link.Nodes.Add(Chr(92) & Chr(0), GetLocaleString(IDLingua, "str" & 1463))
        nodo_link.Nodes.Add(Chr(100) & Chr(0), GetLocaleString(IDLingua, "str" & 1464))
        nodo_link.Nodes.Add(Chr(91) & Chr(0), GetLocaleString(IDLingua, "str" & 1465))
        nodo_link.Nodes.Add(Chr(93) & Chr(0), GetLocaleString(IDLingua, "str" & 1564))
        nodo_link.Nodes.Add(Chr(94) & Chr(0), GetLocaleString(IDLingua, "str" & 1466))
        nodo_link.Nodes.Add(Chr(95) & Chr(0), GetLocaleString(IDLingua, "str" & 1496))
        nodo_link.Nodes.Add(Chr(96) & Chr(0), GetLocaleString(IDLingua, "str" & 1467))
        nodo_link.Nodes.Add(Chr(97) & Chr(0), GetLocaleString(IDLingua, "str" & 1468))
        nodo_link.Nodes.Add(Chr(103) & Chr(0), GetLocaleString(IDLingua, "str" & 1469))
        nodo_link.Nodes.Add(Chr(104) & Chr(0), GetLocaleString(IDLingua, "str" & 1470))
        nodo_link.Nodes.Add(Chr(102) & Chr(0), GetLocaleString(IDLingua, "str" & 1471))
        ' The two extra events appear only when at least one external wireless module reports a
        ' sensor. The search stops at the first module found.
        Dim trovatoWL As Boolean = False
        For Each lcl_CModuloDef In CentraleCorrente.ModuliEsterni
            If lcl_CModuloDef.Tipo = MPEType.MOD_WL AndAlso
                CType(lcl_CModuloDef, CModuloWL).HasSensor Then
                trovatoWL = True
                Exit For
            End If
        Next
        If trovatoWL Then
            nodo_link.Nodes.Add(Chr(107) & Chr(0), GetLocaleString(IDLingua, "str" & 9155))
            nodo_link.Nodes.Add(Chr(108) & Chr(0), GetLocaleString(IDLingua, "str" & 9156))

        End If

        'Fine Eventi LINK

        'Gestione Uscite WLExt
        If (Pelromex.Utils.Is_DEFENDER_HYBRID(CentraleCorrente.ModelloCentrale) Or
            Pelromex.Utils.Is_SPECIALIST(CentraleCorrente.ModelloCentrale)) Then
            ' For these panel models, a separate "outputs" root with three fixed events is added,
            ' but only if a wireless module with an output exists.
            lcl_UsciteWLpresente = False
            For Each lcl_CModuloDet In CentraleCorrente.ModuliEsterni
                If lcl_CModuloDet.Tipo = MPEType.MOD_WL AndAlso
                    CType(lcl_CModuloDet, CModuloWL).HasOutput Then

                    lcl_UsciteWLpresente = True
                    Exit For
                End If
            Next

            If lcl_UsciteWLpresente Then
                nodo_uscite = trvwEvLed.Nodes.Add("EAU_USCITE", GetLocaleString(IDLingua, "str" & 9157))
                nodo_uscite.Collapse()
                nodo_uscite.Nodes.Add(Chr(111) & Chr(0), GetLocaleString(IDLingua, "str" & 9160))
                nodo_uscite.Nodes.Add(Chr(109) & Chr(0), GetLocaleString(IDLingua, "str" & 9155))
                nodo_uscite.Nodes.Add(Chr(110) & Chr(0), GetLocaleString(IDLingua, "str" & 9156))
            End If

        End If

        ' Selecting the first root gives keyboard handling a valid SelectedNode. The partition,
        ' output and line groups are all nested under the first two roots.
        trvwEvLed.SelectedNode = trvwEvLed.Nodes(0)

        trvwEvLed.EndUpdate()
    End Sub
    ''' <summary>
    ''' Space sends the selected node to the click handler, so the keyboard can toggle events too.
    ''' Any other key sets NoNodeClick, which makes the click handler ignore calls until KeyUp
    ''' clears it.
    ''' </summary>
    Private Sub trvwEvLed_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles trvwEvLed.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Select Case KeyCode
            Case System.Windows.Forms.Keys.Space
                NoNodeClick = False
                ' Button None and zero coordinates are given; the handler reads only the Node from
                ' these arguments.
                trvwEvLed_NodeClick(trvwEvLed, New System.Windows.Forms.TreeNodeMouseClickEventArgs(trvwEvLed.SelectedNode, Windows.Forms.MouseButtons.None, 0, 0, 0))
            Case Else
                NoNodeClick = True
        End Select
    End Sub

    Private Sub trvwEvLed_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles trvwEvLed.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Clears the block set in KeyDown once the key is released, so the next mouse click is
        ' handled again.
        NoNodeClick = False
    End Sub

    ''' <summary>
    ''' Toggles the clicked node between chosen (ImageIndex 1) and unchosen (-1). When an output is
    ''' found, it writes the change into that output. Parent and grandparent marks follow, so a
    ''' group stays marked while it still holds a chosen event.
    ''' </summary>
    Private Sub trvwEvLed_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvwEvLed.NodeMouseClick
        Dim lcl_CUscita As CUscita
        Dim foundnode, x_node As Windows.Forms.TreeNode
        Dim OkSameNode, OkSameParent As Boolean

        Dim Trovato As Boolean
        Dim k As Short

        foundnode = eventArgs.Node
        Trovato = False
        lcl_CUscita = Nothing

        OkSameNode = False
        OkSameParent = False

        If Not (CentraleCorrente Is Nothing) Then
            Try
                ' Each keypad number owns four consecutive output numbers after NMAX_USCITE. For
                ' example, keypad 2 with NumeroLed 1 gives NMAX_USCITE + 9. If this lookup throws,
                ' the output stays Nothing: the icons still toggle, but nothing is stored.
                lcl_CUscita = CentraleCorrente.Uscite("U" & VB6.Format(NMAX_USCITE + LclTastiera.Numero * 4 + NumeroLed, "00"))
            Catch ex As Exception
                lcl_CUscita = Nothing
            End Try
        End If

        If Not NoNodeClick Then
            'Se è di secondo livello
            If Not foundnode Is Nothing AndAlso Not foundnode.Parent Is Nothing Then
                ' The list of names below keeps group nodes from being stored as events. Root
                ' nodes never get here, because only nodes with a parent are handled.
                If foundnode.ImageIndex = -1 Then
                    'Inserito evento 
                    If StrComp(foundnode.Name, "EAU_CENTRALE") <> 0 And _
                        StrComp(foundnode.Name, "EAU_LINEA") <> 0 And _
                        StrComp(foundnode.Name, "EAU_PARTIZIONI_INSERITE_L") <> 0 And _
                        StrComp(foundnode.Name, "EAU_CENTRALE_USCITA_L") <> 0 And _
                        StrComp(foundnode.Name, "EAU_LINEE_APERTE_L") <> 0 And _
                        StrComp(foundnode.Name, "EAU_LINEE_MEM_ALLARME_L") <> 0 Then
                        If Not foundnode.Parent Is Nothing Then
                            ' Under the central output group, a node can be chosen only while the
                            ' group itself is unmarked. This allows one output event at a time
                            ' there, unless the previous one is removed first.
                            If foundnode.Parent.Name = "EAU_CENTRALE_USCITA_L" Then
                                If Not foundnode.Parent.ImageIndex <> -1 Then
                                    foundnode.ImageIndex = 1
                                    foundnode.Parent.ImageIndex = 1
                                    If Not foundnode.Parent.Parent Is Nothing Then foundnode.Parent.Parent.ImageIndex = 1
                                    If Not lcl_CUscita Is Nothing Then
                                        lcl_CUscita.LetEventiUscita(foundnode.Name, True, 0)
                                    End If
                                End If
                            Else
                                ' For every other group, the node, its parent and its grandparent
                                ' are all marked, and the node Name is added to the output's
                                ' events.
                                foundnode.ImageIndex = 1
                                If Not foundnode.Parent Is Nothing Then foundnode.Parent.ImageIndex = 1
                                If Not foundnode.Parent.Parent Is Nothing Then foundnode.Parent.Parent.ImageIndex = 1
                                If Not lcl_CUscita Is Nothing Then
                                    lcl_CUscita.LetEventiUscita(foundnode.Name, True, 0)
                                End If
                            End If
                        End If
                    End If
                Else
                    'Rimosso evento
                    If StrComp(foundnode.Name, "EAU_CENTRALE") <> 0 And _
                        StrComp(foundnode.Name, "EAU_LINEA") <> 0 And _
                        StrComp(foundnode.Name, "EAU_PARTIZIONI_INSERITE_L") <> 0 And _
                        StrComp(foundnode.Name, "EAU_CENTRALE_USCITA_L") <> 0 And _
                        StrComp(foundnode.Name, "EAU_LINEE_APERTE_L") <> 0 And _
                        StrComp(foundnode.Name, "EAU_LINEE_MEM_ALLARME_L") <> 0 Then

                        ' After the mark is removed, the parent and grandparent are cleared only
                        ' if no other stored event still shares them, which the loop below checks.
                        foundnode.ImageIndex = -1

                        If Not lcl_CUscita Is Nothing Then
                            lcl_CUscita.LetEventiUscita(foundnode.Name, False, 0)
                            ' The output's default indexer at 0 gives the number of stored events.
                            ' Indexes from 0 to that count minus 1 are passed to GetEventiUscita.
                            If Not (lcl_CUscita(0) <= 0) Then
                                For k = 0 To lcl_CUscita(0) - 1
                                    ' Each remaining stored event is mapped back to its tree node
                                    ' by Name, and events with no node in the current tree are
                                    ' skipped. Nodes are compared by Text because the same event
                                    ' can sit at a different depth.
                                    x_node = FindNode(trvwEvLed.Nodes, lcl_CUscita.GetEventiUscita(k), True)
                                    If Not x_node Is Nothing Then
                                        If x_node.Parent.Text = foundnode.Parent.Text Then OkSameParent = True
                                        ' Events can sit two or three levels deep: fixed events
                                        ' sit directly under a root, and per-item events sit under
                                        ' a group. So both same-level and cross-level matches are
                                        ' checked, to keep a shared ancestor marked.
                                        If Not foundnode.Parent.Parent Is Nothing And Not x_node.Parent.Parent Is Nothing AndAlso foundnode.Parent.Parent.Text = x_node.Parent.Parent.Text Then
                                            OkSameNode = True
                                        End If
                                        If Not (x_node.Parent.Parent Is Nothing) Then
                                            If foundnode.Parent.Text = x_node.Parent.Parent.Text Then OkSameParent = True
                                        End If

                                        If Not (foundnode.Parent.Parent Is Nothing) Then
                                            If foundnode.Parent.Parent.Text = x_node.Parent.Text Then OkSameNode = True
                                        End If
                                    End If
                                    x_node = Nothing
                                Next k
                            End If
                        End If

                        'faccio il controllo sul NODO PARENT se diverso da eventi ON allora ok
                        If Not OkSameParent And Not foundnode.Parent Is Nothing Then foundnode.Parent.ImageIndex = -1

                        ' The grandparent is cleared only when it exists and no remaining event
                        ' was found under the same top-level branch.
                        If Not OkSameNode And Not foundnode.Parent.Parent Is Nothing Then foundnode.Parent.Parent.ImageIndex = -1
                    End If
                End If
                ' The shared NodoClick flag is reset after every handled click on a second-level
                ' or deeper node.
                NodoClick = False
            End If
            ' SelectedImageIndex copies ImageIndex up the chain, so the icon does not change when
            ' a node becomes the selected one.
            foundnode.SelectedImageIndex = foundnode.ImageIndex
            If Not foundnode.Parent Is Nothing Then
                foundnode.Parent.SelectedImageIndex = foundnode.Parent.ImageIndex
                If Not foundnode.Parent.Parent Is Nothing Then
                    foundnode.Parent.Parent.SelectedImageIndex = foundnode.Parent.Parent.ImageIndex
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Marks every node whose Name is stored in the current keypad LED output, together with its
    ''' parent and grandparent. It only sets marks and never clears any, so old marks would remain
    ''' unless the tree was first rebuilt by InitTreeEventiLed.
    ''' </summary>
    Private Sub ImpostaEventiLed()
        Dim lcl_CUscita As CUscita = Nothing
        Dim k As Short
        Dim foundnode As Windows.Forms.TreeNode

        ' Uses the same output number formula as trvwEvLed_NodeClick, so both act on the same
        ' output. Unlike there, this lookup is not wrapped in a Try.
        If Not (CentraleCorrente Is Nothing) Then lcl_CUscita = CentraleCorrente.Uscite("U" & VB6.Format(NMAX_USCITE + LclTastiera.Numero * 4 + NumeroLed, "00"))
        If Not lcl_CUscita Is Nothing Then
            ' A count of zero or less means the output holds no events, and the tree is left
            ' unmarked.
            If Not lcl_CUscita(0) <= 0 Then
                For k = 0 To lcl_CUscita(0) - 1
                    foundnode = FindNode(trvwEvLed.Nodes, lcl_CUscita.GetEventiUscita(k), True)
                    If Not foundnode Is Nothing Then
                        ' Both ImageIndex and SelectedImageIndex are set on the ancestors, so they
                        ' keep the marked icon when they are selected.
                        foundnode.ImageIndex = 1
                        foundnode.Parent.ImageIndex = 1
                        foundnode.Parent.SelectedImageIndex = 1
                        If Not foundnode.Parent.Parent Is Nothing Then
                            foundnode.Parent.Parent.ImageIndex = 1
                            foundnode.Parent.Parent.SelectedImageIndex = 1
                        End If
                        foundnode = Nothing
                    End If
                Next k
            End If
        End If

    End Sub
#End Region


End Class
