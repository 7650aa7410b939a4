Partial Class frmMonitor
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart17()
        '
        '_shpLegendA_3
        '
        Me._shpLegendA_3.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpLegendA.SetIndex(Me._shpLegendA_3, CType(3, Short))
        Me._shpLegendA_3.Location = New System.Drawing.Point(349, 7)
        Me._shpLegendA_3.Name = "_shpLegendA_3"
        Me._shpLegendA_3.Size = New System.Drawing.Size(14, 14)
        '
        '_shpLegendA_2
        '
        Me._shpLegendA_2.BackColor = System.Drawing.SystemColors.Window
        Me._shpLegendA_2.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpLegendA_2.FillColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._shpLegendA_2.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpLegendA.SetIndex(Me._shpLegendA_2, CType(2, Short))
        Me._shpLegendA_2.Location = New System.Drawing.Point(235, 7)
        Me._shpLegendA_2.Name = "_shpLegendA_2"
        Me._shpLegendA_2.Size = New System.Drawing.Size(14, 14)
        '
        '_shpLegendA_1
        '
        Me._shpLegendA_1.BackColor = System.Drawing.SystemColors.Window
        Me._shpLegendA_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpLegendA_1.FillColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._shpLegendA_1.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpLegendA.SetIndex(Me._shpLegendA_1, CType(1, Short))
        Me._shpLegendA_1.Location = New System.Drawing.Point(121, 7)
        Me._shpLegendA_1.Name = "_shpLegendA_1"
        Me._shpLegendA_1.Size = New System.Drawing.Size(14, 14)
        '
        '_shpLegendA_0
        '
        Me._shpLegendA_0.BackColor = System.Drawing.SystemColors.Window
        Me._shpLegendA_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpLegendA_0.FillColor = System.Drawing.Color.Green
        Me._shpLegendA_0.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpLegendA.SetIndex(Me._shpLegendA_0, CType(0, Short))
        Me._shpLegendA_0.Location = New System.Drawing.Point(7, 7)
        Me._shpLegendA_0.Name = "_shpLegendA_0"
        Me._shpLegendA_0.Size = New System.Drawing.Size(14, 14)
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.shpStatoAllarme})
        Me.ShapeContainer1.Size = New System.Drawing.Size(605, 115)
        Me.ShapeContainer1.TabIndex = 135
        Me.ShapeContainer1.TabStop = False
        '
        'shpStatoAllarme
        '
        Me.shpStatoAllarme.BackColor = System.Drawing.SystemColors.Window
        Me.shpStatoAllarme.BorderColor = System.Drawing.SystemColors.WindowText
        Me.shpStatoAllarme.FillColor = System.Drawing.SystemColors.Control
        Me.shpStatoAllarme.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStatoAllarme.Location = New System.Drawing.Point(134, 4)
        Me.shpStatoAllarme.Name = "shpStatoAllarme"
        Me.shpStatoAllarme.Size = New System.Drawing.Size(27, 27)
        Me.shpStatoAllarme.Visible = False
        '
        '_fraStato_5
        '
        Me._fraStato_5.BackColor = System.Drawing.SystemColors.Control
        Me._fraStato_5.Controls.Add(Me._ObjFrameA_2)
        Me._fraStato_5.Controls.Add(Me._ObjFrameA_1)
        Me._fraStato_5.Controls.Add(Me.fraLegendA)
        Me._fraStato_5.Controls.Add(Me._ObjFrameA_0)
        Me._fraStato_5.Controls.Add(Me._ObjFrameA_4)
        Me._fraStato_5.Controls.Add(Me._ObjFrameA_5)
        Me._fraStato_5.Controls.Add(Me._ObjFrameA_6)
        Me._fraStato_5.Controls.Add(Me._ObjFrameA_7)
        Me._fraStato_5.Controls.Add(Me._ObjFrameA_3)
        Me._fraStato_5.Controls.Add(Me.lblshpStatoAllarme)
        Me._fraStato_5.Controls.Add(Me.ShapeContainer1)
        Me._fraStato_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraStato_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraStato.SetIndex(Me._fraStato_5, CType(5, Short))
        Me._fraStato_5.Location = New System.Drawing.Point(3, 187)
        Me._fraStato_5.Name = "_fraStato_5"
        Me._fraStato_5.Padding = New System.Windows.Forms.Padding(0)
        Me._fraStato_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraStato_5.Size = New System.Drawing.Size(605, 128)
        Me._fraStato_5.TabIndex = 118
        Me._fraStato_5.TabStop = False
        Me._fraStato_5.Text = "Stato Aree"
        Me._fraStato_5.Visible = False
        '
        '_ObjFrameA_2
        '
        Me._ObjFrameA_2.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrameA_2.Controls.Add(Me.ShapeContainer5)
        Me._ObjFrameA_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrameA_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrameA.SetIndex(Me._ObjFrameA_2, CType(2, Short))
        Me._ObjFrameA_2.Location = New System.Drawing.Point(155, 17)
        Me._ObjFrameA_2.Name = "_ObjFrameA_2"
        Me._ObjFrameA_2.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrameA_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrameA_2.Size = New System.Drawing.Size(67, 44)
        Me._ObjFrameA_2.TabIndex = 124
        Me._ObjFrameA_2.TabStop = False
        Me._ObjFrameA_2.Text = "A. 03"
        '
        '_ObjFrameA_1
        '
        Me._ObjFrameA_1.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrameA_1.Controls.Add(Me.ShapeContainer4)
        Me._ObjFrameA_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrameA_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrameA.SetIndex(Me._ObjFrameA_1, CType(1, Short))
        Me._ObjFrameA_1.Location = New System.Drawing.Point(82, 17)
        Me._ObjFrameA_1.Name = "_ObjFrameA_1"
        Me._ObjFrameA_1.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrameA_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrameA_1.Size = New System.Drawing.Size(67, 44)
        Me._ObjFrameA_1.TabIndex = 125
        Me._ObjFrameA_1.TabStop = False
        Me._ObjFrameA_1.Text = "A. 02"
        '
        'fraLegendA
        '
        Me.fraLegendA.BackColor = System.Drawing.SystemColors.Control
        Me.fraLegendA.Controls.Add(Me._lblLegendA_3)
        Me.fraLegendA.Controls.Add(Me._lblLegendA_2)
        Me.fraLegendA.Controls.Add(Me._lblLegendA_1)
        Me.fraLegendA.Controls.Add(Me._lblLegendA_0)
        Me.fraLegendA.Controls.Add(Me._lblLegendA_4)
        Me.fraLegendA.Controls.Add(Me.ShapeContainer2)
        Me.fraLegendA.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraLegendA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraLegendA.Location = New System.Drawing.Point(9, 67)
        Me.fraLegendA.Name = "fraLegendA"
        Me.fraLegendA.Padding = New System.Windows.Forms.Padding(0)
        Me.fraLegendA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraLegendA.Size = New System.Drawing.Size(585, 51)
        Me.fraLegendA.TabIndex = 127
        Me.fraLegendA.TabStop = False
        Me.fraLegendA.Tag = "1556"
        Me.fraLegendA.Text = "Legenda Stati"
        Me.fraLegendA.Visible = False
        '
        '_lblLegendA_3
        '
        Me._lblLegendA_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblLegendA_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLegendA_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLegendA_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLegendA.SetIndex(Me._lblLegendA_3, CType(3, Short))
        Me._lblLegendA_3.Location = New System.Drawing.Point(368, 20)
        Me._lblLegendA_3.Name = "_lblLegendA_3"
        Me._lblLegendA_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLegendA_3.Size = New System.Drawing.Size(66, 13)
        Me._lblLegendA_3.TabIndex = 132
        Me._lblLegendA_3.Text = "T. Uscita"
        '
        '_lblLegendA_2
        '
        Me._lblLegendA_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblLegendA_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLegendA_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLegendA_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLegendA.SetIndex(Me._lblLegendA_2, CType(2, Short))
        Me._lblLegendA_2.Location = New System.Drawing.Point(253, 20)
        Me._lblLegendA_2.Name = "_lblLegendA_2"
        Me._lblLegendA_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLegendA_2.Size = New System.Drawing.Size(74, 13)
        Me._lblLegendA_2.TabIndex = 131
        Me._lblLegendA_2.Text = "T. Ingresso"
        '
        '_lblLegendA_1
        '
        Me._lblLegendA_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblLegendA_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLegendA_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLegendA_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLegendA.SetIndex(Me._lblLegendA_1, CType(1, Short))
        Me._lblLegendA_1.Location = New System.Drawing.Point(139, 20)
        Me._lblLegendA_1.Name = "_lblLegendA_1"
        Me._lblLegendA_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLegendA_1.Size = New System.Drawing.Size(73, 13)
        Me._lblLegendA_1.TabIndex = 130
        Me._lblLegendA_1.Text = "Attiva manuale"
        '
        '_lblLegendA_0
        '
        Me._lblLegendA_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblLegendA_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLegendA_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLegendA_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLegendA.SetIndex(Me._lblLegendA_0, CType(0, Short))
        Me._lblLegendA_0.Location = New System.Drawing.Point(24, 20)
        Me._lblLegendA_0.Name = "_lblLegendA_0"
        Me._lblLegendA_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLegendA_0.Size = New System.Drawing.Size(74, 13)
        Me._lblLegendA_0.TabIndex = 129
        Me._lblLegendA_0.Text = "Totale"
        '
        '_lblLegendA_4
        '
        Me._lblLegendA_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblLegendA_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLegendA_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLegendA_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLegendA.SetIndex(Me._lblLegendA_4, CType(4, Short))
        Me._lblLegendA_4.Location = New System.Drawing.Point(481, 20)
        Me._lblLegendA_4.Name = "_lblLegendA_4"
        Me._lblLegendA_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLegendA_4.Size = New System.Drawing.Size(73, 13)
        Me._lblLegendA_4.TabIndex = 128
        Me._lblLegendA_4.Text = "T. Ingresso"
        '
        '_ObjFrameA_0
        '
        Me._ObjFrameA_0.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrameA_0.Controls.Add(Me.ShapeContainer3)
        Me._ObjFrameA_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrameA_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrameA.SetIndex(Me._ObjFrameA_0, CType(0, Short))
        Me._ObjFrameA_0.Location = New System.Drawing.Point(9, 16)
        Me._ObjFrameA_0.Name = "_ObjFrameA_0"
        Me._ObjFrameA_0.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrameA_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrameA_0.Size = New System.Drawing.Size(67, 45)
        Me._ObjFrameA_0.TabIndex = 126
        Me._ObjFrameA_0.TabStop = False
        Me._ObjFrameA_0.Text = "A. 01"
        '
        '_ObjFrameA_4
        '
        Me._ObjFrameA_4.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrameA_4.Controls.Add(Me.ShapeContainer6)
        Me._ObjFrameA_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrameA_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrameA.SetIndex(Me._ObjFrameA_4, CType(4, Short))
        Me._ObjFrameA_4.Location = New System.Drawing.Point(302, 17)
        Me._ObjFrameA_4.Name = "_ObjFrameA_4"
        Me._ObjFrameA_4.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrameA_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrameA_4.Size = New System.Drawing.Size(67, 44)
        Me._ObjFrameA_4.TabIndex = 123
        Me._ObjFrameA_4.TabStop = False
        Me._ObjFrameA_4.Text = "A. 05"
        '
        '_ObjFrameA_5
        '
        Me._ObjFrameA_5.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrameA_5.Controls.Add(Me.ShapeContainer7)
        Me._ObjFrameA_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrameA_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrameA.SetIndex(Me._ObjFrameA_5, CType(5, Short))
        Me._ObjFrameA_5.Location = New System.Drawing.Point(378, 17)
        Me._ObjFrameA_5.Name = "_ObjFrameA_5"
        Me._ObjFrameA_5.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrameA_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrameA_5.Size = New System.Drawing.Size(67, 44)
        Me._ObjFrameA_5.TabIndex = 122
        Me._ObjFrameA_5.TabStop = False
        Me._ObjFrameA_5.Text = "A. 06"
        '
        '_ObjFrameA_6
        '
        Me._ObjFrameA_6.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrameA_6.Controls.Add(Me.ShapeContainer8)
        Me._ObjFrameA_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrameA_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrameA.SetIndex(Me._ObjFrameA_6, CType(6, Short))
        Me._ObjFrameA_6.Location = New System.Drawing.Point(449, 17)
        Me._ObjFrameA_6.Name = "_ObjFrameA_6"
        Me._ObjFrameA_6.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrameA_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrameA_6.Size = New System.Drawing.Size(67, 44)
        Me._ObjFrameA_6.TabIndex = 121
        Me._ObjFrameA_6.TabStop = False
        Me._ObjFrameA_6.Text = "A. 07"
        '
        '_ObjFrameA_7
        '
        Me._ObjFrameA_7.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrameA_7.Controls.Add(Me.ShapeContainer9)
        Me._ObjFrameA_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrameA_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrameA.SetIndex(Me._ObjFrameA_7, CType(7, Short))
        Me._ObjFrameA_7.Location = New System.Drawing.Point(522, 17)
        Me._ObjFrameA_7.Name = "_ObjFrameA_7"
        Me._ObjFrameA_7.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrameA_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrameA_7.Size = New System.Drawing.Size(67, 44)
        Me._ObjFrameA_7.TabIndex = 120
        Me._ObjFrameA_7.TabStop = False
        Me._ObjFrameA_7.Text = "A. 08"
        '
        '_ObjFrameA_3
        '
        Me._ObjFrameA_3.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrameA_3.Controls.Add(Me.ShapeContainer10)
        Me._ObjFrameA_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrameA_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrameA.SetIndex(Me._ObjFrameA_3, CType(3, Short))
        Me._ObjFrameA_3.Location = New System.Drawing.Point(229, 17)
        Me._ObjFrameA_3.Name = "_ObjFrameA_3"
        Me._ObjFrameA_3.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrameA_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrameA_3.Size = New System.Drawing.Size(67, 44)
        Me._ObjFrameA_3.TabIndex = 119
        Me._ObjFrameA_3.TabStop = False
        Me._ObjFrameA_3.Text = "A. 04"
        '
        'lblshpStatoAllarme
        '
        Me.lblshpStatoAllarme.BackColor = System.Drawing.SystemColors.Control
        Me.lblshpStatoAllarme.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblshpStatoAllarme.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblshpStatoAllarme.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblshpStatoAllarme.Location = New System.Drawing.Point(124, 47)
        Me.lblshpStatoAllarme.Name = "lblshpStatoAllarme"
        Me.lblshpStatoAllarme.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblshpStatoAllarme.Size = New System.Drawing.Size(54, 17)
        Me.lblshpStatoAllarme.TabIndex = 134
        Me.lblshpStatoAllarme.Tag = "1527"
        Me.lblshpStatoAllarme.Text = "Allarme/Anomalia"
        Me.lblshpStatoAllarme.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblshpStatoAllarme.Visible = False
        '
        'fraLegend
        '
        Me.fraLegend.BackColor = System.Drawing.SystemColors.Control
        Me.fraLegend.Controls.Add(Me._lblLegend_7)
        Me.fraLegend.Controls.Add(Me._lblLegend_6)
        Me.fraLegend.Controls.Add(Me._lblLegend_5)
        Me.fraLegend.Controls.Add(Me._lblLegend_4)
        Me.fraLegend.Controls.Add(Me._lblLegend_3)
        Me.fraLegend.Controls.Add(Me._lblLegend_2)
        Me.fraLegend.Controls.Add(Me._lblLegend_1)
        Me.fraLegend.Controls.Add(Me._lblLegend_0)
        Me.fraLegend.Controls.Add(Me.ShapeContainer11)
        Me.fraLegend.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraLegend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraLegend.Location = New System.Drawing.Point(3, 619)
        Me.fraLegend.Name = "fraLegend"
        Me.fraLegend.Padding = New System.Windows.Forms.Padding(0)
        Me.fraLegend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraLegend.Size = New System.Drawing.Size(601, 70)
        Me.fraLegend.TabIndex = 18
        Me.fraLegend.TabStop = False
        Me.fraLegend.Tag = "1556"
        Me.fraLegend.Text = "Legenda Stati"
        '
        '_lblLegend_7
        '
        Me._lblLegend_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblLegend_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLegend_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLegend_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLegend.SetIndex(Me._lblLegend_7, CType(7, Short))
        Me._lblLegend_7.Location = New System.Drawing.Point(537, 49)
        Me._lblLegend_7.Name = "_lblLegend_7"
        Me._lblLegend_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLegend_7.Size = New System.Drawing.Size(55, 13)
        Me._lblLegend_7.TabIndex = 84
        Me._lblLegend_7.Text = "Manuale"
        '
        '_lblLegend_6
        '
        Me._lblLegend_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblLegend_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLegend_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLegend_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLegend.SetIndex(Me._lblLegend_6, CType(6, Short))
        Me._lblLegend_6.Location = New System.Drawing.Point(371, 49)
        Me._lblLegend_6.Name = "_lblLegend_6"
        Me._lblLegend_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLegend_6.Size = New System.Drawing.Size(74, 13)
        Me._lblLegend_6.TabIndex = 83
        Me._lblLegend_6.Text = "Attiva manuale"
        '
        '_lblLegend_5
        '
        Me._lblLegend_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblLegend_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLegend_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLegend_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLegend.SetIndex(Me._lblLegend_5, CType(5, Short))
        Me._lblLegend_5.Location = New System.Drawing.Point(194, 49)
        Me._lblLegend_5.Name = "_lblLegend_5"
        Me._lblLegend_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLegend_5.Size = New System.Drawing.Size(74, 13)
        Me._lblLegend_5.TabIndex = 82
        Me._lblLegend_5.Text = "Manuale"
        '
        '_lblLegend_4
        '
        Me._lblLegend_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblLegend_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLegend_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLegend_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLegend.SetIndex(Me._lblLegend_4, CType(4, Short))
        Me._lblLegend_4.Location = New System.Drawing.Point(27, 49)
        Me._lblLegend_4.Name = "_lblLegend_4"
        Me._lblLegend_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLegend_4.Size = New System.Drawing.Size(74, 13)
        Me._lblLegend_4.TabIndex = 23
        Me._lblLegend_4.Text = "Manuale"
        '
        '_lblLegend_3
        '
        Me._lblLegend_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblLegend_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLegend_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLegend_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLegend.SetIndex(Me._lblLegend_3, CType(3, Short))
        Me._lblLegend_3.Location = New System.Drawing.Point(537, 22)
        Me._lblLegend_3.Name = "_lblLegend_3"
        Me._lblLegend_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLegend_3.Size = New System.Drawing.Size(55, 13)
        Me._lblLegend_3.TabIndex = 22
        Me._lblLegend_3.Text = "T. Uscita"
        '
        '_lblLegend_2
        '
        Me._lblLegend_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblLegend_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLegend_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLegend_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLegend.SetIndex(Me._lblLegend_2, CType(2, Short))
        Me._lblLegend_2.Location = New System.Drawing.Point(371, 20)
        Me._lblLegend_2.Name = "_lblLegend_2"
        Me._lblLegend_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLegend_2.Size = New System.Drawing.Size(74, 13)
        Me._lblLegend_2.TabIndex = 21
        Me._lblLegend_2.Text = "T. Ingresso"
        '
        '_lblLegend_1
        '
        Me._lblLegend_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblLegend_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLegend_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLegend_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLegend.SetIndex(Me._lblLegend_1, CType(1, Short))
        Me._lblLegend_1.Location = New System.Drawing.Point(194, 22)
        Me._lblLegend_1.Name = "_lblLegend_1"
        Me._lblLegend_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLegend_1.Size = New System.Drawing.Size(74, 13)
        Me._lblLegend_1.TabIndex = 20
        Me._lblLegend_1.Text = "Attiva manuale"
        '
        '_lblLegend_0
        '
        Me._lblLegend_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblLegend_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLegend_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLegend_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLegend.SetIndex(Me._lblLegend_0, CType(0, Short))
        Me._lblLegend_0.Location = New System.Drawing.Point(24, 22)
        Me._lblLegend_0.Name = "_lblLegend_0"
        Me._lblLegend_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLegend_0.Size = New System.Drawing.Size(74, 13)
        Me._lblLegend_0.TabIndex = 19
        Me._lblLegend_0.Text = "Totale"
        '
        '_fraStato_4
        '
        Me._fraStato_4.BackColor = System.Drawing.SystemColors.Control
        Me._fraStato_4.Controls.Add(Me._ZoneRangeSSCommand_1_)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_63)
        Me._fraStato_4.Controls.Add(Me._ZoneRangeSSCommand_0_)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_62)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_61)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_60)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_59)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_58)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_57)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_56)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_55)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_54)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_53)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_52)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_51)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_50)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_49)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_48)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_47)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_46)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_45)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_44)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_43)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_42)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_41)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_40)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_39)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_38)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_37)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_36)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_35)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_34)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_33)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_32)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_31)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_30)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_29)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_28)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_27)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_26)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_25)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_24)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_23)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_22)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_21)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_20)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_19)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_18)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_17)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_16)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_15)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_14)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_13)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_12)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_11)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_10)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_9)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_8)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_7)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_6)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_5)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_4)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_3)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_2)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_1)
        Me._fraStato_4.Controls.Add(Me._ObjFrame_0)
        Me._fraStato_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraStato_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraStato.SetIndex(Me._fraStato_4, CType(4, Short))
        Me._fraStato_4.Location = New System.Drawing.Point(627, 187)
        Me._fraStato_4.Name = "_fraStato_4"
        Me._fraStato_4.Padding = New System.Windows.Forms.Padding(0)
        Me._fraStato_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraStato_4.Size = New System.Drawing.Size(601, 402)
        Me._fraStato_4.TabIndex = 14
        Me._fraStato_4.TabStop = False
        Me._fraStato_4.Text = "Frame4"
        '
        '_ZoneRangeSSCommand_1_
        '
        Me.ZoneRangeSSCommand.SetIndex(Me._ZoneRangeSSCommand_1_, CType(1, Short))
        Me._ZoneRangeSSCommand_1_.Location = New System.Drawing.Point(95, 16)
        Me._ZoneRangeSSCommand_1_.Name = "_ZoneRangeSSCommand_1_"
        Me._ZoneRangeSSCommand_1_.Size = New System.Drawing.Size(77, 24)
        Me._ZoneRangeSSCommand_1_.TabIndex = 1
        Me._ZoneRangeSSCommand_1_.Text = "1 ÷ 100"
        Me._ZoneRangeSSCommand_1_.UseVisualStyleBackColor = True
        '
        '_ObjFrame_63
        '
        Me._ObjFrame_63.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_63.Controls.Add(Me.ShapeContainer12)
        Me._ObjFrame_63.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_63, CType(63, Short))
        Me._ObjFrame_63.Location = New System.Drawing.Point(520, 334)
        Me._ObjFrame_63.Name = "_ObjFrame_63"
        Me._ObjFrame_63.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_63.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_63.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_63.TabIndex = 116
        Me._ObjFrame_63.TabStop = False
        Me._ObjFrame_63.Text = "Zona 1"
        Me._ObjFrame_63.Visible = False
        '
        '_ZoneRangeSSCommand_0_
        '
        Me.ZoneRangeSSCommand.SetIndex(Me._ZoneRangeSSCommand_0_, CType(0, Short))
        Me._ZoneRangeSSCommand_0_.Location = New System.Drawing.Point(5, 16)
        Me._ZoneRangeSSCommand_0_.Name = "_ZoneRangeSSCommand_0_"
        Me._ZoneRangeSSCommand_0_.Size = New System.Drawing.Size(77, 24)
        Me._ZoneRangeSSCommand_0_.TabIndex = 0
        Me._ZoneRangeSSCommand_0_.Text = "1 ÷ 100"
        Me._ZoneRangeSSCommand_0_.UseVisualStyleBackColor = True
        '
        '_ObjFrame_62
        '
        Me._ObjFrame_62.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_62.Controls.Add(Me.ShapeContainer13)
        Me._ObjFrame_62.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_62, CType(62, Short))
        Me._ObjFrame_62.Location = New System.Drawing.Point(447, 334)
        Me._ObjFrame_62.Name = "_ObjFrame_62"
        Me._ObjFrame_62.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_62.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_62.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_62.TabIndex = 115
        Me._ObjFrame_62.TabStop = False
        Me._ObjFrame_62.Text = "Zona 1"
        Me._ObjFrame_62.Visible = False
        '
        '_ObjFrame_61
        '
        Me._ObjFrame_61.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_61.Controls.Add(Me.ShapeContainer14)
        Me._ObjFrame_61.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_61, CType(61, Short))
        Me._ObjFrame_61.Location = New System.Drawing.Point(374, 334)
        Me._ObjFrame_61.Name = "_ObjFrame_61"
        Me._ObjFrame_61.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_61.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_61.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_61.TabIndex = 114
        Me._ObjFrame_61.TabStop = False
        Me._ObjFrame_61.Text = "Zona 1"
        Me._ObjFrame_61.Visible = False
        '
        '_ObjFrame_60
        '
        Me._ObjFrame_60.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_60.Controls.Add(Me.ShapeContainer15)
        Me._ObjFrame_60.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_60, CType(60, Short))
        Me._ObjFrame_60.Location = New System.Drawing.Point(300, 334)
        Me._ObjFrame_60.Name = "_ObjFrame_60"
        Me._ObjFrame_60.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_60.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_60.TabIndex = 113
        Me._ObjFrame_60.TabStop = False
        Me._ObjFrame_60.Text = "Zona 1"
        Me._ObjFrame_60.Visible = False
        '
        '_ObjFrame_59
        '
        Me._ObjFrame_59.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_59.Controls.Add(Me.ShapeContainer16)
        Me._ObjFrame_59.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_59, CType(59, Short))
        Me._ObjFrame_59.Location = New System.Drawing.Point(227, 334)
        Me._ObjFrame_59.Name = "_ObjFrame_59"
        Me._ObjFrame_59.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_59.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_59.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_59.TabIndex = 112
        Me._ObjFrame_59.TabStop = False
        Me._ObjFrame_59.Text = "Zona 1"
        Me._ObjFrame_59.Visible = False
        '
        '_ObjFrame_58
        '
        Me._ObjFrame_58.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_58.Controls.Add(Me.ShapeContainer17)
        Me._ObjFrame_58.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_58, CType(58, Short))
        Me._ObjFrame_58.Location = New System.Drawing.Point(154, 334)
        Me._ObjFrame_58.Name = "_ObjFrame_58"
        Me._ObjFrame_58.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_58.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_58.TabIndex = 111
        Me._ObjFrame_58.TabStop = False
        Me._ObjFrame_58.Text = "Zona 1"
        Me._ObjFrame_58.Visible = False
        '
        '_ObjFrame_57
        '
        Me._ObjFrame_57.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_57.Controls.Add(Me.ShapeContainer18)
        Me._ObjFrame_57.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_57, CType(57, Short))
        Me._ObjFrame_57.Location = New System.Drawing.Point(80, 334)
        Me._ObjFrame_57.Name = "_ObjFrame_57"
        Me._ObjFrame_57.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_57.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_57.TabIndex = 110
        Me._ObjFrame_57.TabStop = False
        Me._ObjFrame_57.Text = "Zona 1"
        Me._ObjFrame_57.Visible = False
        '
        '_ObjFrame_56
        '
        Me._ObjFrame_56.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_56.Controls.Add(Me.ShapeContainer19)
        Me._ObjFrame_56.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_56, CType(56, Short))
        Me._ObjFrame_56.Location = New System.Drawing.Point(7, 334)
        Me._ObjFrame_56.Name = "_ObjFrame_56"
        Me._ObjFrame_56.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_56.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_56.TabIndex = 109
        Me._ObjFrame_56.TabStop = False
        Me._ObjFrame_56.Text = "Zona 1"
        Me._ObjFrame_56.Visible = False
        '
        '_ObjFrame_55
        '
        Me._ObjFrame_55.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_55.Controls.Add(Me.ShapeContainer20)
        Me._ObjFrame_55.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_55, CType(55, Short))
        Me._ObjFrame_55.Location = New System.Drawing.Point(520, 294)
        Me._ObjFrame_55.Name = "_ObjFrame_55"
        Me._ObjFrame_55.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_55.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_55.TabIndex = 108
        Me._ObjFrame_55.TabStop = False
        Me._ObjFrame_55.Text = "Zona 1"
        Me._ObjFrame_55.Visible = False
        '
        '_ObjFrame_54
        '
        Me._ObjFrame_54.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_54.Controls.Add(Me.ShapeContainer21)
        Me._ObjFrame_54.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_54, CType(54, Short))
        Me._ObjFrame_54.Location = New System.Drawing.Point(447, 294)
        Me._ObjFrame_54.Name = "_ObjFrame_54"
        Me._ObjFrame_54.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_54.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_54.TabIndex = 107
        Me._ObjFrame_54.TabStop = False
        Me._ObjFrame_54.Text = "Zona 1"
        Me._ObjFrame_54.Visible = False
        '
        '_ObjFrame_53
        '
        Me._ObjFrame_53.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_53.Controls.Add(Me.ShapeContainer22)
        Me._ObjFrame_53.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_53, CType(53, Short))
        Me._ObjFrame_53.Location = New System.Drawing.Point(374, 294)
        Me._ObjFrame_53.Name = "_ObjFrame_53"
        Me._ObjFrame_53.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_53.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_53.TabIndex = 106
        Me._ObjFrame_53.TabStop = False
        Me._ObjFrame_53.Text = "Zona 1"
        Me._ObjFrame_53.Visible = False
        '
        '_ObjFrame_52
        '
        Me._ObjFrame_52.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_52.Controls.Add(Me.ShapeContainer23)
        Me._ObjFrame_52.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_52, CType(52, Short))
        Me._ObjFrame_52.Location = New System.Drawing.Point(300, 294)
        Me._ObjFrame_52.Name = "_ObjFrame_52"
        Me._ObjFrame_52.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_52.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_52.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_52.TabIndex = 105
        Me._ObjFrame_52.TabStop = False
        Me._ObjFrame_52.Text = "Zona 1"
        Me._ObjFrame_52.Visible = False
        '
        '_ObjFrame_51
        '
        Me._ObjFrame_51.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_51.Controls.Add(Me.ShapeContainer24)
        Me._ObjFrame_51.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_51, CType(51, Short))
        Me._ObjFrame_51.Location = New System.Drawing.Point(227, 294)
        Me._ObjFrame_51.Name = "_ObjFrame_51"
        Me._ObjFrame_51.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_51.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_51.TabIndex = 104
        Me._ObjFrame_51.TabStop = False
        Me._ObjFrame_51.Text = "Zona 1"
        Me._ObjFrame_51.Visible = False
        '
        '_ObjFrame_50
        '
        Me._ObjFrame_50.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_50.Controls.Add(Me.ShapeContainer25)
        Me._ObjFrame_50.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_50, CType(50, Short))
        Me._ObjFrame_50.Location = New System.Drawing.Point(154, 294)
        Me._ObjFrame_50.Name = "_ObjFrame_50"
    End Sub
End Class
