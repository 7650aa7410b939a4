Imports System.Windows.Forms

' Global.RepositoryBrowser: 003 names it RepositoryBrowser.MainForm from files that do not import
' the CE64Repository namespace, so the namespace sits at the top level, not under the root one.
Namespace Global.RepositoryBrowser

    ''' <summary>
    ''' The repository browser that 003's toolbar button and menu item open: it lists the plants
    ''' kept in the repository (through CE64Repository) and shows the header of the chosen one
    ''' (name, description, model, address). It only reads; it changes nothing on disk.
    ''' </summary>
    Public Class MainForm
        Inherits Form

        Private ReadOnly lstPlants As New ListBox()
        Private ReadOnly tblHeader As New TableLayoutPanel()
        Private ReadOnly lblNameCaption As New Label()
        Private ReadOnly lblDescriptionCaption As New Label()
        Private ReadOnly lblModelCaption As New Label()
        Private ReadOnly lblAddressCaption As New Label()
        Private ReadOnly lblName As New Label()
        Private ReadOnly lblDescription As New Label()
        Private ReadOnly lblModel As New Label()
        Private ReadOnly lblAddress As New Label()

        Private ReadOnly repository As New Global.CE64Repository.CE64Repository()

        Public Sub New()
            Me.Text = "Repository"
            Me.StartPosition = FormStartPosition.CenterParent
            Me.ClientSize = New Drawing.Size(560, 300)
            Me.MinimumSize = New Drawing.Size(400, 220)

            lstPlants.Name = "lstPlants"
            lstPlants.Dock = DockStyle.Left
            lstPlants.Width = 220
            lstPlants.IntegralHeight = False
            AddHandler lstPlants.SelectedIndexChanged, AddressOf PlantSelected

            tblHeader.Name = "tblHeader"
            tblHeader.Dock = DockStyle.Fill
            tblHeader.Padding = New Padding(8)
            tblHeader.ColumnCount = 2
            tblHeader.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
            tblHeader.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
            AddRow(lblNameCaption, lblName, "lblName")
            AddRow(lblDescriptionCaption, lblDescription, "lblDescription")
            AddRow(lblModelCaption, lblModel, "lblModel")
            AddRow(lblAddressCaption, lblAddress, "lblAddress")

            ' The fill control is added first so that the docked list keeps its own width.
            Me.Controls.Add(tblHeader)
            Me.Controls.Add(lstPlants)

            setLanguage(0)
        End Sub

        Private Sub AddRow(ByVal caption As Label, ByVal value As Label, ByVal valueName As String)
            caption.AutoSize = True
            caption.Font = New Drawing.Font(Me.Font, Drawing.FontStyle.Bold)
            caption.Margin = New Padding(3, 6, 12, 6)
            value.Name = valueName
            value.AutoSize = True
            value.Margin = New Padding(3, 6, 3, 6)
            Dim row As Integer = tblHeader.RowCount
            tblHeader.RowCount = row + 1
            tblHeader.RowStyles.Add(New RowStyle(SizeType.AutoSize))
            tblHeader.Controls.Add(caption, 0, row)
            tblHeader.Controls.Add(value, 1, row)
        End Sub

        ''' <summary>
        ''' Sets the captions for 003's language id (its IDLingua): 0 is Italian, any other id
        ''' gives English.
        ''' </summary>
        Public Sub setLanguage(ByVal idLingua As Integer)
            If idLingua = 0 Then
                Me.Text = "Archivio impianti"
                lblNameCaption.Text = "Nome"
                lblDescriptionCaption.Text = "Descrizione"
                lblModelCaption.Text = "Modello"
                lblAddressCaption.Text = "Indirizzo"
            Else
                Me.Text = "Plant repository"
                lblNameCaption.Text = "Name"
                lblDescriptionCaption.Text = "Description"
                lblModelCaption.Text = "Model"
                lblAddressCaption.Text = "Address"
            End If
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            LoadPlants()
        End Sub

        ''' <summary>
        ''' Reads the repository folder again and lists its plants by name, in key order; the
        ''' first one is chosen.
        ''' </summary>
        Public Sub LoadPlants()
            repository.Load()
            lstPlants.BeginUpdate()
            lstPlants.Items.Clear()
            For Each plant As Global.CE64Repository.CE64Plant In repository.Plants
                lstPlants.Items.Add(New PlantItem(plant.Key, plant.Name))
            Next
            lstPlants.EndUpdate()
            If lstPlants.Items.Count > 0 Then
                lstPlants.SelectedIndex = 0
            Else
                ShowHeader(Nothing)
            End If
        End Sub

        Private Sub PlantSelected(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As PlantItem = TryCast(lstPlants.SelectedItem, PlantItem)
            If item Is Nothing Then
                ShowHeader(Nothing)
            Else
                ' GetPlant reads the plant's values from its XML before returning it.
                ShowHeader(repository.GetPlant(item.Key))
            End If
        End Sub

        Private Sub ShowHeader(ByVal plant As Global.CE64Repository.CE64Plant)
            If plant Is Nothing Then
                lblName.Text = String.Empty
                lblDescription.Text = String.Empty
                lblModel.Text = String.Empty
                lblAddress.Text = String.Empty
                Return
            End If
            lblName.Text = plant.Name
            lblDescription.Text = plant.Descrizione
            lblModel.Text = If(plant.Modello = Global.CE64Repository.CE64Plant.Model.UNDEFINED, String.Empty, plant.Modello.ToString())
            lblAddress.Text = JoinNonEmpty(plant.Indirizzo, plant.Città)
        End Sub

        Private Shared Function JoinNonEmpty(ByVal first As String, ByVal second As String) As String
            If String.IsNullOrEmpty(second) Then Return If(first, String.Empty)
            If String.IsNullOrEmpty(first) Then Return second
            Return first & ", " & second
        End Function

        ''' <summary>
        ''' One line of the list: shows the plant's name (its key when it has none) and keeps the
        ''' key to look the plant up.
        ''' </summary>
        Private NotInheritable Class PlantItem
            Public ReadOnly Key As String
            Private ReadOnly name As String

            Public Sub New(ByVal key As String, ByVal name As String)
                Me.Key = key
                Me.name = name
            End Sub

            Public Overrides Function ToString() As String
                If String.IsNullOrEmpty(name) Then Return Key
                Return name
            End Function
        End Class

    End Class

End Namespace
