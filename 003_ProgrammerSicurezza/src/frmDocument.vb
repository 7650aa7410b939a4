' Partial Windows Forms form whose constructor creates its controls, makes itself an MDI child of
' the application's main form, and then runs its own initialisation routine. The class also holds
' several state flags, a fixed table of twelve integer codes, a 1-based collection and a Question
' object built with this form, all shared by the form's other code. Controls are declared
' WithEvents so that handlers written with Handles clauses stay attached to them. Construction
' depends on the order shown: the controls must exist before the form is given a parent, and the
' parent is shown before initialisation runs.
Partial Class frmDocument
	Inherits System.Windows.Forms.Form
	Dim InNameEditing As Boolean = False
    Dim scritturaOK As Boolean = False
    ''' <summary>
    ''' Holds twelve ascending integer codes fixed at construction, so only indexes 0 to 11 are
    ''' valid and any other index throws IndexOutOfRangeException.
    ''' </summary>
    Dim strStatesCodes() As Integer = {9001,9002,9003,9004,9005,9006,9007,9008,9009,9010,9011,9012}
    Dim mInitialized As Boolean = False
    Dim mMainTreeInitInProgress As Boolean = False
    Dim isclicked2 As Boolean = False

    Dim ii As Integer = 0

    ''' <summary>
    ''' Visual Basic runs field initialisers after MyBase.New and before the rest of the
    ''' constructor, so Question receives this form before InitializeComponent has created any
    ''' control, and it must not use the controls while it is being constructed.
    ''' </summary>
    Dim Myquestion As New Question(Me)

    ''' <summary>
    ''' The AD channel event node highlighted last; Nothing until one is clicked.
    ''' </summary>
    Dim last As TreeNode = Nothing

    ''' <summary>
    ''' A Visual Basic Collection indexes its items from 1 rather than 0, and it can also look items
    ''' up by a string key.
    ''' </summary>
    Private typLineeColl As New Collection

    Dim enUpdate As Boolean = False

