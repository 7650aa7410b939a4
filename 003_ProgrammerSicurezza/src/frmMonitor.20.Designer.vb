Partial Class frmMonitor
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart10()
        '
        '_shpStato10_33
        '
        Me._shpStato10_33.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_33
        '
        Me._shpStato5_33.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_33.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_33.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_33.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_33, CType(33, Short))
        Me._shpStato5_33.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_33.Name = "_shpStato5_33"
        Me._shpStato5_33.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_33
        '
        Me._shpStato4_33.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_33.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_33.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_33.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_33, CType(33, Short))
        Me._shpStato4_33.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_33.Name = "_shpStato4_33"
        Me._shpStato4_33.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_33
        '
        Me._shpStato3_33.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_33.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_33.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_33.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_33, CType(33, Short))
        Me._shpStato3_33.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_33.Name = "_shpStato3_33"
        Me._shpStato3_33.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_33
        '
        Me._shpStato2_33.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_33.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_33.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_33.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_33, CType(33, Short))
        Me._shpStato2_33.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_33.Name = "_shpStato2_33"
        Me._shpStato2_33.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_33
        '
        Me._shpStato1_33.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_33.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_33.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_33.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_33, CType(33, Short))
        Me._shpStato1_33.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_33.Name = "_shpStato1_33"
        Me._shpStato1_33.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer41
        '
        Me.ShapeContainer41.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer41.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer41.Name = "ShapeContainer41"
        Me.ShapeContainer41.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_34, Me._shpStato7_34, Me._shpStato8_34, Me._shpStato9_34, Me._shpStato10_34, Me._shpStato5_34, Me._shpStato4_34, Me._shpStato3_34, Me._shpStato2_34, Me._shpStato1_34})
        Me.ShapeContainer41.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer41.TabIndex = 0
        Me.ShapeContainer41.TabStop = False
        '
        '_shpStato6_34
        '
        Me._shpStato6_34.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_34.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_34.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_34.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_34, CType(34, Short))
        Me._shpStato6_34.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_34.Name = "_shpStato6_34"
        Me._shpStato6_34.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_34
        '
        Me._shpStato7_34.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_34.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_34.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_34.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_34, CType(34, Short))
        Me._shpStato7_34.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_34.Name = "_shpStato7_34"
        Me._shpStato7_34.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_34
        '
        Me._shpStato8_34.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_34.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_34.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_34.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_34, CType(34, Short))
        Me._shpStato8_34.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_34.Name = "_shpStato8_34"
        Me._shpStato8_34.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_34
        '
        Me._shpStato9_34.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_34.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_34.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_34.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_34, CType(34, Short))
        Me._shpStato9_34.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_34.Name = "_shpStato9_34"
        Me._shpStato9_34.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_34
        '
        Me._shpStato10_34.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_34.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_34.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_34.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_34, CType(34, Short))
        Me._shpStato10_34.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_34.Name = "_shpStato10_34"
        Me._shpStato10_34.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_34
        '
        Me._shpStato5_34.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_34.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_34.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_34.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_34, CType(34, Short))
        Me._shpStato5_34.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_34.Name = "_shpStato5_34"
        Me._shpStato5_34.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_34
        '
        Me._shpStato4_34.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_34.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_34.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_34.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_34, CType(34, Short))
        Me._shpStato4_34.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_34.Name = "_shpStato4_34"
        Me._shpStato4_34.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_34
        '
        Me._shpStato3_34.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_34.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_34.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_34.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_34, CType(34, Short))
        Me._shpStato3_34.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_34.Name = "_shpStato3_34"
        Me._shpStato3_34.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_34
        '
        Me._shpStato2_34.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_34.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_34.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_34.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_34, CType(34, Short))
        Me._shpStato2_34.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_34.Name = "_shpStato2_34"
        Me._shpStato2_34.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_34
        '
        Me._shpStato1_34.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_34.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_34.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_34.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_34, CType(34, Short))
        Me._shpStato1_34.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_34.Name = "_shpStato1_34"
        Me._shpStato1_34.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer40
        '
        Me.ShapeContainer40.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer40.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer40.Name = "ShapeContainer40"
        Me.ShapeContainer40.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_35, Me._shpStato7_35, Me._shpStato8_35, Me._shpStato9_35, Me._shpStato10_35, Me._shpStato5_35, Me._shpStato4_35, Me._shpStato3_35, Me._shpStato2_35, Me._shpStato1_35})
        Me.ShapeContainer40.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer40.TabIndex = 0
        Me.ShapeContainer40.TabStop = False
        '
        '_shpStato6_35
        '
        Me._shpStato6_35.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_35.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_35.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_35.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_35, CType(35, Short))
        Me._shpStato6_35.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_35.Name = "_shpStato6_35"
        Me._shpStato6_35.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_35
        '
        Me._shpStato7_35.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_35.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_35.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_35.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_35, CType(35, Short))
        Me._shpStato7_35.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_35.Name = "_shpStato7_35"
        Me._shpStato7_35.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_35
        '
        Me._shpStato8_35.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_35.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_35.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_35.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_35, CType(35, Short))
        Me._shpStato8_35.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_35.Name = "_shpStato8_35"
        Me._shpStato8_35.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_35
        '
        Me._shpStato9_35.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_35.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_35.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_35.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_35, CType(35, Short))
        Me._shpStato9_35.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_35.Name = "_shpStato9_35"
        Me._shpStato9_35.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_35
        '
        Me._shpStato10_35.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_35.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_35.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_35.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_35, CType(35, Short))
        Me._shpStato10_35.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_35.Name = "_shpStato10_35"
        Me._shpStato10_35.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_35
        '
        Me._shpStato5_35.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_35.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_35.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_35.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_35, CType(35, Short))
        Me._shpStato5_35.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_35.Name = "_shpStato5_35"
        Me._shpStato5_35.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_35
        '
        Me._shpStato4_35.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_35.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_35.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_35.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_35, CType(35, Short))
        Me._shpStato4_35.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_35.Name = "_shpStato4_35"
        Me._shpStato4_35.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_35
        '
        Me._shpStato3_35.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_35.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_35.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_35.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_35, CType(35, Short))
        Me._shpStato3_35.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_35.Name = "_shpStato3_35"
        Me._shpStato3_35.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_35
        '
        Me._shpStato2_35.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_35.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_35.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_35.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_35, CType(35, Short))
        Me._shpStato2_35.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_35.Name = "_shpStato2_35"
        Me._shpStato2_35.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_35
        '
        Me._shpStato1_35.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_35.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_35.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_35.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_35, CType(35, Short))
        Me._shpStato1_35.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_35.Name = "_shpStato1_35"
        Me._shpStato1_35.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer39
        '
        Me.ShapeContainer39.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer39.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer39.Name = "ShapeContainer39"
        Me.ShapeContainer39.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_36, Me._shpStato7_36, Me._shpStato8_36, Me._shpStato9_36, Me._shpStato10_36, Me._shpStato5_36, Me._shpStato4_36, Me._shpStato3_36, Me._shpStato2_36, Me._shpStato1_36})
        Me.ShapeContainer39.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer39.TabIndex = 0
        Me.ShapeContainer39.TabStop = False
        '
        '_shpStato6_36
        '
        Me._shpStato6_36.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_36.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_36.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_36.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_36, CType(36, Short))
        Me._shpStato6_36.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_36.Name = "_shpStato6_36"
        Me._shpStato6_36.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_36
        '
        Me._shpStato7_36.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_36.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_36.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_36.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_36, CType(36, Short))
        Me._shpStato7_36.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_36.Name = "_shpStato7_36"
        Me._shpStato7_36.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_36
        '
        Me._shpStato8_36.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_36.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_36.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_36.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_36, CType(36, Short))
        Me._shpStato8_36.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_36.Name = "_shpStato8_36"
        Me._shpStato8_36.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_36
        '
        Me._shpStato9_36.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_36.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_36.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_36.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_36, CType(36, Short))
        Me._shpStato9_36.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_36.Name = "_shpStato9_36"
        Me._shpStato9_36.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_36
        '
        Me._shpStato10_36.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_36.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_36.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_36.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_36, CType(36, Short))
        Me._shpStato10_36.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_36.Name = "_shpStato10_36"
        Me._shpStato10_36.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_36
        '
        Me._shpStato5_36.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_36.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_36.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_36.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_36, CType(36, Short))
        Me._shpStato5_36.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_36.Name = "_shpStato5_36"
        Me._shpStato5_36.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_36
        '
        Me._shpStato4_36.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_36.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_36.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_36.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_36, CType(36, Short))
        Me._shpStato4_36.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_36.Name = "_shpStato4_36"
        Me._shpStato4_36.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_36
        '
        Me._shpStato3_36.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_36.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_36.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_36.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_36, CType(36, Short))
        Me._shpStato3_36.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_36.Name = "_shpStato3_36"
        Me._shpStato3_36.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_36
        '
        Me._shpStato2_36.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_36.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_36.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_36.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_36, CType(36, Short))
        Me._shpStato2_36.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_36.Name = "_shpStato2_36"
        Me._shpStato2_36.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_36
        '
        Me._shpStato1_36.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_36.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_36.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_36.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_36, CType(36, Short))
        Me._shpStato1_36.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_36.Name = "_shpStato1_36"
        Me._shpStato1_36.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer38
        '
        Me.ShapeContainer38.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer38.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer38.Name = "ShapeContainer38"
        Me.ShapeContainer38.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_37, Me._shpStato7_37, Me._shpStato8_37, Me._shpStato9_37, Me._shpStato10_37, Me._shpStato5_37, Me._shpStato4_37, Me._shpStato3_37, Me._shpStato2_37, Me._shpStato1_37})
        Me.ShapeContainer38.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer38.TabIndex = 0
        Me.ShapeContainer38.TabStop = False
        '
        '_shpStato6_37
        '
        Me._shpStato6_37.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_37.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_37.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_37.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_37, CType(37, Short))
        Me._shpStato6_37.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_37.Name = "_shpStato6_37"
        Me._shpStato6_37.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_37
        '
        Me._shpStato7_37.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_37.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_37.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_37.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_37, CType(37, Short))
        Me._shpStato7_37.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_37.Name = "_shpStato7_37"
        Me._shpStato7_37.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_37
        '
        Me._shpStato8_37.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_37.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_37.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_37.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_37, CType(37, Short))
        Me._shpStato8_37.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_37.Name = "_shpStato8_37"
        Me._shpStato8_37.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_37
        '
        Me._shpStato9_37.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_37.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_37.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_37.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_37, CType(37, Short))
        Me._shpStato9_37.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_37.Name = "_shpStato9_37"
        Me._shpStato9_37.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_37
        '
        Me._shpStato10_37.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_37.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_37.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_37.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_37, CType(37, Short))
        Me._shpStato10_37.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_37.Name = "_shpStato10_37"
        Me._shpStato10_37.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_37
        '
        Me._shpStato5_37.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_37.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_37.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_37.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_37, CType(37, Short))
        Me._shpStato5_37.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_37.Name = "_shpStato5_37"
        Me._shpStato5_37.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_37
        '
        Me._shpStato4_37.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_37.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_37.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_37.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_37, CType(37, Short))
        Me._shpStato4_37.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_37.Name = "_shpStato4_37"
        Me._shpStato4_37.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_37
        '
        Me._shpStato3_37.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_37.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_37.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_37.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_37, CType(37, Short))
        Me._shpStato3_37.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_37.Name = "_shpStato3_37"
        Me._shpStato3_37.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_37
        '
        Me._shpStato2_37.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_37.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_37.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_37.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_37, CType(37, Short))
        Me._shpStato2_37.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_37.Name = "_shpStato2_37"
        Me._shpStato2_37.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_37
        '
        Me._shpStato1_37.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_37.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_37.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_37.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_37, CType(37, Short))
        Me._shpStato1_37.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_37.Name = "_shpStato1_37"
        Me._shpStato1_37.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer37
        '
        Me.ShapeContainer37.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer37.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer37.Name = "ShapeContainer37"
        Me.ShapeContainer37.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_38, Me._shpStato7_38, Me._shpStato8_38, Me._shpStato9_38, Me._shpStato10_38, Me._shpStato5_38, Me._shpStato4_38, Me._shpStato3_38, Me._shpStato2_38, Me._shpStato1_38})
        Me.ShapeContainer37.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer37.TabIndex = 0
        Me.ShapeContainer37.TabStop = False
        '
        '_shpStato6_38
        '
        Me._shpStato6_38.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_38.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_38.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_38.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_38, CType(38, Short))
        Me._shpStato6_38.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_38.Name = "_shpStato6_38"
        Me._shpStato6_38.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_38
        '
        Me._shpStato7_38.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_38.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_38.FillColor = System.Drawing.SystemColors.Control
    End Sub

End Class
