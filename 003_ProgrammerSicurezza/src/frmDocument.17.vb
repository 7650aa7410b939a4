' Handles two jobs of the document form: moving an element of the panel configuration to another
' tree node, and choosing which document page to show for the selected tree node. SpostaElemento
' changes the moved object's properties in the current panel (CentraleCorrente) and mirrors the
' move in the TreeView by removing and re-adding its nodes. InitPicDocument reads the selected
' node's key (NodoCorrente) and maps it to a page index. It then shows that page, sets the refresh
' and modify buttons found by findCmdAggiorna and findCmdModifica, and passes the index to
' RiempiCampi to fill the fields.
#Region " Option Statements "

Option Explicit On

#End Region

#Region " Imports "

Imports UserCE64T
Imports CE64TDriver
Imports System.Threading
Imports Microsoft.VisualBasic.Compatibility

#End Region

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

#Region " Private Const "

    'True se il treeview principale è stato inizializzato in un thread separato

#End Region

#Region " Subs & functions & Property "

    ''' <summary>
    ''' Moves the element keyed SourceKey under TargetKey and returns True only when a move was
    ''' carried out and Err.Number is 0. The first character of each key selects the element kind
    ''' and the drop rule. Unsupported pairs fall through and leave the result False. Elements other
    ''' than areas are moved by removing their tree node, changing the object's area or partition
    ''' data, and then adding the node again, so AggiungiNodo sees the new values.
    ''' </summary>
    Private Function SpostaElemento(ByRef SourceTree As System.Windows.Forms.TreeView, ByRef SourceKey As String, ByRef TargetKey As String) As Boolean


        'Esce se nella finestra nessuna centrale è caricata dal DB
        If CentraleCorrente Is Nothing Then Exit Function

        Dim Area As CArea
        Dim Partizione As CPartizione
        Dim Linea As CLinea
        Dim Canale As CCanale
        Dim Connessione As CConnessione
        Dim Utente As CUtente
        Dim Uscita As CUscita

        Dim mask As Long
        Dim nNum As Short
        Dim NodeKey As String
        Dim relazione As CPartizione.Relationship

        Dim FromArr As System.Windows.Forms.TreeNode()
        Dim ToArr As System.Windows.Forms.TreeNode()

        'Aggiornata - 23/02/2011

        Dim NewNodeKey As String

        ' Every early Exit Function below returns this False.
        SpostaElemento = False

        ' Key kinds handled here: A area, P partition, L line, U output, X user, N radio channel,
        ' R connection. Any other prefix leaves the result False.
        Select Case Strings.Left(SourceKey, 1)
            Case "A"
                ' The area is looked up by "A" plus the key's last two characters padded to two
                ' digits.
                Area = CentraleCorrente.Aree("A" + VB6.Format(Strings.Right(SourceKey, 2), "00"))
                If Area Is Nothing Then Exit Function

                Select Case Strings.Left(TargetKey, 1)
                    Case "P"
                        ' An area is only handled when dropped on a partition key; any other
                        ' target leaves it unchanged.
                        Partizione = CentraleCorrente.Partizioni(TargetKey)

                        ' Partition keys hold their area in characters 2-3, so an area can only be
                        ' tied to a partition that already belongs to that same area.
                        If CShort(Mid(SourceKey, 2, 2)) <> Partizione.Area Then
                            Exit Function
                        End If

                        ' The last two key characters are the partition number n, and bit n-1 of
                        ' PartAreaCom is set. Example: target "P0105" gives partition 5, mask 2^4
                        ' = 16, which is ORed in.
                        mask = CLng(2 ^ (CShort(Strings.Right(TargetKey, 2)) - 1))
                        Area.PartAreaCom = Area.PartAreaCom Or mask

                        ' The new child key is the area's IDChar, then the target's two area
                        ' digits, then the last four characters of the source key formatted as
                        ' "0000".
                        NewNodeKey = Area.IDChar & VB6.Format(Mid(TargetKey, 2, 2), "00") & VB6.Format(Strings.Right(SourceKey, 4), "0000")

                        'Corregge un bug che assegna erroneamente un figlio ad una area
                        FromArr = SourceTree.Nodes.Find(SourceKey, True)
                        ToArr = SourceTree.Nodes.Find(TargetKey, True)
                        If FromArr IsNot Nothing And ToArr IsNot Nothing Then
                            ' Adds a copy of the first found source node, with its text and image,
                            ' under the first found target node; the original area node stays
                            ' where it is.
                            ToArr(0).Nodes.Add(NewNodeKey, FromArr(0).Text, FromArr(0).ImageKey)
                            If Err.Number = 0 Then SpostaElemento = True Else Exit Function
                        Else
                            Exit Function
                        End If
                        Area = Nothing
                End Select

            Case "P"
                Partizione = CentraleCorrente.Partizioni(SourceKey)
                If Partizione Is Nothing Then Exit Function

                Select Case Strings.Left(TargetKey, 2)
                    Case "PA"
                        ' Dropping on a "PA" node moves the partition to the area in that key's
                        ' last two digits and inserts it as a child. Any other target key puts it
                        ' next to the target with the Previous relationship.
                        Partizione.Area = CByte(CShort(Strings.Right(TargetKey, 2)))
                        relazione = CPartizione.Relationship.Child
                    Case Else
                        ' Dropping a partition on itself is not a move.
                        If SourceKey = TargetKey Then Exit Function
                        relazione = CPartizione.Relationship.Previous
                End Select


                ' Removal happens before insertion, so the partition never has two nodes in the
                ' tree at once.
                Partizione.EliminaNodo(SourceTree, FindNode(SourceTree.Nodes, SourceKey, True))
                Partizione.AggiungiNodo(SourceTree, FindNode(SourceTree.Nodes, TargetKey, True), relazione)

                If Err.Number = 0 Then SpostaElemento = True Else Exit Function
                Partizione = Nothing

            Case "L"
                Linea = CentraleCorrente.Linee(SourceKey)
                If Linea Is Nothing Then Exit Function


                ' A line dropped on an area node ("LA" plus two digits) changes area, but only
                ' when that area differs from its current one.
                If Strings.Left(TargetKey, 2) = "LA" Then
                    If CDbl(Strings.Right(TargetKey, 2)) <> Linea.Area Then
                        ' Modifica le propriet? dell'oggetto CLinea
                        Linea.EliminaNodo(SourceTree, FindNode(SourceTree.Nodes, SourceKey, True))
                        ' Linea.Partizione is a bit mask, with bit n-1 for partition n. For each
                        ' set bit the copy node keyed IDChar + partition (2 digits) + line number
                        ' (2 digits) is removed. Example: mask 5 (bits 0 and 2) removes the copies
                        ' under partitions 1 and 3.
                        If Linea.Partizione <> 0 Then
                            For nNum = 1 To Costanti.NMAX_PARTIZIONI
                                If (Linea.Partizione And 2 ^ (nNum - 1)) = 2 ^ (nNum - 1) Then
                                    NodeKey = Linea.IDChar & VB6.Format(nNum, "00") & VB6.Format(Linea.Numero, "00")
                                    Linea.EliminaNodo(SourceTree, FindNode(SourceTree.Nodes, NodeKey, True))
                                End If
                            Next
                        End If
                        ' A line that changes area loses every partition membership and its
                        ' InAndCon value before it is added under the new area.
                        Linea.Partizione = 0
                        Linea.InAndCon = 0
                        Linea.Area = CShort(Strings.Right(TargetKey, 2))
                        Linea.AggiungiNodo(SourceTree, FindNode(SourceTree.Nodes, TargetKey, True))
                    Else
                        Exit Function
                    End If
                ElseIf Strings.Left(TargetKey, 1) = "P" Then
                    Partizione = CentraleCorrente.Partizioni(TargetKey)
                    If Partizione.Area = Linea.Area Then
                        ' Partition 32 sets bit 31 through the literal &H80000000; other
                        ' partitions set bit n-1 from the power-of-two formula.
                        If CShort(Strings.Right(TargetKey, 2)) = 32 Then
                            Linea.Partizione = Linea.Partizione Or &H80000000L
                        Else
                            Linea.Partizione = Linea.Partizione Or CLng(2 ^ (CShort(Strings.Right(TargetKey, 2)) - 1))
                        End If
                        ' Adds the line node under the partition, in addition to any nodes it
                        ' already has.
                        Linea.AggiungiNodo(SourceTree, FindNode(SourceTree.Nodes, TargetKey, True))
                    End If
                End If

                If Err.Number = 0 Then SpostaElemento = True Else Exit Function

                ' Fine Modifica
                Linea = Nothing
            Case "U"
                Uscita = CentraleCorrente.Uscite(SourceKey)
                If Uscita Is Nothing Then Exit Function

                Uscita.EliminaNodo(SourceTree, FindNode(SourceTree.Nodes, SourceKey, True))
                ' An "OA" target sets the output's area from the key's last two digits, and a "UY"
                ' target sets Area to 255. Any other target keeps the area and just re-inserts the
                ' node there.
                Select Case Strings.Left(TargetKey, 2)
                    Case "OA"
                        Uscita.Area = CByte(CShort(Strings.Right(TargetKey, 2)))
                    Case "UY"
                        Uscita.Area = 255
                End Select
                Uscita.AggiungiNodo(SourceTree, FindNode(SourceTree.Nodes, TargetKey, True))

                If Err.Number = 0 Then SpostaElemento = True Else Exit Function


                Uscita = Nothing
            Case "X"
                Utente = CentraleCorrente.Utenti(SourceKey)
                If Utente Is Nothing Then Exit Function
                ' Only users whose Tipo is 2 or 3 can be moved; other users leave the tree
                ' unchanged.
                If (Utente.Tipo <> 2 And Utente.Tipo <> 3) Then Exit Function

                Utente.EliminaNodo(SourceTree, FindNode(SourceTree.Nodes, SourceKey, True))
                ' A moved user has its activation and deactivation masks cleared, and
                ' InitUtentePartizioni runs before the node is added again. An "XA" target also
                ' changes the user's area.
                Utente.MaskAttivazioni = 0
                Utente.MaskDisattivazioni = 0
                InitUtentePartizioni()
                Select Case Strings.Left(TargetKey, 2)
                    Case "XA"
                        Utente.Area = CByte(CShort(Strings.Right(TargetKey, 2)))
                End Select
                Utente.AggiungiNodo(SourceTree, FindNode(SourceTree.Nodes, TargetKey, True))

                If Err.Number = 0 Then SpostaElemento = True Else Exit Function

                Utente = Nothing
            Case "N"
                ' Channels are only moved for the first panel family listed here. For the second
                ' family, and any other, the case does nothing and returns False.
                Select Case fmainform.FamigliaCentrale
                    Case Pelromex.Utils.PanelFamily.CE64T
                        Canale = CentraleCorrente.Canali(SourceKey)
                        If Canale Is Nothing Then Exit Function

                        Canale.EliminaNodo(SourceTree, FindNode(SourceTree.Nodes, SourceKey, True))
                        Select Case Strings.Left(TargetKey, 2)
                            Case "NA"
                                Canale.Area = CByte(CShort(Strings.Right(TargetKey, 2)))
                        End Select
                        Canale.AggiungiNodo(SourceTree, FindNode(SourceTree.Nodes, TargetKey, True))

                        If Err.Number = 0 Then SpostaElemento = True Else Exit Function

                        Canale = Nothing
                    Case Pelromex.Utils.PanelFamily.InteliWeb
                End Select
            Case "R"
                ' Connections follow the same family rule as channels, and "RA" targets set the
                ' connection's area.
                Select Case fmainform.FamigliaCentrale
                    Case Pelromex.Utils.PanelFamily.CE64T
                        Connessione = CentraleCorrente.Connessioni(SourceKey)
                        If Connessione Is Nothing Then Exit Function

                        Connessione.EliminaNodo(SourceTree, FindNode(SourceTree.Nodes, SourceKey, True))
                        Select Case Strings.Left(TargetKey, 2)
                            Case "RA"
                                Connessione.Area = CByte(CShort(Strings.Right(TargetKey, 2)))
                        End Select
                        Connessione.AggiungiNodo(SourceTree, FindNode(SourceTree.Nodes, TargetKey, True))

                        If Err.Number = 0 Then SpostaElemento = True Else Exit Function

                        Connessione = Nothing
                    Case Pelromex.Utils.PanelFamily.InteliWeb
                End Select
            Case Else

        End Select

    End Function

    ''' <summary>
    ''' Linear search of the cmdAggiorna control array for the button at the given array index;
    ''' returns Nothing when no button has that index.
    ''' </summary>
    Private Function findCmdAggiorna(ByVal index As Integer) As System.Windows.Forms.Button

        For Each B As System.Windows.Forms.Button In cmdAggiorna
            If cmdAggiorna.GetIndex(B) = index Then Return B
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Same search over cmdModifica.
    ''' </summary>
    Private Function findCmdModifica(ByVal index As Integer) As System.Windows.Forms.Button

        For Each B As System.Windows.Forms.Button In cmdModifica
            If cmdModifica.GetIndex(B) = index Then Return B
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Shows the page for the selected node. The key's first character picks the section and, for
    ''' folders, its second character ("Y" or "A") picks the list page. The result is a page index
    ''' into both picDocument and TabControlDocuments, which must stay aligned.
    ''' </summary>
    Public Sub InitPicDocument()
        Dim IndexTemp As Short

        'In this case, keep current shown control because this call is not due to the change of the selected node
        If mMainTreeInitInProgress Then Exit Sub

        ' Hides every panel first, so only the one chosen below ends up visible.
        For Each obj As System.Windows.Forms.Panel In picDocument
            obj.Visible = False
        Next

        Dim EnableCommand As Boolean = True

        lsvwDocument.Visible = True ' Eseguita subito anche dalla show del form...

        ' With no selected node every panel stays hidden and RiempiCampi is not called.
        If NodoCorrente Is Nothing Then Exit Sub
        frmmain.ADebug("NodoCorrente.name=" & NodoCorrente.Name)

        ''********************
        ''Aggiunti - 06/01/2011

        'Aggiornamento frmDoc - 06/01/2011

        Select Case Strings.Left(NodoCorrente.Name, 1)
            Case "Y" 'NodoCentrale
                IndexTemp = 0
                ' For the panel and area pages the commands are enabled only for installer-level
                ' operators. Every other case keeps EnableCommand True.
                EnableCommand = OperatoreCorrente.Livello = COperatore.CE64TLivelli.CE64TInstallatore

            Case "A" 'Area
                IndexTemp = 1
                EnableCommand = OperatoreCorrente.Livello = COperatore.CE64TLivelli.CE64TInstallatore

            Case "P" 'Partizione (XA-OA-P)

                ' Keys with "A" as second character use page 11; all others use page 2.
                If Mid(NodoCorrente.Name, 2, 1) <> "A" Then
                    IndexTemp = 2
                ElseIf Mid(NodoCorrente.Name, 2, 1) = "A" Then
                    IndexTemp = 11
                Else
                    IndexTemp = 10
                    picDocument(IndexTemp).Visible = True
                    TabControlDocuments.SelectedIndex = IndexTemp
                    Exit Sub
                End If

            Case "L" 'Linea
                ' Branches that choose page 10 show it and exit at once, so RiempiCampi is not
                ' called and the buttons below are left unchanged.
                If Mid(NodoCorrente.Name, 2, 1) = "A" Then
                    IndexTemp = 10
                    picDocument(IndexTemp).Visible = True
                    TabControlDocuments.SelectedIndex = IndexTemp
                    Exit Sub
                Else
                    IndexTemp = 3
                End If

            Case "I" 'Programmazione/Inserimento
                If Mid(NodoCorrente.Name, 2, 1) <> "Y" Then
                    IndexTemp = 4
                Else
                    IndexTemp = 10
                    picDocument(IndexTemp).Visible = True
                    TabControlDocuments.SelectedIndex = IndexTemp
                    Exit Sub
                End If

            Case "U" 'Uscita
                If Mid(NodoCorrente.Name, 2, 1) <> "A" And Mid(NodoCorrente.Name, 2, 1) <> "Y" Then
                    IndexTemp = 5
                Else
                    IndexTemp = 10
                    picDocument(IndexTemp).Visible = True
                    TabControlDocuments.SelectedIndex = IndexTemp
                    Exit Sub
                End If
            Case "T" 'Temporizzazione
                If Mid(NodoCorrente.Name, 2, 1) <> "Y" Then
                    IndexTemp = 6
                Else
                    ' The keypads' folder shows the list page, as the other folders do, on both
                    ' families (the CE64T is a model of the CE64 family, GetFamigliaCentrale): a
                    ' DEFENDER's fell to page 0 and looked its key up as a keypad's.
                    Select Case fmainform.FamigliaCentrale
                        ' Families other than the three listed keep IndexTemp at its initial 0 and
                        ' continue with page 0.
                        Case Pelromex.Utils.PanelFamily.CE64, Pelromex.Utils.PanelFamily.DEFENDER
                            IndexTemp = 10
                            picDocument(IndexTemp).Visible = True
                            TabControlDocuments.SelectedIndex = IndexTemp
                            Exit Sub
                        Case Pelromex.Utils.PanelFamily.InteliWeb
                            ' InteliWeb uses page 20 and continues. Any other family leaves
                            ' IndexTemp at 0.
                            IndexTemp = 20
                    End Select
                End If
            Case "C" 'Codici
                If Mid(NodoCorrente.Name, 2, 1) <> "Y" Then
                    IndexTemp = 7
                Else
                    IndexTemp = 10
                    picDocument(IndexTemp).Visible = True
                    TabControlDocuments.SelectedIndex = IndexTemp
                    Exit Sub
                End If

            Case "H" 'Chiavi
                If Mid(NodoCorrente.Name, 2, 1) <> "Y" Then
                    IndexTemp = 12
                Else
                    IndexTemp = 10
                    picDocument(IndexTemp).Visible = True
                    TabControlDocuments.SelectedIndex = IndexTemp
                    Exit Sub
                End If
            Case "O" 'Configurazione Centrale
                If Mid(NodoCorrente.Name, 2, 1) <> "Y" Then
                    If Mid(NodoCorrente.Name, 2, 1) <> "A" Then
                        IndexTemp = 8
                    Else
                        IndexTemp = 10 'Area
                        picDocument(IndexTemp).Visible = True
                        TabControlDocuments.SelectedIndex = IndexTemp
                        Exit Sub
                    End If
                Else
                    IndexTemp = 10
                    picDocument(IndexTemp).Visible = True
                    TabControlDocuments.SelectedIndex = IndexTemp
                    Exit Sub
                End If
            Case "X" 'Utenti
                If Mid(NodoCorrente.Name, 2, 1) <> "Y" Then
                    If Mid(NodoCorrente.Name, 2, 1) <> "A" Then
                        IndexTemp = 9

                    Else
                        IndexTemp = 10
                        picDocument(IndexTemp).Visible = True
                        TabControlDocuments.SelectedIndex = IndexTemp
                        Exit Sub
                    End If

                Else
                    IndexTemp = 10
                    picDocument(IndexTemp).Visible = True
                    TabControlDocuments.SelectedIndex = IndexTemp
                    Exit Sub

                End If

            Case "G" 'Gruppo Utenti
                ' For group keys, "Y" opens page 13 and "A" opens page 15; other keys go to page
                ' 10.
                If Mid(NodoCorrente.Name, 2, 1) = "Y" Then   'Grp Operatori
                    IndexTemp = 13
                Else
                    If Mid(NodoCorrente.Name, 2, 1) = "A" Then
                        IndexTemp = 15
                    Else
                        IndexTemp = 10
                        picDocument(IndexTemp).Visible = True
                        TabControlDocuments.SelectedIndex = IndexTemp
                        Exit Sub
                    End If
                End If

            Case "Z" 'Gruppo Comandi Utenti
                IndexTemp = 14

            Case "R" 'Connessioni
                If Mid(NodoCorrente.Name, 2, 1) <> "A" Then
                    IndexTemp = 16
                Else
                    IndexTemp = 10
                    picDocument(IndexTemp).Visible = True
                    TabControlDocuments.SelectedIndex = IndexTemp
                    Exit Sub
                End If

            Case "N" 'Canali Radio
                If Mid(NodoCorrente.Name, 2, 1) <> "A" Then
                    IndexTemp = 17
                Else
                    IndexTemp = 10
                    picDocument(IndexTemp).Visible = True
                    TabControlDocuments.SelectedIndex = IndexTemp
                    Exit Sub
                End If

            Case "D" 'Modem
                IndexTemp = 18

            ' The Select compares case-sensitively, so "l" (page 21) and "L", and "w" (page 22)
            ' and "W", are different sections.
            Case "l" 'Comunicazione
                IndexTemp = 21

            Case "K" 'Sottoapparati
                ' Unlike the other page-10 branches, this one does not exit, so the buttons are
                ' set and RiempiCampi runs with index 10.
                IndexTemp = 10

            Case "W" 'MAC
                If Mid(NodoCorrente.Name, 2, 1) <> "Y" Then
                    IndexTemp = 19
                Else
                    IndexTemp = 10
                    picDocument(IndexTemp).Visible = True
                    TabControlDocuments.SelectedIndex = IndexTemp
                    Exit Sub
                End If
            Case "w" ' Event Log
                IndexTemp = 22
            Case "s" ' StatusLevelGrp
                ' The lowercase s, u and t sections use pages 23 to 25 for their "A" keys and
                ' pages 26 to 28 for all others.
                If Mid(NodoCorrente.Name, 2, 1) = "A" Then
                    IndexTemp = 23
                Else
                    IndexTemp = 26
                End If
            Case "u" ' Grp User
                If Mid(NodoCorrente.Name, 2, 1) = "A" Then
                    IndexTemp = 24
                Else
                    IndexTemp = 27
                End If
            Case "t" ' Grp User
                If Mid(NodoCorrente.Name, 2, 1) = "A" Then
                    IndexTemp = 25
                Else
                    IndexTemp = 28
                End If
            ' Sets no index, so IndexTemp stays 0 and page 0 is shown.
            Case "k" 'intyelligent
            Case Else
                ' Any unknown prefix shows page 10 and skips RiempiCampi.
                IndexTemp = 10
                picDocument(IndexTemp).Visible = True
                TabControlDocuments.SelectedIndex = IndexTemp
                Exit Sub
        End Select
        ''********************


        If IndexTemp < TabControlDocuments.TabPages.Count Then
            ' The chosen panel's visibility carries the operator-level check, so a non-installer
            ' gets a hidden panel on the panel and area pages.
            picDocument(IndexTemp).Visible = EnableCommand
            TabControlDocuments.SelectedIndex = IndexTemp
        End If

        ' Either lookup returns Nothing when no button exists for this page, and the button is
        ' then skipped.
        Dim cmd As System.Windows.Forms.Button = findCmdAggiorna(IndexTemp)
        Dim cmdMod As System.Windows.Forms.Button = findCmdModifica(IndexTemp)
        If Not cmd Is Nothing And Not CentraleCorrente Is Nothing Then
            ' Enabled only while the upload menu is enabled and the panel is connected, and only
            ' on pages 0 and 1. The button is hidden in every case.
            cmd.Enabled = fmainform.mnuUpload.Enabled And CentraleCorrente.Connessa And IndexTemp < 2
            cmd.Visible = False
        End If
        If Not cmdMod Is Nothing And Not CentraleCorrente Is Nothing Then
            cmdMod.Enabled = fmainform.mnuUpload.Enabled And CentraleCorrente.Connessa And IndexTemp < 2
            cmdMod.Visible = False
        End If

        'chiamata ad una procedura che predispone il documento a ricevere i dati.
        RiempiCampi(Strings.Left(NodoCorrente.Name, 1), CByte(IndexTemp))

    End Sub

#End Region

End Class
