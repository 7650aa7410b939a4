Partial Class frmMonitor
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        '_shpStato2_5
        '
        Me._shpStato2_5.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_5.Name = "_shpStato2_5"
        Me._shpStato2_5.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_5
        '
        Me._shpStato3_5.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_5.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_5.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_5.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_5, 5)
        Me._shpStato3_5.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_5.Name = "_shpStato3_5"
        Me._shpStato3_5.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_5
        '
        Me._shpStato4_5.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_5.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_5.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_5.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_5, 5)
        Me._shpStato4_5.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_5.Name = "_shpStato4_5"
        Me._shpStato4_5.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_5
        '
        Me._shpStato5_5.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_5.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_5.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_5.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_5, 5)
        Me._shpStato5_5.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_5.Name = "_shpStato5_5"
        Me._shpStato5_5.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_5
        '
        Me._shpStato10_5.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_5.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_5.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_5.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_5, 5)
        Me._shpStato10_5.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_5.Name = "_shpStato10_5"
        Me._shpStato10_5.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_5
        '
        Me._shpStato9_5.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_5.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_5.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_5.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_5, 5)
        Me._shpStato9_5.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_5.Name = "_shpStato9_5"
        Me._shpStato9_5.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_5
        '
        Me._shpStato8_5.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_5.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_5.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_5.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_5, 5)
        Me._shpStato8_5.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_5.Name = "_shpStato8_5"
        Me._shpStato8_5.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_5
        '
        Me._shpStato7_5.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_5.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_5.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_5.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_5, 5)
        Me._shpStato7_5.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_5.Name = "_shpStato7_5"
        Me._shpStato7_5.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato6_5
        '
        Me._shpStato6_5.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_5.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_5.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_5.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_5, 5)
        Me._shpStato6_5.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_5.Name = "_shpStato6_5"
        Me._shpStato6_5.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer69
        '
        Me.ShapeContainer69.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer69.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer69.Name = "ShapeContainer69"
        Me.ShapeContainer69.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_6, Me._shpStato2_6, Me._shpStato3_6, Me._shpStato4_6, Me._shpStato5_6, Me._shpStato10_6, Me._shpStato9_6, Me._shpStato8_6, Me._shpStato7_6, Me._shpStato6_6})
        Me.ShapeContainer69.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer69.TabIndex = 0
        Me.ShapeContainer69.TabStop = False
        '
        '_shpStato1_6
        '
        Me._shpStato1_6.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_6.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_6.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_6.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_6, 6)
        Me._shpStato1_6.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_6.Name = "_shpStato1_6"
        Me._shpStato1_6.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_6
        '
        Me._shpStato2_6.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_6.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_6.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_6.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_6, 6)
        Me._shpStato2_6.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_6.Name = "_shpStato2_6"
        Me._shpStato2_6.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_6
        '
        Me._shpStato3_6.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_6.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_6.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_6.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_6, 6)
        Me._shpStato3_6.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_6.Name = "_shpStato3_6"
        Me._shpStato3_6.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_6
        '
        Me._shpStato4_6.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_6.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_6.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_6.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_6, 6)
        Me._shpStato4_6.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_6.Name = "_shpStato4_6"
        Me._shpStato4_6.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_6
        '
        Me._shpStato5_6.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_6.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_6.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_6.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_6, 6)
        Me._shpStato5_6.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_6.Name = "_shpStato5_6"
        Me._shpStato5_6.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_6
        '
        Me._shpStato10_6.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_6.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_6.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_6.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_6, 6)
        Me._shpStato10_6.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_6.Name = "_shpStato10_6"
        Me._shpStato10_6.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_6
        '
        Me._shpStato9_6.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_6.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_6.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_6.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_6, 6)
        Me._shpStato9_6.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_6.Name = "_shpStato9_6"
        Me._shpStato9_6.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_6
        '
        Me._shpStato8_6.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_6.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_6.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_6.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_6, 6)
        Me._shpStato8_6.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_6.Name = "_shpStato8_6"
        Me._shpStato8_6.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_6
        '
        Me._shpStato7_6.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_6.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_6.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_6.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_6, 6)
        Me._shpStato7_6.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_6.Name = "_shpStato7_6"
        Me._shpStato7_6.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato6_6
        '
        Me._shpStato6_6.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_6.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_6.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_6.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_6, 6)
        Me._shpStato6_6.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_6.Name = "_shpStato6_6"
        Me._shpStato6_6.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer68
        '
        Me.ShapeContainer68.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer68.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer68.Name = "ShapeContainer68"
        Me.ShapeContainer68.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_7, Me._shpStato2_7, Me._shpStato3_7, Me._shpStato4_7, Me._shpStato5_7, Me._shpStato10_7, Me._shpStato9_7, Me._shpStato8_7, Me._shpStato7_7, Me._shpStato6_7})
        Me.ShapeContainer68.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer68.TabIndex = 0
        Me.ShapeContainer68.TabStop = False
        '
        '_shpStato1_7
        '
        Me._shpStato1_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_7.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_7, 7)
        Me._shpStato1_7.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_7.Name = "_shpStato1_7"
        Me._shpStato1_7.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_7
        '
        Me._shpStato2_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_7.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_7, 7)
        Me._shpStato2_7.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_7.Name = "_shpStato2_7"
        Me._shpStato2_7.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_7
        '
        Me._shpStato3_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_7.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_7, 7)
        Me._shpStato3_7.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_7.Name = "_shpStato3_7"
        Me._shpStato3_7.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_7
        '
        Me._shpStato4_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_7.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_7, 7)
        Me._shpStato4_7.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_7.Name = "_shpStato4_7"
        Me._shpStato4_7.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_7
        '
        Me._shpStato5_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_7.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_7, 7)
        Me._shpStato5_7.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_7.Name = "_shpStato5_7"
        Me._shpStato5_7.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_7
        '
        Me._shpStato10_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_7.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_7, 7)
        Me._shpStato10_7.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_7.Name = "_shpStato10_7"
        Me._shpStato10_7.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_7
        '
        Me._shpStato9_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_7.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_7, 7)
        Me._shpStato9_7.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_7.Name = "_shpStato9_7"
        Me._shpStato9_7.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_7
        '
        Me._shpStato8_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_7.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_7, 7)
        Me._shpStato8_7.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_7.Name = "_shpStato8_7"
        Me._shpStato8_7.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_7
        '
        Me._shpStato7_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_7.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_7, 7)
        Me._shpStato7_7.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_7.Name = "_shpStato7_7"
        Me._shpStato7_7.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato6_7
        '
        Me._shpStato6_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_7.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_7, 7)
        Me._shpStato6_7.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_7.Name = "_shpStato6_7"
        Me._shpStato6_7.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer67
        '
        Me.ShapeContainer67.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer67.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer67.Name = "ShapeContainer67"
        Me.ShapeContainer67.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_8, Me._shpStato2_8, Me._shpStato3_8, Me._shpStato4_8, Me._shpStato5_8, Me._shpStato10_8, Me._shpStato9_8, Me._shpStato8_8, Me._shpStato7_8, Me._shpStato6_8})
        Me.ShapeContainer67.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer67.TabIndex = 0
        Me.ShapeContainer67.TabStop = False
        '
        '_shpStato1_8
        '
        Me._shpStato1_8.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_8.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_8.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_8.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_8, 8)
        Me._shpStato1_8.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_8.Name = "_shpStato1_8"
        Me._shpStato1_8.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_8
        '
        Me._shpStato2_8.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_8.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_8.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_8.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_8, 8)
        Me._shpStato2_8.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_8.Name = "_shpStato2_8"
        Me._shpStato2_8.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_8
        '
        Me._shpStato3_8.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_8.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_8.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_8.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_8, 8)
        Me._shpStato3_8.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_8.Name = "_shpStato3_8"
        Me._shpStato3_8.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_8
        '
        Me._shpStato4_8.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_8.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_8.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_8.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_8, 8)
        Me._shpStato4_8.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_8.Name = "_shpStato4_8"
        Me._shpStato4_8.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_8
        '
        Me._shpStato5_8.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_8.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_8.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_8.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_8, 8)
        Me._shpStato5_8.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_8.Name = "_shpStato5_8"
        Me._shpStato5_8.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_8
        '
        Me._shpStato10_8.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_8.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_8.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_8.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_8, 8)
        Me._shpStato10_8.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_8.Name = "_shpStato10_8"
        Me._shpStato10_8.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_8
        '
        Me._shpStato9_8.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_8.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_8.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_8.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_8, 8)
        Me._shpStato9_8.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_8.Name = "_shpStato9_8"
        Me._shpStato9_8.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_8
        '
        Me._shpStato8_8.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_8.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_8.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_8.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_8, 8)
        Me._shpStato8_8.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_8.Name = "_shpStato8_8"
        Me._shpStato8_8.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_8
        '
        Me._shpStato7_8.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_8.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_8.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_8.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_8, 8)
        Me._shpStato7_8.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_8.Name = "_shpStato7_8"
        Me._shpStato7_8.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato6_8
        '
        Me._shpStato6_8.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_8.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_8.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_8.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_8, 8)
        Me._shpStato6_8.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_8.Name = "_shpStato6_8"
        Me._shpStato6_8.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer66
        '
        Me.ShapeContainer66.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer66.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer66.Name = "ShapeContainer66"
        Me.ShapeContainer66.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_9, Me._shpStato7_9, Me._shpStato8_9, Me._shpStato9_9, Me._shpStato10_9, Me._shpStato5_9, Me._shpStato4_9, Me._shpStato3_9, Me._shpStato2_9, Me._shpStato1_9})
        Me.ShapeContainer66.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer66.TabIndex = 0
        Me.ShapeContainer66.TabStop = False
        '
        '_shpStato6_9
        '
        Me._shpStato6_9.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_9.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_9.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_9.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_9, 9)
        Me._shpStato6_9.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_9.Name = "_shpStato6_9"
        Me._shpStato6_9.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_9
        '
        Me._shpStato7_9.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_9.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_9.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_9.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_9, 9)
        Me._shpStato7_9.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_9.Name = "_shpStato7_9"
        Me._shpStato7_9.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_9
        '
        Me._shpStato8_9.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_9.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_9.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_9.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_9, 9)
        Me._shpStato8_9.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_9.Name = "_shpStato8_9"
        Me._shpStato8_9.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_9
        '
        Me._shpStato9_9.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_9.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_9.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_9.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_9, 9)
        Me._shpStato9_9.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_9.Name = "_shpStato9_9"
        Me._shpStato9_9.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_9
        '
        Me._shpStato10_9.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_9.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_9.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_9.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_9, 9)
        Me._shpStato10_9.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_9.Name = "_shpStato10_9"
        Me._shpStato10_9.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_9
        '
        Me._shpStato5_9.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_9.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_9.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_9.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_9, 9)
        Me._shpStato5_9.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_9.Name = "_shpStato5_9"
        Me._shpStato5_9.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_9
        '
        Me._shpStato4_9.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_9.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_9.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_9.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_9, 9)
        Me._shpStato4_9.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_9.Name = "_shpStato4_9"
        Me._shpStato4_9.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_9
        '
        Me._shpStato3_9.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_9.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_9.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_9.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_9, 9)
        Me._shpStato3_9.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_9.Name = "_shpStato3_9"
        Me._shpStato3_9.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_9
        '
        Me._shpStato2_9.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_9.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_9.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_9.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_9, 9)
        Me._shpStato2_9.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_9.Name = "_shpStato2_9"
        Me._shpStato2_9.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_9
        '
        Me._shpStato1_9.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_9.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_9.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_9.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_9, 9)
        Me._shpStato1_9.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_9.Name = "_shpStato1_9"
        Me._shpStato1_9.Size = New System.Drawing.Size(10, 10)
    End Sub

End Class
