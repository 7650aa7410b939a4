''' <summary>
''' A user control that places one ListView per partition side by side in a panel. The lists are
''' keyed by the partition number string, and their items sit in a shared collection keyed
''' "partition-item". Each partition starts with a placeholder item keyed "partition--1". addItem
''' drops the placeholder when a real item arrives, and removeItem puts it back when the list
''' empties. Clicks and drops on the lists are re-raised as events carrying the Tag of the selected
''' items or of the target list. A partition must be added before any item goes into it, because
''' addItem and removeItem look up its ListView by number.
''' </summary>
Public Class ContainerPartizioni
    'PANNELLO CONTENITORE DELLE VARIE LISTE
    Event selectedItemChanged(ByVal it As Object, ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Event selectedPartitionChanged(ByVal n As Object, ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
    Event MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)

    Private imlst As ImageList = Nothing
    ''' <summary>
    ''' Holds the optional object for each partition, keyed by number. It is filled only when
    ''' addPartizione gets an object.
    ''' </summary>
    Private Partizioni As New Collection
    ''' <summary>
    ''' Item keys join partition and item numbers. For example, partition 3, item 7 becomes "3-7",
    ''' and the placeholder of partition 3 is "3--1".
    ''' </summary>
    Private ListItems As New Collection
    Private ListViewCollection As New Collection

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

    Public Property imgList As ImageList
        Get
            Dim FNC_RET As ImageList = imlst
            Return FNC_RET
        End Get
        Set(ByVal value As ImageList)
            imlst = value
        End Set
    End Property

    Public Sub addPartizione(ByVal nome As String, ByVal numero As String, Optional ByVal obj As Object = Nothing)
        If obj Is Nothing = False Then
            Partizioni.Add(obj, "" + numero)
        End If
        'INIZIALIZZA OGGETTI
        Dim lvg As ListViewGroup
        Dim lv As New ListView
        lv.Height = Me.Height - 25 'ALTEZZA
        ' A third of the control's width, so three lists fit across the panel.
        lv.Width = Me.Width / 3 'LARGHEZZA
        ListViewCollection.Add(lv, "" + numero)

        lv.Tag = obj 'VA IMPOSTATO COME TYPE IL LINK PARTIZIONE

        lv.AllowDrop = True 'ABILITA DRAG E DROP

        AddHandler lv.DragDrop, AddressOf lvselected
        AddHandler lv.DragEnter, AddressOf stepIntDrag
        AddHandler lv.MouseClick, AddressOf itemSelected
        AddHandler lv.MouseDown, AddressOf itemSelected

        PanelPartizioni.Controls.Add(lv)

        lvg = New ListViewGroup
        lvg.Header = nome 'IMPOSTARE IL NOME DELLA PARTIZIONE

        lv.Groups.Add(lvg)
        ' The number string is converted to Short here, so a non-numeric partition number fails at
        ' this call.
        addItem(numero, -1, "", Nothing) 'AGGIUNGE L'ELEMENTO DI EMPTY LIST

        Call UpdateGUI()

    End Sub

    Private Sub stepIntDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub itemSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim lv As ListView = sender
        ' Raises the event once per selected item. With nothing selected, it raises it once with
        ' Nothing instead.
        For Each It As ListViewItem In lv.SelectedItems
            RaiseEvent selectedItemChanged(It.Tag, lv, e)
        Next

        If lv.SelectedItems.Count = 0 Then
            RaiseEvent selectedItemChanged(Nothing, lv, e)
        End If
    End Sub

    Public Sub clearAll() 'SVUOTA LE LISTE
        For Each lvOld As ListView In ListViewCollection
            lvOld.Dispose()
        Next
        PanelPartizioni.Controls.Clear()
        Partizioni.Clear()
        ListItems.Clear()
        ListViewCollection.Clear()
    End Sub

    Private Sub lvselected(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim lv As ListView = sender
        RaiseEvent selectedPartitionChanged(lv.Tag, sender, e)

    End Sub

    Private Sub UpdateGUI() 'AGGIORNA LA GUI ALL'INSERIMENTO O CANCELLAZIONE DI UNA PARTIZIONE 

        Dim ctrlLeft As Integer = 5
        Dim lv As ListView

        ' Lays the lists left to right with 5-pixel gaps. For example, widths of 100 give Left
        ' values of 5, 110 and 215.
        For Each lv In ListViewCollection
            lv.Left = ctrlLeft
            ctrlLeft = ctrlLeft + lv.Width + 5
        Next

    End Sub

    Public Sub removePartizione(ByVal numero As String)
        Dim lv As New ListView
        lv = ListViewCollection("" + numero)
        PanelPartizioni.Controls.Remove(lv)
        ListViewCollection.Remove("" + numero)
        ' The partition's entry and its items' keys go too, so the number can be added again.
        If Partizioni.Contains("" + numero) Then Partizioni.Remove("" + numero)
        ' Walks the collection backwards because removing by index shifts the later entries.
        For i As Integer = ListItems.Count To 1 Step -1
            If lv.Items.Contains(ListItems(i)) Then ListItems.Remove(i)
        Next
        lv.Dispose()
        Call UpdateGUI()
    End Sub

    Public Sub addItem(ByVal numPart As Short, ByVal numIt As Short, ByVal nome As String, Optional ByVal obj As Object = Nothing, Optional ByVal idImg As Short = -1)
        Dim ctrl As New ListViewItem 'NUOVO ELEMENTO DELLA LISTA
        Dim lv As ListView = ListViewCollection("" & numPart)
        ' A repeated item key is ignored silently. The ListView lookup above throws first if the
        ' partition was never added.
        If ListItems.Contains(numPart & "-" & numIt) = True Then Exit Sub 'SE HA GIà INIZIALIZZATO IL TAB ESCI

        lv.Items.Add(ctrl)
        ' Every item goes into the single group created in addPartizione.
        ctrl.Group = lv.Groups(0)

        If idImg <> -1 Then
            ' The image list and the small-icon view apply to the whole list once any item has an
            ' image.
            lv.SmallImageList = imlst
            lv.View = View.SmallIcon
            ctrl.ImageIndex = idImg
        End If

        ctrl.Text = nome
        ctrl.Tag = obj
        ' The placeholder is removed only after the real item is in the list. With two items,
        ' isEmpty returns False and removeItem goes ahead; if it ran first, the lone placeholder
        ' would make removeItem exit early.
        If ListItems.Contains(numPart & "--1") Then
            removeItem(numPart, -1)
            lv.Refresh()
        End If

        ListItems.Add(ctrl, numPart & "-" & numIt)
        lv.Refresh()

    End Sub

    Public Sub removeItem(ByVal numPart As Short, ByVal numIt As Short)
        ' A list holding only the placeholder is left untouched, so its placeholder is never
        ' removed here.
        If isEmpty(numPart) = True Then Exit Sub

        Dim ctrl As ListViewItem
        Dim lv As ListView = ListViewCollection("" & numPart)
        ctrl = ListItems(numPart & "-" & numIt)
        lv.Items.Remove(ctrl)
        ListItems.Remove(numPart & "-" & numIt)
        ' The key of the removed last item is already gone, so addItem re-creates the placeholder
        ' without reaching its own placeholder-removal branch.
        If lv.Items.Count = 0 Then addItem(numPart, -1, "", Nothing) 'AGGIUNGE L'ELEMENTO DI EMPTY LIST

        lv.Refresh()

    End Sub

    Private Function isEmpty(ByVal numPart As Short) As Boolean
        Dim ritorno As Boolean
        Dim lv As ListView = ListViewCollection("" & numPart) 'PUNTA TO LA PARTIZIONE
        ritorno = False
        ' A partition counts as empty with no items, or with just its placeholder.
        If (lv.Items.Count = 1 And ListItems.Contains(numPart & "--1")) Or lv.Items.Count = 0 Then ritorno = True
        Return ritorno

    End Function

    Private Sub PanelPartizioni_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelPartizioni.MouseEnter
        RaiseEvent MouseEnter(sender, e)
    End Sub

    Private Sub PanelPartizioni_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelPartizioni.Paint

    End Sub
End Class
