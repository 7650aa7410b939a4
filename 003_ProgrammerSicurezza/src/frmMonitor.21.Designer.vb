Partial Class frmMonitor
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart11()
        '
        '_shpStato7_38
        '
        Me._shpStato7_38.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_38, CType(38, Short))
        Me._shpStato7_38.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_38.Name = "_shpStato7_38"
        Me._shpStato7_38.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_38
        '
        Me._shpStato8_38.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_38.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_38.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_38.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_38, CType(38, Short))
        Me._shpStato8_38.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_38.Name = "_shpStato8_38"
        Me._shpStato8_38.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_38
        '
        Me._shpStato9_38.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_38.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_38.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_38.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_38, CType(38, Short))
        Me._shpStato9_38.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_38.Name = "_shpStato9_38"
        Me._shpStato9_38.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_38
        '
        Me._shpStato10_38.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_38.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_38.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_38.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_38, CType(38, Short))
        Me._shpStato10_38.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_38.Name = "_shpStato10_38"
        Me._shpStato10_38.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_38
        '
        Me._shpStato5_38.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_38.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_38.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_38.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_38, CType(38, Short))
        Me._shpStato5_38.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_38.Name = "_shpStato5_38"
        Me._shpStato5_38.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_38
        '
        Me._shpStato4_38.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_38.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_38.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_38.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_38, CType(38, Short))
        Me._shpStato4_38.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_38.Name = "_shpStato4_38"
        Me._shpStato4_38.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_38
        '
        Me._shpStato3_38.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_38.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_38.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_38.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_38, CType(38, Short))
        Me._shpStato3_38.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_38.Name = "_shpStato3_38"
        Me._shpStato3_38.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_38
        '
        Me._shpStato2_38.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_38.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_38.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_38.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_38, CType(38, Short))
        Me._shpStato2_38.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_38.Name = "_shpStato2_38"
        Me._shpStato2_38.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_38
        '
        Me._shpStato1_38.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_38.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_38.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_38.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_38, CType(38, Short))
        Me._shpStato1_38.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_38.Name = "_shpStato1_38"
        Me._shpStato1_38.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer36
        '
        Me.ShapeContainer36.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer36.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer36.Name = "ShapeContainer36"
        Me.ShapeContainer36.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_39, Me._shpStato2_39, Me._shpStato3_39, Me._shpStato4_39, Me._shpStato5_39, Me._shpStato10_39, Me._shpStato9_39, Me._shpStato8_39, Me._shpStato7_39, Me._shpStato6_39})
        Me.ShapeContainer36.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer36.TabIndex = 0
        Me.ShapeContainer36.TabStop = False
        '
        '_shpStato1_39
        '
        Me._shpStato1_39.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_39.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_39.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_39.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_39, CType(39, Short))
        Me._shpStato1_39.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_39.Name = "_shpStato1_39"
        Me._shpStato1_39.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_39
        '
        Me._shpStato2_39.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_39.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_39.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_39.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_39, CType(39, Short))
        Me._shpStato2_39.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_39.Name = "_shpStato2_39"
        Me._shpStato2_39.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_39
        '
        Me._shpStato3_39.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_39.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_39.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_39.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_39, CType(39, Short))
        Me._shpStato3_39.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_39.Name = "_shpStato3_39"
        Me._shpStato3_39.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_39
        '
        Me._shpStato4_39.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_39.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_39.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_39.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_39, CType(39, Short))
        Me._shpStato4_39.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_39.Name = "_shpStato4_39"
        Me._shpStato4_39.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_39
        '
        Me._shpStato5_39.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_39.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_39.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_39.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_39, CType(39, Short))
        Me._shpStato5_39.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_39.Name = "_shpStato5_39"
        Me._shpStato5_39.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_39
        '
        Me._shpStato10_39.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_39.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_39.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_39.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_39, CType(39, Short))
        Me._shpStato10_39.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_39.Name = "_shpStato10_39"
        Me._shpStato10_39.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_39
        '
        Me._shpStato9_39.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_39.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_39.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_39.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_39, CType(39, Short))
        Me._shpStato9_39.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_39.Name = "_shpStato9_39"
        Me._shpStato9_39.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_39
        '
        Me._shpStato8_39.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_39.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_39.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_39.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_39, CType(39, Short))
        Me._shpStato8_39.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_39.Name = "_shpStato8_39"
        Me._shpStato8_39.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_39
        '
        Me._shpStato7_39.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_39.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_39.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_39.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_39, CType(39, Short))
        Me._shpStato7_39.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_39.Name = "_shpStato7_39"
        Me._shpStato7_39.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato6_39
        '
        Me._shpStato6_39.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_39.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_39.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_39.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_39, CType(39, Short))
        Me._shpStato6_39.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_39.Name = "_shpStato6_39"
        Me._shpStato6_39.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer35
        '
        Me.ShapeContainer35.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer35.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer35.Name = "ShapeContainer35"
        Me.ShapeContainer35.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_40, Me._shpStato7_40, Me._shpStato8_40, Me._shpStato9_40, Me._shpStato10_40, Me._shpStato5_40, Me._shpStato4_40, Me._shpStato3_40, Me._shpStato2_40, Me._shpStato1_40})
        Me.ShapeContainer35.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer35.TabIndex = 0
        Me.ShapeContainer35.TabStop = False
        '
        '_shpStato6_40
        '
        Me._shpStato6_40.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_40.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_40.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_40.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_40, CType(40, Short))
        Me._shpStato6_40.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_40.Name = "_shpStato6_40"
        Me._shpStato6_40.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_40
        '
        Me._shpStato7_40.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_40.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_40.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_40.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_40, CType(40, Short))
        Me._shpStato7_40.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_40.Name = "_shpStato7_40"
        Me._shpStato7_40.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_40
        '
        Me._shpStato8_40.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_40.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_40.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_40.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_40, CType(40, Short))
        Me._shpStato8_40.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_40.Name = "_shpStato8_40"
        Me._shpStato8_40.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_40
        '
        Me._shpStato9_40.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_40.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_40.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_40.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_40, CType(40, Short))
        Me._shpStato9_40.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_40.Name = "_shpStato9_40"
        Me._shpStato9_40.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_40
        '
        Me._shpStato10_40.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_40.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_40.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_40.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_40, CType(40, Short))
        Me._shpStato10_40.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_40.Name = "_shpStato10_40"
        Me._shpStato10_40.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_40
        '
        Me._shpStato5_40.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_40.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_40.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_40.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_40, CType(40, Short))
        Me._shpStato5_40.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_40.Name = "_shpStato5_40"
        Me._shpStato5_40.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_40
        '
        Me._shpStato4_40.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_40.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_40.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_40.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_40, CType(40, Short))
        Me._shpStato4_40.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_40.Name = "_shpStato4_40"
        Me._shpStato4_40.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_40
        '
        Me._shpStato3_40.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_40.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_40.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_40.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_40, CType(40, Short))
        Me._shpStato3_40.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_40.Name = "_shpStato3_40"
        Me._shpStato3_40.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_40
        '
        Me._shpStato2_40.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_40.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_40.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_40.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_40, CType(40, Short))
        Me._shpStato2_40.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_40.Name = "_shpStato2_40"
        Me._shpStato2_40.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_40
        '
        Me._shpStato1_40.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_40.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_40.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_40.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_40, CType(40, Short))
        Me._shpStato1_40.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_40.Name = "_shpStato1_40"
        Me._shpStato1_40.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer34
        '
        Me.ShapeContainer34.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer34.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer34.Name = "ShapeContainer34"
        Me.ShapeContainer34.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_41, Me._shpStato7_41, Me._shpStato8_41, Me._shpStato9_41, Me._shpStato10_41, Me._shpStato5_41, Me._shpStato4_41, Me._shpStato3_41, Me._shpStato2_41, Me._shpStato1_41})
        Me.ShapeContainer34.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer34.TabIndex = 0
        Me.ShapeContainer34.TabStop = False
        '
        '_shpStato6_41
        '
        Me._shpStato6_41.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_41.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_41.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_41.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_41, CType(41, Short))
        Me._shpStato6_41.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_41.Name = "_shpStato6_41"
        Me._shpStato6_41.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_41
        '
        Me._shpStato7_41.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_41.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_41.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_41.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_41, CType(41, Short))
        Me._shpStato7_41.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_41.Name = "_shpStato7_41"
        Me._shpStato7_41.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_41
        '
        Me._shpStato8_41.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_41.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_41.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_41.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_41, CType(41, Short))
        Me._shpStato8_41.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_41.Name = "_shpStato8_41"
        Me._shpStato8_41.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_41
        '
        Me._shpStato9_41.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_41.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_41.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_41.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_41, CType(41, Short))
        Me._shpStato9_41.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_41.Name = "_shpStato9_41"
        Me._shpStato9_41.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_41
        '
        Me._shpStato10_41.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_41.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_41.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_41.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_41, CType(41, Short))
        Me._shpStato10_41.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_41.Name = "_shpStato10_41"
        Me._shpStato10_41.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_41
        '
        Me._shpStato5_41.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_41.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_41.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_41.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_41, CType(41, Short))
        Me._shpStato5_41.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_41.Name = "_shpStato5_41"
        Me._shpStato5_41.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_41
        '
        Me._shpStato4_41.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_41.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_41.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_41.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_41, CType(41, Short))
        Me._shpStato4_41.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_41.Name = "_shpStato4_41"
        Me._shpStato4_41.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_41
        '
        Me._shpStato3_41.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_41.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_41.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_41.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_41, CType(41, Short))
        Me._shpStato3_41.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_41.Name = "_shpStato3_41"
        Me._shpStato3_41.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_41
        '
        Me._shpStato2_41.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_41.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_41.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_41.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_41, CType(41, Short))
        Me._shpStato2_41.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_41.Name = "_shpStato2_41"
        Me._shpStato2_41.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_41
        '
        Me._shpStato1_41.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_41.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_41.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_41.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_41, CType(41, Short))
        Me._shpStato1_41.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_41.Name = "_shpStato1_41"
        Me._shpStato1_41.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer33
        '
        Me.ShapeContainer33.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer33.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer33.Name = "ShapeContainer33"
        Me.ShapeContainer33.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_42, Me._shpStato7_42, Me._shpStato8_42, Me._shpStato9_42, Me._shpStato10_42, Me._shpStato5_42, Me._shpStato4_42, Me._shpStato3_42, Me._shpStato2_42, Me._shpStato1_42})
        Me.ShapeContainer33.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer33.TabIndex = 0
        Me.ShapeContainer33.TabStop = False
        '
        '_shpStato6_42
        '
        Me._shpStato6_42.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_42.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_42.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_42.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_42, CType(42, Short))
        Me._shpStato6_42.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_42.Name = "_shpStato6_42"
        Me._shpStato6_42.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_42
        '
        Me._shpStato7_42.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_42.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_42.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_42.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_42, CType(42, Short))
        Me._shpStato7_42.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_42.Name = "_shpStato7_42"
        Me._shpStato7_42.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_42
        '
        Me._shpStato8_42.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_42.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_42.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_42.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_42, CType(42, Short))
        Me._shpStato8_42.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_42.Name = "_shpStato8_42"
        Me._shpStato8_42.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_42
        '
        Me._shpStato9_42.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_42.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_42.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_42.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_42, CType(42, Short))
        Me._shpStato9_42.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_42.Name = "_shpStato9_42"
        Me._shpStato9_42.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_42
        '
        Me._shpStato10_42.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_42.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_42.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_42.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_42, CType(42, Short))
        Me._shpStato10_42.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_42.Name = "_shpStato10_42"
        Me._shpStato10_42.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_42
        '
        Me._shpStato5_42.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_42.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_42.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_42.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_42, CType(42, Short))
        Me._shpStato5_42.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_42.Name = "_shpStato5_42"
        Me._shpStato5_42.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_42
        '
        Me._shpStato4_42.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_42.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_42.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_42.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_42, CType(42, Short))
        Me._shpStato4_42.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_42.Name = "_shpStato4_42"
        Me._shpStato4_42.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_42
        '
        Me._shpStato3_42.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_42.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_42.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_42.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_42, CType(42, Short))
        Me._shpStato3_42.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_42.Name = "_shpStato3_42"
        Me._shpStato3_42.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_42
        '
        Me._shpStato2_42.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_42.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_42.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_42.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_42, CType(42, Short))
        Me._shpStato2_42.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_42.Name = "_shpStato2_42"
        Me._shpStato2_42.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_42
        '
        Me._shpStato1_42.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_42.BorderColor = System.Drawing.SystemColors.WindowText
    End Sub
End Class
