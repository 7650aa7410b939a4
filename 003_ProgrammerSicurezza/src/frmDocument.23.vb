' Assigns output lines to the terminals of a module shown in a one-column grid, and links lines,
' areas and partitions to a partition or a user. The same changes are mirrored in the hardware and
' panel tree views. AutoAssociaLU calls AssociaLUModulo once per empty row. AssociaLUModulo
' detaches the row's current item through RimuoviLUModulo, attaches the list selection through
' AggiungiLUModulo, rebuilds the list with InitLUAssociabili and then moves the grid cursor.
' RiempigrdModulo builds the grid from the tree. The methods share the form's LclModulo,
' CentraleCorrente, LclPartizione, LclLinea, LclArea and LclUtente, so these must be set before
' any call.
Option Strict Off
Option Explicit On

Imports ProgrammerSicurezza.frmDocument
Imports Pelromex
Imports Pelromex.CE64T
Imports CE64TEngine
Imports CE64TEngine.frmMain
Imports CrystalDecisions.CrystalReports.Engine
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Runs only when the hardware tree has no node yet for this terminal, so the same terminal is
    ''' never added twice. The node is filed under the module node named by IDModulo plus the
    ''' two-digit module number, for example "I03".
    ''' </summary>
    Private Sub AggiungiLUModulo(ByRef it As CLinUsc, ByRef grid As CDataPinsView, ByVal lst As System.Windows.Forms.ListBox)
        ' The hardware key is IDtype followed by module*100 + row + 1, formatted with
        ' HWFormatString; module 3 with curPos 4 gives 305.
        If FindNode(trvwHardWare.Nodes, it.IDtype & VB6.Format((LclModulo.Numero * 100 + grid.curPos + 1), it.HWFormatString), True) Is Nothing Then
            ' On CE64KD and CE64KDN panels the item is marked as defined and placed on a terminal
            ' but is left unassigned; every other model marks it assigned.
            If Not (fmainform.Modello = Utils.PanelModel.CE64KD Or fmainform.Modello = Utils.PanelModel.CE64KDN) Then
                it.Assegnata = True
            Else
                it.Assegnata = False
            End If

            ' An input module with only two terminals forces Tipo 0.
            If it.IDModulo = "I" Then
                If it.NumMorsetti(LclModulo) = 2 Then
                    it.Tipo = 0
                End If
            End If
            it.Definita = True
            ' The row gets the list text, which has the same layout as the grid text, so later
            ' calls can read the key back from its first three characters.
            grid.curValue = lst.Text
            it.Modulo = LclModulo.Numero
            it.Indice = grid.curPos + 1
            ' On output modules, terminals 1 and 2 get Tipo 0 and every later terminal gets Tipo
            ' 2.
            If it.IDModulo = "O" Then
                If it.Indice < 3 Then
                    it.Tipo = 0
                Else
                    it.Tipo = 2
                End If
            End If
            it.AggiungiNodo(trvwHardWare, FindNode(trvwHardWare.Nodes, it.IDModulo & it.Modulo.ToString("00"), True))
        End If
    End Sub

    ''' <summary>
    ''' Both tree keys are built from the item's own Numero, Modulo and Indice, so the nodes must be
    ''' removed before those fields are reset below.
    ''' </summary>
    Private Sub RimuoviLUModulo(ByRef it As CLinUsc, ByRef grid As CDataPinsView)
        it.EliminaNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, it.IDtype & it.Numero.ToString("00"), True))



        it.EliminaNodo(trvwHardWare, FindNode(trvwHardWare.Nodes, it.IDtype & VB6.Format((it.Modulo * 100 + it.Indice), it.HWFormatString), True))

        ' Clearing Definita makes InitLUAssociabili list the item again. RiempigrdModulo skips
        ' Indice 255, so the item no longer shows on any row.
        it.Assegnata = False
        it.Definita = False
        it.Modulo = 0
        it.Indice = 255 'investito da un crollo psicologico, risolvo le possibli incoerenze alla ricerca della LU selezionata e dell indice
        grid.curValue = ""
    End Sub

    ''' <summary>
    ''' Each empty row is selected together with the first list entry, then filled with a step of 1.
    ''' The list is rebuilt on every call, so each row takes the first entry still free. Filling
    ''' stops once the list is empty.
    ''' </summary>
    Public Sub AutoAssociaLU(ByRef grid As CDataPinsView, ByRef lst As System.Windows.Forms.ListBox, ByRef items As Collection)
        For i As Short = 1 To grid.Rows.Count
            If grid(i - 1) = "" And lst.Items.Count > 0 Then
                grid.curPos = i - 1
                lst.SelectedIndex = 0
                AssociaLUModulo(True, 1, grid, lst, items) 'aggancio la LU al morsetto
            End If
        Next i
    End Sub

    ''' <summary>
    ''' ALFlag True attaches the list selection to the current row after releasing whatever the row
    ''' holds; False only releases it. currPosUpd is added to the cursor at the end. Nothing is done
    ''' when the current module number equals NModMAX, which is read from the first item of the
    ''' collection.
    ''' </summary>
    Public Sub AssociaLUModulo(ByRef ALFlag As Boolean, ByVal currPosUpd As Integer, ByRef grid As CDataPinsView, ByRef lst As System.Windows.Forms.ListBox, ByRef items As Collection)
        Dim currPos As Integer = grid.curPos
        Dim it As CLinUsc
        Dim currlstitem As Integer = lst.SelectedIndex
        Dim key As String
        Dim gridlut As Integer
        Dim gridlstlut As Integer
        it = New CLinUsc(items(1))
        If LclModulo.Numero <> it.NModMAX Then
            If Not grid.curValue = "" Then
                ' The row text must begin with a one-letter prefix and two digits; for "I05 : ..."
                ' the key is "I05" and gridlut is 5. Non-digits there make ToUInt16 throw.
                key = VB6.Format(Strings.Left(grid.curValue, 3), "")
                gridlut = System.Convert.ToUInt16(Strings.Right(key, 2)) 'La LU del morsetto selezionato in griglia
                If lst.Text.Length > 0 Then
                    gridlstlut = System.Convert.ToUInt16(Strings.Right(Strings.Left(lst.Text, 3), 2)) 'La LU selezionata nella combo
                Else
                    gridlstlut = 0
                End If
                ' From here on, it refers to the item on the row, not to the first item read
                ' above.
                it = New CLinUsc(items(key))
                ' The released item returns to the rebuilt list. When its number is below the
                ' selected one it can land ahead of the selection, so the saved index is advanced
                ' by one.
                If ALFlag And gridlstlut > gridlut Then 'sto andando sul nextmorsetto e c'è già un agganciata
                    currlstitem = currlstitem + 1
                End If
                RimuoviLUModulo(it, grid) 'Le LU vanno sganciate per tutte le centrali a prescindere
            End If
            If ALFlag Then
                ' If the list is empty, or its first three characters are not a key of the
                ' collection, the lookup throws and nothing is attached.
                Try
                    it = New CLinUsc(items(Strings.Left(lst.Text, 3)))
                Catch ex As Exception
                    it = Nothing
                End Try
                If Not (it Is Nothing) Then
                    AggiungiLUModulo(it, grid, lst)
                End If
            End If

            ' The saved index is reapplied to the rebuilt list; InitLUAssociabili falls back to
            ' the first entry when the index is past the end.
            InitLUAssociabili(currlstitem, lst, items)
            grid.curPos = currPos + currPosUpd
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Lists each item whose Numero is within NMAX and that is not yet defined, in collection
    ''' order. Each entry reads "&lt;IDtype&gt;&lt;NN&gt; : &lt;Nome&gt; -
    ''' &lt;IDChar&gt;&lt;NN&gt;"; IDtype "I" with Numero 5 gives "I05 : ...". The selection is kept
    ''' if still in range, otherwise set to 0, and set to -1 when the list is empty.
    ''' </summary>
    Public Sub InitLUAssociabili(ByVal selitem As Integer, ByVal lst As System.Windows.Forms.ListBox, ByRef IO As Collection)
        Dim obj As Object

        Dim it As CLinUsc
        lst.Items.Clear()
        For Each obj In IO
            it = New CLinUsc(obj)
            If it.Numero <= it.NMAX Then
                If it.Definita = False Then
                    lst.Items.Add(it.IDtype & it.Numero.ToString("00") & " : " & it.Nome & " - " & it.IDChar & it.Numero.ToString("00"))
                End If
            End If
        Next
        If lst.Items.Count > 0 Then
            If selitem < lst.Items.Count Then
                lst.SelectedIndex = selitem
            Else
                lst.SelectedIndex = 0
            End If
        Else
            lst.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid with one read-only row per terminal of LclModulo. Each row header is
    ''' IDMoresetto plus a two-digit row number. The grid is then filled from the children of
    ''' NodoCorrente.
    ''' </summary>
    Public Sub RiempigrdModulo(ByRef grid As CDataPinsView, ByRef items As Collection, ByRef NodoCorrente As TreeNode)
        Dim i As Short
        Dim it As CLinUsc
        Dim currnodo As TreeNode
        it = New CLinUsc(items(1))
        With grid
            .Rows.Clear()
            .Columns.Clear()
            .Columns.Add("Column", it.ColTitle)
            For i = 1 To it.NumMorsetti(LclModulo)
                .Rows.Add(New String(""))
                grid.Rows(i - 1).HeaderCell.Value = it.IDMoresetto & i.ToString("00")
                grid.Rows(i - 1).Cells(0).ReadOnly = True
            Next
        End With
        DataGridView_NotSortable(grid)
        currnodo = NodoCorrente.FirstNode
        If Not currnodo Is Nothing Then
            Do
                ' Each child node's text must end in the three-character collection key of its
                ' item.
                it = New CLinUsc(items(Strings.Right(currnodo.Text, 3)))
                If Not it Is Nothing Then
                    ' Only items placed on this module with an index between 1 and the row count
                    ' are shown; index 1 goes to row 0.
                    If it.Definita And it.Indice > 0 And it.Indice <= grid.RowCount And it.Modulo = LclModulo.Numero And it.Indice <> 255 Then
                        grid(it.Indice - 1) = it.IDtype & it.Numero.ToString("00") & " : " & it.Nome & " - " & it.IDChar & it.Numero.ToString("00")
                    End If
                End If
                currnodo = currnodo.NextNode
            Loop Until currnodo Is Nothing
        End If

    End Sub

    ''' <summary>
    ''' ALFlag True moves the selected entry from list 1 to list 0 and links it to LclPartizione;
    ''' False moves it back and unlinks it. Partition n is bit n-1 of the mask; partition 3 gives 4.
    ''' The sub-node lists are refreshed at the end.
    ''' </summary>
    Public Sub AssociaLineaPartizione(ByRef ALFlag As Boolean)
        Dim currnodo As TreeNode = Nothing
        Dim lstsrc As System.Windows.Forms.ListBox
        Dim lstdest As System.Windows.Forms.ListBox
        Dim itemtext As String
        Dim maschera As Long
        If ALFlag Then
            lstsrc = lstLineeAssociate(1)
            lstdest = lstLineeAssociate(0)
        Else
            lstsrc = lstLineeAssociate(0)
            lstdest = lstLineeAssociate(1)
        End If
        If lstsrc.SelectedIndex < 0 Then
            Exit Sub
        End If
        itemtext = lstsrc.Text
        lstdest.Items.Add(lstsrc.Text)
        lstsrc.Items.RemoveAt(lstsrc.SelectedIndex)
        ' The first letter of the entry picks the kind: "L" for a line, "A" for an area. The first
        ' three characters are the key into the panel's collection.
        If Strings.Left(itemtext, 1) = "L" Then 'Ho letto una linea
            If CentraleCorrente Is Nothing Then
            Else
                LclLinea = CentraleCorrente.Linee.Item(Strings.Left(itemtext, 3))
            End If
            If LclLinea Is Nothing Then
            Else
                maschera = 2 ^ (LclPartizione.Numero - 1) 'Reset dello stesso bit cioe' stacco la partizione dalla linea
                If ALFlag Then
                    ' Linking requires the line's own "Lnn" node. The line is then added under the
                    ' current partition node.
                    currnodo = FindNode(trvwCentrale.Nodes, "L" & (LclLinea.Numero).ToString("00"), True)
                    If Not currnodo Is Nothing Then
                        LclLinea.Partizione = LclLinea.Partizione Or maschera 'Aggiungo la partizione alla LineaCorrente
                        LclLinea.AggiungiNodo(trvwCentrale, NodoCorrente)
                    End If
                Else
                    currnodo = FindNode(trvwCentrale.Nodes, "L" & LclPartizione.Numero.ToString("00") & LclLinea.Numero.ToString("00"), True)
                    If Not currnodo Is Nothing Then
                        LclLinea.Partizione = LclLinea.Partizione And Not maschera 'Stacco la partizione alla LineaCorrente
                        LclLinea.EliminaNodo(trvwCentrale, currnodo)
                    End If
                End If
            End If
        ElseIf Strings.Left(itemtext, 1) = "A" Then 'ho letto un area
            If CentraleCorrente Is Nothing Then
            Else
                LclArea = CentraleCorrente.Aree.Item(Strings.Left(itemtext, 3))
            End If
            If LclArea Is Nothing Then
            Else
                ' Both linking and unlinking require the area's "Ann" node to exist in the panel
                ' tree.
                currnodo = FindNode(trvwCentrale.Nodes, "A" & VB6.Format(LclArea.Numero, "00"), True)
                If currnodo Is Nothing Then
                Else
                    maschera = 2 ^ (LclPartizione.Numero - 1)
                    If ALFlag Then
                        LclArea.PartAreaCom = LclArea.PartAreaCom Or maschera
                        ' The child node key is "A", then the partition number, the partition's
                        ' Area and the area number, all two digits. Removal builds the same key.
                        ' Image index 26 is given to the new node.
                        NodoCorrente.Nodes.Add("A" & VB6.Format(LclPartizione.Numero, "00") & VB6.Format(LclPartizione.Area, "00") & VB6.Format(LclArea.Numero, "00"), itemtext, 26)
                    Else
                        LclArea.PartAreaCom = LclArea.PartAreaCom And Not maschera
                        RemoveNodeByKey(trvwCentrale, "A" & VB6.Format(LclPartizione.Numero, "00") & VB6.Format(LclPartizione.Area, "00") & VB6.Format(LclArea.Numero, "00"))
                    End If
                End If
            End If
        End If
        InitListaSottoNodi()
    End Sub

    ''' <summary>
    ''' The source list is whichever of lists 0, 1 and 2 has a selection, checked in that order.
    ''' ALFlag 0 or 2 adds the partition from list 0 to the user's slots or to
    ''' PartizioniDisinseribili. ALFlag 1 or 3 removes the selected entry of list 1 or 2. Panel
    ''' families other than CE64 and DEFENDER are left unchanged.
    ''' </summary>
    Public Sub AssociaUtentePartizioni(ByVal ALFlag As Short)
        If CentraleCorrente Is Nothing Then Exit Sub
        Select Case fmainform.FamigliaCentrale
            Case Utils.PanelFamily.CE64
                If Not (lstUtentePartizioni(0).SelectedIndex < 0) Then
                    LclPartizione = CentraleCorrente.Partizioni.Item(Strings.Left(lstUtentePartizioni(0).Text, 3))
                    If LclPartizione Is Nothing Then
                    Else
                        Select Case ALFlag
                            Case 0
                                ' Slots are 1-based and hold the partition number minus one, so
                                ' partition 4 is stored as 3. Exit Select skips the add when the
                                ' value is already present in the filled slots.
                                For j As Byte = 1 To lstUtentePartizioni(1).Items.Count
                                    If LclUtente(j) = (LclPartizione.Numero - 1) Then
                                        Exit Select
                                    End If
                                Next
                                ' The new value goes in the first slot after the filled ones. It
                                ' is dropped once NMAX_PARTIZIONI slots are in use.
                                Dim i As Byte = lstUtentePartizioni(1).Items.Count + 1
                                If i <= NMAX_PARTIZIONI Then
                                    LclUtente(i) = (LclPartizione.Numero - 1)
                                End If
                            Case 2
                                For j As Byte = 1 To lstUtentePartizioni(2).Items.Count
                                    If LclUtente.PartizioniDisinseribili(j) = (LclPartizione.Numero - 1) Then
                                        Exit Select
                                    End If
                                Next
                                Dim i As Byte = lstUtentePartizioni(2).Items.Count + 1
                                If i <= NMAX_PARTIZIONI Then
                                    LclUtente.PartizioniDisinseribili(i) = (LclPartizione.Numero - 1)
                                End If
                        End Select
                    End If
                    lstUtentePartizioni(0).SelectedIndex = -1
                    LclPartizione = Nothing
                ElseIf Not (lstUtentePartizioni(1).SelectedIndex < 0) Then
                    LclPartizione = CentraleCorrente.Partizioni.Item(Strings.Left(lstUtentePartizioni(1).Text, 3))
                    If LclPartizione Is Nothing Then
                    Else
                        Select Case ALFlag
                            Case 1
                                ' Later slots shift down over the removed one, and the freed last
                                ' slot is set to 255. Removing the third entry (index 2) copies
                                ' slot 4 into slot 3 and so on, up to slot 8.
                                Dim i, it As Byte
                                i = lstUtentePartizioni(1).SelectedIndex
                                lstUtentePartizioni(1).Items.RemoveAt(i)
                                For it = i + 1 To 7
                                    LclUtente(it) = LclUtente(it + 1)
                                Next
                                LclUtente(8) = 255
                        End Select
                    End If
                    LclPartizione = Nothing
                ElseIf Not (lstUtentePartizioni(2).SelectedIndex < 0) Then
                    LclPartizione = CentraleCorrente.Partizioni.Item(Strings.Left(lstUtentePartizioni(2).Text, 3))
                    If LclPartizione Is Nothing Then
                    Else
                        Select Case ALFlag
                            Case 3
                                Dim i, it As Byte
                                i = lstUtentePartizioni(2).SelectedIndex
                                lstUtentePartizioni(2).Items.RemoveAt(i)
                                For it = i + 1 To 7
                                    LclUtente.PartizioniDisinseribili(it) = LclUtente.PartizioniDisinseribili(it + 1)
                                Next
                                LclUtente.PartizioniDisinseribili(8) = 255
                        End Select
                    End If
                    LclPartizione = Nothing
                End If
                ' The user lists are redrawn after every change.
                InitUtentePartizioni()


            ' Same rules as the CE64 branch. Here the shift on removal runs up to NMAX_PARTIZIONI
            ' rather than slot 8.
            Case Utils.PanelFamily.DEFENDER
                If Not (lstUtentePartizioni(0).SelectedIndex < 0) Then
                    LclPartizione = CentraleCorrente.Partizioni.Item(Strings.Left(lstUtentePartizioni(0).Text, 3))
                    If LclPartizione Is Nothing Then
                    Else
                        Select Case ALFlag
                            Case 0
                                For j As Byte = 1 To lstUtentePartizioni(1).Items.Count
                                    If LclUtente(j) = (LclPartizione.Numero - 1) Then
                                        Exit Select
                                    End If
                                Next
                                Dim i As Byte = lstUtentePartizioni(1).Items.Count + 1
                                If i <= NMAX_PARTIZIONI Then
                                    LclUtente(i) = (LclPartizione.Numero - 1)
                                End If
                            Case 2
                                For j As Byte = 1 To lstUtentePartizioni(2).Items.Count
                                    If LclUtente.PartizioniDisinseribili(j) = (LclPartizione.Numero - 1) Then
                                        Exit Select
                                    End If
                                Next
                                Dim i As Byte = lstUtentePartizioni(2).Items.Count + 1
                                If i <= NMAX_PARTIZIONI Then
                                    LclUtente.PartizioniDisinseribili(i) = (LclPartizione.Numero - 1)
                                End If
                        End Select
                    End If
                    lstUtentePartizioni(0).SelectedIndex = -1
                    LclPartizione = Nothing
                ElseIf Not (lstUtentePartizioni(1).SelectedIndex < 0) Then
                    LclPartizione = CentraleCorrente.Partizioni.Item(Strings.Left(lstUtentePartizioni(1).Text, 3))
                    If LclPartizione Is Nothing Then
                    Else
                        Select Case ALFlag
                            Case 1
                                Dim i, it As Byte
                                i = lstUtentePartizioni(1).SelectedIndex
                                lstUtentePartizioni(1).Items.RemoveAt(i)
                                For it = i + 1 To NMAX_PARTIZIONI
                                    LclUtente(it) = LclUtente(it + 1)
                                Next
                                LclUtente(NMAX_PARTIZIONI) = 255
                        End Select
                    End If
                    LclPartizione = Nothing
                ElseIf Not (lstUtentePartizioni(2).SelectedIndex < 0) Then
                    LclPartizione = CentraleCorrente.Partizioni.Item(Strings.Left(lstUtentePartizioni(2).Text, 3))
                    If LclPartizione Is Nothing Then
                    Else
                        Select Case ALFlag
                            Case 3
                                Dim i, it As Byte
                                i = lstUtentePartizioni(2).SelectedIndex
                                lstUtentePartizioni(2).Items.RemoveAt(i)
                                For it = i + 1 To NMAX_PARTIZIONI
                                    LclUtente.PartizioniDisinseribili(it) = LclUtente.PartizioniDisinseribili(it + 1)
                                Next
                                LclUtente.PartizioniDisinseribili(NMAX_PARTIZIONI) = 255
                        End Select
                    End If
                    LclPartizione = Nothing
                End If
                InitUtentePartizioni()
        End Select
    End Sub

End Class
