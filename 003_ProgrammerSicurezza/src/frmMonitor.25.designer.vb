Partial Class frmMonitor
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart15()
        Me.ShapeContainer18.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer18.Name = "ShapeContainer18"
        Me.ShapeContainer18.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_57, Me._shpStato7_57, Me._shpStato8_57, Me._shpStato9_57, Me._shpStato10_57, Me._shpStato5_57, Me._shpStato4_57, Me._shpStato3_57, Me._shpStato2_57, Me._shpStato1_57})
        Me.ShapeContainer18.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer18.TabIndex = 0
        Me.ShapeContainer18.TabStop = False
        Me._shpStato6_57.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_57.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_57.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_57.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_57, CType(57, Short))
        Me._shpStato6_57.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_57.Name = "_shpStato6_57"
        Me._shpStato6_57.Size = New System.Drawing.Size(10, 10)
        Me._shpStato7_57.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_57.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_57.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_57.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_57, CType(57, Short))
        Me._shpStato7_57.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_57.Name = "_shpStato7_57"
        Me._shpStato7_57.Size = New System.Drawing.Size(10, 10)
        Me._shpStato8_57.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_57.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_57.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_57.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_57, CType(57, Short))
        Me._shpStato8_57.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_57.Name = "_shpStato8_57"
        Me._shpStato8_57.Size = New System.Drawing.Size(10, 10)
        Me._shpStato9_57.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_57.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_57.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_57.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_57, CType(57, Short))
        Me._shpStato9_57.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_57.Name = "_shpStato9_57"
        Me._shpStato9_57.Size = New System.Drawing.Size(10, 10)
        Me._shpStato10_57.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_57.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_57.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_57.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_57, CType(57, Short))
        Me._shpStato10_57.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_57.Name = "_shpStato10_57"
        Me._shpStato10_57.Size = New System.Drawing.Size(10, 10)
        Me._shpStato5_57.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_57.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_57.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_57.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_57, CType(57, Short))
        Me._shpStato5_57.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_57.Name = "_shpStato5_57"
        Me._shpStato5_57.Size = New System.Drawing.Size(10, 10)
        Me._shpStato4_57.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_57.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_57.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_57.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_57, CType(57, Short))
        Me._shpStato4_57.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_57.Name = "_shpStato4_57"
        Me._shpStato4_57.Size = New System.Drawing.Size(10, 10)
        Me._shpStato3_57.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_57.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_57.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_57.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_57, CType(57, Short))
        Me._shpStato3_57.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_57.Name = "_shpStato3_57"
        Me._shpStato3_57.Size = New System.Drawing.Size(10, 10)
        Me._shpStato2_57.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_57.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_57.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_57.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_57, CType(57, Short))
        Me._shpStato2_57.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_57.Name = "_shpStato2_57"
        Me._shpStato2_57.Size = New System.Drawing.Size(10, 10)
        Me._shpStato1_57.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_57.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_57.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_57.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_57, CType(57, Short))
        Me._shpStato1_57.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_57.Name = "_shpStato1_57"
        Me._shpStato1_57.Size = New System.Drawing.Size(10, 10)
        Me.ShapeContainer17.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer17.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer17.Name = "ShapeContainer17"
        Me.ShapeContainer17.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_58, Me._shpStato7_58, Me._shpStato8_58, Me._shpStato9_58, Me._shpStato10_58, Me._shpStato5_58, Me._shpStato4_58, Me._shpStato3_58, Me._shpStato2_58, Me._shpStato1_58})
        Me.ShapeContainer17.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer17.TabIndex = 0
        Me.ShapeContainer17.TabStop = False
        Me._shpStato6_58.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_58.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_58.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_58.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_58, CType(58, Short))
        Me._shpStato6_58.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_58.Name = "_shpStato6_58"
        Me._shpStato6_58.Size = New System.Drawing.Size(10, 10)
        Me._shpStato7_58.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_58.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_58.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_58.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_58, CType(58, Short))
        Me._shpStato7_58.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_58.Name = "_shpStato7_58"
        Me._shpStato7_58.Size = New System.Drawing.Size(10, 10)
        Me._shpStato8_58.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_58.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_58.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_58.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_58, CType(58, Short))
        Me._shpStato8_58.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_58.Name = "_shpStato8_58"
        Me._shpStato8_58.Size = New System.Drawing.Size(10, 10)
        Me._shpStato9_58.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_58.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_58.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_58.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_58, CType(58, Short))
        Me._shpStato9_58.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_58.Name = "_shpStato9_58"
        Me._shpStato9_58.Size = New System.Drawing.Size(10, 10)
        Me._shpStato10_58.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_58.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_58.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_58.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_58, CType(58, Short))
        Me._shpStato10_58.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_58.Name = "_shpStato10_58"
        Me._shpStato10_58.Size = New System.Drawing.Size(10, 10)
        Me._shpStato5_58.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_58.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_58.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_58.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_58, CType(58, Short))
        Me._shpStato5_58.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_58.Name = "_shpStato5_58"
        Me._shpStato5_58.Size = New System.Drawing.Size(10, 10)
        Me._shpStato4_58.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_58.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_58.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_58.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_58, CType(58, Short))
        Me._shpStato4_58.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_58.Name = "_shpStato4_58"
        Me._shpStato4_58.Size = New System.Drawing.Size(10, 10)
        Me._shpStato3_58.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_58.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_58.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_58.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_58, CType(58, Short))
        Me._shpStato3_58.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_58.Name = "_shpStato3_58"
        Me._shpStato3_58.Size = New System.Drawing.Size(10, 10)
        Me._shpStato2_58.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_58.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_58.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_58.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_58, CType(58, Short))
        Me._shpStato2_58.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_58.Name = "_shpStato2_58"
        Me._shpStato2_58.Size = New System.Drawing.Size(10, 10)
        Me._shpStato1_58.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_58.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_58.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_58.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_58, CType(58, Short))
        Me._shpStato1_58.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_58.Name = "_shpStato1_58"
        Me._shpStato1_58.Size = New System.Drawing.Size(10, 10)
        Me.ShapeContainer16.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer16.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer16.Name = "ShapeContainer16"
        Me.ShapeContainer16.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_59, Me._shpStato7_59, Me._shpStato8_59, Me._shpStato9_59, Me._shpStato10_59, Me._shpStato5_59, Me._shpStato4_59, Me._shpStato3_59, Me._shpStato2_59, Me._shpStato1_59})
        Me.ShapeContainer16.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer16.TabIndex = 0
        Me.ShapeContainer16.TabStop = False
        Me._shpStato6_59.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_59.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_59.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_59.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_59, CType(59, Short))
        Me._shpStato6_59.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_59.Name = "_shpStato6_59"
        Me._shpStato6_59.Size = New System.Drawing.Size(10, 10)
        Me._shpStato7_59.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_59.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_59.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_59.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_59, CType(59, Short))
        Me._shpStato7_59.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_59.Name = "_shpStato7_59"
        Me._shpStato7_59.Size = New System.Drawing.Size(10, 10)
        Me._shpStato8_59.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_59.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_59.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_59.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_59, CType(59, Short))
        Me._shpStato8_59.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_59.Name = "_shpStato8_59"
        Me._shpStato8_59.Size = New System.Drawing.Size(10, 10)
        Me._shpStato9_59.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_59.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_59.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_59.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_59, CType(59, Short))
        Me._shpStato9_59.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_59.Name = "_shpStato9_59"
        Me._shpStato9_59.Size = New System.Drawing.Size(10, 10)
        Me._shpStato10_59.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_59.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_59.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_59.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_59, CType(59, Short))
        Me._shpStato10_59.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_59.Name = "_shpStato10_59"
        Me._shpStato10_59.Size = New System.Drawing.Size(10, 10)
        Me._shpStato5_59.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_59.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_59.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_59.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_59, CType(59, Short))
        Me._shpStato5_59.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_59.Name = "_shpStato5_59"
        Me._shpStato5_59.Size = New System.Drawing.Size(10, 10)
        Me._shpStato4_59.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_59.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_59.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_59.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_59, CType(59, Short))
        Me._shpStato4_59.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_59.Name = "_shpStato4_59"
        Me._shpStato4_59.Size = New System.Drawing.Size(10, 10)
        Me._shpStato3_59.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_59.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_59.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_59.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_59, CType(59, Short))
        Me._shpStato3_59.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_59.Name = "_shpStato3_59"
        Me._shpStato3_59.Size = New System.Drawing.Size(10, 10)
        Me._shpStato2_59.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_59.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_59.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_59.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_59, CType(59, Short))
        Me._shpStato2_59.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_59.Name = "_shpStato2_59"
        Me._shpStato2_59.Size = New System.Drawing.Size(10, 10)
        Me._shpStato1_59.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_59.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_59.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_59.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_59, CType(59, Short))
        Me._shpStato1_59.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_59.Name = "_shpStato1_59"
        Me._shpStato1_59.Size = New System.Drawing.Size(10, 10)
        Me.ShapeContainer15.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer15.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer15.Name = "ShapeContainer15"
        Me.ShapeContainer15.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_60, Me._shpStato7_60, Me._shpStato8_60, Me._shpStato9_60, Me._shpStato10_60, Me._shpStato5_60, Me._shpStato4_60, Me._shpStato3_60, Me._shpStato2_60, Me._shpStato1_60})
        Me.ShapeContainer15.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer15.TabIndex = 0
        Me.ShapeContainer15.TabStop = False
        Me._shpStato6_60.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_60.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_60.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_60.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_60, CType(60, Short))
        Me._shpStato6_60.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_60.Name = "_shpStato6_60"
        Me._shpStato6_60.Size = New System.Drawing.Size(10, 10)
        Me._shpStato7_60.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_60.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_60.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_60.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_60, CType(60, Short))
        Me._shpStato7_60.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_60.Name = "_shpStato7_60"
        Me._shpStato7_60.Size = New System.Drawing.Size(10, 10)
        Me._shpStato8_60.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_60.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_60.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_60.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_60, CType(60, Short))
        Me._shpStato8_60.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_60.Name = "_shpStato8_60"
        Me._shpStato8_60.Size = New System.Drawing.Size(10, 10)
        Me._shpStato9_60.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_60.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_60.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_60.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_60, CType(60, Short))
        Me._shpStato9_60.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_60.Name = "_shpStato9_60"
        Me._shpStato9_60.Size = New System.Drawing.Size(10, 10)
        Me._shpStato10_60.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_60.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_60.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_60.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_60, CType(60, Short))
        Me._shpStato10_60.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_60.Name = "_shpStato10_60"
        Me._shpStato10_60.Size = New System.Drawing.Size(10, 10)
        Me._shpStato5_60.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_60.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_60.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_60.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_60, CType(60, Short))
        Me._shpStato5_60.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_60.Name = "_shpStato5_60"
        Me._shpStato5_60.Size = New System.Drawing.Size(10, 10)
        Me._shpStato4_60.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_60.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_60.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_60.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_60, CType(60, Short))
        Me._shpStato4_60.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_60.Name = "_shpStato4_60"
        Me._shpStato4_60.Size = New System.Drawing.Size(10, 10)
        Me._shpStato3_60.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_60.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_60.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_60.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_60, CType(60, Short))
        Me._shpStato3_60.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_60.Name = "_shpStato3_60"
        Me._shpStato3_60.Size = New System.Drawing.Size(10, 10)
        Me._shpStato2_60.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_60.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_60.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_60.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_60, CType(60, Short))
        Me._shpStato2_60.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_60.Name = "_shpStato2_60"
        Me._shpStato2_60.Size = New System.Drawing.Size(10, 10)
        Me._shpStato1_60.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_60.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_60.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_60.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_60, CType(60, Short))
        Me._shpStato1_60.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_60.Name = "_shpStato1_60"
        Me._shpStato1_60.Size = New System.Drawing.Size(10, 10)
        Me.ShapeContainer14.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer14.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer14.Name = "ShapeContainer14"
        Me.ShapeContainer14.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_61, Me._shpStato7_61, Me._shpStato8_61, Me._shpStato9_61, Me._shpStato10_61, Me._shpStato5_61, Me._shpStato4_61, Me._shpStato3_61, Me._shpStato2_61, Me._shpStato1_61})
        Me.ShapeContainer14.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer14.TabIndex = 0
        Me.ShapeContainer14.TabStop = False
        Me._shpStato6_61.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_61.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_61.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_61.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_61, CType(61, Short))
        Me._shpStato6_61.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_61.Name = "_shpStato6_61"
        Me._shpStato6_61.Size = New System.Drawing.Size(10, 10)
        Me._shpStato7_61.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_61.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_61.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_61.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_61, CType(61, Short))
        Me._shpStato7_61.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_61.Name = "_shpStato7_61"
        Me._shpStato7_61.Size = New System.Drawing.Size(10, 10)
        Me._shpStato8_61.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_61.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_61.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_61.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_61, CType(61, Short))
        Me._shpStato8_61.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_61.Name = "_shpStato8_61"
        Me._shpStato8_61.Size = New System.Drawing.Size(10, 10)
        Me._shpStato9_61.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_61.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_61.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_61.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_61, CType(61, Short))
        Me._shpStato9_61.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_61.Name = "_shpStato9_61"
        Me._shpStato9_61.Size = New System.Drawing.Size(10, 10)
        Me._shpStato10_61.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_61.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_61.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_61.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_61, CType(61, Short))
        Me._shpStato10_61.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_61.Name = "_shpStato10_61"
        Me._shpStato10_61.Size = New System.Drawing.Size(10, 10)
        Me._shpStato5_61.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_61.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_61.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_61.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_61, CType(61, Short))
        Me._shpStato5_61.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_61.Name = "_shpStato5_61"
        Me._shpStato5_61.Size = New System.Drawing.Size(10, 10)
        Me._shpStato4_61.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_61.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_61.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_61.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_61, CType(61, Short))
        Me._shpStato4_61.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_61.Name = "_shpStato4_61"
    End Sub

End Class
