Partial Class frmMonitor
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'ShapeContainer65
        '
        Me.ShapeContainer65.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer65.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer65.Name = "ShapeContainer65"
        Me.ShapeContainer65.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_10, Me._shpStato7_10, Me._shpStato8_10, Me._shpStato9_10, Me._shpStato10_10, Me._shpStato5_10, Me._shpStato4_10, Me._shpStato3_10, Me._shpStato2_10, Me._shpStato1_10})
        Me.ShapeContainer65.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer65.TabIndex = 0
        Me.ShapeContainer65.TabStop = False
        '
        '_shpStato6_10
        '
        Me._shpStato6_10.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_10.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_10.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_10.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_10, 10)
        Me._shpStato6_10.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_10.Name = "_shpStato6_10"
        Me._shpStato6_10.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_10
        '
        Me._shpStato7_10.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_10.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_10.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_10.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_10, 10)
        Me._shpStato7_10.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_10.Name = "_shpStato7_10"
        Me._shpStato7_10.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_10
        '
        Me._shpStato8_10.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_10.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_10.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_10.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_10, 10)
        Me._shpStato8_10.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_10.Name = "_shpStato8_10"
        Me._shpStato8_10.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_10
        '
        Me._shpStato9_10.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_10.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_10.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_10.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_10, 10)
        Me._shpStato9_10.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_10.Name = "_shpStato9_10"
        Me._shpStato9_10.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_10
        '
        Me._shpStato10_10.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_10.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_10.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_10.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_10, 10)
        Me._shpStato10_10.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_10.Name = "_shpStato10_10"
        Me._shpStato10_10.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_10
        '
        Me._shpStato5_10.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_10.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_10.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_10.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_10, 10)
        Me._shpStato5_10.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_10.Name = "_shpStato5_10"
        Me._shpStato5_10.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_10
        '
        Me._shpStato4_10.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_10.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_10.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_10.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_10, 10)
        Me._shpStato4_10.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_10.Name = "_shpStato4_10"
        Me._shpStato4_10.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_10
        '
        Me._shpStato3_10.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_10.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_10.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_10.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_10, 10)
        Me._shpStato3_10.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_10.Name = "_shpStato3_10"
        Me._shpStato3_10.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_10
        '
        Me._shpStato2_10.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_10.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_10.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_10.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_10, 10)
        Me._shpStato2_10.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_10.Name = "_shpStato2_10"
        Me._shpStato2_10.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_10
        '
        Me._shpStato1_10.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_10.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_10.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_10.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_10, 10)
        Me._shpStato1_10.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_10.Name = "_shpStato1_10"
        Me._shpStato1_10.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer64
        '
        Me.ShapeContainer64.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer64.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer64.Name = "ShapeContainer64"
        Me.ShapeContainer64.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_11, Me._shpStato7_11, Me._shpStato8_11, Me._shpStato9_11, Me._shpStato10_11, Me._shpStato5_11, Me._shpStato4_11, Me._shpStato3_11, Me._shpStato2_11, Me._shpStato1_11})
        Me.ShapeContainer64.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer64.TabIndex = 0
        Me.ShapeContainer64.TabStop = False
        '
        '_shpStato6_11
        '
        Me._shpStato6_11.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_11.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_11.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_11.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_11, 11)
        Me._shpStato6_11.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_11.Name = "_shpStato6_11"
        Me._shpStato6_11.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_11
        '
        Me._shpStato7_11.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_11.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_11.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_11.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_11, 11)
        Me._shpStato7_11.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_11.Name = "_shpStato7_11"
        Me._shpStato7_11.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_11
        '
        Me._shpStato8_11.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_11.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_11.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_11.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_11, 11)
        Me._shpStato8_11.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_11.Name = "_shpStato8_11"
        Me._shpStato8_11.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_11
        '
        Me._shpStato9_11.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_11.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_11.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_11.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_11, 11)
        Me._shpStato9_11.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_11.Name = "_shpStato9_11"
        Me._shpStato9_11.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_11
        '
        Me._shpStato10_11.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_11.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_11.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_11.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_11, 11)
        Me._shpStato10_11.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_11.Name = "_shpStato10_11"
        Me._shpStato10_11.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_11
        '
        Me._shpStato5_11.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_11.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_11.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_11.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_11, 11)
        Me._shpStato5_11.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_11.Name = "_shpStato5_11"
        Me._shpStato5_11.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_11
        '
        Me._shpStato4_11.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_11.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_11.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_11.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_11, 11)
        Me._shpStato4_11.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_11.Name = "_shpStato4_11"
        Me._shpStato4_11.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_11
        '
        Me._shpStato3_11.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_11.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_11.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_11.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_11, 11)
        Me._shpStato3_11.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_11.Name = "_shpStato3_11"
        Me._shpStato3_11.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_11
        '
        Me._shpStato2_11.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_11.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_11.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_11.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_11, 11)
        Me._shpStato2_11.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_11.Name = "_shpStato2_11"
        Me._shpStato2_11.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_11
        '
        Me._shpStato1_11.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_11.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_11.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_11.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_11, 11)
        Me._shpStato1_11.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_11.Name = "_shpStato1_11"
        Me._shpStato1_11.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer63
        '
        Me.ShapeContainer63.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer63.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer63.Name = "ShapeContainer63"
        Me.ShapeContainer63.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_12, Me._shpStato7_12, Me._shpStato8_12, Me._shpStato9_12, Me._shpStato10_12, Me._shpStato5_12, Me._shpStato4_12, Me._shpStato3_12, Me._shpStato2_12, Me._shpStato1_12})
        Me.ShapeContainer63.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer63.TabIndex = 0
        Me.ShapeContainer63.TabStop = False
        '
        '_shpStato6_12
        '
        Me._shpStato6_12.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_12.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_12.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_12.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_12, 12)
        Me._shpStato6_12.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_12.Name = "_shpStato6_12"
        Me._shpStato6_12.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_12
        '
        Me._shpStato7_12.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_12.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_12.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_12.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_12, 12)
        Me._shpStato7_12.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_12.Name = "_shpStato7_12"
        Me._shpStato7_12.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_12
        '
        Me._shpStato8_12.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_12.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_12.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_12.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_12, 12)
        Me._shpStato8_12.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_12.Name = "_shpStato8_12"
        Me._shpStato8_12.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_12
        '
        Me._shpStato9_12.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_12.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_12.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_12.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_12, 12)
        Me._shpStato9_12.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_12.Name = "_shpStato9_12"
        Me._shpStato9_12.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_12
        '
        Me._shpStato10_12.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_12.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_12.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_12.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_12, 12)
        Me._shpStato10_12.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_12.Name = "_shpStato10_12"
        Me._shpStato10_12.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_12
        '
        Me._shpStato5_12.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_12.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_12.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_12.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_12, 12)
        Me._shpStato5_12.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_12.Name = "_shpStato5_12"
        Me._shpStato5_12.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_12
        '
        Me._shpStato4_12.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_12.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_12.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_12.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_12, 12)
        Me._shpStato4_12.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_12.Name = "_shpStato4_12"
        Me._shpStato4_12.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_12
        '
        Me._shpStato3_12.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_12.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_12.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_12.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_12, 12)
        Me._shpStato3_12.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_12.Name = "_shpStato3_12"
        Me._shpStato3_12.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_12
        '
        Me._shpStato2_12.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_12.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_12.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_12.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_12, 12)
        Me._shpStato2_12.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_12.Name = "_shpStato2_12"
        Me._shpStato2_12.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_12
        '
        Me._shpStato1_12.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_12.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_12.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_12.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_12, 12)
        Me._shpStato1_12.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_12.Name = "_shpStato1_12"
        Me._shpStato1_12.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer62
        '
        Me.ShapeContainer62.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer62.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer62.Name = "ShapeContainer62"
        Me.ShapeContainer62.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_13, Me._shpStato7_13, Me._shpStato8_13, Me._shpStato9_13, Me._shpStato10_13, Me._shpStato5_13, Me._shpStato4_13, Me._shpStato3_13, Me._shpStato2_13, Me._shpStato1_13})
        Me.ShapeContainer62.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer62.TabIndex = 0
        Me.ShapeContainer62.TabStop = False
        '
        '_shpStato6_13
        '
        Me._shpStato6_13.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_13.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_13.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_13.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_13, 13)
        Me._shpStato6_13.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_13.Name = "_shpStato6_13"
        Me._shpStato6_13.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_13
        '
        Me._shpStato7_13.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_13.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_13.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_13.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_13, 13)
        Me._shpStato7_13.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_13.Name = "_shpStato7_13"
        Me._shpStato7_13.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_13
        '
        Me._shpStato8_13.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_13.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_13.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_13.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_13, 13)
        Me._shpStato8_13.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_13.Name = "_shpStato8_13"
        Me._shpStato8_13.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_13
        '
        Me._shpStato9_13.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_13.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_13.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_13.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_13, 13)
        Me._shpStato9_13.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_13.Name = "_shpStato9_13"
        Me._shpStato9_13.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_13
        '
        Me._shpStato10_13.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_13.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_13.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_13.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_13, 13)
        Me._shpStato10_13.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_13.Name = "_shpStato10_13"
        Me._shpStato10_13.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_13
        '
        Me._shpStato5_13.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_13.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_13.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_13.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_13, 13)
        Me._shpStato5_13.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_13.Name = "_shpStato5_13"
        Me._shpStato5_13.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_13
        '
        Me._shpStato4_13.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_13.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_13.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_13.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_13, 13)
        Me._shpStato4_13.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_13.Name = "_shpStato4_13"
        Me._shpStato4_13.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_13
        '
        Me._shpStato3_13.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_13.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_13.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_13.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_13, 13)
        Me._shpStato3_13.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_13.Name = "_shpStato3_13"
        Me._shpStato3_13.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_13
        '
        Me._shpStato2_13.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_13.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_13.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_13.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_13, 13)
        Me._shpStato2_13.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_13.Name = "_shpStato2_13"
        Me._shpStato2_13.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_13
        '
        Me._shpStato1_13.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_13.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_13.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_13.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_13, 13)
        Me._shpStato1_13.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_13.Name = "_shpStato1_13"
        Me._shpStato1_13.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer61
        '
        Me.ShapeContainer61.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer61.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer61.Name = "ShapeContainer61"
        Me.ShapeContainer61.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_14, Me._shpStato7_14, Me._shpStato8_14, Me._shpStato9_14, Me._shpStato10_14, Me._shpStato5_14, Me._shpStato4_14, Me._shpStato3_14, Me._shpStato2_14, Me._shpStato1_14})
        Me.ShapeContainer61.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer61.TabIndex = 0
        Me.ShapeContainer61.TabStop = False
        '
        '_shpStato6_14
        '
        Me._shpStato6_14.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_14.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_14.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_14.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_14, 14)
        Me._shpStato6_14.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_14.Name = "_shpStato6_14"
        Me._shpStato6_14.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_14
        '
        Me._shpStato7_14.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_14.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_14.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_14.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_14, 14)
        Me._shpStato7_14.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_14.Name = "_shpStato7_14"
        Me._shpStato7_14.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_14
        '
        Me._shpStato8_14.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_14.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_14.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_14.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_14, 14)
        Me._shpStato8_14.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_14.Name = "_shpStato8_14"
        Me._shpStato8_14.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_14
        '
        Me._shpStato9_14.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_14.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_14.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_14.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_14, 14)
        Me._shpStato9_14.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_14.Name = "_shpStato9_14"
        Me._shpStato9_14.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_14
        '
        Me._shpStato10_14.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_14.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_14.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_14.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_14, 14)
        Me._shpStato10_14.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_14.Name = "_shpStato10_14"
        Me._shpStato10_14.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_14
        '
        Me._shpStato5_14.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_14.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_14.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_14.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_14, 14)
        Me._shpStato5_14.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_14.Name = "_shpStato5_14"
        Me._shpStato5_14.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_14
        '
        Me._shpStato4_14.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_14.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_14.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_14.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_14, 14)
        Me._shpStato4_14.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_14.Name = "_shpStato4_14"
    End Sub

End Class
