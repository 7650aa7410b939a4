Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource

Partial Friend Class frmMonitor
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        '
        '_shpStato10_0
        '
        Me._shpStato10_0.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato10.SetIndex(Me._shpStato10_0, CType(0, Short))
        Me._shpStato10_0.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_0.Name = "_shpStato10_0"
        Me._shpStato10_0.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_0
        '
        Me._shpStato5_0.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_0.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_0.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato5.SetIndex(Me._shpStato5_0, CType(0, Short))
        Me._shpStato5_0.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_0.Name = "_shpStato5_0"
        Me._shpStato5_0.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_0
        '
        Me._shpStato4_0.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_0.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_0.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato4.SetIndex(Me._shpStato4_0, CType(0, Short))
        Me._shpStato4_0.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_0.Name = "_shpStato4_0"
        Me._shpStato4_0.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_0
        '
        Me._shpStato3_0.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_0.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_0.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato3.SetIndex(Me._shpStato3_0, CType(0, Short))
        Me._shpStato3_0.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_0.Name = "_shpStato3_0"
        Me._shpStato3_0.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_0
        '
        Me._shpStato2_0.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_0.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_0.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato2.SetIndex(Me._shpStato2_0, CType(0, Short))
        Me._shpStato2_0.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_0.Name = "_shpStato2_0"
        Me._shpStato2_0.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_0
        '
        Me._shpStato1_0.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_0.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_0.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato1.SetIndex(Me._shpStato1_0, CType(0, Short))
        Me._shpStato1_0.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_0.Name = "_shpStato1_0"
        Me._shpStato1_0.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer74
        '
        Me.ShapeContainer74.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer74.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer74.Name = "ShapeContainer74"
        Me.ShapeContainer74.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_1, Me._shpStato2_1, Me._shpStato3_1, Me._shpStato4_1, Me._shpStato5_1, Me._shpStato10_1, Me._shpStato9_1, Me._shpStato8_1, Me._shpStato7_1, Me._shpStato6_1})
        Me.ShapeContainer74.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer74.TabIndex = 0
        Me.ShapeContainer74.TabStop = False
        '
        '_shpStato1_1
        '
        Me._shpStato1_1.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_1.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_1.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato1.SetIndex(Me._shpStato1_1, CType(1, Short))
        Me._shpStato1_1.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_1.Name = "_shpStato1_1"
        Me._shpStato1_1.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_1
        '
        Me._shpStato2_1.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_1.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_1.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato2.SetIndex(Me._shpStato2_1, CType(1, Short))
        Me._shpStato2_1.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_1.Name = "_shpStato2_1"
        Me._shpStato2_1.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_1
        '
        Me._shpStato3_1.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_1.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_1.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato3.SetIndex(Me._shpStato3_1, CType(1, Short))
        Me._shpStato3_1.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_1.Name = "_shpStato3_1"
        Me._shpStato3_1.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_1
        '
        Me._shpStato4_1.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_1.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_1.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato4.SetIndex(Me._shpStato4_1, CType(1, Short))
        Me._shpStato4_1.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_1.Name = "_shpStato4_1"
        Me._shpStato4_1.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_1
        '
        Me._shpStato5_1.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_1.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_1.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato5.SetIndex(Me._shpStato5_1, CType(1, Short))
        Me._shpStato5_1.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_1.Name = "_shpStato5_1"
        Me._shpStato5_1.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_1
        '
        Me._shpStato10_1.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_1.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_1.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato10.SetIndex(Me._shpStato10_1, CType(1, Short))
        Me._shpStato10_1.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_1.Name = "_shpStato10_1"
        Me._shpStato10_1.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_1
        '
        Me._shpStato9_1.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_1.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_1.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato9.SetIndex(Me._shpStato9_1, CType(1, Short))
        Me._shpStato9_1.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_1.Name = "_shpStato9_1"
        Me._shpStato9_1.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_1
        '
        Me._shpStato8_1.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_1.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_1.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato8.SetIndex(Me._shpStato8_1, CType(1, Short))
        Me._shpStato8_1.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_1.Name = "_shpStato8_1"
        Me._shpStato8_1.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_1
        '
        Me._shpStato7_1.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_1.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_1.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato7.SetIndex(Me._shpStato7_1, CType(1, Short))
        Me._shpStato7_1.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_1.Name = "_shpStato7_1"
        Me._shpStato7_1.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato6_1
        '
        Me._shpStato6_1.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_1.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_1.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato6.SetIndex(Me._shpStato6_1, CType(1, Short))
        Me._shpStato6_1.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_1.Name = "_shpStato6_1"
        Me._shpStato6_1.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer73
        '
        Me.ShapeContainer73.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer73.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer73.Name = "ShapeContainer73"
        Me.ShapeContainer73.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_2, Me._shpStato2_2, Me._shpStato3_2, Me._shpStato4_2, Me._shpStato5_2, Me._shpStato10_2, Me._shpStato9_2, Me._shpStato8_2, Me._shpStato7_2, Me._shpStato6_2})
        Me.ShapeContainer73.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer73.TabIndex = 0
        Me.ShapeContainer73.TabStop = False
        '
        '_shpStato1_2
        '
        Me._shpStato1_2.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_2.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_2.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_2.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato1.SetIndex(Me._shpStato1_2, CType(2, Short))
        Me._shpStato1_2.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_2.Name = "_shpStato1_2"
        Me._shpStato1_2.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_2
        '
        Me._shpStato2_2.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_2.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_2.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_2.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato2.SetIndex(Me._shpStato2_2, CType(2, Short))
        Me._shpStato2_2.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_2.Name = "_shpStato2_2"
        Me._shpStato2_2.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_2
        '
        Me._shpStato3_2.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_2.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_2.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_2.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato3.SetIndex(Me._shpStato3_2, CType(2, Short))
        Me._shpStato3_2.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_2.Name = "_shpStato3_2"
        Me._shpStato3_2.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_2
        '
        Me._shpStato4_2.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_2.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_2.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_2.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato4.SetIndex(Me._shpStato4_2, CType(2, Short))
        Me._shpStato4_2.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_2.Name = "_shpStato4_2"
        Me._shpStato4_2.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_2
        '
        Me._shpStato5_2.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_2.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_2.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_2.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato5.SetIndex(Me._shpStato5_2, CType(2, Short))
        Me._shpStato5_2.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_2.Name = "_shpStato5_2"
        Me._shpStato5_2.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_2
        '
        Me._shpStato10_2.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_2.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_2.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_2.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato10.SetIndex(Me._shpStato10_2, CType(2, Short))
        Me._shpStato10_2.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_2.Name = "_shpStato10_2"
        Me._shpStato10_2.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_2
        '
        Me._shpStato9_2.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_2.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_2.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_2.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato9.SetIndex(Me._shpStato9_2, CType(2, Short))
        Me._shpStato9_2.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_2.Name = "_shpStato9_2"
        Me._shpStato9_2.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_2
        '
        Me._shpStato8_2.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_2.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_2.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_2.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato8.SetIndex(Me._shpStato8_2, CType(2, Short))
        Me._shpStato8_2.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_2.Name = "_shpStato8_2"
        Me._shpStato8_2.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_2
        '
        Me._shpStato7_2.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_2.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_2.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_2.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato7.SetIndex(Me._shpStato7_2, CType(2, Short))
        Me._shpStato7_2.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_2.Name = "_shpStato7_2"
        Me._shpStato7_2.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato6_2
        '
        Me._shpStato6_2.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_2.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_2.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_2.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato6.SetIndex(Me._shpStato6_2, CType(2, Short))
        Me._shpStato6_2.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_2.Name = "_shpStato6_2"
        Me._shpStato6_2.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer72
        '
        Me.ShapeContainer72.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer72.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer72.Name = "ShapeContainer72"
        Me.ShapeContainer72.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_3, Me._shpStato2_3, Me._shpStato3_3, Me._shpStato4_3, Me._shpStato5_3, Me._shpStato10_3, Me._shpStato9_3, Me._shpStato8_3, Me._shpStato7_3, Me._shpStato6_3})
        Me.ShapeContainer72.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer72.TabIndex = 0
        Me.ShapeContainer72.TabStop = False
        '
        '_shpStato1_3
        '
        Me._shpStato1_3.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_3.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_3.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_3.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato1.SetIndex(Me._shpStato1_3, CType(3, Short))
        Me._shpStato1_3.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_3.Name = "_shpStato1_3"
        Me._shpStato1_3.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_3
        '
        Me._shpStato2_3.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_3.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_3.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_3.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato2.SetIndex(Me._shpStato2_3, CType(3, Short))
        Me._shpStato2_3.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_3.Name = "_shpStato2_3"
        Me._shpStato2_3.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_3
        '
        Me._shpStato3_3.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_3.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_3.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_3.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato3.SetIndex(Me._shpStato3_3, CType(3, Short))
        Me._shpStato3_3.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_3.Name = "_shpStato3_3"
        Me._shpStato3_3.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_3
        '
        Me._shpStato4_3.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_3.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_3.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_3.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato4.SetIndex(Me._shpStato4_3, CType(3, Short))
        Me._shpStato4_3.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_3.Name = "_shpStato4_3"
        Me._shpStato4_3.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_3
        '
        Me._shpStato5_3.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_3.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_3.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_3.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato5.SetIndex(Me._shpStato5_3, CType(3, Short))
        Me._shpStato5_3.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_3.Name = "_shpStato5_3"
        Me._shpStato5_3.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_3
        '
        Me._shpStato10_3.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_3.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_3.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_3.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato10.SetIndex(Me._shpStato10_3, CType(3, Short))
        Me._shpStato10_3.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_3.Name = "_shpStato10_3"
        Me._shpStato10_3.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_3
        '
        Me._shpStato9_3.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_3.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_3.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_3.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato9.SetIndex(Me._shpStato9_3, CType(3, Short))
        Me._shpStato9_3.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_3.Name = "_shpStato9_3"
        Me._shpStato9_3.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_3
        '
        Me._shpStato8_3.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_3.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_3.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_3.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato8.SetIndex(Me._shpStato8_3, CType(3, Short))
        Me._shpStato8_3.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_3.Name = "_shpStato8_3"
        Me._shpStato8_3.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_3
        '
        Me._shpStato7_3.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_3.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_3.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_3.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato7.SetIndex(Me._shpStato7_3, CType(3, Short))
        Me._shpStato7_3.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_3.Name = "_shpStato7_3"
        Me._shpStato7_3.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato6_3
        '
        Me._shpStato6_3.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_3.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_3.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_3.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato6.SetIndex(Me._shpStato6_3, CType(3, Short))
        Me._shpStato6_3.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_3.Name = "_shpStato6_3"
        Me._shpStato6_3.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer71
        '
        Me.ShapeContainer71.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer71.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer71.Name = "ShapeContainer71"
        Me.ShapeContainer71.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_4, Me._shpStato2_4, Me._shpStato3_4, Me._shpStato4_4, Me._shpStato5_4, Me._shpStato10_4, Me._shpStato9_4, Me._shpStato8_4, Me._shpStato7_4, Me._shpStato6_4})
        Me.ShapeContainer71.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer71.TabIndex = 0
        Me.ShapeContainer71.TabStop = False
        '
        '_shpStato1_4
        '
        Me._shpStato1_4.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_4.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_4.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_4.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato1.SetIndex(Me._shpStato1_4, CType(4, Short))
        Me._shpStato1_4.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_4.Name = "_shpStato1_4"
        Me._shpStato1_4.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_4
        '
        Me._shpStato2_4.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_4.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_4.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_4.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato2.SetIndex(Me._shpStato2_4, CType(4, Short))
        Me._shpStato2_4.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_4.Name = "_shpStato2_4"
        Me._shpStato2_4.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_4
        '
        Me._shpStato3_4.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_4.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_4.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_4.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato3.SetIndex(Me._shpStato3_4, CType(4, Short))
        Me._shpStato3_4.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_4.Name = "_shpStato3_4"
        Me._shpStato3_4.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_4
        '
        Me._shpStato4_4.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_4.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_4.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_4.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato4.SetIndex(Me._shpStato4_4, CType(4, Short))
        Me._shpStato4_4.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_4.Name = "_shpStato4_4"
        Me._shpStato4_4.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_4
        '
        Me._shpStato5_4.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_4.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_4.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_4.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato5.SetIndex(Me._shpStato5_4, CType(4, Short))
        Me._shpStato5_4.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_4.Name = "_shpStato5_4"
        Me._shpStato5_4.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_4
        '
        Me._shpStato10_4.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_4.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_4.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_4.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato10.SetIndex(Me._shpStato10_4, CType(4, Short))
        Me._shpStato10_4.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_4.Name = "_shpStato10_4"
        Me._shpStato10_4.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_4
        '
        Me._shpStato9_4.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_4.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_4.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_4.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato9.SetIndex(Me._shpStato9_4, CType(4, Short))
        Me._shpStato9_4.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_4.Name = "_shpStato9_4"
        Me._shpStato9_4.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_4
        '
        Me._shpStato8_4.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_4.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_4.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_4.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato8.SetIndex(Me._shpStato8_4, CType(4, Short))
        Me._shpStato8_4.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_4.Name = "_shpStato8_4"
        Me._shpStato8_4.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_4
        '
        Me._shpStato7_4.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_4.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_4.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_4.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato7.SetIndex(Me._shpStato7_4, CType(4, Short))
        Me._shpStato7_4.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_4.Name = "_shpStato7_4"
        Me._shpStato7_4.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato6_4
        '
        Me._shpStato6_4.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_4.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_4.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_4.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato6.SetIndex(Me._shpStato6_4, CType(4, Short))
        Me._shpStato6_4.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_4.Name = "_shpStato6_4"
        Me._shpStato6_4.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer70
        '
        Me.ShapeContainer70.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer70.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer70.Name = "ShapeContainer70"
        Me.ShapeContainer70.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_5, Me._shpStato2_5, Me._shpStato3_5, Me._shpStato4_5, Me._shpStato5_5, Me._shpStato10_5, Me._shpStato9_5, Me._shpStato8_5, Me._shpStato7_5, Me._shpStato6_5})
        Me.ShapeContainer70.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer70.TabIndex = 0
        Me.ShapeContainer70.TabStop = False
        '
        '_shpStato1_5
        '
        Me._shpStato1_5.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_5.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_5.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_5.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato1.SetIndex(Me._shpStato1_5, CType(5, Short))
        Me._shpStato1_5.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_5.Name = "_shpStato1_5"
        Me._shpStato1_5.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_5
        '
        Me._shpStato2_5.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_5.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_5.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_5.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        shpStato2.SetIndex(Me._shpStato2_5, CType(5, Short))

    End Sub

#End Region

End Class
