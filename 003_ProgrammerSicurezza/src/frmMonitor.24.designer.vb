Partial Class frmMonitor
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart14()
        '
        '_shpStato8_52
        '
        Me._shpStato8_52.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_52, CType(52, Short))
        Me._shpStato8_52.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_52.Name = "_shpStato8_52"
        Me._shpStato8_52.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_52
        '
        Me._shpStato9_52.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_52.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_52.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_52.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_52, CType(52, Short))
        Me._shpStato9_52.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_52.Name = "_shpStato9_52"
        Me._shpStato9_52.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_52
        '
        Me._shpStato10_52.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_52.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_52.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_52.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_52, CType(52, Short))
        Me._shpStato10_52.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_52.Name = "_shpStato10_52"
        Me._shpStato10_52.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_52
        '
        Me._shpStato5_52.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_52.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_52.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_52.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_52, CType(52, Short))
        Me._shpStato5_52.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_52.Name = "_shpStato5_52"
        Me._shpStato5_52.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_52
        '
        Me._shpStato4_52.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_52.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_52.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_52.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_52, CType(52, Short))
        Me._shpStato4_52.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_52.Name = "_shpStato4_52"
        Me._shpStato4_52.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_52
        '
        Me._shpStato3_52.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_52.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_52.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_52.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_52, CType(52, Short))
        Me._shpStato3_52.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_52.Name = "_shpStato3_52"
        Me._shpStato3_52.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_52
        '
        Me._shpStato2_52.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_52.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_52.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_52.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_52, CType(52, Short))
        Me._shpStato2_52.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_52.Name = "_shpStato2_52"
        Me._shpStato2_52.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_52
        '
        Me._shpStato1_52.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_52.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_52.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_52.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_52, CType(52, Short))
        Me._shpStato1_52.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_52.Name = "_shpStato1_52"
        Me._shpStato1_52.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer22
        '
        Me.ShapeContainer22.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer22.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer22.Name = "ShapeContainer22"
        Me.ShapeContainer22.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_53, Me._shpStato7_53, Me._shpStato8_53, Me._shpStato9_53, Me._shpStato10_53, Me._shpStato5_53, Me._shpStato4_53, Me._shpStato3_53, Me._shpStato2_53, Me._shpStato1_53})
        Me.ShapeContainer22.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer22.TabIndex = 0
        Me.ShapeContainer22.TabStop = False
        '
        '_shpStato6_53
        '
        Me._shpStato6_53.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_53.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_53.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_53.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_53, CType(53, Short))
        Me._shpStato6_53.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_53.Name = "_shpStato6_53"
        Me._shpStato6_53.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_53
        '
        Me._shpStato7_53.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_53.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_53.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_53.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_53, CType(53, Short))
        Me._shpStato7_53.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_53.Name = "_shpStato7_53"
        Me._shpStato7_53.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_53
        '
        Me._shpStato8_53.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_53.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_53.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_53.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_53, CType(53, Short))
        Me._shpStato8_53.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_53.Name = "_shpStato8_53"
        Me._shpStato8_53.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_53
        '
        Me._shpStato9_53.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_53.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_53.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_53.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_53, CType(53, Short))
        Me._shpStato9_53.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_53.Name = "_shpStato9_53"
        Me._shpStato9_53.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_53
        '
        Me._shpStato10_53.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_53.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_53.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_53.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_53, CType(53, Short))
        Me._shpStato10_53.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_53.Name = "_shpStato10_53"
        Me._shpStato10_53.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_53
        '
        Me._shpStato5_53.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_53.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_53.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_53.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_53, CType(53, Short))
        Me._shpStato5_53.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_53.Name = "_shpStato5_53"
        Me._shpStato5_53.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_53
        '
        Me._shpStato4_53.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_53.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_53.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_53.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_53, CType(53, Short))
        Me._shpStato4_53.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_53.Name = "_shpStato4_53"
        Me._shpStato4_53.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_53
        '
        Me._shpStato3_53.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_53.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_53.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_53.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_53, CType(53, Short))
        Me._shpStato3_53.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_53.Name = "_shpStato3_53"
        Me._shpStato3_53.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_53
        '
        Me._shpStato2_53.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_53.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_53.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_53.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_53, CType(53, Short))
        Me._shpStato2_53.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_53.Name = "_shpStato2_53"
        Me._shpStato2_53.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_53
        '
        Me._shpStato1_53.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_53.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_53.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_53.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_53, CType(53, Short))
        Me._shpStato1_53.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_53.Name = "_shpStato1_53"
        Me._shpStato1_53.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer21
        '
        Me.ShapeContainer21.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer21.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer21.Name = "ShapeContainer21"
        Me.ShapeContainer21.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_54, Me._shpStato7_54, Me._shpStato8_54, Me._shpStato9_54, Me._shpStato10_54, Me._shpStato5_54, Me._shpStato4_54, Me._shpStato3_54, Me._shpStato2_54, Me._shpStato1_54})
        Me.ShapeContainer21.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer21.TabIndex = 0
        Me.ShapeContainer21.TabStop = False
        '
        '_shpStato6_54
        '
        Me._shpStato6_54.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_54.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_54.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_54.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_54, CType(54, Short))
        Me._shpStato6_54.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_54.Name = "_shpStato6_54"
        Me._shpStato6_54.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_54
        '
        Me._shpStato7_54.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_54.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_54.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_54.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_54, CType(54, Short))
        Me._shpStato7_54.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_54.Name = "_shpStato7_54"
        Me._shpStato7_54.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_54
        '
        Me._shpStato8_54.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_54.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_54.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_54.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_54, CType(54, Short))
        Me._shpStato8_54.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_54.Name = "_shpStato8_54"
        Me._shpStato8_54.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_54
        '
        Me._shpStato9_54.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_54.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_54.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_54.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_54, CType(54, Short))
        Me._shpStato9_54.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_54.Name = "_shpStato9_54"
        Me._shpStato9_54.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_54
        '
        Me._shpStato10_54.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_54.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_54.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_54.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_54, CType(54, Short))
        Me._shpStato10_54.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_54.Name = "_shpStato10_54"
        Me._shpStato10_54.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_54
        '
        Me._shpStato5_54.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_54.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_54.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_54.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_54, CType(54, Short))
        Me._shpStato5_54.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_54.Name = "_shpStato5_54"
        Me._shpStato5_54.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_54
        '
        Me._shpStato4_54.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_54.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_54.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_54.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_54, CType(54, Short))
        Me._shpStato4_54.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_54.Name = "_shpStato4_54"
        Me._shpStato4_54.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_54
        '
        Me._shpStato3_54.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_54.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_54.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_54.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_54, CType(54, Short))
        Me._shpStato3_54.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_54.Name = "_shpStato3_54"
        Me._shpStato3_54.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_54
        '
        Me._shpStato2_54.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_54.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_54.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_54.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_54, CType(54, Short))
        Me._shpStato2_54.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_54.Name = "_shpStato2_54"
        Me._shpStato2_54.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_54
        '
        Me._shpStato1_54.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_54.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_54.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_54.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_54, CType(54, Short))
        Me._shpStato1_54.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_54.Name = "_shpStato1_54"
        Me._shpStato1_54.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer20
        '
        Me.ShapeContainer20.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer20.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer20.Name = "ShapeContainer20"
        Me.ShapeContainer20.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_55, Me._shpStato2_55, Me._shpStato3_55, Me._shpStato4_55, Me._shpStato5_55, Me._shpStato10_55, Me._shpStato9_55, Me._shpStato8_55, Me._shpStato7_55, Me._shpStato6_55})
        Me.ShapeContainer20.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer20.TabIndex = 0
        Me.ShapeContainer20.TabStop = False
        '
        '_shpStato1_55
        '
        Me._shpStato1_55.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_55.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_55.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_55.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_55, CType(55, Short))
        Me._shpStato1_55.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_55.Name = "_shpStato1_55"
        Me._shpStato1_55.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_55
        '
        Me._shpStato2_55.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_55.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_55.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_55.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_55, CType(55, Short))
        Me._shpStato2_55.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_55.Name = "_shpStato2_55"
        Me._shpStato2_55.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_55
        '
        Me._shpStato3_55.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_55.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_55.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_55.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_55, CType(55, Short))
        Me._shpStato3_55.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_55.Name = "_shpStato3_55"
        Me._shpStato3_55.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_55
        '
        Me._shpStato4_55.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_55.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_55.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_55.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_55, CType(55, Short))
        Me._shpStato4_55.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_55.Name = "_shpStato4_55"
        Me._shpStato4_55.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_55
        '
        Me._shpStato5_55.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_55.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_55.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_55.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_55, CType(55, Short))
        Me._shpStato5_55.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_55.Name = "_shpStato5_55"
        Me._shpStato5_55.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_55
        '
        Me._shpStato10_55.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_55.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_55.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_55.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_55, CType(55, Short))
        Me._shpStato10_55.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_55.Name = "_shpStato10_55"
        Me._shpStato10_55.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_55
        '
        Me._shpStato9_55.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_55.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_55.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_55.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_55, CType(55, Short))
        Me._shpStato9_55.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_55.Name = "_shpStato9_55"
        Me._shpStato9_55.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_55
        '
        Me._shpStato8_55.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_55.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_55.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_55.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_55, CType(55, Short))
        Me._shpStato8_55.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_55.Name = "_shpStato8_55"
        Me._shpStato8_55.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_55
        '
        Me._shpStato7_55.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_55.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_55.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_55.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_55, CType(55, Short))
        Me._shpStato7_55.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_55.Name = "_shpStato7_55"
        Me._shpStato7_55.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato6_55
        '
        Me._shpStato6_55.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_55.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_55.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_55.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_55, CType(55, Short))
        Me._shpStato6_55.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_55.Name = "_shpStato6_55"
        Me._shpStato6_55.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer19
        '
        Me.ShapeContainer19.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer19.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer19.Name = "ShapeContainer19"
        Me.ShapeContainer19.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_56, Me._shpStato7_56, Me._shpStato8_56, Me._shpStato9_56, Me._shpStato10_56, Me._shpStato5_56, Me._shpStato4_56, Me._shpStato3_56, Me._shpStato2_56, Me._shpStato1_56})
        Me.ShapeContainer19.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer19.TabIndex = 0
        Me.ShapeContainer19.TabStop = False
        '
        '_shpStato6_56
        '
        Me._shpStato6_56.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_56.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_56.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_56.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_56, CType(56, Short))
        Me._shpStato6_56.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_56.Name = "_shpStato6_56"
        Me._shpStato6_56.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_56
        '
        Me._shpStato7_56.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_56.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_56.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_56.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_56, CType(56, Short))
        Me._shpStato7_56.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_56.Name = "_shpStato7_56"
        Me._shpStato7_56.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_56
        '
        Me._shpStato8_56.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_56.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_56.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_56.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_56, CType(56, Short))
        Me._shpStato8_56.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_56.Name = "_shpStato8_56"
        Me._shpStato8_56.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_56
        '
        Me._shpStato9_56.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_56.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_56.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_56.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_56, CType(56, Short))
        Me._shpStato9_56.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_56.Name = "_shpStato9_56"
        Me._shpStato9_56.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_56
        '
        Me._shpStato10_56.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_56.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_56.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_56.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_56, CType(56, Short))
        Me._shpStato10_56.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_56.Name = "_shpStato10_56"
        Me._shpStato10_56.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_56
        '
        Me._shpStato5_56.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_56.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_56.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_56.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_56, CType(56, Short))
        Me._shpStato5_56.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_56.Name = "_shpStato5_56"
        Me._shpStato5_56.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_56
        '
        Me._shpStato4_56.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_56.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_56.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_56.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_56, CType(56, Short))
        Me._shpStato4_56.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_56.Name = "_shpStato4_56"
        Me._shpStato4_56.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_56
        '
        Me._shpStato3_56.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_56.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_56.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_56.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_56, CType(56, Short))
        Me._shpStato3_56.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_56.Name = "_shpStato3_56"
        Me._shpStato3_56.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_56
        '
        Me._shpStato2_56.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_56.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_56.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_56.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_56, CType(56, Short))
        Me._shpStato2_56.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_56.Name = "_shpStato2_56"
        Me._shpStato2_56.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_56
        '
        Me._shpStato1_56.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_56.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_56.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_56.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_56, CType(56, Short))
        Me._shpStato1_56.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_56.Name = "_shpStato1_56"
        Me._shpStato1_56.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer18
        '
        Me.ShapeContainer18.Location = New System.Drawing.Point(0, 13)
    End Sub   'InitializeComponentPart14

End Class
