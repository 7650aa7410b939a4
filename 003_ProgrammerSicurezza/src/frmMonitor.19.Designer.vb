Partial Class frmMonitor
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata usando Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()
        '
        '_shpStato7_28
        '
        Me._shpStato7_28.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_28, 28)
        Me._shpStato7_28.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_28.Name = "_shpStato7_28"
        Me._shpStato7_28.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato6_28
        '
        Me._shpStato6_28.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_28.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_28.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_28.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_28, 28)
        Me._shpStato6_28.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_28.Name = "_shpStato6_28"
        Me._shpStato6_28.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer46
        '
        Me.ShapeContainer46.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer46.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer46.Name = "ShapeContainer46"
        Me.ShapeContainer46.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_29, Me._shpStato2_29, Me._shpStato3_29, Me._shpStato4_29, Me._shpStato5_29, Me._shpStato10_29, Me._shpStato9_29, Me._shpStato8_29, Me._shpStato7_29, Me._shpStato6_29})
        Me.ShapeContainer46.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer46.TabIndex = 0
        Me.ShapeContainer46.TabStop = False
        '
        '_shpStato1_29
        '
        Me._shpStato1_29.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_29.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_29.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_29.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_29, 29)
        Me._shpStato1_29.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_29.Name = "_shpStato1_29"
        Me._shpStato1_29.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_29
        '
        Me._shpStato2_29.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_29.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_29.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_29.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_29, 29)
        Me._shpStato2_29.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_29.Name = "_shpStato2_29"
        Me._shpStato2_29.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_29
        '
        Me._shpStato3_29.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_29.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_29.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_29.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_29, 29)
        Me._shpStato3_29.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_29.Name = "_shpStato3_29"
        Me._shpStato3_29.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_29
        '
        Me._shpStato4_29.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_29.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_29.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_29.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_29, 29)
        Me._shpStato4_29.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_29.Name = "_shpStato4_29"
        Me._shpStato4_29.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_29
        '
        Me._shpStato5_29.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_29.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_29.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_29.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_29, 29)
        Me._shpStato5_29.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_29.Name = "_shpStato5_29"
        Me._shpStato5_29.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_29
        '
        Me._shpStato10_29.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_29.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_29.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_29.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_29, 29)
        Me._shpStato10_29.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_29.Name = "_shpStato10_29"
        Me._shpStato10_29.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_29
        '
        Me._shpStato9_29.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_29.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_29.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_29.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_29, 29)
        Me._shpStato9_29.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_29.Name = "_shpStato9_29"
        Me._shpStato9_29.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_29
        '
        Me._shpStato8_29.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_29.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_29.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_29.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_29, 29)
        Me._shpStato8_29.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_29.Name = "_shpStato8_29"
        Me._shpStato8_29.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_29
        '
        Me._shpStato7_29.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_29.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_29.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_29.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_29, 29)
        Me._shpStato7_29.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_29.Name = "_shpStato7_29"
        Me._shpStato7_29.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato6_29
        '
        Me._shpStato6_29.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_29.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_29.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_29.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_29, 29)
        Me._shpStato6_29.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_29.Name = "_shpStato6_29"
        Me._shpStato6_29.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer45
        '
        Me.ShapeContainer45.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer45.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer45.Name = "ShapeContainer45"
        Me.ShapeContainer45.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_30, Me._shpStato2_30, Me._shpStato3_30, Me._shpStato4_30, Me._shpStato5_30, Me._shpStato10_30, Me._shpStato9_30, Me._shpStato8_30, Me._shpStato7_30, Me._shpStato6_30})
        Me.ShapeContainer45.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer45.TabIndex = 0
        Me.ShapeContainer45.TabStop = False
        '
        '_shpStato1_30
        '
        Me._shpStato1_30.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_30.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_30.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_30.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_30, 30)
        Me._shpStato1_30.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_30.Name = "_shpStato1_30"
        Me._shpStato1_30.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_30
        '
        Me._shpStato2_30.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_30.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_30.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_30.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_30, 30)
        Me._shpStato2_30.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_30.Name = "_shpStato2_30"
        Me._shpStato2_30.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_30
        '
        Me._shpStato3_30.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_30.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_30.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_30.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_30, 30)
        Me._shpStato3_30.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_30.Name = "_shpStato3_30"
        Me._shpStato3_30.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_30
        '
        Me._shpStato4_30.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_30.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_30.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_30.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_30, 30)
        Me._shpStato4_30.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_30.Name = "_shpStato4_30"
        Me._shpStato4_30.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_30
        '
        Me._shpStato5_30.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_30.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_30.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_30.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_30, 30)
        Me._shpStato5_30.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_30.Name = "_shpStato5_30"
        Me._shpStato5_30.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_30
        '
        Me._shpStato10_30.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_30.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_30.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_30.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_30, 30)
        Me._shpStato10_30.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_30.Name = "_shpStato10_30"
        Me._shpStato10_30.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_30
        '
        Me._shpStato9_30.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_30.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_30.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_30.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_30, 30)
        Me._shpStato9_30.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_30.Name = "_shpStato9_30"
        Me._shpStato9_30.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_30
        '
        Me._shpStato8_30.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_30.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_30.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_30.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_30, 30)
        Me._shpStato8_30.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_30.Name = "_shpStato8_30"
        Me._shpStato8_30.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_30
        '
        Me._shpStato7_30.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_30.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_30.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_30.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_30, 30)
        Me._shpStato7_30.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_30.Name = "_shpStato7_30"
        Me._shpStato7_30.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato6_30
        '
        Me._shpStato6_30.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_30.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_30.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_30.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_30, 30)
        Me._shpStato6_30.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_30.Name = "_shpStato6_30"
        Me._shpStato6_30.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer44
        '
        Me.ShapeContainer44.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer44.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer44.Name = "ShapeContainer44"
        Me.ShapeContainer44.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_31, Me._shpStato2_31, Me._shpStato3_31, Me._shpStato4_31, Me._shpStato5_31, Me._shpStato10_31, Me._shpStato9_31, Me._shpStato8_31, Me._shpStato7_31, Me._shpStato6_31})
        Me.ShapeContainer44.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer44.TabIndex = 0
        Me.ShapeContainer44.TabStop = False
        '
        '_shpStato1_31
        '
        Me._shpStato1_31.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_31.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_31.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_31.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_31, 31)
        Me._shpStato1_31.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_31.Name = "_shpStato1_31"
        Me._shpStato1_31.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_31
        '
        Me._shpStato2_31.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_31.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_31.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_31.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_31, 31)
        Me._shpStato2_31.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_31.Name = "_shpStato2_31"
        Me._shpStato2_31.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_31
        '
        Me._shpStato3_31.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_31.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_31.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_31.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_31, 31)
        Me._shpStato3_31.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_31.Name = "_shpStato3_31"
        Me._shpStato3_31.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_31
        '
        Me._shpStato4_31.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_31.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_31.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_31.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_31, 31)
        Me._shpStato4_31.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_31.Name = "_shpStato4_31"
        Me._shpStato4_31.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_31
        '
        Me._shpStato5_31.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_31.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_31.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_31.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_31, 31)
        Me._shpStato5_31.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_31.Name = "_shpStato5_31"
        Me._shpStato5_31.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_31
        '
        Me._shpStato10_31.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_31.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_31.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_31.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_31, 31)
        Me._shpStato10_31.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_31.Name = "_shpStato10_31"
        Me._shpStato10_31.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_31
        '
        Me._shpStato9_31.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_31.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_31.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_31.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_31, 31)
        Me._shpStato9_31.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_31.Name = "_shpStato9_31"
        Me._shpStato9_31.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_31
        '
        Me._shpStato8_31.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_31.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_31.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_31.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_31, 31)
        Me._shpStato8_31.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_31.Name = "_shpStato8_31"
        Me._shpStato8_31.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_31
        '
        Me._shpStato7_31.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_31.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_31.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_31.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_31, 31)
        Me._shpStato7_31.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_31.Name = "_shpStato7_31"
        Me._shpStato7_31.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato6_31
        '
        Me._shpStato6_31.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_31.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_31.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_31.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_31, 31)
        Me._shpStato6_31.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_31.Name = "_shpStato6_31"
        Me._shpStato6_31.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer43
        '
        Me.ShapeContainer43.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer43.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer43.Name = "ShapeContainer43"
        Me.ShapeContainer43.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_32, Me._shpStato7_32, Me._shpStato8_32, Me._shpStato9_32, Me._shpStato10_32, Me._shpStato5_32, Me._shpStato4_32, Me._shpStato3_32, Me._shpStato2_32, Me._shpStato1_32})
        Me.ShapeContainer43.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer43.TabIndex = 0
        Me.ShapeContainer43.TabStop = False
        '
        '_shpStato6_32
        '
        Me._shpStato6_32.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_32.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_32.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_32.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_32, 32)
        Me._shpStato6_32.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_32.Name = "_shpStato6_32"
        Me._shpStato6_32.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_32
        '
        Me._shpStato7_32.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_32.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_32.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_32.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_32, 32)
        Me._shpStato7_32.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_32.Name = "_shpStato7_32"
        Me._shpStato7_32.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_32
        '
        Me._shpStato8_32.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_32.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_32.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_32.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_32, 32)
        Me._shpStato8_32.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_32.Name = "_shpStato8_32"
        Me._shpStato8_32.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_32
        '
        Me._shpStato9_32.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_32.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_32.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_32.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_32, 32)
        Me._shpStato9_32.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_32.Name = "_shpStato9_32"
        Me._shpStato9_32.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_32
        '
        Me._shpStato10_32.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_32.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_32.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_32.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_32, 32)
        Me._shpStato10_32.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_32.Name = "_shpStato10_32"
        Me._shpStato10_32.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_32
        '
        Me._shpStato5_32.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_32.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_32.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_32.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_32, 32)
        Me._shpStato5_32.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_32.Name = "_shpStato5_32"
        Me._shpStato5_32.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_32
        '
        Me._shpStato4_32.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_32.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_32.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_32.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_32, 32)
        Me._shpStato4_32.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_32.Name = "_shpStato4_32"
        Me._shpStato4_32.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_32
        '
        Me._shpStato3_32.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_32.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_32.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_32.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_32, 32)
        Me._shpStato3_32.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_32.Name = "_shpStato3_32"
        Me._shpStato3_32.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_32
        '
        Me._shpStato2_32.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_32.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_32.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_32.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_32, 32)
        Me._shpStato2_32.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_32.Name = "_shpStato2_32"
        Me._shpStato2_32.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_32
        '
        Me._shpStato1_32.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_32.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_32.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_32.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_32, 32)
        Me._shpStato1_32.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_32.Name = "_shpStato1_32"
        Me._shpStato1_32.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer42
        '
        Me.ShapeContainer42.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer42.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer42.Name = "ShapeContainer42"
        Me.ShapeContainer42.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_33, Me._shpStato7_33, Me._shpStato8_33, Me._shpStato9_33, Me._shpStato10_33, Me._shpStato5_33, Me._shpStato4_33, Me._shpStato3_33, Me._shpStato2_33, Me._shpStato1_33})
        Me.ShapeContainer42.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer42.TabIndex = 0
        Me.ShapeContainer42.TabStop = False
        '
        '_shpStato6_33
        '
        Me._shpStato6_33.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_33.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_33.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_33.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_33, 33)
        Me._shpStato6_33.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_33.Name = "_shpStato6_33"
        Me._shpStato6_33.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_33
        '
        Me._shpStato7_33.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_33.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_33.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_33.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_33, 33)
        Me._shpStato7_33.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_33.Name = "_shpStato7_33"
        Me._shpStato7_33.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_33
        '
        Me._shpStato8_33.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_33.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_33.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_33.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_33, 33)
        Me._shpStato8_33.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_33.Name = "_shpStato8_33"
        Me._shpStato8_33.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_33
        '
        Me._shpStato9_33.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_33.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_33.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_33.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_33, 33)
        Me._shpStato9_33.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_33.Name = "_shpStato9_33"
        Me._shpStato9_33.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_33
        '
        Me._shpStato10_33.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_33.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_33.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_33.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_33, 33)
        Me._shpStato10_33.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_33.Name = "_shpStato10_33"
    End Sub
End Class
