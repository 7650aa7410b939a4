Partial Class frmMonitor
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart7()
		Me._shpStato9_19.Location = New System.Drawing.Point(40, 12)
		Me._shpStato9_19.Name = "_shpStato9_19"
		Me._shpStato9_19.Size = New System.Drawing.Size(10, 10)
		Me._shpStato10_19.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato10_19.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato10_19.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato10_19.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato10.SetIndex(Me._shpStato10_19, CType(19, Short))
		Me._shpStato10_19.Location = New System.Drawing.Point(50, 12)
		Me._shpStato10_19.Name = "_shpStato10_19"
		Me._shpStato10_19.Size = New System.Drawing.Size(10, 10)
		Me._shpStato5_19.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato5_19.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato5_19.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato5_19.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato5.SetIndex(Me._shpStato5_19, CType(19, Short))
		Me._shpStato5_19.Location = New System.Drawing.Point(50, 2)
		Me._shpStato5_19.Name = "_shpStato5_19"
		Me._shpStato5_19.Size = New System.Drawing.Size(10, 10)
		Me._shpStato4_19.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato4_19.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato4_19.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato4_19.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato4.SetIndex(Me._shpStato4_19, CType(19, Short))
		Me._shpStato4_19.Location = New System.Drawing.Point(40, 2)
		Me._shpStato4_19.Name = "_shpStato4_19"
		Me._shpStato4_19.Size = New System.Drawing.Size(10, 10)
		Me._shpStato3_19.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato3_19.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato3_19.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato3_19.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato3.SetIndex(Me._shpStato3_19, CType(19, Short))
		Me._shpStato3_19.Location = New System.Drawing.Point(30, 2)
		Me._shpStato3_19.Name = "_shpStato3_19"
		Me._shpStato3_19.Size = New System.Drawing.Size(10, 10)
		Me._shpStato2_19.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato2_19.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato2_19.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato2_19.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato2.SetIndex(Me._shpStato2_19, CType(19, Short))
		Me._shpStato2_19.Location = New System.Drawing.Point(20, 2)
		Me._shpStato2_19.Name = "_shpStato2_19"
		Me._shpStato2_19.Size = New System.Drawing.Size(10, 10)
		Me._shpStato1_19.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato1_19.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato1_19.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato1_19.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato1.SetIndex(Me._shpStato1_19, CType(19, Short))
		Me._shpStato1_19.Location = New System.Drawing.Point(10, 2)
		Me._shpStato1_19.Name = "_shpStato1_19"
		Me._shpStato1_19.Size = New System.Drawing.Size(10, 10)
		Me.ShapeContainer55.Location = New System.Drawing.Point(0, 13)
		Me.ShapeContainer55.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer55.Name = "ShapeContainer55"
		Me.ShapeContainer55.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_20, Me._shpStato7_20, Me._shpStato8_20, Me._shpStato9_20, Me._shpStato10_20, Me._shpStato5_20, Me._shpStato4_20, Me._shpStato3_20, Me._shpStato2_20, Me._shpStato1_20})
		Me.ShapeContainer55.Size = New System.Drawing.Size(67, 27)
		Me.ShapeContainer55.TabIndex = 0
		Me.ShapeContainer55.TabStop = False
		Me._shpStato6_20.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato6_20.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato6_20.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato6_20.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato6.SetIndex(Me._shpStato6_20, CType(20, Short))
		Me._shpStato6_20.Location = New System.Drawing.Point(10, 12)
		Me._shpStato6_20.Name = "_shpStato6_20"
		Me._shpStato6_20.Size = New System.Drawing.Size(10, 10)
		Me._shpStato7_20.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato7_20.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato7_20.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato7_20.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato7.SetIndex(Me._shpStato7_20, CType(20, Short))
		Me._shpStato7_20.Location = New System.Drawing.Point(20, 12)
		Me._shpStato7_20.Name = "_shpStato7_20"
		Me._shpStato7_20.Size = New System.Drawing.Size(10, 10)
		Me._shpStato8_20.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato8_20.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato8_20.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato8_20.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato8.SetIndex(Me._shpStato8_20, CType(20, Short))
		Me._shpStato8_20.Location = New System.Drawing.Point(30, 12)
		Me._shpStato8_20.Name = "_shpStato8_20"
		Me._shpStato8_20.Size = New System.Drawing.Size(10, 10)
		Me._shpStato9_20.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato9_20.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato9_20.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato9_20.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato9.SetIndex(Me._shpStato9_20, CType(20, Short))
		Me._shpStato9_20.Location = New System.Drawing.Point(40, 12)
		Me._shpStato9_20.Name = "_shpStato9_20"
		Me._shpStato9_20.Size = New System.Drawing.Size(10, 10)
		Me._shpStato10_20.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato10_20.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato10_20.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato10_20.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato10.SetIndex(Me._shpStato10_20, CType(20, Short))
		Me._shpStato10_20.Location = New System.Drawing.Point(50, 12)
		Me._shpStato10_20.Name = "_shpStato10_20"
		Me._shpStato10_20.Size = New System.Drawing.Size(10, 10)
		Me._shpStato5_20.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato5_20.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato5_20.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato5_20.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato5.SetIndex(Me._shpStato5_20, CType(20, Short))
		Me._shpStato5_20.Location = New System.Drawing.Point(50, 2)
		Me._shpStato5_20.Name = "_shpStato5_20"
		Me._shpStato5_20.Size = New System.Drawing.Size(10, 10)
		Me._shpStato4_20.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato4_20.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato4_20.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato4_20.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato4.SetIndex(Me._shpStato4_20, CType(20, Short))
		Me._shpStato4_20.Location = New System.Drawing.Point(40, 2)
		Me._shpStato4_20.Name = "_shpStato4_20"
		Me._shpStato4_20.Size = New System.Drawing.Size(10, 10)
		Me._shpStato3_20.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato3_20.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato3_20.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato3_20.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato3.SetIndex(Me._shpStato3_20, CType(20, Short))
		Me._shpStato3_20.Location = New System.Drawing.Point(30, 2)
		Me._shpStato3_20.Name = "_shpStato3_20"
		Me._shpStato3_20.Size = New System.Drawing.Size(10, 10)
		Me._shpStato2_20.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato2_20.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato2_20.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato2_20.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato2.SetIndex(Me._shpStato2_20, CType(20, Short))
		Me._shpStato2_20.Location = New System.Drawing.Point(20, 2)
		Me._shpStato2_20.Name = "_shpStato2_20"
		Me._shpStato2_20.Size = New System.Drawing.Size(10, 10)
		Me._shpStato1_20.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato1_20.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato1_20.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato1_20.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato1.SetIndex(Me._shpStato1_20, CType(20, Short))
		Me._shpStato1_20.Location = New System.Drawing.Point(10, 2)
		Me._shpStato1_20.Name = "_shpStato1_20"
		Me._shpStato1_20.Size = New System.Drawing.Size(10, 10)
		Me.ShapeContainer54.Location = New System.Drawing.Point(0, 13)
		Me.ShapeContainer54.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer54.Name = "ShapeContainer54"
		Me.ShapeContainer54.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_21, Me._shpStato7_21, Me._shpStato8_21, Me._shpStato9_21, Me._shpStato10_21, Me._shpStato5_21, Me._shpStato4_21, Me._shpStato3_21, Me._shpStato2_21, Me._shpStato1_21})
		Me.ShapeContainer54.Size = New System.Drawing.Size(67, 27)
		Me.ShapeContainer54.TabIndex = 0
		Me.ShapeContainer54.TabStop = False
		Me._shpStato6_21.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato6_21.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato6_21.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato6_21.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato6.SetIndex(Me._shpStato6_21, CType(21, Short))
		Me._shpStato6_21.Location = New System.Drawing.Point(10, 12)
		Me._shpStato6_21.Name = "_shpStato6_21"
		Me._shpStato6_21.Size = New System.Drawing.Size(10, 10)
		Me._shpStato7_21.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato7_21.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato7_21.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato7_21.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato7.SetIndex(Me._shpStato7_21, CType(21, Short))
		Me._shpStato7_21.Location = New System.Drawing.Point(20, 12)
		Me._shpStato7_21.Name = "_shpStato7_21"
		Me._shpStato7_21.Size = New System.Drawing.Size(10, 10)
		Me._shpStato8_21.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato8_21.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato8_21.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato8_21.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato8.SetIndex(Me._shpStato8_21, CType(21, Short))
		Me._shpStato8_21.Location = New System.Drawing.Point(30, 12)
		Me._shpStato8_21.Name = "_shpStato8_21"
		Me._shpStato8_21.Size = New System.Drawing.Size(10, 10)
		Me._shpStato9_21.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato9_21.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato9_21.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato9_21.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato9.SetIndex(Me._shpStato9_21, CType(21, Short))
		Me._shpStato9_21.Location = New System.Drawing.Point(40, 12)
		Me._shpStato9_21.Name = "_shpStato9_21"
		Me._shpStato9_21.Size = New System.Drawing.Size(10, 10)
		Me._shpStato10_21.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato10_21.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato10_21.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato10_21.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato10.SetIndex(Me._shpStato10_21, CType(21, Short))
		Me._shpStato10_21.Location = New System.Drawing.Point(50, 12)
		Me._shpStato10_21.Name = "_shpStato10_21"
		Me._shpStato10_21.Size = New System.Drawing.Size(10, 10)
		Me._shpStato5_21.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato5_21.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato5_21.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato5_21.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato5.SetIndex(Me._shpStato5_21, CType(21, Short))
		Me._shpStato5_21.Location = New System.Drawing.Point(50, 2)
		Me._shpStato5_21.Name = "_shpStato5_21"
		Me._shpStato5_21.Size = New System.Drawing.Size(10, 10)
		Me._shpStato4_21.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato4_21.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato4_21.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato4_21.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato4.SetIndex(Me._shpStato4_21, CType(21, Short))
		Me._shpStato4_21.Location = New System.Drawing.Point(40, 2)
		Me._shpStato4_21.Name = "_shpStato4_21"
		Me._shpStato4_21.Size = New System.Drawing.Size(10, 10)
		Me._shpStato3_21.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato3_21.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato3_21.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato3_21.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato3.SetIndex(Me._shpStato3_21, CType(21, Short))
		Me._shpStato3_21.Location = New System.Drawing.Point(30, 2)
		Me._shpStato3_21.Name = "_shpStato3_21"
		Me._shpStato3_21.Size = New System.Drawing.Size(10, 10)
		Me._shpStato2_21.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato2_21.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato2_21.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato2_21.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato2.SetIndex(Me._shpStato2_21, CType(21, Short))
		Me._shpStato2_21.Location = New System.Drawing.Point(20, 2)
		Me._shpStato2_21.Name = "_shpStato2_21"
		Me._shpStato2_21.Size = New System.Drawing.Size(10, 10)
		Me._shpStato1_21.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato1_21.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato1_21.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato1_21.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato1.SetIndex(Me._shpStato1_21, CType(21, Short))
		Me._shpStato1_21.Location = New System.Drawing.Point(10, 2)
		Me._shpStato1_21.Name = "_shpStato1_21"
		Me._shpStato1_21.Size = New System.Drawing.Size(10, 10)
		Me.ShapeContainer53.Location = New System.Drawing.Point(0, 13)
		Me.ShapeContainer53.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer53.Name = "ShapeContainer53"
		Me.ShapeContainer53.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_22, Me._shpStato7_22, Me._shpStato8_22, Me._shpStato9_22, Me._shpStato10_22, Me._shpStato5_22, Me._shpStato4_22, Me._shpStato3_22, Me._shpStato2_22, Me._shpStato1_22})
		Me.ShapeContainer53.Size = New System.Drawing.Size(67, 27)
		Me.ShapeContainer53.TabIndex = 0
		Me.ShapeContainer53.TabStop = False
		Me._shpStato6_22.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato6_22.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato6_22.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato6_22.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato6.SetIndex(Me._shpStato6_22, CType(22, Short))
		Me._shpStato6_22.Location = New System.Drawing.Point(10, 12)
		Me._shpStato6_22.Name = "_shpStato6_22"
		Me._shpStato6_22.Size = New System.Drawing.Size(10, 10)
		Me._shpStato7_22.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato7_22.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato7_22.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato7_22.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato7.SetIndex(Me._shpStato7_22, CType(22, Short))
		Me._shpStato7_22.Location = New System.Drawing.Point(20, 12)
		Me._shpStato7_22.Name = "_shpStato7_22"
		Me._shpStato7_22.Size = New System.Drawing.Size(10, 10)
		Me._shpStato8_22.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato8_22.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato8_22.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato8_22.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato8.SetIndex(Me._shpStato8_22, CType(22, Short))
		Me._shpStato8_22.Location = New System.Drawing.Point(30, 12)
		Me._shpStato8_22.Name = "_shpStato8_22"
		Me._shpStato8_22.Size = New System.Drawing.Size(10, 10)
		Me._shpStato9_22.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato9_22.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato9_22.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato9_22.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato9.SetIndex(Me._shpStato9_22, CType(22, Short))
		Me._shpStato9_22.Location = New System.Drawing.Point(40, 12)
		Me._shpStato9_22.Name = "_shpStato9_22"
		Me._shpStato9_22.Size = New System.Drawing.Size(10, 10)
		Me._shpStato10_22.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato10_22.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato10_22.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato10_22.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato10.SetIndex(Me._shpStato10_22, CType(22, Short))
		Me._shpStato10_22.Location = New System.Drawing.Point(50, 12)
		Me._shpStato10_22.Name = "_shpStato10_22"
		Me._shpStato10_22.Size = New System.Drawing.Size(10, 10)
		Me._shpStato5_22.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato5_22.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato5_22.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato5_22.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato5.SetIndex(Me._shpStato5_22, CType(22, Short))
		Me._shpStato5_22.Location = New System.Drawing.Point(50, 2)
		Me._shpStato5_22.Name = "_shpStato5_22"
		Me._shpStato5_22.Size = New System.Drawing.Size(10, 10)
		Me._shpStato4_22.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato4_22.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato4_22.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato4_22.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato4.SetIndex(Me._shpStato4_22, CType(22, Short))
		Me._shpStato4_22.Location = New System.Drawing.Point(40, 2)
		Me._shpStato4_22.Name = "_shpStato4_22"
		Me._shpStato4_22.Size = New System.Drawing.Size(10, 10)
		Me._shpStato3_22.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato3_22.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato3_22.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato3_22.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato3.SetIndex(Me._shpStato3_22, CType(22, Short))
		Me._shpStato3_22.Location = New System.Drawing.Point(30, 2)
		Me._shpStato3_22.Name = "_shpStato3_22"
		Me._shpStato3_22.Size = New System.Drawing.Size(10, 10)
		Me._shpStato2_22.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato2_22.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato2_22.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato2_22.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato2.SetIndex(Me._shpStato2_22, CType(22, Short))
		Me._shpStato2_22.Location = New System.Drawing.Point(20, 2)
		Me._shpStato2_22.Name = "_shpStato2_22"
		Me._shpStato2_22.Size = New System.Drawing.Size(10, 10)
		Me._shpStato1_22.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato1_22.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato1_22.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato1_22.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato1.SetIndex(Me._shpStato1_22, CType(22, Short))
		Me._shpStato1_22.Location = New System.Drawing.Point(10, 2)
		Me._shpStato1_22.Name = "_shpStato1_22"
		Me._shpStato1_22.Size = New System.Drawing.Size(10, 10)
		Me.ShapeContainer52.Location = New System.Drawing.Point(0, 13)
		Me.ShapeContainer52.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer52.Name = "ShapeContainer52"
		Me.ShapeContainer52.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_23, Me._shpStato7_23, Me._shpStato8_23, Me._shpStato9_23, Me._shpStato10_23, Me._shpStato5_23, Me._shpStato4_23, Me._shpStato3_23, Me._shpStato2_23, Me._shpStato1_23})
		Me.ShapeContainer52.Size = New System.Drawing.Size(67, 27)
		Me.ShapeContainer52.TabIndex = 0
		Me.ShapeContainer52.TabStop = False
		Me._shpStato6_23.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato6_23.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato6_23.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato6_23.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato6.SetIndex(Me._shpStato6_23, CType(23, Short))
		Me._shpStato6_23.Location = New System.Drawing.Point(10, 12)
		Me._shpStato6_23.Name = "_shpStato6_23"
		Me._shpStato6_23.Size = New System.Drawing.Size(10, 10)
		Me._shpStato7_23.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato7_23.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato7_23.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato7_23.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato7.SetIndex(Me._shpStato7_23, CType(23, Short))
		Me._shpStato7_23.Location = New System.Drawing.Point(20, 12)
		Me._shpStato7_23.Name = "_shpStato7_23"
		Me._shpStato7_23.Size = New System.Drawing.Size(10, 10)
		Me._shpStato8_23.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato8_23.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato8_23.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato8_23.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato8.SetIndex(Me._shpStato8_23, CType(23, Short))
		Me._shpStato8_23.Location = New System.Drawing.Point(30, 12)
		Me._shpStato8_23.Name = "_shpStato8_23"
		Me._shpStato8_23.Size = New System.Drawing.Size(10, 10)
		Me._shpStato9_23.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato9_23.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato9_23.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato9_23.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato9.SetIndex(Me._shpStato9_23, CType(23, Short))
		Me._shpStato9_23.Location = New System.Drawing.Point(40, 12)
		Me._shpStato9_23.Name = "_shpStato9_23"
		Me._shpStato9_23.Size = New System.Drawing.Size(10, 10)
		Me._shpStato10_23.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato10_23.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato10_23.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato10_23.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato10.SetIndex(Me._shpStato10_23, CType(23, Short))
		Me._shpStato10_23.Location = New System.Drawing.Point(50, 12)
		Me._shpStato10_23.Name = "_shpStato10_23"
		Me._shpStato10_23.Size = New System.Drawing.Size(10, 10)
		Me._shpStato5_23.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato5_23.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato5_23.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato5_23.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato5.SetIndex(Me._shpStato5_23, CType(23, Short))
		Me._shpStato5_23.Location = New System.Drawing.Point(50, 2)
		Me._shpStato5_23.Name = "_shpStato5_23"
		Me._shpStato5_23.Size = New System.Drawing.Size(10, 10)
		Me._shpStato4_23.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato4_23.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato4_23.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato4_23.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato4.SetIndex(Me._shpStato4_23, CType(23, Short))
		Me._shpStato4_23.Location = New System.Drawing.Point(40, 2)
		Me._shpStato4_23.Name = "_shpStato4_23"
		Me._shpStato4_23.Size = New System.Drawing.Size(10, 10)
		Me._shpStato3_23.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato3_23.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato3_23.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato3_23.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato3.SetIndex(Me._shpStato3_23, CType(23, Short))
		Me._shpStato3_23.Location = New System.Drawing.Point(30, 2)
		Me._shpStato3_23.Name = "_shpStato3_23"
		Me._shpStato3_23.Size = New System.Drawing.Size(10, 10)
		Me._shpStato2_23.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato2_23.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato2_23.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato2_23.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato2.SetIndex(Me._shpStato2_23, CType(23, Short))
		Me._shpStato2_23.Location = New System.Drawing.Point(20, 2)
		Me._shpStato2_23.Name = "_shpStato2_23"
		Me._shpStato2_23.Size = New System.Drawing.Size(10, 10)
		Me._shpStato1_23.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato1_23.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato1_23.FillColor = System.Drawing.SystemColors.Control
		Me._shpStato1_23.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpStato1.SetIndex(Me._shpStato1_23, CType(23, Short))
		Me._shpStato1_23.Location = New System.Drawing.Point(10, 2)
		Me._shpStato1_23.Name = "_shpStato1_23"
		Me._shpStato1_23.Size = New System.Drawing.Size(10, 10)
		Me.ShapeContainer51.Location = New System.Drawing.Point(0, 13)
		Me.ShapeContainer51.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer51.Name = "ShapeContainer51"
		Me.ShapeContainer51.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_24, Me._shpStato7_24, Me._shpStato8_24, Me._shpStato9_24, Me._shpStato10_24, Me._shpStato5_24, Me._shpStato4_24, Me._shpStato3_24, Me._shpStato2_24, Me._shpStato1_24})
		Me.ShapeContainer51.Size = New System.Drawing.Size(67, 27)
		Me.ShapeContainer51.TabIndex = 0
		Me.ShapeContainer51.TabStop = False
		Me._shpStato6_24.BackColor = System.Drawing.SystemColors.Window
		Me._shpStato6_24.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpStato6_24.FillColor = System.Drawing.SystemColors.Control
	End Sub
#End Region 
End Class
