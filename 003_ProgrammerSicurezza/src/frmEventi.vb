Option Strict Off
Option Explicit On

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmEventi
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	''' <summary>
	''' Form_Initialize_Renamed is called only after InitializeComponent, so every control field,
	''' including the optAreaEv array, already exists when it runs.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()          'Aggiunto per supportare il Designer
		'This call is required by the Windows Form Designer.
		InitializeComponent() 'Aggiunto per supportare il Designer

		' The MDI parent is set and frmMain is shown before Form_Initialize_Renamed, so the parent
		' is visible when this child opens.
		MdiParent = frmMain
		frmMain.Show()

		Form_Initialize_Renamed()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Components are released only on an explicit Dispose. ToolTip1 and optAreaEv were created
		' with Me.components as their container, so they are disposed together here.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base form is disposed whether or not Disposing is set.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents fgrdEventi As System.Windows.Forms.DataGridView
	Public WithEvents cmdEsportaEventi As System.Windows.Forms.Button
	Public WithEvents _optAreaEv_7 As System.Windows.Forms.RadioButton
	Public WithEvents _optAreaEv_6 As System.Windows.Forms.RadioButton
	Public WithEvents _optAreaEv_5 As System.Windows.Forms.RadioButton
	Public WithEvents _optAreaEv_4 As System.Windows.Forms.RadioButton
	Public WithEvents _optAreaEv_3 As System.Windows.Forms.RadioButton
	Public WithEvents _optAreaEv_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optAreaEv_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optAreaEv_0 As System.Windows.Forms.RadioButton
	Public WithEvents fraAree As System.Windows.Forms.GroupBox
	Public WithEvents cmdEventi As System.Windows.Forms.Button
	Public WithEvents picEventi As System.Windows.Forms.Panel
	''' <summary>
	''' SetIndex in InitializeComponent gives _optAreaEv_0 through _optAreaEv_7 the indexes 0 to 7,
	''' while their captions read 1 to 8. _optAreaEv_0 starts checked, so index 0 is the initial
	''' choice.
	''' </summary>
	Public WithEvents optAreaEv As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEventi))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fgrdEventi = New System.Windows.Forms.DataGridView()
        Me.picEventi = New System.Windows.Forms.Panel()
        Me.cmdEsportaEventi = New System.Windows.Forms.Button()
        Me.fraAree = New System.Windows.Forms.GroupBox()
        Me._optAreaEv_7 = New System.Windows.Forms.RadioButton()
        Me._optAreaEv_6 = New System.Windows.Forms.RadioButton()
        Me._optAreaEv_5 = New System.Windows.Forms.RadioButton()
        Me._optAreaEv_4 = New System.Windows.Forms.RadioButton()
        Me._optAreaEv_3 = New System.Windows.Forms.RadioButton()
        Me._optAreaEv_2 = New System.Windows.Forms.RadioButton()
        Me._optAreaEv_1 = New System.Windows.Forms.RadioButton()
        Me._optAreaEv_0 = New System.Windows.Forms.RadioButton()
        Me.cmdEventi = New System.Windows.Forms.Button()
        Me.optAreaEv = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        CType(Me.fgrdEventi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picEventi.SuspendLayout()
        Me.fraAree.SuspendLayout()
        CType(Me.optAreaEv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fgrdEventi
        '
        Me.fgrdEventi.AllowUserToAddRows = False
        Me.fgrdEventi.AllowUserToDeleteRows = False
        Me.fgrdEventi.AllowUserToResizeColumns = False
        Me.fgrdEventi.Location = New System.Drawing.Point(6, 6)
        Me.fgrdEventi.Name = "fgrdEventi"
        Me.fgrdEventi.Size = New System.Drawing.Size(794, 367)
        Me.fgrdEventi.TabIndex = 2
        '
        'picEventi
        '
        Me.picEventi.BackColor = System.Drawing.SystemColors.Control
        Me.picEventi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picEventi.Controls.Add(Me.cmdEsportaEventi)
        Me.picEventi.Controls.Add(Me.fraAree)
        Me.picEventi.Controls.Add(Me.cmdEventi)
        Me.picEventi.Cursor = System.Windows.Forms.Cursors.Default
        Me.picEventi.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.picEventi.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picEventi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picEventi.Location = New System.Drawing.Point(0, 600)
        Me.picEventi.Name = "picEventi"
        Me.picEventi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picEventi.Size = New System.Drawing.Size(808, 33)
        Me.picEventi.TabIndex = 0
        Me.picEventi.TabStop = True
        '
        'cmdEsportaEventi
        '
        Me.cmdEsportaEventi.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEsportaEventi.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEsportaEventi.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEsportaEventi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEsportaEventi.Location = New System.Drawing.Point(562, 3)
        Me.cmdEsportaEventi.Name = "cmdEsportaEventi"
        Me.cmdEsportaEventi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEsportaEventi.Size = New System.Drawing.Size(91, 23)
        Me.cmdEsportaEventi.TabIndex = 12
        Me.cmdEsportaEventi.Tag = "1896"
        Me.cmdEsportaEventi.Text = "Command1"
        Me.cmdEsportaEventi.UseVisualStyleBackColor = False
        '
        'fraAree
        '
        Me.fraAree.BackColor = System.Drawing.SystemColors.Control
        Me.fraAree.Controls.Add(Me._optAreaEv_7)
        Me.fraAree.Controls.Add(Me._optAreaEv_6)
        Me.fraAree.Controls.Add(Me._optAreaEv_5)
        Me.fraAree.Controls.Add(Me._optAreaEv_4)
        Me.fraAree.Controls.Add(Me._optAreaEv_3)
        Me.fraAree.Controls.Add(Me._optAreaEv_2)
        Me.fraAree.Controls.Add(Me._optAreaEv_1)
        Me.fraAree.Controls.Add(Me._optAreaEv_0)
        Me.fraAree.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAree.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAree.Location = New System.Drawing.Point(7, 3)
        Me.fraAree.Name = "fraAree"
        Me.fraAree.Padding = New System.Windows.Forms.Padding(0)
        Me.fraAree.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAree.Size = New System.Drawing.Size(261, 28)
        Me.fraAree.TabIndex = 3
        Me.fraAree.TabStop = False
        Me.fraAree.Tag = "1051"
        Me.fraAree.Text = "Frame1"
        '
        '_optAreaEv_7
        '
        Me._optAreaEv_7.BackColor = System.Drawing.SystemColors.Control
        Me._optAreaEv_7.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optAreaEv_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAreaEv_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAreaEv_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAreaEv.SetIndex(Me._optAreaEv_7, CType(7, Short))
        Me._optAreaEv_7.Location = New System.Drawing.Point(217, 17)
        Me._optAreaEv_7.Name = "_optAreaEv_7"
        Me._optAreaEv_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAreaEv_7.Size = New System.Drawing.Size(24, 17)
        Me._optAreaEv_7.TabIndex = 11
        Me._optAreaEv_7.TabStop = True
        Me._optAreaEv_7.Text = "8"
        Me._optAreaEv_7.UseVisualStyleBackColor = False
        '
        '_optAreaEv_6
        '
        Me._optAreaEv_6.BackColor = System.Drawing.SystemColors.Control
        Me._optAreaEv_6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optAreaEv_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAreaEv_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAreaEv_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAreaEv.SetIndex(Me._optAreaEv_6, CType(6, Short))
        Me._optAreaEv_6.Location = New System.Drawing.Point(187, 17)
        Me._optAreaEv_6.Name = "_optAreaEv_6"
        Me._optAreaEv_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAreaEv_6.Size = New System.Drawing.Size(24, 17)
        Me._optAreaEv_6.TabIndex = 10
        Me._optAreaEv_6.TabStop = True
        Me._optAreaEv_6.Text = "7"
        Me._optAreaEv_6.UseVisualStyleBackColor = False
        '
        '_optAreaEv_5
        '
        Me._optAreaEv_5.BackColor = System.Drawing.SystemColors.Control
        Me._optAreaEv_5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optAreaEv_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAreaEv_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAreaEv_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAreaEv.SetIndex(Me._optAreaEv_5, CType(5, Short))
        Me._optAreaEv_5.Location = New System.Drawing.Point(157, 17)
        Me._optAreaEv_5.Name = "_optAreaEv_5"
        Me._optAreaEv_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAreaEv_5.Size = New System.Drawing.Size(24, 17)
        Me._optAreaEv_5.TabIndex = 9
        Me._optAreaEv_5.TabStop = True
        Me._optAreaEv_5.Text = "6"
        Me._optAreaEv_5.UseVisualStyleBackColor = False
        '
        '_optAreaEv_4
        '
        Me._optAreaEv_4.BackColor = System.Drawing.SystemColors.Control
        Me._optAreaEv_4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optAreaEv_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAreaEv_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAreaEv_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAreaEv.SetIndex(Me._optAreaEv_4, CType(4, Short))
        Me._optAreaEv_4.Location = New System.Drawing.Point(127, 17)
        Me._optAreaEv_4.Name = "_optAreaEv_4"
        Me._optAreaEv_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAreaEv_4.Size = New System.Drawing.Size(24, 17)
        Me._optAreaEv_4.TabIndex = 8
        Me._optAreaEv_4.TabStop = True
        Me._optAreaEv_4.Text = "5"
        Me._optAreaEv_4.UseVisualStyleBackColor = False
        '
        '_optAreaEv_3
        '
        Me._optAreaEv_3.BackColor = System.Drawing.SystemColors.Control
        Me._optAreaEv_3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optAreaEv_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAreaEv_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAreaEv_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAreaEv.SetIndex(Me._optAreaEv_3, CType(3, Short))
        Me._optAreaEv_3.Location = New System.Drawing.Point(97, 17)
        Me._optAreaEv_3.Name = "_optAreaEv_3"
        Me._optAreaEv_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAreaEv_3.Size = New System.Drawing.Size(24, 17)
        Me._optAreaEv_3.TabIndex = 7
        Me._optAreaEv_3.TabStop = True
        Me._optAreaEv_3.Text = "4"
        Me._optAreaEv_3.UseVisualStyleBackColor = False
        '
        '_optAreaEv_2
        '
        Me._optAreaEv_2.BackColor = System.Drawing.SystemColors.Control
        Me._optAreaEv_2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optAreaEv_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAreaEv_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAreaEv_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAreaEv.SetIndex(Me._optAreaEv_2, CType(2, Short))
        Me._optAreaEv_2.Location = New System.Drawing.Point(67, 17)
        Me._optAreaEv_2.Name = "_optAreaEv_2"
        Me._optAreaEv_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAreaEv_2.Size = New System.Drawing.Size(24, 17)
        Me._optAreaEv_2.TabIndex = 6
        Me._optAreaEv_2.TabStop = True
        Me._optAreaEv_2.Text = "3"
        Me._optAreaEv_2.UseVisualStyleBackColor = False
        '
        '_optAreaEv_1
        '
        Me._optAreaEv_1.BackColor = System.Drawing.SystemColors.Control
        Me._optAreaEv_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optAreaEv_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAreaEv_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAreaEv_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAreaEv.SetIndex(Me._optAreaEv_1, CType(1, Short))
        Me._optAreaEv_1.Location = New System.Drawing.Point(37, 17)
        Me._optAreaEv_1.Name = "_optAreaEv_1"
        Me._optAreaEv_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAreaEv_1.Size = New System.Drawing.Size(24, 17)
        Me._optAreaEv_1.TabIndex = 5
        Me._optAreaEv_1.TabStop = True
        Me._optAreaEv_1.Text = "2"
        Me._optAreaEv_1.UseVisualStyleBackColor = False
        '
        '_optAreaEv_0
        '
        Me._optAreaEv_0.BackColor = System.Drawing.SystemColors.Control
        Me._optAreaEv_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optAreaEv_0.Checked = True
        Me._optAreaEv_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAreaEv_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAreaEv_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAreaEv.SetIndex(Me._optAreaEv_0, CType(0, Short))
        Me._optAreaEv_0.Location = New System.Drawing.Point(7, 17)
        Me._optAreaEv_0.Name = "_optAreaEv_0"
        Me._optAreaEv_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAreaEv_0.Size = New System.Drawing.Size(24, 17)
        Me._optAreaEv_0.TabIndex = 4
        Me._optAreaEv_0.TabStop = True
        Me._optAreaEv_0.Text = "1"
        Me._optAreaEv_0.UseVisualStyleBackColor = False
        '
        'cmdEventi
        '
        Me.cmdEventi.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEventi.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEventi.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEventi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEventi.Location = New System.Drawing.Point(659, 3)
        Me.cmdEventi.Name = "cmdEventi"
        Me.cmdEventi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEventi.Size = New System.Drawing.Size(85, 23)
        Me.cmdEventi.TabIndex = 1
        Me.cmdEventi.Tag = "1753"
        Me.cmdEventi.Text = "Command1"
        Me.cmdEventi.UseVisualStyleBackColor = False
        '
        'frmEventi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(808, 633)
        Me.Controls.Add(Me.fgrdEventi)
        Me.Controls.Add(Me.picEventi)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "frmEventi"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "9025"
        Me.Text = "Form1"
        CType(Me.fgrdEventi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picEventi.ResumeLayout(False)
        Me.fraAree.ResumeLayout(False)
        CType(Me.optAreaEv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 

    '********************************************************************************
    '  Costanti e variabili private
    '********************************************************************************


    Private Const EVNT_CSV As String = "Eventi_Area_"
    ''' <summary>
    ''' For the DEFENDER family this is the whole base name, with no area number added, giving
    ''' "Memoria_Eventi.csv".
    ''' </summary>
    Private Const EVNT_CSV_NP As String = "Memoria_Eventi"

    Private I As Short
    Private J As Short

    Private NomeFile As String
    Private NumeroFile As Integer
    Private NumeroCSV As Integer

    ''' <summary>
    ''' The area is held 0-based. Both uses in cmdEsportaEventi_Click add 1 before building the file
    ''' name or calling the export.
    ''' </summary>
    Private mEvArea As Byte
    Private mDisponibile As Boolean
    Private mEvento As EV_Struct
    Private mEventoNP As MEM_EV_Struct

    '*************************************************************************************
    '  Function:       EvTipo2String
    '  Descrizione:    Trasforma il byte di tipo evento in una stringa, gli elementi sono
    '                  formattati come stringa e separati da un carattere separatore
    '  Note:           La funzione riferentesi solo agli eventi descritti da 8 bytes
    '*************************************************************************************
    Public Function evtTipo2String(ByRef tipo() As Byte, Optional ByVal sep As String = "-") As String
        Dim strEvTipo As String
        Dim I As Integer

        ' The result starts empty and grows by one padded byte plus separator on each pass.
        strEvTipo = ""
        ' Exactly indexes 0 to 7 are read, so tipo must hold at least 8 bytes, or an out-of-range
        ' error is raised. Each byte is padded to three digits (0 to 255 fits), and a separator
        ' follows every element, including the last. For example, {1, 22, 0, ...} gives
        ' "001-022-000-...-".
        For I = 0 To 7
            strEvTipo = strEvTipo & VB6.Format(tipo(I), "000") & sep
        Next
        ' The result is returned by assigning to the function name. With the default
        ' single-character separator, the result is always 8 × 4 = 32 characters long.
        evtTipo2String = strEvTipo
    End Function

    '********************************************************************************************************
    '  Nome:           cmdEsportaEventi
    '  Descrizione:    Esporta gli eventi visualizzati del dataGrid in un file .csv
    '  Note:           Utilizza il selettore di file standard
    '********************************************************************************************************
    Private Sub cmdEsportaEventi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEsportaEventi.Click
        Dim FileSalvato As System.Windows.Forms.SaveFileDialog

        ' The save dialog belongs to the main form and is reused, so its properties persist
        ' between calls. FileName is reassigned before every ShowDialog.
        With modCE64.fmainform.dlgCommonDialogSave
            FileSalvato = modCE64.fmainform.dlgCommonDialogSave
            ' If the family is neither CE64 nor DEFENDER, no case matches. FileName then keeps
            ' whatever value the shared dialog last held, and no export is called after the dialog
            ' closes.
            Select Case modCE64.fmainform.FamigliaCentrale
                Case Pelromex.Utils.PanelFamily.CE64
                    ' The file name shows the area as 1-based, matching the radio button labels.
                    ' For example, mEvArea = 2 gives "Eventi_Area_3.csv".
                    .FileName = EVNT_CSV & VB6.Format(mEvArea + 1, "0") & ".csv"
                Case Pelromex.Utils.PanelFamily.DEFENDER
                    .FileName = EVNT_CSV_NP & ".csv"
            End Select
            .InitialDirectory = NEW_DRV_PATH
            .DefaultExt = "csv"
            ' The title is looked up by the key "str" & 1904, which is "str1904", in the current
            ' language IDLingua.
            .Title = GetLocaleString(IDLingua, "str" & 1904)
            .Filter = "Comma Separated Value (*.csv)|*.csv"
            .FilterIndex = 0
            ' With OverwritePrompt on, the dialog itself asks before an existing file is replaced.
            ' The export methods are reached only after that confirmation.
            .OverwritePrompt = True

            ' Only Cancel stops the export; any other result goes ahead with the chosen file name.
            If .ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            ' This must branch on the same family as the file name choice above, so the exported
            ' content matches the suggested name.
            Select Case modCE64.fmainform.FamigliaCentrale
                Case Pelromex.Utils.PanelFamily.CE64
                    ' The same 1-based area number as in the file name is passed, so the file name
                    ' and the exported area agree.
                    EsportaEventi(.FileName, mEvArea + 1)
                Case Pelromex.Utils.PanelFamily.DEFENDER
                    ' Only the file name is passed here, because the DEFENDER export has no area
                    ' number. This matches the name built from EVNT_CSV_NP.
                    EsportaEventiNP(.FileName)
            End Select
        End With
    End Sub

    '********************************************************************************
    '  Invia richiesta "Leggi Eventi"
    '********************************************************************************
    Private Sub cmdEventi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEventi.Click
        ' Invia richiesta "Leggi Eventi"

        AzioneSelezionata = 3

        ' AzioneSelezionata is set to 3 before this branch, so it changes for every family, even
        ' one that matches neither case.
        Select Case modCE64.fmainform.FamigliaCentrale
            ' For CE64 nothing is sent from this method. The read-events opcode is stored in the
            ' main form's ReqDaEvadereUp.
            Case Pelromex.Utils.PanelFamily.CE64
                ' Invia richiesta "Leggi Eventi"

                modCE64.fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_MEM_EV
            Case Pelromex.Utils.PanelFamily.DEFENDER
                ' For DEFENDER the full download is started directly through SM_Scarico, with no
                ' request code stored on the main form.
                SM_Scarico.IniziaScaricoCompletoSM()
        End Select

    End Sub

End Class
