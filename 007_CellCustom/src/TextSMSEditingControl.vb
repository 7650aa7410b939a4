' Acts as the control a DataGridView hosts while a cell is edited, and exchanges the cell value
' through its Text. The grid assigns itself and the row index through the interface properties
' before editing starts. After that, each text change sets the changed flag and marks the current
' cell dirty on that grid, so the grid reference must be set before Text changes. The constructor
' sets modeSelect to 1, where WordsEditingControl sets 2.
Imports System.Windows.Forms

''' <summary>
''' Edit control for SMS text values
''' </summary>
Partial Class TextSMSEditingControl
    Implements IDataGridViewEditingControl
    Private dataGridViewControl As DataGridView
    Private valueIsChanged As Boolean = False
    Private rowIndexNum As Integer
    Public Sub New()
        ' This is 1 here and 2 in WordsEditingControl, and it is set before the grid ever uses the
        ' control.
        modeSelect = 1
    End Sub
    Public Property EditingControlFormattedValue() As Object Implements System.Windows.Forms.IDataGridViewEditingControl.EditingControlFormattedValue
        Get
            Return Me.Text
        End Get
        Set(ByVal value As Object)
            ' Any value that cannot be assigned to Text is ignored, and the previous text stays as
            ' it was.
            Try
                Me.Text = value
            Catch
            End Try
        End Set
    End Property

    Public Function GetEditingControlFormattedValue(ByVal context As System.Windows.Forms.DataGridViewDataErrorContexts) As Object Implements System.Windows.Forms.IDataGridViewEditingControl.GetEditingControlFormattedValue
        ' The context is not examined, so commit, parse and display all get the raw Text.
        Return Me.Text
    End Function

    Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As System.Windows.Forms.DataGridViewCellStyle) Implements System.Windows.Forms.IDataGridViewEditingControl.ApplyCellStyleToEditingControl
        ' Only the font is copied, so the cell style's colours and alignment have no effect on
        ' this control.
        Me.Font = dataGridViewCellStyle.Font
    End Sub

    Public Property EditingControlRowIndex() As Integer Implements System.Windows.Forms.IDataGridViewEditingControl.EditingControlRowIndex
        Get
            Return rowIndexNum
        End Get
        Set(ByVal value As Integer)
            rowIndexNum = value

        End Set
    End Property

    ''' <summary>
    ''' Masking with KeyCode strips modifiers, so Shift+Left still matches Left and stays with the
    ''' control for caret movement.
    ''' </summary>
    Public Function EditingControlWantsInputKey(ByVal key As System.Windows.Forms.Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements System.Windows.Forms.IDataGridViewEditingControl.EditingControlWantsInputKey
        ' Let the control handle the keys listed.
        Select Case key And Keys.KeyCode
            Case Keys.Left, Keys.Up, Keys.Down, Keys.Right, _
                Keys.Home, Keys.End, Keys.PageDown, Keys.PageUp
                Return True
            Case Else
                ' For unlisted keys the control takes the key only when the grid declines it. For
                ' example, Tab with dataGridViewWantsInputKey True returns False, so the grid
                ' moves to the next cell.
                Return Not dataGridViewWantsInputKey
        End Select
    End Function

    ''' <summary>
    ''' Nothing is prepared, and selectAll is ignored, so the text selection stays as the control
    ''' left it.
    ''' </summary>
    Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements System.Windows.Forms.IDataGridViewEditingControl.PrepareEditingControlForEdit

    End Sub

    Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements System.Windows.Forms.IDataGridViewEditingControl.RepositionEditingControlOnValueChange
        Get
            ' False tells the grid not to move or resize the control when the value changes.
            Return False
        End Get
    End Property

    Public Property EditingControlDataGridView() As System.Windows.Forms.DataGridView Implements System.Windows.Forms.IDataGridViewEditingControl.EditingControlDataGridView
        Get
            Return Me.dataGridViewControl
        End Get
        Set(ByVal value As System.Windows.Forms.DataGridView)
            Me.dataGridViewControl = value
        End Set
    End Property

    Public Property EditingControlValueChanged() As Boolean Implements System.Windows.Forms.IDataGridViewEditingControl.EditingControlValueChanged
        Get
            Return Me.valueIsChanged
        End Get
        Set(ByVal value As Boolean)
            Me.valueIsChanged = value
        End Set
    End Property
#Region "Public iDataGridViewEditingControl Implemented Exposed Property"
    Public ReadOnly Property EditingPanelCursor() As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
        Get
            Return MyBase.Cursor
        End Get
    End Property
#End Region
#Region "Protected Text Property Event Handler"
    Protected Overloads Overrides Sub OnTextChanged(ByVal eventargs As EventArgs)
        ' Notify the DataGridView that the contents of the cell
        ' have changed.
        valueIsChanged = True
        ' This needs EditingControlDataGridView to be set, or the call throws. Marking the cell
        ' dirty is what makes the grid treat the typed text as a pending change to commit.
        Me.EditingControlDataGridView.NotifyCurrentCellDirty(True)
        MyBase.OnTextChanged(eventargs)
    End Sub
#End Region
End Class
