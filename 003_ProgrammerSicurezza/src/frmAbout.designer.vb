<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
	Inherits System.Windows.Forms.Form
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
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents lblInfoDll As System.Windows.Forms.Label
	Public WithEvents lblInfoDriver As System.Windows.Forms.Label
	Public WithEvents picIcon As System.Windows.Forms.PictureBox
  Public WithEvents lblDescription As System.Windows.Forms.Label
  Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents _Line1_1 As Microsoft.VisualBasic.PowerPacks.LineShape
	Public WithEvents _Line1_0 As Microsoft.VisualBasic.PowerPacks.LineShape
	Public WithEvents lblVersion As System.Windows.Forms.Label
	Public WithEvents Line1 As LineShapeArray
	Public WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me._Line1_1 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me._Line1_0 = New Microsoft.VisualBasic.PowerPacks.LineShape
		Me.cmdOK = New System.Windows.Forms.Button
		Me.lblInfoDll = New System.Windows.Forms.Label
		Me.lblInfoDriver = New System.Windows.Forms.Label
		Me.picIcon = New System.Windows.Forms.PictureBox
		Me.lblDescription = New System.Windows.Forms.Label
		Me.lblTitle = New System.Windows.Forms.Label
		Me.lblVersion = New System.Windows.Forms.Label
		Me.Line1 = New ProgrammerSicurezza.LineShapeArray(Me.components)
		CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Line1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'ShapeContainer1
		'
		Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
		Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer1.Name = "ShapeContainer1"
		Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._Line1_1, Me._Line1_0})
		Me.ShapeContainer1.Size = New System.Drawing.Size(350, 159)
		Me.ShapeContainer1.TabIndex = 7
		Me.ShapeContainer1.TabStop = False
		'
		'_Line1_1
		'
		Me._Line1_1.BorderColor = System.Drawing.Color.White
		Me.Line1.SetIndex(Me._Line1_1, CType(1, Short))
		Me._Line1_1.Name = "_Line1_1"
		Me._Line1_1.X1 = 7
		Me._Line1_1.X2 = 347
		Me._Line1_1.Y1 = 127
		Me._Line1_1.Y2 = 127
		'
		'_Line1_0
		'
		Me._Line1_0.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Line1_0.BorderWidth = 2
		Me.Line1.SetIndex(Me._Line1_0, CType(0, Short))
		Me._Line1_0.Name = "_Line1_0"
		Me._Line1_0.X1 = 7
		Me._Line1_0.X2 = 347
		Me._Line1_0.Y1 = 127
		Me._Line1_0.Y2 = 127
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(247, 134)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(97, 23)
		Me.cmdOK.TabIndex = 0
		Me.cmdOK.Text = "O&k"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'lblInfoDll
		'
		Me.lblInfoDll.BackColor = System.Drawing.SystemColors.Control
		Me.lblInfoDll.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInfoDll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInfoDll.ForeColor = System.Drawing.Color.Black
		Me.lblInfoDll.Location = New System.Drawing.Point(94, 87)
		Me.lblInfoDll.Name = "lblInfoDll"
		Me.lblInfoDll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInfoDll.Size = New System.Drawing.Size(254, 19)
		Me.lblInfoDll.TabIndex = 5
		'
		'lblInfoDriver
		'
		Me.lblInfoDriver.BackColor = System.Drawing.SystemColors.Control
		Me.lblInfoDriver.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInfoDriver.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInfoDriver.ForeColor = System.Drawing.Color.Black
		Me.lblInfoDriver.Location = New System.Drawing.Point(93, 107)
		Me.lblInfoDriver.Name = "lblInfoDriver"
		Me.lblInfoDriver.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInfoDriver.Size = New System.Drawing.Size(254, 19)
		Me.lblInfoDriver.TabIndex = 4
		'
		'picIcon
		'
		Me.picIcon.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picIcon.Cursor = System.Windows.Forms.Cursors.Default
		Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
		Me.picIcon.Location = New System.Drawing.Point(7, 7)
		Me.picIcon.Name = "picIcon"
		Me.picIcon.Size = New System.Drawing.Size(80, 80)
		Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.picIcon.TabIndex = 6
		Me.picIcon.TabStop = False
		Me.picIcon.Tag = "101"
		'
		'lblDescription
		'
		Me.lblDescription.BackColor = System.Drawing.SystemColors.Control
		Me.lblDescription.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDescription.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDescription.ForeColor = System.Drawing.Color.Black
		Me.lblDescription.Location = New System.Drawing.Point(94, 67)
		Me.lblDescription.Name = "lblDescription"
		Me.lblDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDescription.Size = New System.Drawing.Size(254, 19)
		Me.lblDescription.TabIndex = 3
		Me.lblDescription.Tag = "1103"
		Me.lblDescription.Text = "Descrizione applicazione"
		'
		'lblTitle
		'
		Me.lblTitle.BackColor = System.Drawing.SystemColors.Control
		Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.ForeColor = System.Drawing.Color.Black
		Me.lblTitle.Location = New System.Drawing.Point(94, 8)
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitle.Size = New System.Drawing.Size(254, 32)
		Me.lblTitle.TabIndex = 2
		Me.lblTitle.Tag = "1101"
		Me.lblTitle.Text = "Titolo applicazione"
		'
		'lblVersion
		'
		Me.lblVersion.BackColor = System.Drawing.SystemColors.Control
		Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblVersion.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVersion.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblVersion.Location = New System.Drawing.Point(94, 44)
		Me.lblVersion.Name = "lblVersion"
		Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblVersion.Size = New System.Drawing.Size(254, 19)
		Me.lblVersion.TabIndex = 1
		Me.lblVersion.Tag = "1102"
		Me.lblVersion.Text = "Versione"
		'
		'frmAbout
		'
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdOK
		Me.ClientSize = New System.Drawing.Size(350, 159)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.lblInfoDll)
		Me.Controls.Add(Me.lblInfoDriver)
		Me.Controls.Add(Me.picIcon)
		Me.Controls.Add(Me.lblDescription)
		Me.Controls.Add(Me.lblTitle)
		Me.Controls.Add(Me.lblVersion)
		Me.Controls.Add(Me.ShapeContainer1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmAbout"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Tag = "102-1100"
		Me.Text = "Informazioni"
		CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Line1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
