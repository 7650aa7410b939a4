Imports System.Windows.Forms

Public Class cellBaseControl

    ''' <summary>
    ''' Values kept in modeSel. Any other value changes no visibility, and Text then reads as empty.
    ''' </summary>
    Public Const MODE_NOTHING = 0
    Public Const MODE_TEXT = 1
    Public Const MODE_COMBO = 2
    Dim modeSel As Byte
    ''' <summary>
    ''' While False, changes made from code to the text box or lists raise no ValueChanged. Every
    ''' writer below sets it back to True at the end, but fillCombo, which the Text setter calls, to
    ''' what it was.
    ''' </summary>
    Dim enEvent As Boolean = True
    ''' <summary>
    ''' Once True, fillCombo adds nothing more until clearCombo empties the lists.
    ''' </summary>
    Dim yetComboFilled = False
    ' Déclaration de l'événement
    Public Event ValueChanged()

    Public Sub New()
        ' Cet appel est obligatoire.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

    End Sub
    ' get et set le mode
    Public Property modeSelect() As Byte
        Get
            modeSelect = modeSel
        End Get
        Set(ByVal value As Byte)
            ' selectMode stores the mode before changing visibility, so Text follows the new mode
            ' right away.
            selectMode(value)
        End Set
    End Property
    ' Get et Set le texte selon le mode
    Public Overrides Property Text() As String
        Get
            Select Case modeSel

                Case MODE_NOTHING
                    Text = ""

                Case MODE_TEXT
                    ' text box MESSAGE
                    Text = TextBox.Text

                Case MODE_COMBO
                    ' combo box phrases
                    fillCombo(Parameters.StringsCombo, Parameters.StringsCombo2)
                    ' Parts are joined left to right as shown, the phrase list first. Phrase P
                    ' with words A, B, C, D gives "P-A-B-C-D". A list with no selection adds
                    ' nothing, e.g. "P--B-C-D".
                    Text = ComboBox5.SelectedItem & "-" & ComboBox1.SelectedItem & "-" & ComboBox2.SelectedItem & "-" & ComboBox3.SelectedItem & "-" & ComboBox4.SelectedItem
                Case Else
                    Text = ""
            End Select


        End Get
        Set(ByVal value As String)
            enEvent = False
            Select Case modeSel
                Case MODE_NOTHING
                    ' do nothing
                Case MODE_TEXT
                    TextBox.Text = value

                Case MODE_COMBO
                    ' set value of combobox (-)
                    fillCombo(Parameters.StringsCombo, Parameters.StringsCombo2)
                    ' Reverses the getter. Exactly five parts are expected, so a word that itself
                    ' holds "-" gives more parts and falls to the reset below.
                    Dim val() As String = Split(value, "-")
                    If val.Length = 5 Then

                        ' FindStringExact takes the first item equal to the part, ignoring case.
                        ' With no match it returns -1 and the list shows no selection.
                        ComboBox5.SelectedIndex = ComboBox5.FindStringExact(val(0))
                        ComboBox1.SelectedIndex = ComboBox1.FindStringExact(val(1))
                        ComboBox2.SelectedIndex = ComboBox2.FindStringExact(val(2))
                        ComboBox3.SelectedIndex = ComboBox3.FindStringExact(val(3))
                        ComboBox4.SelectedIndex = ComboBox4.FindStringExact(val(4))
                    Else
                        ' Any other shape, an empty string included (one part), resets every list
                        ' to its first item. The lists must not be empty.
                        ComboBox1.SelectedIndex = 0
                        ComboBox2.SelectedIndex = 0
                        ComboBox3.SelectedIndex = 0
                        ComboBox4.SelectedIndex = 0
                        ComboBox5.SelectedIndex = 0
                    End If

            End Select

            enEvent = True
        End Set
    End Property


    ' remplissage combo box phrase
    Public Sub clearCombo()
        ' All lists are emptied, and the next fillCombo fills them again.
        enEvent = False
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()
        ComboBox4.Items.Clear()
        ComboBox5.Items.Clear()
        yetComboFilled = False
        enEvent = True
    End Sub
    Public Sub fillCombo(ByRef st() As String, ByRef st2() As String)

        If Not yetComboFilled Then
            Dim en As Boolean = enEvent
            Dim var As String
            Dim var2 As String
            If st IsNot Nothing Then
                enEvent = False

                ' All four word lists get the same entries from st. ComboBox5 alone takes st2.
                For Each var In st
                    ComboBox1.Items.Add(var)
                    ComboBox2.Items.Add(var)
                    ComboBox3.Items.Add(var)
                    ComboBox4.Items.Add(var)
                Next

                ' Selecting the first item needs st to hold at least one entry.
                ComboBox1.SelectedIndex = 0
                ComboBox2.SelectedIndex = 0
                ComboBox3.SelectedIndex = 0
                ComboBox4.SelectedIndex = 0
                enEvent = en
            End If

            If st2 IsNot Nothing Then
                enEvent = False
                For Each var2 In st2
                    ComboBox5.Items.Add(var2)

                Next
                ComboBox5.SelectedIndex = 0
                enEvent = en
            End If

            ' Set even when both arrays are Nothing, so a later call with real arrays adds
            ' nothing.
            yetComboFilled = True
        End If
    End Sub

    Private Sub selectMode(ByVal mode As Byte)
        modeSel = mode
        Select Case mode
            Case MODE_NOTHING

                TextBox.Visible = False
                ComboBox1.Visible = False
                ComboBox2.Visible = False
                ComboBox3.Visible = False
                ComboBox4.Visible = False
                ComboBox5.Visible = False


            Case MODE_TEXT
                ' reset message text with default message
                TextBox.Visible = True
                ' Switching to text mode replaces any typed message with the default. Events are
                ' enabled here, so this raises ValueChanged when the text differs.
                TextBox.Text = Parameters.DefaultSMS
                ComboBox1.Visible = False
                ComboBox2.Visible = False
                ComboBox3.Visible = False
                ComboBox4.Visible = False
                ComboBox5.Visible = False

            Case MODE_COMBO
                TextBox.Visible = False
                ComboBox1.Visible = True
                ComboBox2.Visible = True
                ComboBox3.Visible = True
                ComboBox4.Visible = True
                ComboBox5.Visible = True


        End Select
    End Sub
    Private Sub cellBaseControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox.TextChanged
        ' Same guard in every handler below: only user edits reach ValueChanged.
        If enEvent Then
            RaiseEvent ValueChanged()
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If enEvent Then
            RaiseEvent ValueChanged()
        End If

    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        If enEvent Then
            RaiseEvent ValueChanged()
        End If

    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        If enEvent Then
            RaiseEvent ValueChanged()
        End If

    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        If enEvent Then
            RaiseEvent ValueChanged()
        End If

    End Sub

    Private Sub ComboBox5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox5.SelectedIndexChanged
        If enEvent Then
            RaiseEvent ValueChanged()
        End If

    End Sub


End Class
