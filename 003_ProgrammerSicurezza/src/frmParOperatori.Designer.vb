<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParOperatori
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        Form_Initialize_Renamed()
	End Sub
	'Form reference fields overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents _cmdOperatore_0 As System.Windows.Forms.Button
    Public WithEvents cmbOpzioni As System.Windows.Forms.ComboBox
    Public WithEvents _cmdOperatore_1 As System.Windows.Forms.Button
    Public WithEvents _lblPassword_2 As System.Windows.Forms.Label
    Public WithEvents _lblOperatore_1 As System.Windows.Forms.Label
    Public WithEvents _lblOperatore_0 As System.Windows.Forms.Label
    Public WithEvents _picOptions_4 As System.Windows.Forms.Panel
    Public WithEvents cmdOperatore As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents lblOperatore As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblPassword As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents picOptions As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParOperatori))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._picOptions_4 = New System.Windows.Forms.Panel
        Me._cmdOperatore_0 = New System.Windows.Forms.Button
        Me.cmbOpzioni = New System.Windows.Forms.ComboBox
        Me._cmdOperatore_1 = New System.Windows.Forms.Button
        Me._lblPassword_2 = New System.Windows.Forms.Label
        Me._lblOperatore_1 = New System.Windows.Forms.Label
        Me._lblOperatore_0 = New System.Windows.Forms.Label
        Me.cmdOperatore = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.lblOperatore = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblPassword = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.picOptions = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me._picOptions_4.SuspendLayout()
        CType(Me.cmdOperatore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOperatore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_picOptions_4
        '
        Me._picOptions_4.BackColor = System.Drawing.SystemColors.Control
        Me._picOptions_4.Controls.Add(Me._cmdOperatore_0)
        Me._picOptions_4.Controls.Add(Me.cmbOpzioni)
        Me._picOptions_4.Controls.Add(Me._cmdOperatore_1)
        Me._picOptions_4.Controls.Add(Me._lblPassword_2)
        Me._picOptions_4.Controls.Add(Me._lblOperatore_1)
        Me._picOptions_4.Controls.Add(Me._lblOperatore_0)
        Me._picOptions_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._picOptions_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picOptions_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picOptions.SetIndex(Me._picOptions_4, CType(4, Short))
        Me._picOptions_4.Location = New System.Drawing.Point(0, 0)
        Me._picOptions_4.Name = "_picOptions_4"
        Me._picOptions_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picOptions_4.Size = New System.Drawing.Size(354, 97)
        Me._picOptions_4.TabIndex = 0
        Me._picOptions_4.TabStop = True
        '
        '_cmdOperatore_0
        '
        Me._cmdOperatore_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdOperatore_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdOperatore_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdOperatore_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOperatore.SetIndex(Me._cmdOperatore_0, CType(0, Short))
        Me._cmdOperatore_0.Location = New System.Drawing.Point(206, 74)
        Me._cmdOperatore_0.Name = "_cmdOperatore_0"
        Me._cmdOperatore_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdOperatore_0.Size = New System.Drawing.Size(140, 23)
        Me._cmdOperatore_0.TabIndex = 6
        Me._cmdOperatore_0.Tag = "1831"
        Me._cmdOperatore_0.Text = "Modifica password*"
        Me._cmdOperatore_0.UseVisualStyleBackColor = False
        '
        'cmbOpzioni
        '
        Me.cmbOpzioni.BackColor = System.Drawing.SystemColors.Window
        Me.cmbOpzioni.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbOpzioni.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOpzioni.Enabled = False
        Me.cmbOpzioni.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOpzioni.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbOpzioni.Location = New System.Drawing.Point(119, 46)
        Me.cmbOpzioni.Name = "cmbOpzioni"
        Me.cmbOpzioni.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbOpzioni.Size = New System.Drawing.Size(227, 22)
        Me.cmbOpzioni.TabIndex = 5
        '
        '_cmdOperatore_1
        '
        Me._cmdOperatore_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdOperatore_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdOperatore_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdOperatore_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOperatore.SetIndex(Me._cmdOperatore_1, CType(1, Short))
        Me._cmdOperatore_1.Location = New System.Drawing.Point(106, 74)
        Me._cmdOperatore_1.Name = "_cmdOperatore_1"
        Me._cmdOperatore_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdOperatore_1.Size = New System.Drawing.Size(94, 22)
        Me._cmdOperatore_1.TabIndex = 2
        Me._cmdOperatore_1.Tag = "1011"
        Me._cmdOperatore_1.Text = "Chiudi*"
        Me._cmdOperatore_1.UseVisualStyleBackColor = False
        '
        '_lblPassword_2
        '
        Me._lblPassword_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblPassword_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPassword_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPassword_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPassword.SetIndex(Me._lblPassword_2, CType(2, Short))
        Me._lblPassword_2.Location = New System.Drawing.Point(2, 51)
        Me._lblPassword_2.Name = "_lblPassword_2"
        Me._lblPassword_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPassword_2.Size = New System.Drawing.Size(227, 17)
        Me._lblPassword_2.TabIndex = 4
        Me._lblPassword_2.Tag = "1228"
        Me._lblPassword_2.Text = "Verifica Password *"
        '
        '_lblOperatore_1
        '
        Me._lblOperatore_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblOperatore_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOperatore_1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOperatore_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblOperatore.SetIndex(Me._lblOperatore_1, CType(1, Short))
        Me._lblOperatore_1.Location = New System.Drawing.Point(3, 24)
        Me._lblOperatore_1.Name = "_lblOperatore_1"
        Me._lblOperatore_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOperatore_1.Size = New System.Drawing.Size(227, 22)
        Me._lblOperatore_1.TabIndex = 3
        Me._lblOperatore_1.Tag = "1819"
        Me._lblOperatore_1.Text = "Operatore*"
        '
        '_lblOperatore_0
        '
        Me._lblOperatore_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblOperatore_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOperatore_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOperatore_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOperatore.SetIndex(Me._lblOperatore_0, CType(0, Short))
        Me._lblOperatore_0.Location = New System.Drawing.Point(4, 7)
        Me._lblOperatore_0.Name = "_lblOperatore_0"
        Me._lblOperatore_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOperatore_0.Size = New System.Drawing.Size(227, 17)
        Me._lblOperatore_0.TabIndex = 1
        Me._lblOperatore_0.Tag = "1819"
        Me._lblOperatore_0.Text = "Operatore*"
        '
        'frmParOperatori
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Text = "Operatori"
        Me.ClientSize = New System.Drawing.Size(352, 101)
        Me.ControlBox = False
        Me.Controls.Add(Me._picOptions_4)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmParOperatori"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "1819"
        Me._picOptions_4.ResumeLayout(False)
        CType(Me.cmdOperatore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOperatore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
