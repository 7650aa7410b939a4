' Lets the user pick a panel model from a drop-down list and hands the choice back to the caller
' through two public fields. On load the list is filled and preset to DEFENDER64/64M. Pressing OK
' turns the selected text into a numeric model code and marks the result as accepted. Cancel only
' marks it as refused. Both buttons then close the form.
Option Strict Off
Option Explicit On
Friend Class frmType
    Inherits System.Windows.Forms.Form
    '*** Public variable ***
    Public ModelloType As Short
    ''' <summary>
    ''' True after OK (index 0) and False after Cancel (index 1); any other index leaves it
    ''' unchanged.
    ''' </summary>
    Public RisultatoType As Boolean
    Public Sub ComOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComOk.Click
        ' ComOk is a button array, so the index of the clicked button decides which branch runs.
        Dim Index As Short = ComOk.GetIndex(CType(eventSender, System.Windows.Forms.Button))
        ' *** Uscit dal form By OK ***
        ' *** Verifica quale tipo di form è stato selezionato ***
        Select Case Index
            'OK
            Case 0
                Dim Parameters(0) As Object
                ' Only an item actually chosen from the list is read; with no selection the code
                ' falls back to 3.
                Parameters(0) = MenuModello.SelectedItem
                If Not IsNothing(Parameters(0)) Then
                    ' Trimming lets entries with stray surrounding spaces still match the exact
                    ' names below.
                    Dim Value As String = Trim(Parameters(0).ToString)
                    If Value = "CE64T" Then
                        ModelloType = 0
                    ElseIf Value = "CE16T" Then
                        ModelloType = 1
                    ElseIf Value = "SOLUTION16" Then
                        ModelloType = 2
                    ElseIf Value = "DEFENDER64/64M" Then
                        ModelloType = 3
                    ElseIf Value = "DEFENDER12" Then
                        ModelloType = 4
                    ElseIf Value = "DEFENDER8" Then
                        ModelloType = 5
                    ElseIf Value = "DEFENDER64T" Then
                        ModelloType = 6
                    ElseIf Value = "DEFENDER HYBRID" Then
                        ModelloType = 7
                    ElseIf Value = "DEFENDER WEB" Then
                        ModelloType = 10
                    ElseIf Value = "DEFENDER HYBRID WEB" Then
                        ModelloType = 11
                    ElseIf Value = "DEFENDER24" Then
                        ModelloType = 12
                    ElseIf Value = "Specialist 8-32" Then
                        ModelloType = 13
                    ElseIf Value = "Specialist 8-64" Then
                        ModelloType = 14
                    Else
                        ' Unrecognised text gets code 3, the same code as the list's preset entry.
                        ModelloType = 3
                    End If
                Else
                    ModelloType = 3
                End If
                RisultatoType = True

                ' *** Uscita normale del form ( "Annulla" ) ***
            Case 1
                RisultatoType = False
        End Select
        ' A dialog shown with ShowDialog is hidden, not disposed, when closed, so the caller reads
        ' ModelloType and RisultatoType from the same instance (under Mono, Hide would end the
        ' dialog and leave its owner, the main window, disabled).
        Me.Close()
        ' *** End of form ***
    End Sub
    Private Sub frmType_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' *** Imposta il titolo ***
        Labeltype.Text = GetLocaleString(IDLingua, "str" & 1816)

        ' Clearing first keeps the entries from being added twice if the form loads again.
        MenuModello.Items.Clear()
        MenuModello.Items.Add("DEFENDER64/64M")
        MenuModello.Items.Add("DEFENDER12")
        MenuModello.Items.Add("DEFENDER8")
        MenuModello.Items.Add("DEFENDER64T")
        MenuModello.Items.Add("DEFENDER WEB")
        MenuModello.Items.Add("DEFENDER HYBRID")
        MenuModello.Items.Add("DEFENDER HYBRID WEB")
        MenuModello.Items.Add("DEFENDER24")
        ' The preset entry matches the fallback code 3 used on OK.
        MenuModello.Text = "DEFENDER64/64M"
    End Sub
    Private Sub Form_Initialize_Renamed()
    End Sub
    Private Sub _ComOk_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ComOk_0.Click

    End Sub
End Class
