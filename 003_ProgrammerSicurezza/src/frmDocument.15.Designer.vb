Partial Class frmDocument
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart9()
			Me._lblArea_8.AutoSize = True
			Me._lblArea_8.BackColor = System.Drawing.SystemColors.Control
			Me._lblArea_8.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblArea_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblArea_8.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblArea.SetIndex(_lblArea_8, CType(8, Short))
			Me._lblArea_8.Location = New System.Drawing.Point(262, 85)
			Me._lblArea_8.Name = "_lblArea_8"
			Me._lblArea_8.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblArea_8.Size = New System.Drawing.Size(49, 14)
			Me._lblArea_8.TabIndex = 387
			Me._lblArea_8.Tag = "1092"
			Me._lblArea_8.Text = "Minuti ***"
			Me._fraOptArea_3.BackColor = System.Drawing.SystemColors.Control
			Me._fraOptArea_3.Controls.Add(_chkOptArea_16)
			Me._fraOptArea_3.Controls.Add(_chkOptArea_17)
			Me._fraOptArea_3.Controls.Add(_chkOptArea_18)
			Me._fraOptArea_3.Controls.Add(_chkOptArea_19)
			Me._fraOptArea_3.Controls.Add(_txtArea_12)
			Me._fraOptArea_3.Controls.Add(_lblArea_16)
			Me._fraOptArea_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._fraOptArea_3.ForeColor = System.Drawing.SystemColors.ControlText
			Me.fraOptArea.SetIndex(_fraOptArea_3, CType(3, Short))
			Me._fraOptArea_3.Location = New System.Drawing.Point(10, 329)
			Me._fraOptArea_3.Name = "_fraOptArea_3"
			Me._fraOptArea_3.Padding = New System.Windows.Forms.Padding(0)
			Me._fraOptArea_3.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._fraOptArea_3.Size = New System.Drawing.Size(233, 127)
			Me._fraOptArea_3.TabIndex = 525
			Me._fraOptArea_3.TabStop = False
			Me._fraOptArea_3.Tag = "1190"
			Me._fraOptArea_3.Text = "Opzioni Telefoniche ***"
			Me._fraOptArea_3.Visible = False
			Me._txtArea_12.AcceptsReturn = True
			Me._txtArea_12.BackColor = System.Drawing.SystemColors.Window
			Me._txtArea_12.Cursor = System.Windows.Forms.Cursors.IBeam
			Me._txtArea_12.Enabled = False
			Me._txtArea_12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._txtArea_12.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtArea.SetIndex(_txtArea_12, CType(12, Short))
			Me._txtArea_12.Location = New System.Drawing.Point(134, 37)
			Me._txtArea_12.MaxLength = 3
			Me._txtArea_12.Name = "_txtArea_12"
			Me._txtArea_12.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._txtArea_12.Size = New System.Drawing.Size(40, 20)
			Me._txtArea_12.TabIndex = 526
			Me._txtArea_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
			Me._lblArea_16.AutoSize = True
			Me._lblArea_16.BackColor = System.Drawing.SystemColors.Control
			Me._lblArea_16.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblArea_16.Enabled = False
			Me._lblArea_16.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblArea_16.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblArea.SetIndex(_lblArea_16, CType(16, Short))
			Me._lblArea_16.Location = New System.Drawing.Point(6, 40)
			Me._lblArea_16.Name = "_lblArea_16"
			Me._lblArea_16.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblArea_16.Size = New System.Drawing.Size(101, 14)
			Me._lblArea_16.TabIndex = 531
			Me._lblArea_16.Tag = "1216"
			Me._lblArea_16.Text = "Codice Conferma **"
			Me._fraOptArea_5.Controls.Add(_lblInfo_8)
			Me._fraOptArea_5.Controls.Add(_lblInfo_6)
			Me._fraOptArea_5.Controls.Add(_lblInfo_4)
			Me._fraOptArea_5.Controls.Add(_lblInfo_3)
			Me._fraOptArea_5.Controls.Add(_lblInfo_0)
			Me.fraOptArea.SetIndex(_fraOptArea_5, CType(5, Short))
			Me._fraOptArea_5.Location = New System.Drawing.Point(20, 142)
			Me._fraOptArea_5.Name = "_fraOptArea_5"
			Me._fraOptArea_5.Size = New System.Drawing.Size(727, 75)
			Me._fraOptArea_5.TabIndex = 660
			Me._fraOptArea_5.TabStop = False
			Me._fraOptArea_5.Tag = "9019"
			Me._fraOptArea_5.Text = "plant info"
			Me._lblInfo_8.AutoSize = True
			Me.lblInfo.SetIndex(_lblInfo_8, CType(8, Short))
			Me._lblInfo_8.Location = New System.Drawing.Point(220, 16)
			Me._lblInfo_8.Name = "_lblInfo_8"
			Me._lblInfo_8.Size = New System.Drawing.Size(53, 14)
			Me._lblInfo_8.TabIndex = 11
			Me._lblInfo_8.Tag = "9178"
			Me._lblInfo_8.Text = "verificare"
			Me._lblInfo_6.AutoSize = True
			Me.lblInfo.SetIndex(_lblInfo_6, CType(6, Short))
			Me._lblInfo_6.Location = New System.Drawing.Point(451, 16)
			Me._lblInfo_6.Name = "_lblInfo_6"
			Me._lblInfo_6.Size = New System.Drawing.Size(24, 14)
			Me._lblInfo_6.TabIndex = 9
			Me._lblInfo_6.Tag = "9014"
			Me._lblInfo_6.Text = "SW"
			Me._lblInfo_4.AutoSize = True
			Me.lblInfo.SetIndex(_lblInfo_4, CType(4, Short))
			Me._lblInfo_4.Location = New System.Drawing.Point(520, 16)
			Me._lblInfo_4.Name = "_lblInfo_4"
			Me._lblInfo_4.Size = New System.Drawing.Size(43, 14)
			Me._lblInfo_4.TabIndex = 6
			Me._lblInfo_4.Tag = "9013"
			Me._lblInfo_4.Text = "version"
			Me._lblInfo_3.AutoSize = True
			Me.lblInfo.SetIndex(_lblInfo_3, CType(3, Short))
			Me._lblInfo_3.Location = New System.Drawing.Point(84, 16)
			Me._lblInfo_3.Name = "_lblInfo_3"
			Me._lblInfo_3.Size = New System.Drawing.Size(43, 14)
			Me._lblInfo_3.TabIndex = 5
			Me._lblInfo_3.Tag = "9013"
			Me._lblInfo_3.Text = "version"
			Me._lblInfo_0.AutoSize = True
			Me.lblInfo.SetIndex(_lblInfo_0, CType(0, Short))
			Me._lblInfo_0.Location = New System.Drawing.Point(21, 16)
			Me._lblInfo_0.Name = "_lblInfo_0"
			Me._lblInfo_0.Size = New System.Drawing.Size(43, 14)
			Me._lblInfo_0.TabIndex = 0
			Me._lblInfo_0.Tag = "9000"
			Me._lblInfo_0.Text = "modello"
			Me._fraOptDialler_3.BackColor = System.Drawing.SystemColors.Control
			Me._fraOptDialler_3.Controls.Add(_chkOptTelegest_6)
			Me._fraOptDialler_3.Controls.Add(_chkOptTelegest_5)
			Me._fraOptDialler_3.Controls.Add(_chkOptTelegest_4)
			Me._fraOptDialler_3.Controls.Add(_txtOptTelegest_2)
			Me._fraOptDialler_3.Controls.Add(_chkOptTelegest_3)
			Me._fraOptDialler_3.Controls.Add(_cmbOptTelegest_1)
			Me._fraOptDialler_3.Controls.Add(_txtOptTelegest_1)
			Me._fraOptDialler_3.Controls.Add(_chkOptTelegest_2)
			Me._fraOptDialler_3.Controls.Add(_txtOptTelegest_0)
			Me._fraOptDialler_3.Controls.Add(_chkOptTelegest_1)
			Me._fraOptDialler_3.Controls.Add(_cmbOptTelegest_0)
			Me._fraOptDialler_3.Controls.Add(_chkOptTelegest_0)
			Me._fraOptDialler_3.Controls.Add(_lblOptTelegest_4)
			Me._fraOptDialler_3.Controls.Add(_lblOptTelegest_3)
			Me._fraOptDialler_3.Controls.Add(_lblOptTelegest_2)
			Me._fraOptDialler_3.Controls.Add(_lblOptTelegest_1)
			Me._fraOptDialler_3.Controls.Add(_lblOptTelegest_0)
			Me._fraOptDialler_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._fraOptDialler_3.ForeColor = System.Drawing.SystemColors.ControlText
			Me.fraOptDialler.SetIndex(_fraOptDialler_3, CType(3, Short))
			Me._fraOptDialler_3.Location = New System.Drawing.Point(10, 318)
			Me._fraOptDialler_3.Name = "_fraOptDialler_3"
			Me._fraOptDialler_3.Padding = New System.Windows.Forms.Padding(0)
			Me._fraOptDialler_3.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._fraOptDialler_3.Size = New System.Drawing.Size(615, 138)
			Me._fraOptDialler_3.TabIndex = 763
			Me._fraOptDialler_3.TabStop = False
			Me._fraOptDialler_3.Tag = "1190"
			Me._fraOptDialler_3.Text = "Frame2"
			Me._fraOptDialler_3.Visible = False
			Me._txtOptTelegest_2.AcceptsReturn = True
			Me._txtOptTelegest_2.BackColor = System.Drawing.SystemColors.Window
			Me._txtOptTelegest_2.Cursor = System.Windows.Forms.Cursors.IBeam
			Me._txtOptTelegest_2.Enabled = False
			Me._txtOptTelegest_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._txtOptTelegest_2.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtOptTelegest.SetIndex(_txtOptTelegest_2, CType(2, Short))
			Me._txtOptTelegest_2.Location = New System.Drawing.Point(374, 104)
			Me._txtOptTelegest_2.MaxLength = 3
			Me._txtOptTelegest_2.Name = "_txtOptTelegest_2"
			Me._txtOptTelegest_2.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._txtOptTelegest_2.Size = New System.Drawing.Size(40, 20)
			Me._txtOptTelegest_2.TabIndex = 778
			Me._txtOptTelegest_2.Text = "000"
			Me._txtOptTelegest_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
			Me._txtOptTelegest_1.AcceptsReturn = True
			Me._txtOptTelegest_1.BackColor = System.Drawing.SystemColors.Window
			Me._txtOptTelegest_1.Cursor = System.Windows.Forms.Cursors.IBeam
			Me._txtOptTelegest_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._txtOptTelegest_1.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtOptTelegest.SetIndex(_txtOptTelegest_1, CType(1, Short))
			Me._txtOptTelegest_1.Location = New System.Drawing.Point(128, 83)
			Me._txtOptTelegest_1.MaxLength = 1
			Me._txtOptTelegest_1.Name = "_txtOptTelegest_1"
			Me._txtOptTelegest_1.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._txtOptTelegest_1.Size = New System.Drawing.Size(40, 20)
			Me._txtOptTelegest_1.TabIndex = 772
			Me._txtOptTelegest_1.Text = "0"
			Me._txtOptTelegest_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
			Me._txtOptTelegest_1.Visible = False
			Me._txtOptTelegest_0.AcceptsReturn = True
			Me._txtOptTelegest_0.BackColor = System.Drawing.SystemColors.Window
			Me._txtOptTelegest_0.Cursor = System.Windows.Forms.Cursors.IBeam
			Me._txtOptTelegest_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._txtOptTelegest_0.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtOptTelegest.SetIndex(_txtOptTelegest_0, CType(0, Short))
			Me._txtOptTelegest_0.Location = New System.Drawing.Point(374, 60)
			Me._txtOptTelegest_0.MaxLength = 1
			Me._txtOptTelegest_0.Name = "_txtOptTelegest_0"
			Me._txtOptTelegest_0.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._txtOptTelegest_0.Size = New System.Drawing.Size(40, 20)
			Me._txtOptTelegest_0.TabIndex = 769
			Me._txtOptTelegest_0.Text = "0"
			Me._txtOptTelegest_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
			Me._lblOptTelegest_4.AutoSize = True
			Me._lblOptTelegest_4.BackColor = System.Drawing.SystemColors.Control
			Me._lblOptTelegest_4.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblOptTelegest_4.Enabled = False
			Me._lblOptTelegest_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblOptTelegest_4.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblOptTelegest.SetIndex(_lblOptTelegest_4, CType(4, Short))
			Me._lblOptTelegest_4.Location = New System.Drawing.Point(267, 107)
			Me._lblOptTelegest_4.Name = "_lblOptTelegest_4"
			Me._lblOptTelegest_4.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblOptTelegest_4.Size = New System.Drawing.Size(101, 14)
			Me._lblOptTelegest_4.TabIndex = 777
			Me._lblOptTelegest_4.Tag = "1216"
			Me._lblOptTelegest_4.Text = "Codice Conferma **"
			Me._lblOptTelegest_3.BackColor = System.Drawing.SystemColors.Control
			Me._lblOptTelegest_3.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblOptTelegest_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblOptTelegest_3.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblOptTelegest.SetIndex(_lblOptTelegest_3, CType(3, Short))
			Me._lblOptTelegest_3.Location = New System.Drawing.Point(23, 107)
			Me._lblOptTelegest_3.Name = "_lblOptTelegest_3"
			Me._lblOptTelegest_3.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblOptTelegest_3.Size = New System.Drawing.Size(113, 19)
			Me._lblOptTelegest_3.TabIndex = 773
			Me._lblOptTelegest_3.Tag = "5623"
			Me._lblOptTelegest_3.Text = "Blocco Rubrica: ***"
			Me._lblOptTelegest_2.BackColor = System.Drawing.SystemColors.Control
			Me._lblOptTelegest_2.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblOptTelegest_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblOptTelegest_2.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblOptTelegest.SetIndex(_lblOptTelegest_2, CType(2, Short))
			Me._lblOptTelegest_2.Location = New System.Drawing.Point(21, 86)
			Me._lblOptTelegest_2.Name = "_lblOptTelegest_2"
			Me._lblOptTelegest_2.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblOptTelegest_2.Size = New System.Drawing.Size(113, 19)
			Me._lblOptTelegest_2.TabIndex = 771
			Me._lblOptTelegest_2.Text = "Tempo Blocco: ***"
			Me._lblOptTelegest_2.Visible = False
			Me._lblOptTelegest_1.BackColor = System.Drawing.SystemColors.Control
			Me._lblOptTelegest_1.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblOptTelegest_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblOptTelegest_1.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblOptTelegest.SetIndex(_lblOptTelegest_1, CType(1, Short))
			Me._lblOptTelegest_1.Location = New System.Drawing.Point(267, 63)
			Me._lblOptTelegest_1.Name = "_lblOptTelegest_1"
			Me._lblOptTelegest_1.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblOptTelegest_1.Size = New System.Drawing.Size(147, 21)
			Me._lblOptTelegest_1.TabIndex = 768
			Me._lblOptTelegest_1.Tag = "5621"
			Me._lblOptTelegest_1.Text = "Numero tentativi:***"
			Me._lblOptTelegest_0.BackColor = System.Drawing.SystemColors.Control
			Me._lblOptTelegest_0.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblOptTelegest_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblOptTelegest_0.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblOptTelegest.SetIndex(_lblOptTelegest_0, CType(0, Short))
			Me._lblOptTelegest_0.Location = New System.Drawing.Point(21, 40)
			Me._lblOptTelegest_0.Name = "_lblOptTelegest_0"
			Me._lblOptTelegest_0.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblOptTelegest_0.Size = New System.Drawing.Size(118, 19)
			Me._lblOptTelegest_0.TabIndex = 765
			Me._lblOptTelegest_0.Tag = "5625"
			Me._lblOptTelegest_0.Text = "Rete di Invio: ***"
			Me._fraOptDialler_2.BackColor = System.Drawing.SystemColors.Control
			Me._fraOptDialler_2.Controls.Add(_chkOptDialler_11)
			Me._fraOptDialler_2.Controls.Add(_cmbOptDialler_1)
			Me._fraOptDialler_2.Controls.Add(_lblOptDialler_2)
			Me._fraOptDialler_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._fraOptDialler_2.ForeColor = System.Drawing.SystemColors.ControlText
			Me.fraOptDialler.SetIndex(_fraOptDialler_2, CType(2, Short))
			Me._fraOptDialler_2.Location = New System.Drawing.Point(490, 16)
			Me._fraOptDialler_2.Name = "_fraOptDialler_2"
			Me._fraOptDialler_2.Padding = New System.Windows.Forms.Padding(0)
			Me._fraOptDialler_2.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._fraOptDialler_2.Size = New System.Drawing.Size(117, 90)
			Me._fraOptDialler_2.TabIndex = 361
			Me._fraOptDialler_2.TabStop = False
			Me._fraOptDialler_2.Tag = "1437"
			Me._fraOptDialler_2.Text = "Frame2"
			Me._lblOptDialler_2.BackColor = System.Drawing.SystemColors.Control
			Me._lblOptDialler_2.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblOptDialler_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblOptDialler_2.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblOptDialler.SetIndex(_lblOptDialler_2, CType(2, Short))
			Me._lblOptDialler_2.Location = New System.Drawing.Point(7, 42)
			Me._lblOptDialler_2.Name = "_lblOptDialler_2"
			Me._lblOptDialler_2.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblOptDialler_2.Size = New System.Drawing.Size(100, 21)
			Me._lblOptDialler_2.TabIndex = 364
			Me._lblOptDialler_2.Tag = "1435"
			Me._lblOptDialler_2.Text = "Label1"
			Me._fraOptDialler_1.BackColor = System.Drawing.SystemColors.Control
			Me._fraOptDialler_1.Controls.Add(txtCreditoSIM)
			Me._fraOptDialler_1.Controls.Add(dtpScadenzaSIM)
			Me._fraOptDialler_1.Controls.Add(_chkOptTelefono_0)
			Me._fraOptDialler_1.Controls.Add(_chkOptTelefono_1)
			Me._fraOptDialler_1.Controls.Add(_chkOptTelefono_2)
			Me._fraOptDialler_1.Controls.Add(_cmbOptDialler_0)
			Me._fraOptDialler_1.Controls.Add(_chkOptDialler_12)
			Me._fraOptDialler_1.Controls.Add(txtOptDialler)
			Me._fraOptDialler_1.Controls.Add(_chkOptDialler_10)
			Me._fraOptDialler_1.Controls.Add(_chkOptDialler_9)
			Me._fraOptDialler_1.Controls.Add(_chkOptDialler_8)
			Me._fraOptDialler_1.Controls.Add(_lblCreditoSIM_1)
			Me._fraOptDialler_1.Controls.Add(_lblCreditoSIM_0)
			Me._fraOptDialler_1.Controls.Add(_lblOptDialler_1)
			Me._fraOptDialler_1.Controls.Add(_lblOptDialler_0)
			Me._fraOptDialler_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._fraOptDialler_1.ForeColor = System.Drawing.SystemColors.ControlText
			Me.fraOptDialler.SetIndex(_fraOptDialler_1, CType(1, Short))
			Me._fraOptDialler_1.Location = New System.Drawing.Point(206, 16)
			Me._fraOptDialler_1.Name = "_fraOptDialler_1"
			Me._fraOptDialler_1.Padding = New System.Windows.Forms.Padding(0)
			Me._fraOptDialler_1.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._fraOptDialler_1.Size = New System.Drawing.Size(325, 177)
			Me._fraOptDialler_1.TabIndex = 352
			Me._fraOptDialler_1.TabStop = False
			Me._fraOptDialler_1.Tag = "1190"
			Me._fraOptDialler_1.Text = "Frame1"
			Me.txtCreditoSIM.AcceptsReturn = True
			Me.txtCreditoSIM.BackColor = System.Drawing.SystemColors.Window
			Me.txtCreditoSIM.Cursor = System.Windows.Forms.Cursors.IBeam
			Me.txtCreditoSIM.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.txtCreditoSIM.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtCreditoSIM.Location = New System.Drawing.Point(267, 81)
			Me.txtCreditoSIM.MaxLength = 3
			Me.txtCreditoSIM.Name = "txtCreditoSIM"
			Me.txtCreditoSIM.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.txtCreditoSIM.Size = New System.Drawing.Size(50, 20)
			Me.txtCreditoSIM.TabIndex = 730
			Me.txtCreditoSIM.Text = "0"
			Me.txtCreditoSIM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
			Me.txtCreditoSIM.Visible = False
			Me.dtpScadenzaSIM.CustomFormat = "dd/MM/yyyy"
			Me.dtpScadenzaSIM.Format = System.Windows.Forms.DateTimePickerFormat.Custom
			Me.dtpScadenzaSIM.Location = New System.Drawing.Point(177, 33)
			Me.dtpScadenzaSIM.Name = "dtpScadenzaSIM"
			Me.dtpScadenzaSIM.Size = New System.Drawing.Size(140, 20)
			Me.dtpScadenzaSIM.TabIndex = 727
			Me.dtpScadenzaSIM.Visible = False
			Me.txtOptDialler.AcceptsReturn = True
			Me.txtOptDialler.BackColor = System.Drawing.SystemColors.Window
			Me.txtOptDialler.Cursor = System.Windows.Forms.Cursors.IBeam
			Me.txtOptDialler.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.txtOptDialler.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtOptDialler.Location = New System.Drawing.Point(111, 115)
			Me.txtOptDialler.MaxLength = 2
			Me.txtOptDialler.Name = "txtOptDialler"
			Me.txtOptDialler.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.txtOptDialler.Size = New System.Drawing.Size(49, 20)
			Me.txtOptDialler.TabIndex = 357
			Me.txtOptDialler.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
			Me._lblCreditoSIM_1.BackColor = System.Drawing.SystemColors.Control
			Me._lblCreditoSIM_1.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblCreditoSIM_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblCreditoSIM_1.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblCreditoSIM.SetIndex(_lblCreditoSIM_1, CType(1, Short))
			Me._lblCreditoSIM_1.Location = New System.Drawing.Point(234, 84)
			Me._lblCreditoSIM_1.Name = "_lblCreditoSIM_1"
			Me._lblCreditoSIM_1.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblCreditoSIM_1.Size = New System.Drawing.Size(34, 21)
			Me._lblCreditoSIM_1.TabIndex = 729
			Me._lblCreditoSIM_1.Tag = "5635"
			Me._lblCreditoSIM_1.Text = "Euro***"
			Me._lblCreditoSIM_1.Visible = False
			Me._lblCreditoSIM_0.BackColor = System.Drawing.SystemColors.Control
			Me._lblCreditoSIM_0.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblCreditoSIM_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblCreditoSIM_0.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblCreditoSIM.SetIndex(_lblCreditoSIM_0, CType(0, Short))
			Me._lblCreditoSIM_0.Location = New System.Drawing.Point(174, 84)
			Me._lblCreditoSIM_0.Name = "_lblCreditoSIM_0"
			Me._lblCreditoSIM_0.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblCreditoSIM_0.Size = New System.Drawing.Size(54, 21)
			Me._lblCreditoSIM_0.TabIndex = 728
			Me._lblCreditoSIM_0.Tag = "5634"
			Me._lblCreditoSIM_0.Text = "Soglia:***"
			Me._lblCreditoSIM_0.Visible = False
			Me._lblOptDialler_1.BackColor = System.Drawing.SystemColors.Control
			Me._lblOptDialler_1.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblOptDialler_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblOptDialler_1.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblOptDialler.SetIndex(_lblOptDialler_1, CType(1, Short))
			Me._lblOptDialler_1.Location = New System.Drawing.Point(5, 140)
			Me._lblOptDialler_1.Name = "_lblOptDialler_1"
			Me._lblOptDialler_1.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblOptDialler_1.Size = New System.Drawing.Size(100, 29)
			Me._lblOptDialler_1.TabIndex = 360
			Me._lblOptDialler_1.Tag = "1433"
			Me._lblOptDialler_1.Text = "Label1"
			Me._lblOptDialler_0.BackColor = System.Drawing.Color.Transparent
			Me._lblOptDialler_0.Cursor = System.Windows.Forms.Cursors.Default
			Me._lblOptDialler_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._lblOptDialler_0.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblOptDialler.SetIndex(_lblOptDialler_0, CType(0, Short))
			Me._lblOptDialler_0.Location = New System.Drawing.Point(5, 112)
			Me._lblOptDialler_0.Name = "_lblOptDialler_0"
			Me._lblOptDialler_0.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._lblOptDialler_0.Size = New System.Drawing.Size(102, 31)
			Me._lblOptDialler_0.TabIndex = 356
			Me._lblOptDialler_0.Tag = "1424"
			Me._lblOptDialler_0.Text = "Label1"
			Me._fraOptDialler_0.BackColor = System.Drawing.SystemColors.Control
			Me._fraOptDialler_0.Controls.Add(_fraOptDialler_1)
			Me._fraOptDialler_0.Controls.Add(_fraOptDialler_2)
			Me._fraOptDialler_0.Controls.Add(_chkOptDialler_7)
			Me._fraOptDialler_0.Controls.Add(_chkOptDialler_6)
			Me._fraOptDialler_0.Controls.Add(_chkOptDialler_5)
			Me._fraOptDialler_0.Controls.Add(_chkOptDialler_4)
			Me._fraOptDialler_0.Controls.Add(_chkOptDialler_3)
			Me._fraOptDialler_0.Controls.Add(_chkOptDialler_2)
			Me._fraOptDialler_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._fraOptDialler_0.ForeColor = System.Drawing.SystemColors.ControlText
			Me.fraOptDialler.SetIndex(_fraOptDialler_0, CType(0, Short))
			Me._fraOptDialler_0.Location = New System.Drawing.Point(10, 116)
			Me._fraOptDialler_0.Name = "_fraOptDialler_0"
			Me._fraOptDialler_0.Padding = New System.Windows.Forms.Padding(0)
			Me._fraOptDialler_0.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._fraOptDialler_0.Size = New System.Drawing.Size(615, 196)
			Me._fraOptDialler_0.TabIndex = 344
			Me._fraOptDialler_0.TabStop = False
			Me._fraOptDialler_0.Tag = "1418"
			Me._fraOptDialler_0.Text = "Frame1"
			Me._fraOpzioniTastiera_4.BackColor = System.Drawing.SystemColors.Control
			Me._fraOpzioniTastiera_4.Controls.Add(_chkBZTastiera_4)
			Me._fraOpzioniTastiera_4.Controls.Add(_chkBZTastiera_3)
			Me._fraOpzioniTastiera_4.Controls.Add(_chkBZTastiera_2)
			Me._fraOpzioniTastiera_4.Controls.Add(_chkBZTastiera_1)
			Me._fraOpzioniTastiera_4.Controls.Add(_chkBZTastiera_0)
			Me._fraOpzioniTastiera_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._fraOpzioniTastiera_4.ForeColor = System.Drawing.SystemColors.ControlText
			Me.fraOpzioniTastiera.SetIndex(_fraOpzioniTastiera_4, CType(4, Short))
			Me._fraOpzioniTastiera_4.Location = New System.Drawing.Point(13, 272)
			Me._fraOpzioniTastiera_4.Name = "_fraOpzioniTastiera_4"
			Me._fraOpzioniTastiera_4.Padding = New System.Windows.Forms.Padding(0)
			Me._fraOpzioniTastiera_4.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._fraOpzioniTastiera_4.Size = New System.Drawing.Size(140, 154)
			Me._fraOpzioniTastiera_4.TabIndex = 140
			Me._fraOpzioniTastiera_4.TabStop = False
			Me._fraOpzioniTastiera_4.Text = "Buzzer"
			Me._fraOpzioniTastiera_2.BackColor = System.Drawing.SystemColors.Control
			Me._fraOpzioniTastiera_2.Controls.Add(_optRLLED_2)
			Me._fraOpzioniTastiera_2.Controls.Add(_optRLLED_1)
			Me._fraOpzioniTastiera_2.Controls.Add(_optRLLED_0)
			Me._fraOpzioniTastiera_2.Controls.Add(_fraUscita_7)
			Me._fraOpzioniTastiera_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._fraOpzioniTastiera_2.ForeColor = System.Drawing.SystemColors.ControlText
			Me.fraOpzioniTastiera.SetIndex(_fraOpzioniTastiera_2, CType(2, Short))
			Me._fraOpzioniTastiera_2.Location = New System.Drawing.Point(306, 172)
			Me._fraOpzioniTastiera_2.Name = "_fraOpzioniTastiera_2"
			Me._fraOpzioniTastiera_2.Padding = New System.Windows.Forms.Padding(0)
			Me._fraOpzioniTastiera_2.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._fraOpzioniTastiera_2.Size = New System.Drawing.Size(140, 100)
			Me._fraOpzioniTastiera_2.TabIndex = 139
			Me._fraOpzioniTastiera_2.TabStop = False
			Me._fraOpzioniTastiera_2.Text = "LED"
			Me._optRLLED_2.BackColor = System.Drawing.SystemColors.Control
			Me._optRLLED_2.Cursor = System.Windows.Forms.Cursors.Default
			Me._optRLLED_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._optRLLED_2.ForeColor = System.Drawing.SystemColors.ControlText
			Me.optRLLED.SetIndex(_optRLLED_2, CType(2, Short))
			Me._optRLLED_2.Location = New System.Drawing.Point(14, 67)
			Me._optRLLED_2.Name = "_optRLLED_2"
			Me._optRLLED_2.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._optRLLED_2.Size = New System.Drawing.Size(120, 17)
			Me._optRLLED_2.TabIndex = 149
			Me._optRLLED_2.TabStop = True
			Me._optRLLED_2.Tag = "1234"
			Me._optRLLED_2.Text = "Mai **"
			Me._optRLLED_2.UseVisualStyleBackColor = False
			Me._optRLLED_1.BackColor = System.Drawing.SystemColors.Control
			Me._optRLLED_1.Cursor = System.Windows.Forms.Cursors.Default
			Me._optRLLED_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._optRLLED_1.ForeColor = System.Drawing.SystemColors.ControlText
			Me.optRLLED.SetIndex(_optRLLED_1, CType(1, Short))
			Me._optRLLED_1.Location = New System.Drawing.Point(14, 47)
			Me._optRLLED_1.Name = "_optRLLED_1"
			Me._optRLLED_1.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._optRLLED_1.Size = New System.Drawing.Size(120, 17)
			Me._optRLLED_1.TabIndex = 148
			Me._optRLLED_1.TabStop = True
			Me._optRLLED_1.Tag = "1233"
			Me._optRLLED_1.Text = "Sempre **"
			Me._optRLLED_1.UseVisualStyleBackColor = False
			Me._optRLLED_0.BackColor = System.Drawing.SystemColors.Control
			Me._optRLLED_0.Cursor = System.Windows.Forms.Cursors.Default
			Me._optRLLED_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._optRLLED_0.ForeColor = System.Drawing.SystemColors.ControlText
			Me.optRLLED.SetIndex(_optRLLED_0, CType(0, Short))
			Me._optRLLED_0.Location = New System.Drawing.Point(14, 27)
			Me._optRLLED_0.Name = "_optRLLED_0"
			Me._optRLLED_0.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._optRLLED_0.Size = New System.Drawing.Size(120, 17)
			Me._optRLLED_0.TabIndex = 147
			Me._optRLLED_0.TabStop = True
			Me._optRLLED_0.Tag = "1232"
			Me._optRLLED_0.Text = "A Tempo **"
			Me._optRLLED_0.UseVisualStyleBackColor = False
			Me._fraUscita_7.BackColor = System.Drawing.SystemColors.Control
			Me._fraUscita_7.Controls.Add(_cmbHms_2)
			Me._fraUscita_7.Controls.Add(_txtUscita_4)
			Me._fraUscita_7.Controls.Add(_UpDownUscita_2)
			Me._fraUscita_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._fraUscita_7.ForeColor = System.Drawing.SystemColors.ControlText
			Me.fraUscita.SetIndex(_fraUscita_7, CType(7, Short))
			Me._fraUscita_7.Location = New System.Drawing.Point(0, 0)
			Me._fraUscita_7.Name = "_fraUscita_7"
			Me._fraUscita_7.Padding = New System.Windows.Forms.Padding(0)
			Me._fraUscita_7.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._fraUscita_7.Size = New System.Drawing.Size(134, 65)
			Me._fraUscita_7.TabIndex = 537
			Me._fraUscita_7.TabStop = False
			Me._fraUscita_7.Tag = "1172"
			Me._fraUscita_7.Text = "Tempo Att**"
			Me._fraUscita_7.Visible = False
			Me._txtUscita_4.AcceptsReturn = True
			Me._txtUscita_4.BackColor = System.Drawing.SystemColors.Window
			Me._txtUscita_4.Cursor = System.Windows.Forms.Cursors.IBeam
			Me._txtUscita_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._txtUscita_4.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtUscita.SetIndex(_txtUscita_4, CType(4, Short))
			Me._txtUscita_4.Location = New System.Drawing.Point(7, 27)
			Me._txtUscita_4.MaxLength = 0
			Me._txtUscita_4.Name = "_txtUscita_4"
			Me._txtUscita_4.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._txtUscita_4.Size = New System.Drawing.Size(51, 20)
			Me._txtUscita_4.TabIndex = 538
			Me._txtUscita_4.Text = "0"
			Me._txtUscita_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
			Me.UpDownUscita.SetIndex(_UpDownUscita_2, CType(2, Short))
			Me._UpDownUscita_2.Location = New System.Drawing.Point(60, 27)
			Me._UpDownUscita_2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
			Me._UpDownUscita_2.Name = "_UpDownUscita_2"
			Me._UpDownUscita_2.Size = New System.Drawing.Size(17, 20)
			Me._UpDownUscita_2.TabIndex = 540
			Me._fraOpzioniTastiera_3.BackColor = System.Drawing.SystemColors.Control
			Me._fraOpzioniTastiera_3.Controls.Add(_optRLTime_3)
			Me._fraOpzioniTastiera_3.Controls.Add(_optRLTime_2)
			Me._fraOpzioniTastiera_3.Controls.Add(_optRLTime_1)
			Me._fraOpzioniTastiera_3.Controls.Add(_optRLTime_0)
			Me._fraOpzioniTastiera_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._fraOpzioniTastiera_3.ForeColor = System.Drawing.SystemColors.ControlText
			Me.fraOpzioniTastiera.SetIndex(_fraOpzioniTastiera_3, CType(3, Short))
			Me._fraOpzioniTastiera_3.Location = New System.Drawing.Point(453, 172)
			Me._fraOpzioniTastiera_3.Name = "_fraOpzioniTastiera_3"
			Me._fraOpzioniTastiera_3.Padding = New System.Windows.Forms.Padding(0)
			Me._fraOpzioniTastiera_3.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._fraOpzioniTastiera_3.Size = New System.Drawing.Size(140, 100)
			Me._fraOpzioniTastiera_3.TabIndex = 138
			Me._fraOpzioniTastiera_3.TabStop = False
			Me._fraOpzioniTastiera_3.Tag = "1231"
			Me._fraOpzioniTastiera_3.Text = "Tempo Retroilluminazione **"
			Me._optRLTime_3.BackColor = System.Drawing.SystemColors.Control
			Me._optRLTime_3.Cursor = System.Windows.Forms.Cursors.Default
			Me._optRLTime_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._optRLTime_3.ForeColor = System.Drawing.SystemColors.ControlText
			Me.optRLTime.SetIndex(_optRLTime_3, CType(3, Short))
			Me._optRLTime_3.Location = New System.Drawing.Point(20, 76)
			Me._optRLTime_3.Name = "_optRLTime_3"
			Me._optRLTime_3.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._optRLTime_3.Size = New System.Drawing.Size(100, 17)
			Me._optRLTime_3.TabIndex = 153
			Me._optRLTime_3.TabStop = True
			Me._optRLTime_3.Tag = "1238"
			Me._optRLTime_3.Text = "60 s."
			Me._optRLTime_3.UseVisualStyleBackColor = False
			Me._optRLTime_2.BackColor = System.Drawing.SystemColors.Control
			Me._optRLTime_2.Cursor = System.Windows.Forms.Cursors.Default
			Me._optRLTime_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._optRLTime_2.ForeColor = System.Drawing.SystemColors.ControlText
			Me.optRLTime.SetIndex(_optRLTime_2, CType(2, Short))
			Me._optRLTime_2.Location = New System.Drawing.Point(20, 56)
			Me._optRLTime_2.Name = "_optRLTime_2"
			Me._optRLTime_2.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._optRLTime_2.Size = New System.Drawing.Size(100, 17)
			Me._optRLTime_2.TabIndex = 152
			Me._optRLTime_2.TabStop = True
			Me._optRLTime_2.Tag = "1237"
			Me._optRLTime_2.Text = "45 s."
			Me._optRLTime_2.UseVisualStyleBackColor = False
			Me._optRLTime_1.BackColor = System.Drawing.SystemColors.Control
			Me._optRLTime_1.Cursor = System.Windows.Forms.Cursors.Default
			Me._optRLTime_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._optRLTime_1.ForeColor = System.Drawing.SystemColors.ControlText
			Me.optRLTime.SetIndex(_optRLTime_1, CType(1, Short))
			Me._optRLTime_1.Location = New System.Drawing.Point(20, 36)
			Me._optRLTime_1.Name = "_optRLTime_1"
			Me._optRLTime_1.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._optRLTime_1.Size = New System.Drawing.Size(100, 17)
			Me._optRLTime_1.TabIndex = 151
			Me._optRLTime_1.TabStop = True
			Me._optRLTime_1.Tag = "1236"
			Me._optRLTime_1.Text = "30 s."
			Me._optRLTime_1.UseVisualStyleBackColor = False
			Me._optRLTime_0.BackColor = System.Drawing.SystemColors.Control
			Me._optRLTime_0.Cursor = System.Windows.Forms.Cursors.Default
			Me._optRLTime_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._optRLTime_0.ForeColor = System.Drawing.SystemColors.ControlText
			Me.optRLTime.SetIndex(_optRLTime_0, CType(0, Short))
			Me._optRLTime_0.Location = New System.Drawing.Point(20, 16)
			Me._optRLTime_0.Name = "_optRLTime_0"
			Me._optRLTime_0.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._optRLTime_0.Size = New System.Drawing.Size(100, 17)
			Me._optRLTime_0.TabIndex = 150
			Me._optRLTime_0.TabStop = True
			Me._optRLTime_0.Tag = "1235"
			Me._optRLTime_0.Text = "15 s."
			Me._optRLTime_0.UseVisualStyleBackColor = False
			Me._fraOpzioniTastiera_1.BackColor = System.Drawing.SystemColors.Control
			Me._fraOpzioniTastiera_1.Controls.Add(_optRLLCD_2)
			Me._fraOpzioniTastiera_1.Controls.Add(_optRLLCD_1)
			Me._fraOpzioniTastiera_1.Controls.Add(_optRLLCD_0)
			Me._fraOpzioniTastiera_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._fraOpzioniTastiera_1.ForeColor = System.Drawing.SystemColors.ControlText
			Me.fraOpzioniTastiera.SetIndex(_fraOpzioniTastiera_1, CType(1, Short))
			Me._fraOpzioniTastiera_1.Location = New System.Drawing.Point(159, 172)
			Me._fraOpzioniTastiera_1.Name = "_fraOpzioniTastiera_1"
			Me._fraOpzioniTastiera_1.Padding = New System.Windows.Forms.Padding(0)
			Me._fraOpzioniTastiera_1.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._fraOpzioniTastiera_1.Size = New System.Drawing.Size(140, 100)
			Me._fraOpzioniTastiera_1.TabIndex = 137
			Me._fraOpzioniTastiera_1.TabStop = False
			Me._fraOpzioniTastiera_1.Tag = "1230"
			Me._fraOpzioniTastiera_1.Text = "Retroilluminazione LCD**"
			Me._optRLLCD_2.BackColor = System.Drawing.SystemColors.Control
			Me._optRLLCD_2.Cursor = System.Windows.Forms.Cursors.Default
			Me._optRLLCD_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._optRLLCD_2.ForeColor = System.Drawing.SystemColors.ControlText
			Me.optRLLCD.SetIndex(_optRLLCD_2, CType(2, Short))
			Me._optRLLCD_2.Location = New System.Drawing.Point(17, 67)
			Me._optRLLCD_2.Name = "_optRLLCD_2"
			Me._optRLLCD_2.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._optRLLCD_2.Size = New System.Drawing.Size(120, 17)
			Me._optRLLCD_2.TabIndex = 146
			Me._optRLLCD_2.TabStop = True
			Me._optRLLCD_2.Tag = "1234"
			Me._optRLLCD_2.Text = "Mai **"
			Me._optRLLCD_2.UseVisualStyleBackColor = False
			Me._optRLLCD_1.BackColor = System.Drawing.SystemColors.Control
			Me._optRLLCD_1.Cursor = System.Windows.Forms.Cursors.Default
			Me._optRLLCD_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._optRLLCD_1.ForeColor = System.Drawing.SystemColors.ControlText
			Me.optRLLCD.SetIndex(_optRLLCD_1, CType(1, Short))
			Me._optRLLCD_1.Location = New System.Drawing.Point(17, 47)
			Me._optRLLCD_1.Name = "_optRLLCD_1"
			Me._optRLLCD_1.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._optRLLCD_1.Size = New System.Drawing.Size(120, 17)
			Me._optRLLCD_1.TabIndex = 145
			Me._optRLLCD_1.TabStop = True
			Me._optRLLCD_1.Tag = "1233"
			Me._optRLLCD_1.Text = "Sempre **"
			Me._optRLLCD_1.UseVisualStyleBackColor = False
			Me._optRLLCD_0.BackColor = System.Drawing.SystemColors.Control
			Me._optRLLCD_0.Cursor = System.Windows.Forms.Cursors.Default
			Me._optRLLCD_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._optRLLCD_0.ForeColor = System.Drawing.SystemColors.ControlText
			Me.optRLLCD.SetIndex(_optRLLCD_0, CType(0, Short))
			Me._optRLLCD_0.Location = New System.Drawing.Point(17, 27)
			Me._optRLLCD_0.Name = "_optRLLCD_0"
			Me._optRLLCD_0.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._optRLLCD_0.Size = New System.Drawing.Size(120, 17)
			Me._optRLLCD_0.TabIndex = 144
			Me._optRLLCD_0.TabStop = True
			Me._optRLLCD_0.Tag = "1232"
			Me._optRLLCD_0.Text = "A Tempo **"
			Me._optRLLCD_0.UseVisualStyleBackColor = False
			Me._fraOpzioniTastiera_0.BackColor = System.Drawing.SystemColors.Control
			Me._fraOpzioniTastiera_0.Controls.Add(_optRLTastiera_2)
			Me._fraOpzioniTastiera_0.Controls.Add(_optRLTastiera_1)
			Me._fraOpzioniTastiera_0.Controls.Add(_optRLTastiera_0)
			Me._fraOpzioniTastiera_0.Controls.Add(_fraUscita_5)
			Me._fraOpzioniTastiera_0.Controls.Add(_fraUscita_6)
			Me._fraOpzioniTastiera_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._fraOpzioniTastiera_0.ForeColor = System.Drawing.SystemColors.ControlText
			Me.fraOpzioniTastiera.SetIndex(_fraOpzioniTastiera_0, CType(0, Short))
			Me._fraOpzioniTastiera_0.Location = New System.Drawing.Point(13, 172)
			Me._fraOpzioniTastiera_0.Name = "_fraOpzioniTastiera_0"
			Me._fraOpzioniTastiera_0.Padding = New System.Windows.Forms.Padding(0)
			Me._fraOpzioniTastiera_0.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._fraOpzioniTastiera_0.Size = New System.Drawing.Size(140, 100)
			Me._fraOpzioniTastiera_0.TabIndex = 136
			Me._fraOpzioniTastiera_0.TabStop = False
			Me._fraOpzioniTastiera_0.Tag = "1229"
			Me._fraOpzioniTastiera_0.Text = "Retroilluminazione Tasti **"
			Me._optRLTastiera_2.BackColor = System.Drawing.SystemColors.Control
			Me._optRLTastiera_2.Cursor = System.Windows.Forms.Cursors.Default
			Me._optRLTastiera_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._optRLTastiera_2.ForeColor = System.Drawing.SystemColors.ControlText
			Me.optRLTastiera.SetIndex(_optRLTastiera_2, CType(2, Short))
			Me._optRLTastiera_2.Location = New System.Drawing.Point(11, 67)
			Me._optRLTastiera_2.Name = "_optRLTastiera_2"
			Me._optRLTastiera_2.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._optRLTastiera_2.Size = New System.Drawing.Size(120, 17)
			Me._optRLTastiera_2.TabIndex = 143
			Me._optRLTastiera_2.TabStop = True
			Me._optRLTastiera_2.Tag = "1234"
			Me._optRLTastiera_2.Text = "Mari **"
			Me._optRLTastiera_2.UseVisualStyleBackColor = False
			Me._optRLTastiera_1.BackColor = System.Drawing.SystemColors.Control
			Me._optRLTastiera_1.Cursor = System.Windows.Forms.Cursors.Default
			Me._optRLTastiera_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._optRLTastiera_1.ForeColor = System.Drawing.SystemColors.ControlText
			Me.optRLTastiera.SetIndex(_optRLTastiera_1, CType(1, Short))
			Me._optRLTastiera_1.Location = New System.Drawing.Point(11, 47)
			Me._optRLTastiera_1.Name = "_optRLTastiera_1"
			Me._optRLTastiera_1.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._optRLTastiera_1.Size = New System.Drawing.Size(120, 17)
			Me._optRLTastiera_1.TabIndex = 142
			Me._optRLTastiera_1.TabStop = True
			Me._optRLTastiera_1.Tag = "1233"
			Me._optRLTastiera_1.Text = "Sempre **"
			Me._optRLTastiera_1.UseVisualStyleBackColor = False
			Me._optRLTastiera_0.BackColor = System.Drawing.SystemColors.Control
			Me._optRLTastiera_0.Cursor = System.Windows.Forms.Cursors.Default
			Me._optRLTastiera_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._optRLTastiera_0.ForeColor = System.Drawing.SystemColors.ControlText
			Me.optRLTastiera.SetIndex(_optRLTastiera_0, CType(0, Short))
			Me._optRLTastiera_0.Location = New System.Drawing.Point(11, 27)
			Me._optRLTastiera_0.Name = "_optRLTastiera_0"
			Me._optRLTastiera_0.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._optRLTastiera_0.Size = New System.Drawing.Size(120, 17)
			Me._optRLTastiera_0.TabIndex = 141
			Me._optRLTastiera_0.TabStop = True
			Me._optRLTastiera_0.Tag = "1232"
			Me._optRLTastiera_0.Text = "A Tempo **"
			Me._optRLTastiera_0.UseVisualStyleBackColor = False
			Me._fraUscita_5.BackColor = System.Drawing.SystemColors.Control
			Me._fraUscita_5.Controls.Add(_optStatoLed_0)
			Me._fraUscita_5.Controls.Add(_optStatoLed_1)
			Me._fraUscita_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._fraUscita_5.ForeColor = System.Drawing.SystemColors.ControlText
			Me.fraUscita.SetIndex(_fraUscita_5, CType(5, Short))
			Me._fraUscita_5.Location = New System.Drawing.Point(0, 0)
			Me._fraUscita_5.Name = "_fraUscita_5"
			Me._fraUscita_5.Padding = New System.Windows.Forms.Padding(0)
			Me._fraUscita_5.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._fraUscita_5.Size = New System.Drawing.Size(110, 65)
			Me._fraUscita_5.TabIndex = 544
			Me._fraUscita_5.TabStop = False
			Me._fraUscita_5.Tag = "1163"
			Me._fraUscita_5.Text = "Stato **"
			Me._fraUscita_5.Visible = False
			Me._optStatoLed_0.BackColor = System.Drawing.SystemColors.Control
			Me._optStatoLed_0.Cursor = System.Windows.Forms.Cursors.Default
			Me._optStatoLed_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me._optStatoLed_0.ForeColor = System.Drawing.SystemColors.ControlText
			Me.optStatoLed.SetIndex(_optStatoLed_0, CType(0, Short))
			Me._optStatoLed_0.Location = New System.Drawing.Point(7, 40)
			Me._optStatoLed_0.Name = "_optStatoLed_0"
		End Sub
#End Region
End Class
