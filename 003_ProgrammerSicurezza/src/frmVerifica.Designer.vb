<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVerifica
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        Form_Initialize_Renamed()
	End Sub
	'Form overrides dispose to clean up the component list.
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
	Public WithEvents _cmdOperatore_1 As System.Windows.Forms.Button
	Public WithEvents _cmdOperatore_0 As System.Windows.Forms.Button
	Public WithEvents _txtOperatore_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtOperatore_0 As System.Windows.Forms.TextBox
	Public WithEvents _lblOperatore_1 As System.Windows.Forms.Label
	Public WithEvents _lblOperatore_0 As System.Windows.Forms.Label
    Public WithEvents cmdOperatore As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents lblOperatore As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents txtOperatore As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVerifica))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._cmdOperatore_1 = New System.Windows.Forms.Button
        Me._cmdOperatore_0 = New System.Windows.Forms.Button
        Me._txtOperatore_1 = New System.Windows.Forms.TextBox
        Me._txtOperatore_0 = New System.Windows.Forms.TextBox
        Me._lblOperatore_1 = New System.Windows.Forms.Label
        Me._lblOperatore_0 = New System.Windows.Forms.Label
        Me.cmdOperatore = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.lblOperatore = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.txtOperatore = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        CType(Me.cmdOperatore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOperatore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOperatore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        '_cmdOperatore_1
        '
        Me._cmdOperatore_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdOperatore_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdOperatore_1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._cmdOperatore_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdOperatore_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdOperatore_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOperatore.SetIndex(Me._cmdOperatore_1, CType(1, Short))
        Me._cmdOperatore_1.Location = New System.Drawing.Point(12, 109)
        Me._cmdOperatore_1.Name = "_cmdOperatore_1"
        Me._cmdOperatore_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdOperatore_1.Size = New System.Drawing.Size(80, 22)
        Me._cmdOperatore_1.TabIndex = 3
        Me._cmdOperatore_1.Tag = "1822"
        Me._cmdOperatore_1.Text = "&Annulla"
        Me.ToolTip1.SetToolTip(Me._cmdOperatore_1, "Annulla Operatore")
        Me._cmdOperatore_1.UseVisualStyleBackColor = False
        '
        '_cmdOperatore_0
        '
        Me._cmdOperatore_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdOperatore_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdOperatore_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdOperatore_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdOperatore_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOperatore.SetIndex(Me._cmdOperatore_0, CType(0, Short))
        Me._cmdOperatore_0.Location = New System.Drawing.Point(98, 109)
        Me._cmdOperatore_0.Name = "_cmdOperatore_0"
        Me._cmdOperatore_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdOperatore_0.Size = New System.Drawing.Size(80, 22)
        Me._cmdOperatore_0.TabIndex = 2
        Me._cmdOperatore_0.Tag = "1821"
        Me._cmdOperatore_0.Text = "&Ok"
        Me.ToolTip1.SetToolTip(Me._cmdOperatore_0, "Conferma Operatore")
        Me._cmdOperatore_0.UseVisualStyleBackColor = False
        '
        '_txtOperatore_1
        '
        Me._txtOperatore_1.AcceptsReturn = True
        Me._txtOperatore_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtOperatore_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtOperatore_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtOperatore_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtOperatore_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtOperatore.SetIndex(Me._txtOperatore_1, CType(1, Short))
        Me._txtOperatore_1.Location = New System.Drawing.Point(206, 76)
        Me._txtOperatore_1.MaxLength = 10
        Me._txtOperatore_1.Name = "_txtOperatore_1"
        Me._txtOperatore_1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me._txtOperatore_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtOperatore_1.Size = New System.Drawing.Size(128, 20)
        Me._txtOperatore_1.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me._txtOperatore_1, "Inserire la password")
        '
        '_txtOperatore_0
        '
        Me._txtOperatore_0.AcceptsReturn = True
        Me._txtOperatore_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtOperatore_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtOperatore_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtOperatore_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOperatore.SetIndex(Me._txtOperatore_0, CType(0, Short))
        Me._txtOperatore_0.Location = New System.Drawing.Point(206, 28)
        Me._txtOperatore_0.MaxLength = 25
        Me._txtOperatore_0.Name = "_txtOperatore_0"
        Me._txtOperatore_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtOperatore_0.Size = New System.Drawing.Size(128, 20)
        Me._txtOperatore_0.TabIndex = 0
        Me._txtOperatore_0.Text = "inst"
        Me.ToolTip1.SetToolTip(Me._txtOperatore_0, "Inserire il nome dell'operatore")
        '
        '_lblOperatore_1
        '
        Me._lblOperatore_1.AutoSize = True
        Me._lblOperatore_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblOperatore_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOperatore_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOperatore_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOperatore.SetIndex(Me._lblOperatore_1, CType(1, Short))
        Me._lblOperatore_1.Location = New System.Drawing.Point(203, 56)
        Me._lblOperatore_1.Name = "_lblOperatore_1"
        Me._lblOperatore_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOperatore_1.Size = New System.Drawing.Size(57, 14)
        Me._lblOperatore_1.TabIndex = 5
        Me._lblOperatore_1.Tag = "1820"
        Me._lblOperatore_1.Text = "PassWord"
        '
        '_lblOperatore_0
        '
        Me._lblOperatore_0.AutoSize = True
        Me._lblOperatore_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblOperatore_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOperatore_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOperatore_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOperatore.SetIndex(Me._lblOperatore_0, CType(0, Short))
        Me._lblOperatore_0.Location = New System.Drawing.Point(203, 9)
        Me._lblOperatore_0.Name = "_lblOperatore_0"
        Me._lblOperatore_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOperatore_0.Size = New System.Drawing.Size(56, 14)
        Me._lblOperatore_0.TabIndex = 4
        Me._lblOperatore_0.Tag = "1819"
        Me._lblOperatore_0.Text = "Operatore"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(185, 94)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Tag = "1819"
        Me.GroupBox1.Text = "Operatore"
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(9, 67)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(97, 18)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Tag = "3466"
        Me.RadioButton3.Text = "Amministratore"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(9, 43)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(58, 18)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Tag = "1307"
        Me.RadioButton2.Text = "Master"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(9, 19)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(77, 18)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Tag = "1305"
        Me.RadioButton1.Text = "Installatore"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'frmVerifica
        '
        Me.AcceptButton = Me._cmdOperatore_0
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me._cmdOperatore_1
        Me.Text = "Verifica Operatore"
        Me.ClientSize = New System.Drawing.Size(190, 137)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me._cmdOperatore_1)
        Me.Controls.Add(Me._cmdOperatore_0)
        Me.Controls.Add(Me._txtOperatore_1)
        Me.Controls.Add(Me._txtOperatore_0)
        Me.Controls.Add(Me._lblOperatore_1)
        Me.Controls.Add(Me._lblOperatore_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVerifica"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "1818"
        CType(Me.cmdOperatore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOperatore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOperatore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
#End Region
End Class
