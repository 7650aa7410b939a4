Partial Class frmMonitor
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart16()
        Me._shpStato4_61.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_61
        '
        Me._shpStato3_61.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_61.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_61.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_61.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_61, CType(61, Short))
        Me._shpStato3_61.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_61.Name = "_shpStato3_61"
        Me._shpStato3_61.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_61
        '
        Me._shpStato2_61.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_61.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_61.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_61.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_61, CType(61, Short))
        Me._shpStato2_61.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_61.Name = "_shpStato2_61"
        Me._shpStato2_61.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_61
        '
        Me._shpStato1_61.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_61.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_61.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_61.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_61, CType(61, Short))
        Me._shpStato1_61.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_61.Name = "_shpStato1_61"
        Me._shpStato1_61.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer13
        '
        Me.ShapeContainer13.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer13.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer13.Name = "ShapeContainer13"
        Me.ShapeContainer13.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_62, Me._shpStato7_62, Me._shpStato8_62, Me._shpStato9_62, Me._shpStato10_62, Me._shpStato5_62, Me._shpStato4_62, Me._shpStato3_62, Me._shpStato2_62, Me._shpStato1_62})
        Me.ShapeContainer13.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer13.TabIndex = 0
        Me.ShapeContainer13.TabStop = False
        '
        '_shpStato6_62
        '
        Me._shpStato6_62.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_62.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_62.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_62.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_62, CType(62, Short))
        Me._shpStato6_62.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_62.Name = "_shpStato6_62"
        Me._shpStato6_62.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_62
        '
        Me._shpStato7_62.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_62.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_62.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_62.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_62, CType(62, Short))
        Me._shpStato7_62.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_62.Name = "_shpStato7_62"
        Me._shpStato7_62.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_62
        '
        Me._shpStato8_62.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_62.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_62.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_62.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_62, CType(62, Short))
        Me._shpStato8_62.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_62.Name = "_shpStato8_62"
        Me._shpStato8_62.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_62
        '
        Me._shpStato9_62.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_62.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_62.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_62.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_62, CType(62, Short))
        Me._shpStato9_62.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_62.Name = "_shpStato9_62"
        Me._shpStato9_62.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_62
        '
        Me._shpStato10_62.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_62.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_62.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_62.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_62, CType(62, Short))
        Me._shpStato10_62.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_62.Name = "_shpStato10_62"
        Me._shpStato10_62.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_62
        '
        Me._shpStato5_62.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_62.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_62.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_62.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_62, CType(62, Short))
        Me._shpStato5_62.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_62.Name = "_shpStato5_62"
        Me._shpStato5_62.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_62
        '
        Me._shpStato4_62.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_62.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_62.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_62.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_62, CType(62, Short))
        Me._shpStato4_62.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_62.Name = "_shpStato4_62"
        Me._shpStato4_62.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_62
        '
        Me._shpStato3_62.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_62.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_62.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_62.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_62, CType(62, Short))
        Me._shpStato3_62.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_62.Name = "_shpStato3_62"
        Me._shpStato3_62.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_62
        '
        Me._shpStato2_62.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_62.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_62.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_62.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_62, CType(62, Short))
        Me._shpStato2_62.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_62.Name = "_shpStato2_62"
        Me._shpStato2_62.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_62
        '
        Me._shpStato1_62.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_62.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_62.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_62.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_62, CType(62, Short))
        Me._shpStato1_62.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_62.Name = "_shpStato1_62"
        Me._shpStato1_62.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer12
        '
        Me.ShapeContainer12.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer12.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer12.Name = "ShapeContainer12"
        Me.ShapeContainer12.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_63, Me._shpStato2_63, Me._shpStato3_63, Me._shpStato4_63, Me._shpStato5_63, Me._shpStato10_63, Me._shpStato9_63, Me._shpStato8_63, Me._shpStato7_63, Me._shpStato6_63})
        Me.ShapeContainer12.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer12.TabIndex = 0
        Me.ShapeContainer12.TabStop = False
        '
        '_shpStato1_63
        '
        Me._shpStato1_63.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_63.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_63.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_63.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_63, CType(63, Short))
        Me._shpStato1_63.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_63.Name = "_shpStato1_63"
        Me._shpStato1_63.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_63
        '
        Me._shpStato2_63.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_63.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_63.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_63.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_63, CType(63, Short))
        Me._shpStato2_63.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_63.Name = "_shpStato2_63"
        Me._shpStato2_63.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_63
        '
        Me._shpStato3_63.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_63.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_63.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_63.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_63, CType(63, Short))
        Me._shpStato3_63.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_63.Name = "_shpStato3_63"
        Me._shpStato3_63.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_63
        '
        Me._shpStato4_63.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_63.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_63.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_63.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_63, CType(63, Short))
        Me._shpStato4_63.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_63.Name = "_shpStato4_63"
        Me._shpStato4_63.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_63
        '
        Me._shpStato5_63.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_63.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_63.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_63.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_63, CType(63, Short))
        Me._shpStato5_63.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_63.Name = "_shpStato5_63"
        Me._shpStato5_63.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_63
        '
        Me._shpStato10_63.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_63.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_63.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_63.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_63, CType(63, Short))
        Me._shpStato10_63.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_63.Name = "_shpStato10_63"
        Me._shpStato10_63.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_63
        '
        Me._shpStato9_63.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_63.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_63.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_63.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_63, CType(63, Short))
        Me._shpStato9_63.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_63.Name = "_shpStato9_63"
        Me._shpStato9_63.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_63
        '
        Me._shpStato8_63.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_63.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_63.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_63.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_63, CType(63, Short))
        Me._shpStato8_63.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_63.Name = "_shpStato8_63"
        Me._shpStato8_63.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_63
        '
        Me._shpStato7_63.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_63.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_63.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_63.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_63, CType(63, Short))
        Me._shpStato7_63.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_63.Name = "_shpStato7_63"
        Me._shpStato7_63.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato6_63
        '
        Me._shpStato6_63.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_63.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_63.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_63.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_63, CType(63, Short))
        Me._shpStato6_63.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_63.Name = "_shpStato6_63"
        Me._shpStato6_63.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer11
        '
        Me.ShapeContainer11.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer11.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer11.Name = "ShapeContainer11"
        Me.ShapeContainer11.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpLegend_7, Me._shpLegend_6, Me._shpLegend_5, Me._shpLegend_4, Me._shpLegend_3, Me._shpLegend_2, Me._shpLegend_1, Me._shpLegend_0})
        Me.ShapeContainer11.Size = New System.Drawing.Size(601, 57)
        Me.ShapeContainer11.TabIndex = 85
        Me.ShapeContainer11.TabStop = False
        '
        '_shpLegend_7
        '
        Me._shpLegend_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpLegend_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpLegend_7.FillColor = System.Drawing.Color.FromArgb(0, 128, 0)
        Me._shpLegend_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpLegend.SetIndex(Me._shpLegend_7, CType(7, Short))
        Me._shpLegend_7.Location = New System.Drawing.Point(520, 34)
        Me._shpLegend_7.Name = "_shpLegend_7"
        Me._shpLegend_7.Size = New System.Drawing.Size(14, 14)
        '
        '_shpLegend_6
        '
        Me._shpLegend_6.BackColor = System.Drawing.SystemColors.Window
        Me._shpLegend_6.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpLegend_6.FillColor = System.Drawing.Color.FromArgb(0, 128, 0)
        Me._shpLegend_6.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpLegend.SetIndex(Me._shpLegend_6, CType(6, Short))
        Me._shpLegend_6.Location = New System.Drawing.Point(354, 34)
        Me._shpLegend_6.Name = "_shpLegend_6"
        Me._shpLegend_6.Size = New System.Drawing.Size(14, 14)
        '
        '_shpLegend_5
        '
        Me._shpLegend_5.BackColor = System.Drawing.SystemColors.Window
        Me._shpLegend_5.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpLegend_5.FillColor = System.Drawing.Color.FromArgb(0, 128, 0)
        Me._shpLegend_5.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpLegend.SetIndex(Me._shpLegend_5, CType(5, Short))
        Me._shpLegend_5.Location = New System.Drawing.Point(174, 34)
        Me._shpLegend_5.Name = "_shpLegend_5"
        Me._shpLegend_5.Size = New System.Drawing.Size(14, 14)
        '
        '_shpLegend_4
        '
        Me._shpLegend_4.BackColor = System.Drawing.SystemColors.Window
        Me._shpLegend_4.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpLegend_4.FillColor = System.Drawing.Color.FromArgb(0, 128, 0)
        Me._shpLegend_4.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpLegend.SetIndex(Me._shpLegend_4, CType(4, Short))
        Me._shpLegend_4.Location = New System.Drawing.Point(7, 34)
        Me._shpLegend_4.Name = "_shpLegend_4"
        Me._shpLegend_4.Size = New System.Drawing.Size(14, 14)
        '
        '_shpLegend_3
        '
        Me._shpLegend_3.BackColor = System.Drawing.SystemColors.Window
        Me._shpLegend_3.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpLegend_3.FillColor = System.Drawing.Color.FromArgb(255, 128, 0)
        Me._shpLegend_3.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpLegend.SetIndex(Me._shpLegend_3, CType(3, Short))
        Me._shpLegend_3.Location = New System.Drawing.Point(520, 7)
        Me._shpLegend_3.Name = "_shpLegend_3"
        Me._shpLegend_3.Size = New System.Drawing.Size(14, 14)
        '
        '_shpLegend_2
        '
        Me._shpLegend_2.BackColor = System.Drawing.SystemColors.Window
        Me._shpLegend_2.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpLegend_2.FillColor = System.Drawing.Color.Yellow
        Me._shpLegend_2.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpLegend.SetIndex(Me._shpLegend_2, CType(2, Short))
        Me._shpLegend_2.Location = New System.Drawing.Point(354, 7)
        Me._shpLegend_2.Name = "_shpLegend_2"
        Me._shpLegend_2.Size = New System.Drawing.Size(14, 14)
        '
        '_shpLegend_1
        '
        Me._shpLegend_1.BackColor = System.Drawing.SystemColors.Window
        Me._shpLegend_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpLegend_1.FillColor = System.Drawing.Color.FromArgb(128, 255, 128)
        Me._shpLegend_1.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpLegend.SetIndex(Me._shpLegend_1, CType(1, Short))
        Me._shpLegend_1.Location = New System.Drawing.Point(174, 7)
        Me._shpLegend_1.Name = "_shpLegend_1"
        Me._shpLegend_1.Size = New System.Drawing.Size(14, 14)
        '
        '_shpLegend_0
        '
        Me._shpLegend_0.BackColor = System.Drawing.SystemColors.Window
        Me._shpLegend_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpLegend_0.FillColor = System.Drawing.Color.Green
        Me._shpLegend_0.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpLegend.SetIndex(Me._shpLegend_0, CType(0, Short))
        Me._shpLegend_0.Location = New System.Drawing.Point(7, 7)
        Me._shpLegend_0.Name = "_shpLegend_0"
        Me._shpLegend_0.Size = New System.Drawing.Size(14, 14)
        '
        'ShapeContainer10
        '
        Me.ShapeContainer10.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer10.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer10.Name = "ShapeContainer10"
        Me.ShapeContainer10.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStatoA_3})
        Me.ShapeContainer10.Size = New System.Drawing.Size(67, 31)
        Me.ShapeContainer10.TabIndex = 0
        Me.ShapeContainer10.TabStop = False
        '
        '_shpStatoA_3
        '
        Me._shpStatoA_3.BackColor = System.Drawing.SystemColors.Window
        Me._shpStatoA_3.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStatoA_3.FillColor = System.Drawing.SystemColors.Control
        Me._shpStatoA_3.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStatoA.SetIndex(Me._shpStatoA_3, CType(3, Short))
        Me._shpStatoA_3.Location = New System.Drawing.Point(10, 2)
        Me._shpStatoA_3.Name = "_shpStatoA_3"
        Me._shpStatoA_3.Size = New System.Drawing.Size(50, 10)
        '
        'ShapeContainer9
        '
        Me.ShapeContainer9.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer9.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer9.Name = "ShapeContainer9"
        Me.ShapeContainer9.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStatoA_7})
        Me.ShapeContainer9.Size = New System.Drawing.Size(67, 31)
        Me.ShapeContainer9.TabIndex = 0
        Me.ShapeContainer9.TabStop = False
        '
        '_shpStatoA_7
        '
        Me._shpStatoA_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpStatoA_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStatoA_7.FillColor = System.Drawing.SystemColors.Control
        Me._shpStatoA_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStatoA.SetIndex(Me._shpStatoA_7, CType(7, Short))
        Me._shpStatoA_7.Location = New System.Drawing.Point(10, 2)
        Me._shpStatoA_7.Name = "_shpStatoA_7"
        Me._shpStatoA_7.Size = New System.Drawing.Size(50, 10)
        '
        'ShapeContainer8
        '
        Me.ShapeContainer8.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer8.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer8.Name = "ShapeContainer8"
        Me.ShapeContainer8.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStatoA_6})
        Me.ShapeContainer8.Size = New System.Drawing.Size(67, 31)
        Me.ShapeContainer8.TabIndex = 0
        Me.ShapeContainer8.TabStop = False
        '
        '_shpStatoA_6
        '
        Me._shpStatoA_6.BackColor = System.Drawing.SystemColors.Window
        Me._shpStatoA_6.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStatoA_6.FillColor = System.Drawing.SystemColors.Control
        Me._shpStatoA_6.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStatoA.SetIndex(Me._shpStatoA_6, CType(6, Short))
        Me._shpStatoA_6.Location = New System.Drawing.Point(10, 2)
        Me._shpStatoA_6.Name = "_shpStatoA_6"
        Me._shpStatoA_6.Size = New System.Drawing.Size(50, 10)
        '
        'ShapeContainer7
        '
        Me.ShapeContainer7.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer7.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer7.Name = "ShapeContainer7"
        Me.ShapeContainer7.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStatoA_5})
        Me.ShapeContainer7.Size = New System.Drawing.Size(67, 31)
        Me.ShapeContainer7.TabIndex = 0
        Me.ShapeContainer7.TabStop = False
        '
        '_shpStatoA_5
        '
        Me._shpStatoA_5.BackColor = System.Drawing.SystemColors.Window
        Me._shpStatoA_5.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStatoA_5.FillColor = System.Drawing.SystemColors.Control
        Me._shpStatoA_5.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStatoA.SetIndex(Me._shpStatoA_5, CType(5, Short))
        Me._shpStatoA_5.Location = New System.Drawing.Point(10, 2)
        Me._shpStatoA_5.Name = "_shpStatoA_5"
        Me._shpStatoA_5.Size = New System.Drawing.Size(50, 10)
        '
        'ShapeContainer6
        '
        Me.ShapeContainer6.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer6.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer6.Name = "ShapeContainer6"
        Me.ShapeContainer6.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStatoA_4})
        Me.ShapeContainer6.Size = New System.Drawing.Size(67, 31)
        Me.ShapeContainer6.TabIndex = 0
        Me.ShapeContainer6.TabStop = False
        '
        '_shpStatoA_4
        '
        Me._shpStatoA_4.BackColor = System.Drawing.SystemColors.Window
        Me._shpStatoA_4.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStatoA_4.FillColor = System.Drawing.SystemColors.Control
        Me._shpStatoA_4.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStatoA.SetIndex(Me._shpStatoA_4, CType(4, Short))
        Me._shpStatoA_4.Location = New System.Drawing.Point(8, 2)
        Me._shpStatoA_4.Name = "_shpStatoA_4"
        Me._shpStatoA_4.Size = New System.Drawing.Size(50, 10)
        '
        'ShapeContainer5
        '
        Me.ShapeContainer5.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer5.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer5.Name = "ShapeContainer5"
        Me.ShapeContainer5.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStatoA_2})
        Me.ShapeContainer5.Size = New System.Drawing.Size(67, 31)
        Me.ShapeContainer5.TabIndex = 0
        Me.ShapeContainer5.TabStop = False
        '
        '_shpStatoA_2
        '
        Me._shpStatoA_2.BackColor = System.Drawing.SystemColors.Window
        Me._shpStatoA_2.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStatoA_2.FillColor = System.Drawing.SystemColors.Control
        Me._shpStatoA_2.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStatoA.SetIndex(Me._shpStatoA_2, CType(2, Short))
        Me._shpStatoA_2.Location = New System.Drawing.Point(10, 2)
        Me._shpStatoA_2.Name = "_shpStatoA_2"
        Me._shpStatoA_2.Size = New System.Drawing.Size(50, 10)
        '
        'ShapeContainer4
        '
        Me.ShapeContainer4.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer4.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer4.Name = "ShapeContainer4"
        Me.ShapeContainer4.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStatoA_1})
        Me.ShapeContainer4.Size = New System.Drawing.Size(67, 31)
        Me.ShapeContainer4.TabIndex = 0
        Me.ShapeContainer4.TabStop = False
        '
        '_shpStatoA_1
        '
        Me._shpStatoA_1.BackColor = System.Drawing.SystemColors.Window
        Me._shpStatoA_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStatoA_1.FillColor = System.Drawing.SystemColors.Control
        Me._shpStatoA_1.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStatoA.SetIndex(Me._shpStatoA_1, CType(1, Short))
        Me._shpStatoA_1.Location = New System.Drawing.Point(10, 2)
        Me._shpStatoA_1.Name = "_shpStatoA_1"
        Me._shpStatoA_1.Size = New System.Drawing.Size(50, 10)
        '
        'ShapeContainer3
        '
        Me.ShapeContainer3.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer3.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer3.Name = "ShapeContainer3"
        Me.ShapeContainer3.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStatoA_0})
        Me.ShapeContainer3.Size = New System.Drawing.Size(67, 32)
        Me.ShapeContainer3.TabIndex = 0
        Me.ShapeContainer3.TabStop = False
        '
        '_shpStatoA_0
        '
        Me._shpStatoA_0.BackColor = System.Drawing.SystemColors.Window
        Me._shpStatoA_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStatoA_0.FillColor = System.Drawing.SystemColors.Control
        Me._shpStatoA_0.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStatoA.SetIndex(Me._shpStatoA_0, CType(0, Short))
        Me._shpStatoA_0.Location = New System.Drawing.Point(9, 1)
        Me._shpStatoA_0.Name = "_shpStatoA_0"
        Me._shpStatoA_0.Size = New System.Drawing.Size(50, 11)
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpLegendA_4, Me._shpLegendA_3, Me._shpLegendA_2, Me._shpLegendA_1, Me._shpLegendA_0})
        Me.ShapeContainer2.Size = New System.Drawing.Size(585, 38)
        Me.ShapeContainer2.TabIndex = 133
        Me.ShapeContainer2.TabStop = False
        '
        '_shpLegendA_4
        '
        Me._shpLegendA_4.BackColor = System.Drawing.SystemColors.Window
        Me._shpLegendA_4.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpLegendA_4.FillColor = System.Drawing.Color.FromArgb(0, 128, 0)
        Me._shpLegendA_4.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpLegendA.SetIndex(Me._shpLegendA_4, CType(4, Short))
        Me._shpLegendA_4.Location = New System.Drawing.Point(463, 7)
        Me._shpLegendA_4.Name = "_shpLegendA_4"
        Me._shpLegendA_4.Size = New System.Drawing.Size(14, 14)
        '
        '_shpLegendA_3
        '
        Me._shpLegendA_3.BackColor = System.Drawing.SystemColors.Window
        Me._shpLegendA_3.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpLegendA_3.FillColor = System.Drawing.Color.Yellow
    End Sub

End Class
