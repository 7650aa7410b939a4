' Populates the line editor's selection lists and tree views from the current panel's data. Each
' routine branches on fmainform.FamigliaCentrale between the CENTRALI_AM and CENTRALI_PA families.
' The three Imposta routines read a collection of CentraleCorrente and filter it against the line
' being edited (LclLinea). They fill a combo box and then select the entry matching the value
' already saved on LclLinea. AggiornaNodoLinea works on the tree views instead, deleting a line's
' nodes and adding them again so they reflect its current area, partitions and input module.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Resources
Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Lists the active users of the edited line's area in cmbUtenteChiave and selects the one
	''' whose number equals LclLinea.UtenteChiave. It returns without touching the combo when there
	''' is no current panel.
	''' </summary>
	Public Sub ImpostaUtenteChiave()
        Dim LclUtente As CUtente
		Dim i As Short
        Dim Combo As System.Windows.Forms.ComboBox

        If (CentraleCorrente Is Nothing) Then
            Exit Sub
        End If

        ' A family other than CENTRALI_AM or CENTRALI_PA matches no case, so the combo keeps its
        ' previous contents.
        Select Case fmainform.FamigliaCentrale
            Case Pelromex.Utils.PanelFamily.CENTRALI_AM
                cmbUtenteChiave.Items.Clear()
                ' i tracks the index of the entry just added, so SetItemData attaches the user
                ' number to the right item; it only advances for users actually listed.
                i = 0
                For Each LclUtente In CentraleCorrente.Utenti
                    If LclUtente.Area = LclLinea.Area AndAlso LclUtente.Attivo Then
                        If LclUtente.Numero <= Costanti.NMAX_UTENTI Then
                            ' Numbers up to NMAX_UTENTI are shown with the XU prefix and their own
                            ' number, zero-padded to two digits.
                            cmbUtenteChiave.Items.Add("XU" & VB6.Format(LclUtente.Numero, "00") & " : " & LclUtente.Nome)
                        Else
                            ' Higher numbers are shown as XM counted from NMAX_UTENTI, so a user
                            ' numbered NMAX_UTENTI + 2 appears as XM02, while its item data keeps
                            ' the full number.
                            cmbUtenteChiave.Items.Add("XM" & VB6.Format(LclUtente.Numero - Costanti.NMAX_UTENTI, "00") & " : " & LclUtente.Nome)
                        End If
                        VB6.SetItemData(cmbUtenteChiave, i, LclUtente.Numero)
                        i = i + 1
                    End If
                Next
                If cmbUtenteChiave.Items.Count Then
                    For i = 0 To cmbUtenteChiave.Items.Count - 1
                        ' The loop does not stop at the first match, so if several entries carry
                        ' the same number the last one stays selected; with no match the selection
                        ' stays as Items.Clear left it.
                        If LclLinea.UtenteChiave = VB6.GetItemData(cmbUtenteChiave, i) Then
                            cmbUtenteChiave.SelectedIndex = i
                        End If
                    Next i
                Else
                    cmbUtenteChiave.SelectedIndex = -1
                End If

            Case Pelromex.Utils.PanelFamily.CENTRALI_PA
                Combo = New ComboBox
                Combo.Visible = False
                cmbUtenteChiave.Items.Clear()
                i = 0
                For Each LclUtente In CentraleCorrente.Utenti
                    If LclUtente.Area = LclLinea.Area AndAlso LclUtente.Attivo Then
                        If LclUtente.Numero <= Costanti.NMAX_UTENTI Then
                            cmbUtenteChiave.Items.Add("XU" & VB6.Format(LclUtente.Numero, "00") & " : " & LclUtente.Nome)
                        ElseIf LclUtente.Numero = (Costanti.NMAX_UTENTI_PROTOCOLLO + 1) Then
                            cmbUtenteChiave.Items.Add("XM" & VB6.Format(LclUtente.Numero - Costanti.NMAX_UTENTI_PROTOCOLLO, "00") & " : " & LclUtente.Nome)
                        Else
                            ' Continue For skips the increment of i below, which keeps i equal to
                            ' the item count so item data stays aligned with the entries.
                            Continue For
                        End If
                        ' Any exception from storing the item data is discarded; the entry remains
                        ' in the list and i still advances.
                        Try
                            VB6.SetItemData(cmbUtenteChiave, i, LclUtente.Numero)
                        Catch ex As Exception
                        End Try
                        i = i + 1
                    End If
                Next
                If cmbUtenteChiave.Items.Count Then
                    For i = 0 To cmbUtenteChiave.Items.Count - 1
                        ' Item data is converted to Byte before being compared with UtenteChiave.
                        If LclLinea.UtenteChiave = CByte(VB6.GetItemData(cmbUtenteChiave, i)) Then
                            cmbUtenteChiave.SelectedIndex = i
                        End If
                    Next i
                Else
                    cmbUtenteChiave.SelectedIndex = -1
                End If

        End Select

	End Sub

    ''' <summary>
    ''' Lists manually controllable outputs for the edited line and selects the one saved on it. In
    ''' the CENTRALI_AM family the list goes into cmbUtenteChiave and is matched against
    ''' LclLinea.UtenteChiave. In CENTRALI_PA it goes into cmbUscitaChiave and is matched against
    ''' LclLinea.UscitaChiave.
    ''' </summary>
    Public Sub ImpostaUscitaCMD()
        Dim LclUscita As CUscita
        Dim i As Short

        If (CentraleCorrente Is Nothing) Then
            Exit Sub
        End If

        Select Case fmainform.FamigliaCentrale
            Case Pelromex.Utils.PanelFamily.CENTRALI_AM
                cmbUtenteChiave.Items.Clear()
                i = 0
                For Each LclUscita In CentraleCorrente.Uscite
                    ' An output qualifies when it is in the line's area or its Area is 255, and it
                    ' is listed only if both Definita and Manuale are set.
                    If LclUscita.Area = LclLinea.Area Or LclUscita.Area = 255 Then
                        If LclUscita.Definita AndAlso LclUscita.Manuale Then
                            ' The entry text pairs the number with the name and the IDChar tag, so
                            ' output 7 reads U07, then its name, then IDChar followed by 07.
                            cmbUtenteChiave.Items.Add("U" & VB6.Format(LclUscita.Numero, "00") & " : " & LclUscita.Nome & " - " & LclUscita.IDChar & VB6.Format(LclUscita.Numero, "00"))
                            VB6.SetItemData(cmbUtenteChiave, i, LclUscita.Numero)
                            i = i + 1
                        End If
                    End If
                Next
                If cmbUtenteChiave.Items.Count Then
                    For i = 0 To cmbUtenteChiave.Items.Count - 1
                        If LclLinea.UtenteChiave = VB6.GetItemData(cmbUtenteChiave, i) Then
                            cmbUtenteChiave.SelectedIndex = i
                        End If
                    Next i
                Else
                    cmbUtenteChiave.SelectedIndex = -1
                End If

            Case Pelromex.Utils.PanelFamily.CENTRALI_PA

                cmbUscitaChiave.Items.Clear()

                i = 0
                For Each LclUscita In CentraleCorrente.Uscite
                    If LclUscita.Area = LclLinea.Area Or LclUscita.Area = 255 Then
                        If LclUscita.Definita AndAlso LclUscita.Manuale Then
                            cmbUscitaChiave.Items.Add("U" & VB6.Format(LclUscita.Numero, "00") & " : " & LclUscita.Nome & " - " & LclUscita.IDChar & VB6.Format(LclUscita.Numero, "00"))
                            VB6.SetItemData(cmbUscitaChiave, i, LclUscita.Numero)
                            i = i + 1
                        End If
                    End If
                Next
                If cmbUscitaChiave.Items.Count Then
                    For i = 0 To cmbUscitaChiave.Items.Count - 1
                        If LclLinea.UscitaChiave = VB6.GetItemData(cmbUscitaChiave, i) Then
                            cmbUscitaChiave.SelectedIndex = i
                        End If
                    Next i
                Else

                    cmbUscitaChiave.SelectedIndex = -1
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Fills cmbInAndCon with the other assigned lines of the edited line's area that may be paired
    ''' with it through InAndCon, then shows the saved partner. Index 0 is a blank entry that stands
    ''' for no partner.
    ''' </summary>
    Public Sub ImpostaListaInAndCon()
        Dim LclLineaChiave As CLinea = Nothing
        Dim i As Short
        Select Case fmainform.FamigliaCentrale
            Case Pelromex.Utils.PanelFamily.CENTRALI_AM
                cmbInAndCon.Items.Clear()
                cmbInAndCon.Items.Add("")
                ' Lines are looked up by keys L01 up to NMAX_LINEE. When CentraleCorrente is
                ' Nothing the variable keeps its initial Nothing and only the blank entry remains.
                For i = 1 To Costanti.NMAX_LINEE
                    If Not (CentraleCorrente Is Nothing) Then
                        LclLineaChiave = CentraleCorrente.Linee("L" & VB6.Format(i, "00"))
                    End If
                    If (LclLineaChiave IsNot Nothing) Then
                        If LclLineaChiave.Assegnata Then
                            If LclLineaChiave.Area = LclLinea.Area Then
                                ' The edited line itself is never offered as its own partner.
                                If LclLineaChiave.Numero <> LclLinea.Numero Then
                                    cmbInAndCon.Items.Add("L" & LclLineaChiave.Numero.ToString("00") & " : " & LclLineaChiave.Nome & " - " & LclLineaChiave.IDChar & LclLineaChiave.Numero.ToString("00"))
                                End If
                            End If
                        End If
                    End If
                Next i

                ' InAndCon 0 means no partner, which leads to the blank entry at index 0.
                If LclLinea.InAndCon = 0 Then
                    LclLineaChiave = Nothing
                Else
                    LclLineaChiave = CentraleCorrente.Linee("L" & VB6.Format(LclLinea.InAndCon, "00"))
                End If
                If LclLineaChiave IsNot Nothing Then
                    ' The selection is made through Text, built with the same format as the list
                    ' entries, rather than by index.
                    cmbInAndCon.Text = "L" & LclLineaChiave.Numero.ToString("00") & " : " & LclLineaChiave.Nome & " - " & LclLineaChiave.IDChar & LclLineaChiave.Numero.ToString("00")
                Else
                    cmbInAndCon.SelectedIndex = 0
                End If

            Case Pelromex.Utils.PanelFamily.CENTRALI_PA

                cmbInAndCon.Items.Clear()
                cmbInAndCon.Items.Add("")
                For i = 1 To Costanti.NMAX_LINEE
                    If Not (CentraleCorrente Is Nothing) Then
                        LclLineaChiave = CentraleCorrente.Linee("L" & VB6.Format(i, "00"))
                    End If

                    If (LclLineaChiave IsNot Nothing) Then
                        If LclLineaChiave.Assegnata Then
                            If LclLineaChiave.Area = LclLinea.Area Then
                                ' A candidate qualifies only if it has no partner yet (InAndCon 0)
                                ' or it is already this line's partner, so lines paired with some
                                ' other line are left out.
                                If (LclLineaChiave.InAndCon = 0) Or LclLinea.InAndCon = LclLineaChiave.Numero Then
                                    If LclLineaChiave.Numero <> LclLinea.Numero Then
                                        ' Types must be compatible: an edited line of type 0, 1, 2
                                        ' or 10 accepts candidates of type 0, 1, 2 or 11, and type
                                        ' 4 accepts only type 4. Any other type gets just the
                                        ' blank entry.
                                        Select Case LclLinea.Tipo
                                            Case 0, 1, 2, 10
                                                If (LclLineaChiave.Tipo = 0) Or (LclLineaChiave.Tipo = 1) Or (LclLineaChiave.Tipo = 2) Or (LclLineaChiave.Tipo = 11) Then
                                                    cmbInAndCon.Items.Add("L" & LclLineaChiave.Numero.ToString("00") & " : " & LclLineaChiave.Nome & " - " & LclLineaChiave.IDChar & LclLineaChiave.Numero.ToString("00"))
                                                End If
                                            Case 4
                                                If LclLineaChiave.Tipo = 4 Then
                                                    cmbInAndCon.Items.Add("L" & LclLineaChiave.Numero.ToString("00") & " : " & LclLineaChiave.Nome & " - " & LclLineaChiave.IDChar & LclLineaChiave.Numero.ToString("00"))
                                                End If
                                        End Select
                                    End If
                                End If
                            End If
                        End If
                    End If

                Next i

                If LclLinea.InAndCon = 0 Then
                    LclLineaChiave = Nothing
                Else
                    ' A failed lookup of the saved partner is treated as no partner and falls back
                    ' to the blank entry.
                    Try
                        LclLineaChiave = CentraleCorrente.Linee("L" & VB6.Format(LclLinea.InAndCon, "00"))
                    Catch ex As System.Exception
                        LclLineaChiave = Nothing
                    End Try
                End If
                If LclLineaChiave IsNot Nothing Then
                    cmbInAndCon.Text = "L" & LclLineaChiave.Numero.ToString("00") & " : " & LclLineaChiave.Nome & " - " & LclLineaChiave.IDChar & LclLineaChiave.Numero.ToString("00")
                Else
                    cmbInAndCon.SelectedIndex = 0
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds a line's nodes after its data changed, deleting the old nodes and adding them again
    ''' under the current area, partition and input-module nodes of trvwCentrale and trvwHardWare.
    ''' </summary>
    Public Sub AggiornaNodoLinea(ByVal Line As CLinea)
        With Line
            ' Numbers above NMAX_LINEE skip the rebuild and only get their icon updated on
            ' NodoCorrente.
            If (.Numero <= Costanti.NMAX_LINEE) Then
                If .Assegnata Then
                    'se esiste il nodo lo cancello
                    If FindNode(trvwCentrale.Nodes, "L" & .Numero.ToString("00"), True) IsNot Nothing Then
                        .EliminaNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "L" & .Numero.ToString("00"), True))
                    End If
                    'Cancello le partizioni a cui apparteneva la linea
                    For i As Short = 1 To Costanti.NMAX_PARTIZIONI
                        If (.Partizione And 2 ^ (i - 1)) = 2 ^ (i - 1) Then
                            .EliminaNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "L" & i.ToString("00") & .Numero.ToString("00"), True))
                        End If
                    Next i
                    'aggiungo L'area
                    If .Area > 0 Then
                        .AggiungiNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "LA" & .Area.ToString("00"), True))
                        ' The area node's children are sorted after the addition so the re-added
                        ' line takes its ordered place.
                        SortTreeNodeCollection(FindNode(trvwCentrale.Nodes, "LA" & .Area.ToString("00"), True))
                    End If
                    'ricreo le partizioni a cui appartiene la linea
                    If Not (.Partizione = 0) Then
                        For i As Short = 1 To Costanti.NMAX_PARTIZIONI
                            If (.Partizione And 2 ^ (i - 1)) = 2 ^ (i - 1) Then
                                ' Partition parent nodes are keyed P followed by the two-digit
                                ' partition number, so partition 3 is P03.
                                .AggiungiNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "P" & VB6.Format(i, "00"), True))
                            End If
                        Next i
                    End If
                End If
                ' The hardware key packs module and input into four digits: module 3 with input 12
                ' gives L0312. The node is then re-added under the module node I03.
                If .Definita Then
                    'cancello il nodo nell'hardware sotto il modulo ingresso
                    .EliminaNodo(trvwHardWare, FindNode(trvwHardWare.Nodes, "L" & VB6.Format(.ModuloIngressi * 100 + .Ingresso, "0000"), True))
                    'ricreo il nodo nell'hardware sotto il modulo ingresso
                    .AggiungiNodo(trvwHardWare, FindNode(trvwHardWare.Nodes, "I" & .ModuloIngressi.ToString("00"), True))
                End If
            Else
                'linea che fa parte di un TLC
                NodoCorrente.ImageIndex = .TipoRFL + 4
                ' The icon index is TipoRFL offset by 4, so TipoRFL 2 shows image 6. It is applied
                ' to NodoCorrente rather than to a node looked up by key.
                NodoCorrente.SelectedImageIndex = .TipoRFL + 4
            End If
        End With
    End Sub
End Class
