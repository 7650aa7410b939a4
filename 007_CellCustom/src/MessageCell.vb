Imports System.Windows.Forms


' Dérive de la classe DataGridViewTextBoxCell
Public Class MessageCell
    Inherits DataGridViewTextBoxCell
    Dim mod_sel As Byte = 0
    Dim i As Byte = 0
    ' Control en cours d'édition
    Private WithEvents ctl As TextSMSEditingControl
    Private WithEvents ctl2 As WordsEditingControl
    Dim row As Integer = -1


    ' Init Editing
    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As System.Windows.Forms.DataGridViewCellStyle)
        ' Mono's text box cell swaps any other editor for its own text box here, so the base
        ' runs only for a text box editor.
        If TypeOf DataGridView.EditingControl Is TextBox Then MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)

        ' Shared slot naming the cell under edit, which both handlers below write to. Set before
        ' the editor takes this cell's value.
        Parameters.Message = Me

        ' text view selected
        If TypeOf DataGridView.EditingControl Is TextSMSEditingControl Then
            ctl = DataGridView.EditingControl
            ctl.Text = Me.Value
        End If

        ' combobox edition selected
        If TypeOf DataGridView.EditingControl Is WordsEditingControl Then
            ctl2 = DataGridView.EditingControl
            ctl2.Text = Me.Value
        End If

        row = rowIndex
    End Sub

    ' get / set mod sélectionné
    Public Property selectedMode() As Byte
        Get
            selectedMode = mod_sel
        End Get
        Set(ByVal value As Byte)
            mod_sel = value
            ' The mode reaches a control only when none exists yet. Later changes only update
            ' mod_sel, which EditType reads on the next edit.
            If ctl Is Nothing Then
                ctl = New TextSMSEditingControl
                ctl.modeSelect = mod_sel
            End If


        End Set
    End Property


    ' Donne le type d'éditeur de visu
    Public Overrides ReadOnly Property EditType() As System.Type
        Get
            ' MODE text selected
            If mod_sel = TextSMSEditingControl.MODE_TEXT Then
                Return GetType(TextSMSEditingControl)
                ' MODE Combo selected
            ElseIf mod_sel = TextSMSEditingControl.MODE_COMBO Then
                Return GetType(WordsEditingControl)
            Else
                ' Every mode other than MODE_TEXT, MODE_NOTHING included, edits with the word
                ' lists.
                Return GetType(WordsEditingControl)
            End If


        End Get
    End Property
    ' Donne le type de la valeur normale
    Public Overrides ReadOnly Property ValueType() As System.Type
        Get
            Return GetType(String)
        End Get
    End Property
    ' Donne la nouvelle valeur par défaut d'une ligne
    Public Overrides ReadOnly Property DefaultNewRowValue() As Object
        Get
            ' New rows start with no message.
            Return Nothing
        End Get
    End Property

    ' Event : la valeur du contrôle a changé => mise à jour du modèle
    Private Sub ctl_ValueChanged() Handles ctl.ValueChanged

        ' Nothing until some cell has begun editing.
        If Parameters.Message Is Nothing Then Return
        ' Mise à jour du modèle...
        Try
            ' Stops once the grid has left edit mode.
            If DataGridView.EditingControl Is Nothing Then Return

            ' text view selected
            If TypeOf DataGridView.EditingControl Is TextSMSEditingControl Then
                ctl = DataGridView.EditingControl
                Parameters.Message.Value = ctl.Text
            End If

            ' combobox edition selected
            If TypeOf DataGridView.EditingControl Is WordsEditingControl Then
                ctl2 = DataGridView.EditingControl
                Parameters.Message.Value = ctl2.Text
            End If

        Catch ex As Exception

        End Try


    End Sub
    ' Event : la valeur du contrôle a changé => mise à jour du modèle
    Private Sub ctl2_ValueChanged() Handles ctl2.ValueChanged
        ' Same path as ctl_ValueChanged, for events from the word editor.
        If Parameters.Message Is Nothing Then Exit Sub
        ' Mise à jour du modèle...
        Try
            If DataGridView.EditingControl Is Nothing Then Exit Sub

            ' text view selected
            If TypeOf DataGridView.EditingControl Is TextSMSEditingControl Then
                ctl = DataGridView.EditingControl
                Parameters.Message.Value = ctl.Text
            End If

            ' combobox edition selected
            If TypeOf DataGridView.EditingControl Is WordsEditingControl Then
                ctl2 = DataGridView.EditingControl
                Parameters.Message.Value = ctl2.Text
            End If

        Catch ex As Exception

        End Try
    End Sub
End Class
