' Builds an editable grid inside panelTable that links connections to events. Callers register
' connections and events with addConnessione and addEvento, supply headers, combo contents and
' event labels through the setters, then call createFramework. createFramework lays out one column
' per connection parameter and one per event, sizing cells from txtboxCell. Edits in the generated
' cells come back out as this class's events, carrying the matching connection or event object,
' and creaMatch sets a check cell from code without raising an event.
Imports cellCheck


Public Class TableConnections

    Public Event changeTextConnessioni(ByVal nome As String, ByVal nTel As String, ByVal obj As Object)
    Public Event changeStateAssociation(ByVal st As Boolean, ByVal conn As Object, ByVal evento As Object)
    Public Event changeMessage(ByVal msg As String, ByVal evento As Object)
    Public Event changeEvent(ByVal itm As Object, ByVal evento As Object)
    Public Sub eventsList(ByVal c As Collection)
        eventsStrings = c
    End Sub


    Public Sub initComboBoxes(ByVal c As Collection, ByVal cc As Collection)
        combofill = c
        combofillB = cc
    End Sub

    ''' <summary>
    ''' Each item is stored under the string key of the count before adding, so the first connection
    ''' sits at index 1 with key "0"; the handlers later look items up by that key. colsType1 takes
    ''' the length of the last added array, so every connection's array needs at least that many
    ''' entries.
    ''' </summary>
    Public Sub addConnessione(ByVal obj As Object, ByVal pars() As String)
        Dim nC As String = connessioni.Count
        connessioni.Add(obj, nC)
        connessioniPars.Add(pars, nC)
        colsType1 = pars.Count
    End Sub
    Public Sub initAssociazione(ByVal c As Collection)
        associazioni = c
    End Sub
    ''' <summary>
    ''' Events use the same keying; eventiPars by index gives the n-th event's parameters, where
    ''' pars(0) preselects the lower combo and pars(1) the upper one.
    ''' </summary>
    Public Sub addEvento(ByVal obj As Object, ByVal pars() As String)
        Dim nC As String = eventi.Count
        eventi.Add(obj, nC)
        eventiPars.Add(pars, nC)
    End Sub
    Public Sub clearAll()
        connessioni.Clear()
        connessioniPars.Clear()
        eventi.Clear()
        eventiPars.Clear()
        clearPanel()
        ControlsMatch.Clear()
    End Sub
    ''' <summary>
    ''' The controls are copied out first because Clear only detaches them. Each is then disposed
    ''' except txtboxCell, which is kept undisposed as the size template.
    ''' </summary>
    Private Sub clearPanel()
        Dim old(panelTable.Controls.Count - 1) As Control
        panelTable.Controls.CopyTo(old, 0)
        panelTable.Controls.Clear()
        For Each c As Control In old
            If c IsNot txtboxCell Then c.Dispose()
        Next
    End Sub
    ''' <summary>
    ''' headerConnessioni, combofill, combofillB and eventsStrings are read during the build, so
    ''' their setters must run first. Columns start at x=5 and each adds one cell width: with
    ''' 100-pixel cells and two parameters, the parameter columns sit at x=5 and 105 and the first
    ''' event column at 205.
    ''' </summary>
    Public Sub createFramework()
        Const tTop As Short = 5
        Const lLeft As Short = 5
        SizeCell = txtboxCell.Size
        offsetColoumn = lLeft
        clearPanel()

        For i As Byte = 1 To colsType1
            createColoumnType1(i - 1)
        Next
        For i As Byte = 1 To eventi.Count
            createColoumnType2(i)
        Next

    End Sub

    ''' <summary>
    ''' parIndex is 0-based into each connection's array, while i is the 1-based collection index.
    ''' The cell tag becomes "parIndex-i", for example "1-3" for the third connection's second
    ''' value.
    ''' </summary>
    Private Sub createColoumnType1(ByVal parIndex As Short)
        offsetRow = 5
        createCellHeader(headerRows, parIndex)
        Dim pars() As String
        For i As Byte = 1 To connessioni.Count
            pars = connessioniPars(i)
            createCellText(pars(parIndex), parIndex, i)
        Next
        offsetColoumn += SizeCell.Width
    End Sub
    Public WriteOnly Property initHeaderConnessioni As String()
        Set(value As String())
            headerConnessioni = value
        End Set
    End Property
    ''' <summary>
    ''' The header is multiple cells tall and offsetRow advances by the same amount, so with
    ''' headerRows = 3 it spans an event column's label and two combo rows, and connection rows line
    ''' up with check rows. With a 20-pixel cell it is 60 tall and the first connection starts at
    ''' y=65.
    ''' </summary>
    Private Sub createCellHeader(ByVal multiple As Short, ByVal pidx As Short)
        Dim tbCell As New TextBox()
        tbCell.Multiline = True
        tbCell.Text = headerConnessioni(pidx)
        tbCell.Width = SizeCell.Width
        tbCell.Height = SizeCell.Height * multiple
        tbCell.Enabled = False
        tbCell.Location = New Point(offsetColoumn, offsetRow)
        panelTable.Controls.Add(tbCell)
        For i As Short = 1 To multiple
            offsetRow += SizeCell.Height
        Next

    End Sub
    ''' <summary>
    ''' Tag holds "column-row" for changeTextConn; read-only cells get -1 and fall through its
    ''' Select Case unhandled.
    ''' </summary>
    Private Sub createCellText(ByVal val As String, ByVal typ As Short, ByVal n As Short, Optional ByVal Onlyread As Boolean = False)
        Dim tbCell As New TextBox()
        tbCell.Name = "txctrl"
        tbCell.Text = val
        tbCell.Tag = typ & "-" & n
        tbCell.Enabled = Not Onlyread
        tbCell.BorderStyle = BorderStyle.Fixed3D
        tbCell.Size = SizeCell
        tbCell.Location = New Point(offsetColoumn, offsetRow)
        tbCell.ReadOnly = Onlyread
        AddHandler tbCell.TextChanged, AddressOf changeTextConn
        panelTable.Controls.Add(tbCell)

        offsetRow += SizeCell.Height
    End Sub
    ''' <summary>
    ''' For tag "0-3", the key "" &amp; (3 - 1) = "2" finds the third connection, because
    ''' subtraction binds before &amp;. Column 0 is a name capped at 16 characters. Column 1 accepts
    ''' numeric text or a lone "+", so "+39" can be typed one character at a time, capped at 30;
    ''' anything else is erased. Setting Text here re-enters this handler, but the truncated text is
    ''' within the limit, so the next pass only raises the event.
    ''' </summary>
    Private Sub changeTextConn(ByVal sender As Object, ByVal e As EventArgs)
        Dim ctrl As TextBox = sender
        Dim parts() As String = Split(ctrl.Tag, "-")
        ' Cutting the text puts the caret at the start, so each cut puts it back where it was.
        Dim caret As Integer = ctrl.SelectionStart
        Select Case parts(0)

            Case "0"
                If ctrl.Text.Length > 16 Then ctrl.Text = ctrl.Text.Substring(0, 16) : ctrl.SelectionStart = caret
                RaiseEvent changeTextConnessioni(ctrl.Text, Nothing, connessioni("" & parts(1) - 1))
            Case "1"
                If IsNumeric(ctrl.Text) Or StrComp(ctrl.Text, "+") = 0 Then
                    If ctrl.Text.Length > 30 Then ctrl.Text = ctrl.Text.Substring(0, 30) : ctrl.SelectionStart = caret
                    RaiseEvent changeTextConnessioni(Nothing, ctrl.Text, connessioni("" & parts(1) - 1))
                Else
                    ctrl.Text = ""
                    RaiseEvent changeTextConnessioni(Nothing, ctrl.Text, connessioni("" & parts(1) - 1))
                End If

        End Select

    End Sub
    Private Sub createCellCombo(ByVal ev As Short)
        Dim cmb As New ComboBox()
        Dim Item
        Dim pars() As String = eventiPars(ev)
        For Each Item In combofill
            cmb.Items.Add(Item)
        Next
        ' The selection is set before the handler is attached, so building the grid raises no
        ' changeMessage. pars(0) is looked up as a key of combofill, not as a position.
        If combofill.Contains(pars(0)) Then
            cmb.SelectedItem = combofill(pars(0))
        Else
            cmb.SelectedItem = Nothing
        End If
        AddHandler cmb.SelectedIndexChanged, AddressOf changeIndex
        cmb.Size = SizeCell
        cmb.DropDownStyle = ComboBoxStyle.DropDownList
        cmb.Location = New Point(offsetColoumn, offsetRow)
        cmb.Tag = ev
        panelTable.Controls.Add(cmb)
        offsetRow += SizeCell.Height
    End Sub
    Private Sub createCellComboB(ByVal ev As Short)
        Dim cmb As New ComboBox()
        Dim Item
        Dim pars() As String = eventiPars(ev)
        For Each Item In combofillB
            cmb.Items.Add(Item)
        Next
        If combofillB.Contains(pars(1)) Then
            cmb.SelectedItem = combofillB(pars(1))
        Else
            cmb.SelectedItem = Nothing
        End If
        AddHandler cmb.SelectedIndexChanged, AddressOf changeIndexB
        cmb.Size = SizeCell
        cmb.DropDownStyle = ComboBoxStyle.DropDownList
        cmb.Location = New Point(offsetColoumn, offsetRow)
        cmb.Tag = ev
        panelTable.Controls.Add(cmb)
        offsetRow += SizeCell.Height
    End Sub
    ''' <summary>
    ''' Tag holds the Short event number, and a numeric argument indexes the Collection by position,
    ''' so this gives the event the column was built for.
    ''' </summary>
    Private Sub changeIndexB(ByVal sender As Object, ByVal e As EventArgs)
        Dim cmb As ComboBox = sender
        RaiseEvent changeEvent(cmb.SelectedItem, eventi(cmb.Tag))
    End Sub
    ''' <summary>
    ''' The selected position, -1 when nothing is chosen, is passed as the message text.
    ''' </summary>
    Private Sub changeIndex(ByVal sender As Object, ByVal e As EventArgs)
        Dim cmb As ComboBox = sender
        RaiseEvent changeMessage(cmb.SelectedIndex, eventi(cmb.Tag))
    End Sub
    ''' <summary>
    ''' numEv is 1-based; check cells get 0-based event and connection numbers, so their tags match
    ''' the keys used by addEvento and addConnessione.
    ''' </summary>
    Private Sub createColoumnType2(ByVal numEv As Short)


        offsetRow = 5
        createCellText(eventsStrings(numEv), -1, -1, True)
        createCellComboB(numEv)
        createCellCombo(numEv)
        For i As Byte = 1 To connessioni.Count

            createCellCheck(numEv - 1, i - 1)
        Next
        offsetColoumn += SizeCell.Width

    End Sub

    Private Sub createCellCheck(ByVal ne As Short, ByVal nConn As Short)
        Dim checkBoxEl As New cellCheck.checkCell()
        checkBoxEl.Tag = ne & "-" & nConn
        ' The tag doubles as the ControlsMatch key that creaMatch rebuilds; Collection.Add rejects
        ' a key that is already present.
        ControlsMatch.Add(checkBoxEl, checkBoxEl.Tag)
        checkBoxEl.Size = SizeCell
        checkBoxEl.Visible = True
        AddHandler checkBoxEl.CheckedChanged, AddressOf changeCheckConn
        checkBoxEl.Location = New Point(offsetColoumn, offsetRow)

        panelTable.Controls.Add(checkBoxEl)
        offsetRow += SizeCell.Height
    End Sub
    Private enEv As Boolean = True
    ''' <summary>
    ''' The tag parts are strings, so connessioni and eventi are looked up by key: tag "0-2" gives
    ''' the first event and the third connection. When enEv is False the change came from creaMatch
    ''' and is not reported.
    ''' </summary>
    Private Sub changeCheckConn(ByVal ch As Boolean, ByVal sender As Object, ByVal e As EventArgs)
        Dim ctrl As CheckBox = sender
        If Not enEv Then Exit Sub
        Dim parts() As String = Split(ctrl.Tag, "-")
        RaiseEvent changeStateAssociation(ch, connessioni(parts(1)), eventi(parts(0)))

    End Sub
    ''' <summary>
    ''' Takes 1-based numbers and converts them to the 0-based tag key, so (1, 3) finds "0-2". enEv
    ''' is cleared around the assignment so that setting value does not raise
    ''' changeStateAssociation.
    ''' </summary>
    Public Sub creaMatch(ByVal st As Boolean, ByVal evNum As Short, ByVal connNum As Short)
        Dim ctrl As cellCheck.checkCell = ControlsMatch(evNum - 1 & "-" & connNum - 1)
        enEv = False
        ctrl.value = st
        enEv = True

    End Sub

    'variabili 
    '###################################################VARIABILI

    Private Const tTop As Short = 5
    Private Const lLeft As Short = 5

    Private connectionRows As Byte = 8
    Private Const headerRows As Byte = 3

    Private EventsColouns As Byte = 5
    Private offsetColoumn As Short
    Private offsetRow As Short
    Private SizeCell As Size
    Private colsType1 As Byte = 2

    Private ControlsMatch As New Collection
    Private connessioni As New Collection
    Private connessioniPars As New Collection
    Private associazioni As New Collection
    Private eventi As New Collection
    Private eventiPars As New Collection
    Private eventiParsB As New Collection
    Private combofill As Collection
    Private combofillB As Collection
    Private eventsStrings As Collection
    Private headerConnessioni() As String
    '######################################
    Private Sub TableConnections_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' SizeCell is taken from the designer text box so that generated cells match it;
        ' createFramework reads it again before each build.
        SizeCell = txtboxCell.Size
    End Sub
End Class