#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' Setting MdiParent makes this form a child window of the default frmMain instance, which
		' My.Forms creates on first access. frmMain must be an MDI container, or the assignment
		' throws ArgumentException.
		MdiParent = My.Forms.frmMain
		' Showing the parent makes the MDI container visible before the child's own initialisation
		' runs.
		My.Forms.frmMain.Show()
		' Runs last, so the initialisation can rely on every control created by
		' InitializeComponent and on the MDI parent being in place.
		Form_Initialize_Renamed()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is True when the call comes from Dispose() and False when it comes from
		' finalisation, in which case the managed component container must not be touched.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' Base disposal runs in both cases, so the window handle and the base form's resources are
		' released either way.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' A WithEvents field reattaches handlers declared with Handles clauses each time a new control
	''' is assigned to it, so the designer code can replace an instance without losing its event
	''' wiring.
	''' </summary>
	Public WithEvents _chkTastieraSuoni_2 As System.Windows.Forms.CheckBox
	Public WithEvents _chkTastieraSuoni_1 As System.Windows.Forms.CheckBox
	Public WithEvents _chkTastieraSuoni_9 As System.Windows.Forms.CheckBox
	Public WithEvents _chkTastieraSuoni_8 As System.Windows.Forms.CheckBox
	Public WithEvents _chkTastieraSuoni_7 As System.Windows.Forms.CheckBox
	Public WithEvents _chkTastieraSuoni_6 As System.Windows.Forms.CheckBox
	Public WithEvents _chkTastieraSuoni_5 As System.Windows.Forms.CheckBox
	Public WithEvents _chkTastieraSuoni_4 As System.Windows.Forms.CheckBox
	Public WithEvents _chkTastieraSuoni_3 As System.Windows.Forms.CheckBox
	Public WithEvents _chkTastieraSuoni_0 As System.Windows.Forms.CheckBox
	Public WithEvents fraOptSuoniTastiera As System.Windows.Forms.GroupBox
	Public WithEvents _picDocument_20 As System.Windows.Forms.Panel
	Public WithEvents _cmdModifica_19 As System.Windows.Forms.Button
	Public WithEvents _optMPE_3 As System.Windows.Forms.RadioButton
	Public WithEvents _optMPE_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optMPE_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optMPE_0 As System.Windows.Forms.RadioButton
	Public WithEvents frmMPE As System.Windows.Forms.GroupBox
	Public WithEvents _chkEscluso_19 As System.Windows.Forms.CheckBox
    Public WithEvents _txtMPE_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtMPE_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtMPE_2 As System.Windows.Forms.TextBox
	Public WithEvents _lblMPE_1 As System.Windows.Forms.Label
	Public WithEvents _lblMPE_0 As System.Windows.Forms.Label
	Public WithEvents _picDocument_19 As System.Windows.Forms.Panel
	Public WithEvents _UpDownTSF_0 As System.Windows.Forms.NumericUpDown
	Public WithEvents _UpDownTSF_1 As System.Windows.Forms.NumericUpDown
	Public WithEvents _lblTSF_3 As System.Windows.Forms.Label
	Public WithEvents _lblTSF_1 As System.Windows.Forms.Label
	Public WithEvents _lblTSF_2 As System.Windows.Forms.Label
	Public WithEvents _lblTSF_0 As System.Windows.Forms.Label
	Public WithEvents fraSF As System.Windows.Forms.GroupBox
    Public WithEvents txtCodiceImp As System.Windows.Forms.TextBox
	Public WithEvents lblCodiceImp As System.Windows.Forms.Label
	Public WithEvents fraCodiceImp As System.Windows.Forms.GroupBox
	Public WithEvents _chkAreaSuoni_9 As System.Windows.Forms.CheckBox
	Public WithEvents _chkAreaSuoni_8 As System.Windows.Forms.CheckBox
	Public WithEvents _chkAreaSuoni_7 As System.Windows.Forms.CheckBox
	Public WithEvents _chkAreaSuoni_6 As System.Windows.Forms.CheckBox
	Public WithEvents _chkAreaSuoni_5 As System.Windows.Forms.CheckBox
	Public WithEvents _chkAreaSuoni_4 As System.Windows.Forms.CheckBox
	Public WithEvents _chkAreaSuoni_3 As System.Windows.Forms.CheckBox
	Public WithEvents _chkAreaSuoni_2 As System.Windows.Forms.CheckBox
	Public WithEvents _chkAreaSuoni_1 As System.Windows.Forms.CheckBox
	Public WithEvents _chkAreaSuoni_0 As System.Windows.Forms.CheckBox
	Public WithEvents _fraOptArea_4 As System.Windows.Forms.GroupBox
	Public WithEvents _txtArea_0 As System.Windows.Forms.TextBox
	Public WithEvents _chkOptArea_11 As System.Windows.Forms.CheckBox
	Public WithEvents _chkOptArea_12 As System.Windows.Forms.CheckBox
	Public WithEvents _chkOptArea_13 As System.Windows.Forms.CheckBox
	Public WithEvents _UpDownArea_4 As System.Windows.Forms.NumericUpDown
	Public WithEvents _UpDownArea_5 As System.Windows.Forms.NumericUpDown
	Public WithEvents _UpDownArea_6 As System.Windows.Forms.NumericUpDown
	Public WithEvents _UpDownArea_7 As System.Windows.Forms.NumericUpDown
	Public WithEvents _lblArea_10 As System.Windows.Forms.Label
	Public WithEvents _lblArea_11 As System.Windows.Forms.Label
	Public WithEvents _lblArea_12 As System.Windows.Forms.Label
	Public WithEvents _lblArea_13 As System.Windows.Forms.Label
	Public WithEvents _lblArea_14 As System.Windows.Forms.Label
	Public WithEvents _lblArea_15 As System.Windows.Forms.Label
	Public WithEvents _fraOptArea_2 As System.Windows.Forms.GroupBox
	Public WithEvents _cmdAggiorna_1 As System.Windows.Forms.Button
	Public WithEvents _chkOptArea_7 As System.Windows.Forms.CheckBox
	Public WithEvents _txtArea_7 As System.Windows.Forms.TextBox
	Public WithEvents _chkOptArea_10 As System.Windows.Forms.CheckBox
	Public WithEvents _chkOptArea_9 As System.Windows.Forms.CheckBox
	Public WithEvents _chkOptArea_8 As System.Windows.Forms.CheckBox
	Public WithEvents _lblArea_9 As System.Windows.Forms.Label
	Public WithEvents _fraOptArea_0 As System.Windows.Forms.GroupBox
	Public WithEvents _chkArea_7 As System.Windows.Forms.CheckBox
	Public WithEvents _chkArea_6 As System.Windows.Forms.CheckBox
	Public WithEvents _chkArea_5 As System.Windows.Forms.CheckBox
	Public WithEvents _chkArea_4 As System.Windows.Forms.CheckBox
	Public WithEvents _chkArea_3 As System.Windows.Forms.CheckBox
	Public WithEvents _chkArea_2 As System.Windows.Forms.CheckBox
	Public WithEvents _chkArea_1 As System.Windows.Forms.CheckBox
	Public WithEvents _chkArea_0 As System.Windows.Forms.CheckBox
	Public WithEvents _cmdModifica_1 As System.Windows.Forms.Button
	Public WithEvents _txtArea_2 As System.Windows.Forms.TextBox
#End Region 
End Class
