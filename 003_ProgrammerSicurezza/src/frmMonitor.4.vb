Partial Friend Class frmMonitor
    Inherits System.Windows.Forms.Form

#Region " Dich. Variabili "

#End Region


#Region " MetodiPrivati "

#End Region

#Region " Metodi "
    <DebuggerStepThrough()> Private Sub InitializeComponentPart18()
        Me._ObjFrame_50.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_50.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_50.TabIndex = 103
        Me._ObjFrame_50.TabStop = False
        Me._ObjFrame_50.Text = "Zona 1"
        Me._ObjFrame_50.Visible = False
        '
        '_ObjFrame_49
        '
        Me._ObjFrame_49.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_49.Controls.Add(Me.ShapeContainer26)
        Me._ObjFrame_49.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_49, CType(49, Short))
        Me._ObjFrame_49.Location = New System.Drawing.Point(80, 294)
        Me._ObjFrame_49.Name = "_ObjFrame_49"
        Me._ObjFrame_49.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_49.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_49.TabIndex = 102
        Me._ObjFrame_49.TabStop = False
        Me._ObjFrame_49.Text = "Zona 1"
        Me._ObjFrame_49.Visible = False
        '
        '_ObjFrame_48
        '
        Me._ObjFrame_48.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_48.Controls.Add(Me.ShapeContainer27)
        Me._ObjFrame_48.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_48, CType(48, Short))
        Me._ObjFrame_48.Location = New System.Drawing.Point(7, 294)
        Me._ObjFrame_48.Name = "_ObjFrame_48"
        Me._ObjFrame_48.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_48.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_48.TabIndex = 101
        Me._ObjFrame_48.TabStop = False
        Me._ObjFrame_48.Text = "Zona 1"
        Me._ObjFrame_48.Visible = False
        '
        '_ObjFrame_47
        '
        Me._ObjFrame_47.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_47.Controls.Add(Me.ShapeContainer28)
        Me._ObjFrame_47.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_47, CType(47, Short))
        Me._ObjFrame_47.Location = New System.Drawing.Point(520, 254)
        Me._ObjFrame_47.Name = "_ObjFrame_47"
        Me._ObjFrame_47.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_47.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_47.TabIndex = 100
        Me._ObjFrame_47.TabStop = False
        Me._ObjFrame_47.Text = "Zona 1"
        Me._ObjFrame_47.Visible = False
        '
        '_ObjFrame_46
        '
        Me._ObjFrame_46.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_46.Controls.Add(Me.ShapeContainer29)
        Me._ObjFrame_46.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_46, CType(46, Short))
        Me._ObjFrame_46.Location = New System.Drawing.Point(447, 254)
        Me._ObjFrame_46.Name = "_ObjFrame_46"
        Me._ObjFrame_46.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_46.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_46.TabIndex = 99
        Me._ObjFrame_46.TabStop = False
        Me._ObjFrame_46.Text = "Zona 1"
        Me._ObjFrame_46.Visible = False
        '
        '_ObjFrame_45
        '
        Me._ObjFrame_45.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_45.Controls.Add(Me.ShapeContainer30)
        Me._ObjFrame_45.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_45, CType(45, Short))
        Me._ObjFrame_45.Location = New System.Drawing.Point(374, 254)
        Me._ObjFrame_45.Name = "_ObjFrame_45"
        Me._ObjFrame_45.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_45.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_45.TabIndex = 98
        Me._ObjFrame_45.TabStop = False
        Me._ObjFrame_45.Text = "Zona 1"
        Me._ObjFrame_45.Visible = False
        '
        '_ObjFrame_44
        '
        Me._ObjFrame_44.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_44.Controls.Add(Me.ShapeContainer31)
        Me._ObjFrame_44.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_44, CType(44, Short))
        Me._ObjFrame_44.Location = New System.Drawing.Point(300, 254)
        Me._ObjFrame_44.Name = "_ObjFrame_44"
        Me._ObjFrame_44.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_44.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_44.TabIndex = 97
        Me._ObjFrame_44.TabStop = False
        Me._ObjFrame_44.Text = "Zona 1"
        Me._ObjFrame_44.Visible = False
        '
        '_ObjFrame_43
        '
        Me._ObjFrame_43.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_43.Controls.Add(Me.ShapeContainer32)
        Me._ObjFrame_43.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_43, CType(43, Short))
        Me._ObjFrame_43.Location = New System.Drawing.Point(227, 254)
        Me._ObjFrame_43.Name = "_ObjFrame_43"
        Me._ObjFrame_43.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_43.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_43.TabIndex = 96
        Me._ObjFrame_43.TabStop = False
        Me._ObjFrame_43.Text = "Zona 1"
        Me._ObjFrame_43.Visible = False
        '
        '_ObjFrame_42
        '
        Me._ObjFrame_42.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_42.Controls.Add(Me.ShapeContainer33)
        Me._ObjFrame_42.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_42, CType(42, Short))
        Me._ObjFrame_42.Location = New System.Drawing.Point(154, 254)
        Me._ObjFrame_42.Name = "_ObjFrame_42"
        Me._ObjFrame_42.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_42.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_42.TabIndex = 95
        Me._ObjFrame_42.TabStop = False
        Me._ObjFrame_42.Text = "Zona 1"
        Me._ObjFrame_42.Visible = False
        '
        '_ObjFrame_41
        '
        Me._ObjFrame_41.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_41.Controls.Add(Me.ShapeContainer34)
        Me._ObjFrame_41.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_41, CType(41, Short))
        Me._ObjFrame_41.Location = New System.Drawing.Point(80, 254)
        Me._ObjFrame_41.Name = "_ObjFrame_41"
        Me._ObjFrame_41.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_41.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_41.TabIndex = 94
        Me._ObjFrame_41.TabStop = False
        Me._ObjFrame_41.Text = "Zona 1"
        Me._ObjFrame_41.Visible = False
        '
        '_ObjFrame_40
        '
        Me._ObjFrame_40.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_40.Controls.Add(Me.ShapeContainer35)
        Me._ObjFrame_40.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_40, CType(40, Short))
        Me._ObjFrame_40.Location = New System.Drawing.Point(7, 254)
        Me._ObjFrame_40.Name = "_ObjFrame_40"
        Me._ObjFrame_40.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_40.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_40.TabIndex = 93
        Me._ObjFrame_40.TabStop = False
        Me._ObjFrame_40.Text = "Zona 1"
        Me._ObjFrame_40.Visible = False
        '
        '_ObjFrame_39
        '
        Me._ObjFrame_39.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_39.Controls.Add(Me.ShapeContainer36)
        Me._ObjFrame_39.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_39, CType(39, Short))
        Me._ObjFrame_39.Location = New System.Drawing.Point(520, 214)
        Me._ObjFrame_39.Name = "_ObjFrame_39"
        Me._ObjFrame_39.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_39.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_39.TabIndex = 92
        Me._ObjFrame_39.TabStop = False
        Me._ObjFrame_39.Text = "Zona 1"
        Me._ObjFrame_39.Visible = False
        '
        '_ObjFrame_38
        '
        Me._ObjFrame_38.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_38.Controls.Add(Me.ShapeContainer37)
        Me._ObjFrame_38.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_38, CType(38, Short))
        Me._ObjFrame_38.Location = New System.Drawing.Point(448, 214)
        Me._ObjFrame_38.Name = "_ObjFrame_38"
        Me._ObjFrame_38.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_38.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_38.TabIndex = 91
        Me._ObjFrame_38.TabStop = False
        Me._ObjFrame_38.Text = "Zona 1"
        Me._ObjFrame_38.Visible = False
        '
        '_ObjFrame_37
        '
        Me._ObjFrame_37.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_37.Controls.Add(Me.ShapeContainer38)
        Me._ObjFrame_37.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_37, CType(37, Short))
        Me._ObjFrame_37.Location = New System.Drawing.Point(374, 214)
        Me._ObjFrame_37.Name = "_ObjFrame_37"
        Me._ObjFrame_37.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_37.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_37.TabIndex = 90
        Me._ObjFrame_37.TabStop = False
        Me._ObjFrame_37.Text = "Zona 1"
        Me._ObjFrame_37.Visible = False
        '
        '_ObjFrame_36
        '
        Me._ObjFrame_36.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_36.Controls.Add(Me.ShapeContainer39)
        Me._ObjFrame_36.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_36, CType(36, Short))
        Me._ObjFrame_36.Location = New System.Drawing.Point(300, 214)
        Me._ObjFrame_36.Name = "_ObjFrame_36"
        Me._ObjFrame_36.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_36.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_36.TabIndex = 89
        Me._ObjFrame_36.TabStop = False
        Me._ObjFrame_36.Text = "Zona 1"
        Me._ObjFrame_36.Visible = False
        '
        '_ObjFrame_35
        '
        Me._ObjFrame_35.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_35.Controls.Add(Me.ShapeContainer40)
        Me._ObjFrame_35.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_35, CType(35, Short))
        Me._ObjFrame_35.Location = New System.Drawing.Point(227, 214)
        Me._ObjFrame_35.Name = "_ObjFrame_35"
        Me._ObjFrame_35.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_35.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_35.TabIndex = 88
        Me._ObjFrame_35.TabStop = False
        Me._ObjFrame_35.Text = "Zona 1"
        Me._ObjFrame_35.Visible = False
        '
        '_ObjFrame_34
        '
        Me._ObjFrame_34.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_34.Controls.Add(Me.ShapeContainer41)
        Me._ObjFrame_34.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_34, CType(34, Short))
        Me._ObjFrame_34.Location = New System.Drawing.Point(154, 214)
        Me._ObjFrame_34.Name = "_ObjFrame_34"
        Me._ObjFrame_34.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_34.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_34.TabIndex = 87
        Me._ObjFrame_34.TabStop = False
        Me._ObjFrame_34.Text = "Zona 1"
        Me._ObjFrame_34.Visible = False
        '
        '_ObjFrame_33
        '
        Me._ObjFrame_33.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_33.Controls.Add(Me.ShapeContainer42)
        Me._ObjFrame_33.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_33, CType(33, Short))
        Me._ObjFrame_33.Location = New System.Drawing.Point(80, 214)
        Me._ObjFrame_33.Name = "_ObjFrame_33"
        Me._ObjFrame_33.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_33.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_33.TabIndex = 86
        Me._ObjFrame_33.TabStop = False
        Me._ObjFrame_33.Text = "Zona 1"
        Me._ObjFrame_33.Visible = False
        '
        '_ObjFrame_32
        '
        Me._ObjFrame_32.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_32.Controls.Add(Me.ShapeContainer43)
        Me._ObjFrame_32.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_32, CType(32, Short))
        Me._ObjFrame_32.Location = New System.Drawing.Point(7, 214)
        Me._ObjFrame_32.Name = "_ObjFrame_32"
        Me._ObjFrame_32.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_32.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_32.TabIndex = 85
        Me._ObjFrame_32.TabStop = False
        Me._ObjFrame_32.Text = "Zona 1"
        Me._ObjFrame_32.Visible = False
        '
        '_ObjFrame_31
        '
        Me._ObjFrame_31.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_31.Controls.Add(Me.ShapeContainer44)
        Me._ObjFrame_31.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_31, CType(31, Short))
        Me._ObjFrame_31.Location = New System.Drawing.Point(520, 174)
        Me._ObjFrame_31.Name = "_ObjFrame_31"
        Me._ObjFrame_31.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_31.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_31.TabIndex = 81
        Me._ObjFrame_31.TabStop = False
        Me._ObjFrame_31.Text = "Zona 1"
        Me._ObjFrame_31.Visible = False
        '
        '_ObjFrame_30
        '
        Me._ObjFrame_30.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_30.Controls.Add(Me.ShapeContainer45)
        Me._ObjFrame_30.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_30, CType(30, Short))
        Me._ObjFrame_30.Location = New System.Drawing.Point(448, 174)
        Me._ObjFrame_30.Name = "_ObjFrame_30"
        Me._ObjFrame_30.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_30.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_30.TabIndex = 80
        Me._ObjFrame_30.TabStop = False
        Me._ObjFrame_30.Text = "Zona 1"
        Me._ObjFrame_30.Visible = False
        '
        '_ObjFrame_29
        '
        Me._ObjFrame_29.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_29.Controls.Add(Me.ShapeContainer46)
        Me._ObjFrame_29.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_29, CType(29, Short))
        Me._ObjFrame_29.Location = New System.Drawing.Point(374, 174)
        Me._ObjFrame_29.Name = "_ObjFrame_29"
        Me._ObjFrame_29.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_29.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_29.TabIndex = 79
        Me._ObjFrame_29.TabStop = False
        Me._ObjFrame_29.Text = "Zona 1"
        Me._ObjFrame_29.Visible = False
        '
        '_ObjFrame_28
        '
        Me._ObjFrame_28.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_28.Controls.Add(Me.ShapeContainer47)
        Me._ObjFrame_28.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_28, CType(28, Short))
        Me._ObjFrame_28.Location = New System.Drawing.Point(300, 174)
        Me._ObjFrame_28.Name = "_ObjFrame_28"
        Me._ObjFrame_28.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_28.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_28.TabIndex = 78
        Me._ObjFrame_28.TabStop = False
        Me._ObjFrame_28.Text = "Zona 1"
        Me._ObjFrame_28.Visible = False
        '
        '_ObjFrame_27
        '
        Me._ObjFrame_27.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_27.Controls.Add(Me.ShapeContainer48)
        Me._ObjFrame_27.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_27, CType(27, Short))
        Me._ObjFrame_27.Location = New System.Drawing.Point(227, 174)
        Me._ObjFrame_27.Name = "_ObjFrame_27"
        Me._ObjFrame_27.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_27.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_27.TabIndex = 77
        Me._ObjFrame_27.TabStop = False
        Me._ObjFrame_27.Text = "Zona 1"
        Me._ObjFrame_27.Visible = False
        '
        '_ObjFrame_26
        '
        Me._ObjFrame_26.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_26.Controls.Add(Me.ShapeContainer49)
        Me._ObjFrame_26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_26, CType(26, Short))
        Me._ObjFrame_26.Location = New System.Drawing.Point(154, 174)
        Me._ObjFrame_26.Name = "_ObjFrame_26"
        Me._ObjFrame_26.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_26.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_26.TabIndex = 76
        Me._ObjFrame_26.TabStop = False
        Me._ObjFrame_26.Text = "Zona 1"
        Me._ObjFrame_26.Visible = False
        '
        '_ObjFrame_25
        '
        Me._ObjFrame_25.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_25.Controls.Add(Me.ShapeContainer50)
        Me._ObjFrame_25.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_25, CType(25, Short))
        Me._ObjFrame_25.Location = New System.Drawing.Point(80, 174)
        Me._ObjFrame_25.Name = "_ObjFrame_25"
        Me._ObjFrame_25.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_25.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_25.TabIndex = 75
        Me._ObjFrame_25.TabStop = False
        Me._ObjFrame_25.Text = "Zona 1"
        Me._ObjFrame_25.Visible = False
        '
        '_ObjFrame_24
        '
        Me._ObjFrame_24.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_24.Controls.Add(Me.ShapeContainer51)
        Me._ObjFrame_24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_24, CType(24, Short))
        Me._ObjFrame_24.Location = New System.Drawing.Point(7, 174)
        Me._ObjFrame_24.Name = "_ObjFrame_24"
        Me._ObjFrame_24.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_24.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_24.TabIndex = 74
        Me._ObjFrame_24.TabStop = False
        Me._ObjFrame_24.Text = "Zona 1"
        Me._ObjFrame_24.Visible = False
        '
        '_ObjFrame_23
        '
        Me._ObjFrame_23.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_23.Controls.Add(Me.ShapeContainer52)
        Me._ObjFrame_23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_23, CType(23, Short))
        Me._ObjFrame_23.Location = New System.Drawing.Point(520, 134)
        Me._ObjFrame_23.Name = "_ObjFrame_23"
        Me._ObjFrame_23.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_23.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_23.TabIndex = 73
        Me._ObjFrame_23.TabStop = False
        Me._ObjFrame_23.Text = "Zona 1"
        Me._ObjFrame_23.Visible = False
        '
        '_ObjFrame_22
        '
        Me._ObjFrame_22.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_22.Controls.Add(Me.ShapeContainer53)
        Me._ObjFrame_22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_22, CType(22, Short))
        Me._ObjFrame_22.Location = New System.Drawing.Point(447, 134)
        Me._ObjFrame_22.Name = "_ObjFrame_22"
        Me._ObjFrame_22.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_22.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_22.TabIndex = 72
        Me._ObjFrame_22.TabStop = False
        Me._ObjFrame_22.Text = "Zona 1"
        Me._ObjFrame_22.Visible = False
        '
        '_ObjFrame_21
        '
        Me._ObjFrame_21.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_21.Controls.Add(Me.ShapeContainer54)
        Me._ObjFrame_21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_21, CType(21, Short))
        Me._ObjFrame_21.Location = New System.Drawing.Point(374, 134)
        Me._ObjFrame_21.Name = "_ObjFrame_21"
        Me._ObjFrame_21.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_21.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_21.TabIndex = 71
        Me._ObjFrame_21.TabStop = False
        Me._ObjFrame_21.Text = "Zona 1"
        Me._ObjFrame_21.Visible = False
        '
        '_ObjFrame_20
        '
        Me._ObjFrame_20.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_20.Controls.Add(Me.ShapeContainer55)
        Me._ObjFrame_20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_20, CType(20, Short))
        Me._ObjFrame_20.Location = New System.Drawing.Point(300, 134)
        Me._ObjFrame_20.Name = "_ObjFrame_20"
        Me._ObjFrame_20.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_20.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_20.TabIndex = 70
        Me._ObjFrame_20.TabStop = False
        Me._ObjFrame_20.Text = "Zona 1"
        Me._ObjFrame_20.Visible = False
        '
        '_ObjFrame_19
        '
        Me._ObjFrame_19.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_19.Controls.Add(Me.ShapeContainer56)
        Me._ObjFrame_19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_19, CType(19, Short))
        Me._ObjFrame_19.Location = New System.Drawing.Point(227, 134)
        Me._ObjFrame_19.Name = "_ObjFrame_19"
        Me._ObjFrame_19.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_19.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_19.TabIndex = 69
        Me._ObjFrame_19.TabStop = False
        Me._ObjFrame_19.Text = "Zona 1"
        Me._ObjFrame_19.Visible = False
        '
        '_ObjFrame_18
        '
        Me._ObjFrame_18.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_18.Controls.Add(Me.ShapeContainer57)
        Me._ObjFrame_18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_18, CType(18, Short))
        Me._ObjFrame_18.Location = New System.Drawing.Point(154, 134)
        Me._ObjFrame_18.Name = "_ObjFrame_18"
        Me._ObjFrame_18.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_18.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_18.TabIndex = 68
        Me._ObjFrame_18.TabStop = False
        Me._ObjFrame_18.Text = "Zona 1"
        Me._ObjFrame_18.Visible = False
        '
        '_ObjFrame_17
        '
        Me._ObjFrame_17.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_17.Controls.Add(Me.ShapeContainer58)
        Me._ObjFrame_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_17, CType(17, Short))
        Me._ObjFrame_17.Location = New System.Drawing.Point(80, 134)
        Me._ObjFrame_17.Name = "_ObjFrame_17"
        Me._ObjFrame_17.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_17.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_17.TabIndex = 67
        Me._ObjFrame_17.TabStop = False
        Me._ObjFrame_17.Text = "Zona 1"
        Me._ObjFrame_17.Visible = False
        '
        '_ObjFrame_16
        '
        Me._ObjFrame_16.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_16.Controls.Add(Me.ShapeContainer59)
        Me._ObjFrame_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_16, CType(16, Short))
        Me._ObjFrame_16.Location = New System.Drawing.Point(7, 134)
        Me._ObjFrame_16.Name = "_ObjFrame_16"
        Me._ObjFrame_16.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_16.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_16.TabIndex = 66
        Me._ObjFrame_16.TabStop = False
        Me._ObjFrame_16.Text = "Zona 1"
        Me._ObjFrame_16.Visible = False
        '
        '_ObjFrame_15
        '
        Me._ObjFrame_15.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_15.Controls.Add(Me.ShapeContainer60)
        Me._ObjFrame_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_15, CType(15, Short))
        Me._ObjFrame_15.Location = New System.Drawing.Point(520, 94)
        Me._ObjFrame_15.Name = "_ObjFrame_15"
        Me._ObjFrame_15.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_15.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_15.TabIndex = 65
        Me._ObjFrame_15.TabStop = False
        Me._ObjFrame_15.Text = "Zona 1"
        Me._ObjFrame_15.Visible = False
        '
        '_ObjFrame_14
        '
        Me._ObjFrame_14.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_14.Controls.Add(Me.ShapeContainer61)
        Me._ObjFrame_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_14, CType(14, Short))
        Me._ObjFrame_14.Location = New System.Drawing.Point(447, 94)
        Me._ObjFrame_14.Name = "_ObjFrame_14"
        Me._ObjFrame_14.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_14.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_14.TabIndex = 64
        Me._ObjFrame_14.TabStop = False
        Me._ObjFrame_14.Text = "Zona 1"
        Me._ObjFrame_14.Visible = False
        '
        '_ObjFrame_13
        '
        Me._ObjFrame_13.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_13.Controls.Add(Me.ShapeContainer62)
        Me._ObjFrame_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_13, CType(13, Short))
        Me._ObjFrame_13.Location = New System.Drawing.Point(374, 94)
        Me._ObjFrame_13.Name = "_ObjFrame_13"
        Me._ObjFrame_13.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_13.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_13.TabIndex = 63
        Me._ObjFrame_13.TabStop = False
        Me._ObjFrame_13.Text = "Zona 1"
        Me._ObjFrame_13.Visible = False
        '
        '_ObjFrame_12
        '
        Me._ObjFrame_12.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_12.Controls.Add(Me.ShapeContainer63)
        Me._ObjFrame_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_12, CType(12, Short))
        Me._ObjFrame_12.Location = New System.Drawing.Point(300, 94)
        Me._ObjFrame_12.Name = "_ObjFrame_12"
        Me._ObjFrame_12.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_12.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_12.TabIndex = 62
        Me._ObjFrame_12.TabStop = False
        Me._ObjFrame_12.Text = "Zona 1"
        Me._ObjFrame_12.Visible = False
        '
        '_ObjFrame_11
        '
        Me._ObjFrame_11.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_11.Controls.Add(Me.ShapeContainer64)
        Me._ObjFrame_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_11, CType(11, Short))
        Me._ObjFrame_11.Location = New System.Drawing.Point(227, 94)
        Me._ObjFrame_11.Name = "_ObjFrame_11"
        Me._ObjFrame_11.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_11.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_11.TabIndex = 61
        Me._ObjFrame_11.TabStop = False
        Me._ObjFrame_11.Text = "Zona 1"
        Me._ObjFrame_11.Visible = False
        '
        '_ObjFrame_10
        '
        Me._ObjFrame_10.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_10.Controls.Add(Me.ShapeContainer65)
        Me._ObjFrame_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_10, CType(10, Short))
        Me._ObjFrame_10.Location = New System.Drawing.Point(154, 94)
        Me._ObjFrame_10.Name = "_ObjFrame_10"
        Me._ObjFrame_10.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_10.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_10.TabIndex = 60
        Me._ObjFrame_10.TabStop = False
        Me._ObjFrame_10.Text = "Zona 1"
        Me._ObjFrame_10.Visible = False
        '
        '_ObjFrame_9
        '
        Me._ObjFrame_9.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_9.Controls.Add(Me.ShapeContainer66)
        Me._ObjFrame_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_9, CType(9, Short))
        Me._ObjFrame_9.Location = New System.Drawing.Point(80, 94)
        Me._ObjFrame_9.Name = "_ObjFrame_9"
        Me._ObjFrame_9.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_9.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_9.TabIndex = 59
        Me._ObjFrame_9.TabStop = False
        Me._ObjFrame_9.Text = "Zona 1"
        Me._ObjFrame_9.Visible = False
        '
        '_ObjFrame_8
        '
        Me._ObjFrame_8.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_8.Controls.Add(Me.ShapeContainer67)
        Me._ObjFrame_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_8, CType(8, Short))
        Me._ObjFrame_8.Location = New System.Drawing.Point(7, 94)
        Me._ObjFrame_8.Name = "_ObjFrame_8"
        Me._ObjFrame_8.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_8.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_8.TabIndex = 58
        Me._ObjFrame_8.TabStop = False
        Me._ObjFrame_8.Text = "Zona 1"
        Me._ObjFrame_8.Visible = False
        '
        '_ObjFrame_7
        '
        Me._ObjFrame_7.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_7.Controls.Add(Me.ShapeContainer68)
        Me._ObjFrame_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_7, CType(7, Short))
        Me._ObjFrame_7.Location = New System.Drawing.Point(520, 54)
        Me._ObjFrame_7.Name = "_ObjFrame_7"
        Me._ObjFrame_7.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_7.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_7.TabIndex = 57
        Me._ObjFrame_7.TabStop = False
        Me._ObjFrame_7.Text = "Zona 1"
        Me._ObjFrame_7.Visible = False
        '
        '_ObjFrame_6
        '
        Me._ObjFrame_6.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_6.Controls.Add(Me.ShapeContainer69)
        Me._ObjFrame_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_6, CType(6, Short))
        Me._ObjFrame_6.Location = New System.Drawing.Point(447, 54)
        Me._ObjFrame_6.Name = "_ObjFrame_6"
        Me._ObjFrame_6.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_6.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_6.TabIndex = 56
        Me._ObjFrame_6.TabStop = False
        Me._ObjFrame_6.Text = "Zona 1"
        Me._ObjFrame_6.Visible = False
        '
        '_ObjFrame_5
        '
        Me._ObjFrame_5.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_5.Controls.Add(Me.ShapeContainer70)
        Me._ObjFrame_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_5, CType(5, Short))
        Me._ObjFrame_5.Location = New System.Drawing.Point(374, 54)
        Me._ObjFrame_5.Name = "_ObjFrame_5"
        Me._ObjFrame_5.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_5.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_5.TabIndex = 55
        Me._ObjFrame_5.TabStop = False
        Me._ObjFrame_5.Text = "Zona 1"
        Me._ObjFrame_5.Visible = False
        '
        '_ObjFrame_4
        '
        Me._ObjFrame_4.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_4.Controls.Add(Me.ShapeContainer71)
        Me._ObjFrame_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_4, CType(4, Short))
        Me._ObjFrame_4.Location = New System.Drawing.Point(300, 54)
        Me._ObjFrame_4.Name = "_ObjFrame_4"
        Me._ObjFrame_4.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_4.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_4.TabIndex = 54
        Me._ObjFrame_4.TabStop = False
        Me._ObjFrame_4.Text = "Zona 1"
        Me._ObjFrame_4.Visible = False
        '
        '_ObjFrame_3
        '
        Me._ObjFrame_3.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_3.Controls.Add(Me.ShapeContainer72)
        Me._ObjFrame_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_3, CType(3, Short))
        Me._ObjFrame_3.Location = New System.Drawing.Point(227, 54)
        Me._ObjFrame_3.Name = "_ObjFrame_3"
        Me._ObjFrame_3.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_3.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_3.TabIndex = 53
        Me._ObjFrame_3.TabStop = False
        Me._ObjFrame_3.Text = "Zona 1"
        Me._ObjFrame_3.Visible = False
        '
        '_ObjFrame_2
        '
        Me._ObjFrame_2.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_2.Controls.Add(Me.ShapeContainer73)
        Me._ObjFrame_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_2, CType(2, Short))
        Me._ObjFrame_2.Location = New System.Drawing.Point(154, 54)
        Me._ObjFrame_2.Name = "_ObjFrame_2"
        Me._ObjFrame_2.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_2.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_2.TabIndex = 52
        Me._ObjFrame_2.TabStop = False
        Me._ObjFrame_2.Text = "Zona 1"
        Me._ObjFrame_2.Visible = False
        '
        '_ObjFrame_1
        '
        Me._ObjFrame_1.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_1.Controls.Add(Me.ShapeContainer74)
        Me._ObjFrame_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_1, CType(1, Short))
        Me._ObjFrame_1.Location = New System.Drawing.Point(80, 54)
        Me._ObjFrame_1.Name = "_ObjFrame_1"
    End Sub
#End Region


End Class
