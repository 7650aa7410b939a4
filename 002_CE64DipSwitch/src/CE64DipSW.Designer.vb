<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CE64DipSW
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents _shpDipOn_0 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents _shpDipOn_1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents _shpDipOn_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents _shpDipOn_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents _shpDipOn_4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents _shpDipOn_5 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents _shpDipOn_6 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents _shpDipOn_7 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents _shpDipOff_0 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents _shpDipOff_1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents _shpDipOff_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents _shpDipOff_3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents _shpDipOff_4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents _shpDipOff_5 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents _shpDipOff_6 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents _shpDipOff_7 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents picDipSW As System.Windows.Forms.Panel
    Friend WithEvents shpDipOff As RectangleShapeArray
    Friend WithEvents shpDipOn As RectangleShapeArray
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me._shpDipOn_0 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpDipOn_1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpDipOn_2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpDipOn_3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpDipOn_4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpDipOn_5 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpDipOn_6 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpDipOn_7 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpDipOff_0 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpDipOff_1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpDipOff_2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpDipOff_3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpDipOff_4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpDipOff_5 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpDipOff_6 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._shpDipOff_7 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.picDipSW = New System.Windows.Forms.Panel()
        Me.shpDipOff = New RectangleShapeArray(Me.components)
        Me.shpDipOn = New RectangleShapeArray(Me.components)
        Me.picDipSW.SuspendLayout()
        CType(Me.shpDipOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.shpDipOn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpDipOn_0, Me._shpDipOn_1, Me._shpDipOn_2, Me._shpDipOn_3, Me._shpDipOn_4, Me._shpDipOn_5, Me._shpDipOn_6, Me._shpDipOn_7, Me._shpDipOff_0, Me._shpDipOff_1, Me._shpDipOff_2, Me._shpDipOff_3, Me._shpDipOff_4, Me._shpDipOff_5, Me._shpDipOff_6, Me._shpDipOff_7})
        Me.ShapeContainer1.Size = New System.Drawing.Size(166, 58)
        Me.ShapeContainer1.TabIndex = 0
        Me.ShapeContainer1.TabStop = False
        '
        '_shpDipOn_0
        '
        Me._shpDipOn_0.BackColor = System.Drawing.SystemColors.Window
        Me._shpDipOn_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpDipOn_0.FillColor = System.Drawing.Color.White
        Me._shpDipOn_0.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpDipOn.SetIndex(Me._shpDipOn_0, CType(0, Short))
        Me._shpDipOn_0.Location = New System.Drawing.Point(4, 4)
        Me._shpDipOn_0.Name = "_shpDipOn_0"
        Me._shpDipOn_0.Size = New System.Drawing.Size(13, 13)
        '
        '_shpDipOn_1
        '
        Me._shpDipOn_1.BackColor = System.Drawing.SystemColors.Window
        Me._shpDipOn_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpDipOn_1.FillColor = System.Drawing.Color.White
        Me._shpDipOn_1.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpDipOn.SetIndex(Me._shpDipOn_1, CType(1, Short))
        Me._shpDipOn_1.Location = New System.Drawing.Point(21, 4)
        Me._shpDipOn_1.Name = "_shpDipOn_1"
        Me._shpDipOn_1.Size = New System.Drawing.Size(13, 13)
        '
        '_shpDipOn_2
        '
        Me._shpDipOn_2.BackColor = System.Drawing.SystemColors.Window
        Me._shpDipOn_2.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpDipOn_2.FillColor = System.Drawing.Color.White
        Me._shpDipOn_2.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpDipOn.SetIndex(Me._shpDipOn_2, CType(2, Short))
        Me._shpDipOn_2.Location = New System.Drawing.Point(38, 4)
        Me._shpDipOn_2.Name = "_shpDipOn_2"
        Me._shpDipOn_2.Size = New System.Drawing.Size(13, 13)
        '
        '_shpDipOn_3
        '
        Me._shpDipOn_3.BackColor = System.Drawing.SystemColors.Window
        Me._shpDipOn_3.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpDipOn_3.FillColor = System.Drawing.Color.White
        Me._shpDipOn_3.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpDipOn.SetIndex(Me._shpDipOn_3, CType(3, Short))
        Me._shpDipOn_3.Location = New System.Drawing.Point(55, 4)
        Me._shpDipOn_3.Name = "_shpDipOn_3"
        Me._shpDipOn_3.Size = New System.Drawing.Size(13, 13)
        '
        '_shpDipOn_4
        '
        Me._shpDipOn_4.BackColor = System.Drawing.SystemColors.Window
        Me._shpDipOn_4.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpDipOn_4.FillColor = System.Drawing.Color.White
        Me._shpDipOn_4.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpDipOn.SetIndex(Me._shpDipOn_4, CType(4, Short))
        Me._shpDipOn_4.Location = New System.Drawing.Point(72, 4)
        Me._shpDipOn_4.Name = "_shpDipOn_4"
        Me._shpDipOn_4.Size = New System.Drawing.Size(13, 13)
        '
        '_shpDipOn_5
        '
        Me._shpDipOn_5.BackColor = System.Drawing.SystemColors.Window
        Me._shpDipOn_5.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpDipOn_5.FillColor = System.Drawing.Color.White
        Me._shpDipOn_5.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpDipOn.SetIndex(Me._shpDipOn_5, CType(5, Short))
        Me._shpDipOn_5.Location = New System.Drawing.Point(89, 4)
        Me._shpDipOn_5.Name = "_shpDipOn_5"
        Me._shpDipOn_5.Size = New System.Drawing.Size(13, 13)
        '
        '_shpDipOn_6
        '
        Me._shpDipOn_6.BackColor = System.Drawing.SystemColors.Window
        Me._shpDipOn_6.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpDipOn_6.FillColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._shpDipOn_6.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpDipOn.SetIndex(Me._shpDipOn_6, CType(6, Short))
        Me._shpDipOn_6.Location = New System.Drawing.Point(106, 4)
        Me._shpDipOn_6.Name = "_shpDipOn_6"
        Me._shpDipOn_6.Size = New System.Drawing.Size(13, 13)
        '
        '_shpDipOn_7
        '
        Me._shpDipOn_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpDipOn_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpDipOn_7.FillColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._shpDipOn_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpDipOn.SetIndex(Me._shpDipOn_7, CType(7, Short))
        Me._shpDipOn_7.Location = New System.Drawing.Point(123, 4)
        Me._shpDipOn_7.Name = "_shpDipOn_7"
        Me._shpDipOn_7.Size = New System.Drawing.Size(13, 13)
        '
        '_shpDipOff_0
        '
        Me._shpDipOff_0.BackColor = System.Drawing.SystemColors.Window
        Me._shpDipOff_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpDipOff_0.FillColor = System.Drawing.Color.Black
        Me._shpDipOff_0.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpDipOff.SetIndex(Me._shpDipOff_0, CType(0, Short))
        Me._shpDipOff_0.Location = New System.Drawing.Point(4, 17)
        Me._shpDipOff_0.Name = "_shpDipOff_0"
        Me._shpDipOff_0.Size = New System.Drawing.Size(13, 13)
        '
        '_shpDipOff_1
        '
        Me._shpDipOff_1.BackColor = System.Drawing.SystemColors.Window
        Me._shpDipOff_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpDipOff_1.FillColor = System.Drawing.Color.Black
        Me._shpDipOff_1.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpDipOff.SetIndex(Me._shpDipOff_1, CType(1, Short))
        Me._shpDipOff_1.Location = New System.Drawing.Point(21, 17)
        Me._shpDipOff_1.Name = "_shpDipOff_1"
        Me._shpDipOff_1.Size = New System.Drawing.Size(13, 13)
        '
        '_shpDipOff_2
        '
        Me._shpDipOff_2.BackColor = System.Drawing.SystemColors.Window
        Me._shpDipOff_2.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpDipOff_2.FillColor = System.Drawing.Color.Black
        Me._shpDipOff_2.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpDipOff.SetIndex(Me._shpDipOff_2, CType(2, Short))
        Me._shpDipOff_2.Location = New System.Drawing.Point(38, 17)
        Me._shpDipOff_2.Name = "_shpDipOff_2"
        Me._shpDipOff_2.Size = New System.Drawing.Size(13, 13)
        '
        '_shpDipOff_3
        '
        Me._shpDipOff_3.BackColor = System.Drawing.SystemColors.Window
        Me._shpDipOff_3.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpDipOff_3.FillColor = System.Drawing.Color.Black
        Me._shpDipOff_3.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpDipOff.SetIndex(Me._shpDipOff_3, CType(3, Short))
        Me._shpDipOff_3.Location = New System.Drawing.Point(55, 17)
        Me._shpDipOff_3.Name = "_shpDipOff_3"
        Me._shpDipOff_3.Size = New System.Drawing.Size(13, 13)
        '
        '_shpDipOff_4
        '
        Me._shpDipOff_4.BackColor = System.Drawing.SystemColors.Window
        Me._shpDipOff_4.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpDipOff_4.FillColor = System.Drawing.Color.Black
        Me._shpDipOff_4.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpDipOff.SetIndex(Me._shpDipOff_4, CType(4, Short))
        Me._shpDipOff_4.Location = New System.Drawing.Point(72, 17)
        Me._shpDipOff_4.Name = "_shpDipOff_4"
        Me._shpDipOff_4.Size = New System.Drawing.Size(13, 13)
        '
        '_shpDipOff_5
        '
        Me._shpDipOff_5.BackColor = System.Drawing.SystemColors.Window
        Me._shpDipOff_5.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpDipOff_5.FillColor = System.Drawing.Color.Black
        Me._shpDipOff_5.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpDipOff.SetIndex(Me._shpDipOff_5, CType(5, Short))
        Me._shpDipOff_5.Location = New System.Drawing.Point(89, 17)
        Me._shpDipOff_5.Name = "_shpDipOff_5"
        Me._shpDipOff_5.Size = New System.Drawing.Size(13, 13)
        '
        '_shpDipOff_6
        '
        Me._shpDipOff_6.BackColor = System.Drawing.SystemColors.Window
        Me._shpDipOff_6.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpDipOff_6.FillColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._shpDipOff_6.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpDipOff.SetIndex(Me._shpDipOff_6, CType(6, Short))
        Me._shpDipOff_6.Location = New System.Drawing.Point(106, 17)
        Me._shpDipOff_6.Name = "_shpDipOff_6"
        Me._shpDipOff_6.Size = New System.Drawing.Size(13, 13)
        '
        '_shpDipOff_7
        '
        Me._shpDipOff_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpDipOff_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpDipOff_7.FillColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._shpDipOff_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpDipOff.SetIndex(Me._shpDipOff_7, CType(7, Short))
        Me._shpDipOff_7.Location = New System.Drawing.Point(123, 17)
        Me._shpDipOff_7.Name = "_shpDipOff_7"
        Me._shpDipOff_7.Size = New System.Drawing.Size(13, 13)
        '
        'picDipSW
        '
        Me.picDipSW.BackColor = System.Drawing.SystemColors.Control
        Me.picDipSW.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picDipSW.Controls.Add(Me.ShapeContainer1)
        Me.picDipSW.Cursor = System.Windows.Forms.Cursors.Default
        Me.picDipSW.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picDipSW.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picDipSW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDipSW.Location = New System.Drawing.Point(0, 0)
        Me.picDipSW.Name = "picDipSW"
        Me.picDipSW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picDipSW.Size = New System.Drawing.Size(170, 62)
        Me.picDipSW.TabIndex = 0
        Me.picDipSW.TabStop = True
        '
        'CE64DipSW
        '
        Me.Controls.Add(Me.picDipSW)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "CE64DipSW"
        Me.Size = New System.Drawing.Size(170, 62)
        Me.picDipSW.ResumeLayout(False)
        CType(Me.shpDipOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.shpDipOn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
