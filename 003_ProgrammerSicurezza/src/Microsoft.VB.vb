' Declares the controls of the frmDocument form as public WithEvents fields, so other code can
' reach them and event handlers can attach to them with Handles clauses. The fields are combo
' boxes, numeric spinners, radio buttons, check boxes, text boxes, labels, list boxes, a tree
' view, group boxes, panels and one control from the CE64DipSwitch library. Option Strict Off
' applies to this file only, so code here may late-bind and narrow values implicitly while other
' files keep their own setting.
Option Strict Off
Option Explicit On
Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
	
#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Assigning a new instance to a WithEvents field moves its Handles-based handlers to that
    ''' instance and drops them from the old one, so swap a control only through this field.
    ''' </summary>
    Public WithEvents _cmbHms_1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal; with Option Strict Off, assigning it to an Integer
    ''' compiles and rounds implicitly, and it throws if the value falls outside Minimum to Maximum.
    ''' </summary>
    Public WithEvents _UpDownUscita_1 As System.Windows.Forms.NumericUpDown
    Public WithEvents _fraUscita_4 As System.Windows.Forms.GroupBox
    Public WithEvents _cmbHms_0 As System.Windows.Forms.ComboBox
    Public WithEvents _UpDownUscita_0 As System.Windows.Forms.NumericUpDown
    Public WithEvents _fraUscita_3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons exclude each other only among siblings in the same parent container, so which
    ''' group box holds each option decides which choices switch each other off.
    ''' </summary>
    Public WithEvents _optSicurezzaUscita_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optSicurezzaUscita_0 As System.Windows.Forms.RadioButton
    Public WithEvents _fraUscita_2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The numeric suffixes only tell apart fields that share a prefix, and they are not declared
    ''' in order; _cmdled_0 through _cmdled_4 below appear as 0, 1, 4, 3, 2.
    ''' </summary>
    Public WithEvents _cmdModifica_5 As System.Windows.Forms.Button
    Public WithEvents _optStatoUscita_3 As System.Windows.Forms.RadioButton
    Public WithEvents _optStatoUscita_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optStatoUscita_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optStatoUscita_0 As System.Windows.Forms.RadioButton
    Public WithEvents _fraUscita_1 As System.Windows.Forms.GroupBox
    Public WithEvents _lblUscita_3 As System.Windows.Forms.Label
    Public WithEvents _fraUscita_0 As System.Windows.Forms.GroupBox
    Public WithEvents _txtUscita_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtUscita_0 As System.Windows.Forms.TextBox
    Public WithEvents _lblUscita_4 As System.Windows.Forms.Label
    Public WithEvents _lblUscita_2 As System.Windows.Forms.Label
    Public WithEvents _lblUscita_1 As System.Windows.Forms.Label
    Public WithEvents _lblUscita_0 As System.Windows.Forms.Label
    Public WithEvents _picDocument_5 As System.Windows.Forms.Panel
    ''' <summary>
    ''' A CheckedListBox keeps each item's checked state apart from its selection, so read
    ''' CheckedItems or GetItemChecked rather than SelectedItems to get the ticked entries.
    ''' </summary>
    Public WithEvents _ListPart_1 As System.Windows.Forms.CheckedListBox
    Public WithEvents _ListPart_0 As System.Windows.Forms.CheckedListBox
    Public WithEvents _cmbCmdSuperTasto_0 As System.Windows.Forms.ComboBox
    Public WithEvents _cmbAzioneSuperTasto_0 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Unlike the neighbouring CheckedListBox fields, this ListBox has only a selection state and
    ''' no check marks.
    ''' </summary>
    Public WithEvents lstSupertasto As System.Windows.Forms.ListBox
    Public WithEvents _cmbAzioneSuperTasto_1 As System.Windows.Forms.ComboBox
    Public WithEvents _cmbCmdSuperTasto_1 As System.Windows.Forms.ComboBox
    Public WithEvents _CheckPar2_8 As System.Windows.Forms.CheckBox
    Public WithEvents ListUte As System.Windows.Forms.CheckedListBox
    Public WithEvents _lblAzioneSuperTasto_1 As System.Windows.Forms.Label
    Public WithEvents _lblAzioneSuperTasto_0 As System.Windows.Forms.Label
    Public WithEvents _lblAzioneSuperTasto_3 As System.Windows.Forms.Label
    Public WithEvents _lblAzioneSuperTasto_4 As System.Windows.Forms.Label
    Public WithEvents _lblAzioneSuperTasto_2 As System.Windows.Forms.Label
    Public WithEvents fraTastiFunzione As System.Windows.Forms.GroupBox
    Public WithEvents cmdAzzeraEv As System.Windows.Forms.Button
    ''' <summary>
    ''' TreeView nodes nest, so code that walks these entries must recurse through Nodes or it sees
    ''' only the top level.
    ''' </summary>
    Public WithEvents trvwEvLed As System.Windows.Forms.TreeView
    Public WithEvents FraEventiLed As System.Windows.Forms.GroupBox
    Public WithEvents _cmdled_0 As System.Windows.Forms.Button
    Public WithEvents _cmdled_1 As System.Windows.Forms.Button
    Public WithEvents _cmdled_4 As System.Windows.Forms.Button
    Public WithEvents _cmdled_3 As System.Windows.Forms.Button
    Public WithEvents _cmdled_2 As System.Windows.Forms.Button
    Public WithEvents fraTastiLed As System.Windows.Forms.GroupBox
    Public WithEvents _optStatoLed_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optStatoLed_1 As System.Windows.Forms.RadioButton
    Public WithEvents _fraUscita_5 As System.Windows.Forms.GroupBox
    Public WithEvents _optSicurezzaLed_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optSicurezzaLed_1 As System.Windows.Forms.RadioButton
    Public WithEvents _fraUscita_6 As System.Windows.Forms.GroupBox
    Public WithEvents _cmbHms_2 As System.Windows.Forms.ComboBox
    Public WithEvents _txtUscita_4 As System.Windows.Forms.TextBox
    Public WithEvents _UpDownUscita_2 As System.Windows.Forms.NumericUpDown
    Public WithEvents _fraUscita_7 As System.Windows.Forms.GroupBox
    Public WithEvents _txtUscita_5 As System.Windows.Forms.TextBox
    Public WithEvents _cmbHms_3 As System.Windows.Forms.ComboBox
    Public WithEvents _UpDownUscita_3 As System.Windows.Forms.NumericUpDown
    Public WithEvents _fraUscita_8 As System.Windows.Forms.GroupBox
    Public WithEvents _cmdAggiorna_6 As System.Windows.Forms.Button
    ''' <summary>
    ''' This control type comes from the CE64DipSwitch library, not from Windows Forms.
    ''' </summary>
    Public WithEvents _DipSwitch_6 As CE64DipSwitch.CE64DipSW
    ''' <summary>
    ''' Like the other spinners, its value is a Decimal held within its Minimum and Maximum.
    ''' </summary>
    Public WithEvents UpDownTastiera As System.Windows.Forms.NumericUpDown
    Public WithEvents _chkEscluso_6 As System.Windows.Forms.CheckBox
    Public WithEvents _chkBZTastiera_4 As System.Windows.Forms.CheckBox
    Public WithEvents _chkBZTastiera_3 As System.Windows.Forms.CheckBox
    Public WithEvents _chkBZTastiera_2 As System.Windows.Forms.CheckBox
    Public WithEvents _chkBZTastiera_1 As System.Windows.Forms.CheckBox
    Public WithEvents _chkBZTastiera_0 As System.Windows.Forms.CheckBox
    Public WithEvents _fraOpzioniTastiera_4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These three radio buttons form one choice only while they share a parent container.
    ''' </summary>
    Public WithEvents _optRLLED_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optRLLED_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optRLLED_0 As System.Windows.Forms.RadioButton
#End Region 
End Class
