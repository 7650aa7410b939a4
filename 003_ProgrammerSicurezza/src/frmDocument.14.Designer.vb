Partial Class frmDocument
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart8()
		Me._optTipoAzione_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optTipoAzione_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optTipoAzione_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTipoAzione.SetIndex(Me._optTipoAzione_2, CType(2, Short))
		Me._optTipoAzione_2.Location = New System.Drawing.Point(7, 60)
		Me._optTipoAzione_2.Name = "_optTipoAzione_2"
		Me._optTipoAzione_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optTipoAzione_2.Size = New System.Drawing.Size(150, 17)
		Me._optTipoAzione_2.TabIndex = 286
		Me._optTipoAzione_2.TabStop = True
		Me._optTipoAzione_2.Tag = "1255"
		Me._optTipoAzione_2.Text = "Disinserimento*"
		Me._optTipoAzione_2.UseVisualStyleBackColor = False
		Me._optTipoAzione_1.BackColor = System.Drawing.SystemColors.Control
		Me._optTipoAzione_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optTipoAzione_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optTipoAzione_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTipoAzione.SetIndex(Me._optTipoAzione_1, CType(1, Short))
		Me._optTipoAzione_1.Location = New System.Drawing.Point(7, 40)
		Me._optTipoAzione_1.Name = "_optTipoAzione_1"
		Me._optTipoAzione_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optTipoAzione_1.Size = New System.Drawing.Size(150, 17)
		Me._optTipoAzione_1.TabIndex = 285
		Me._optTipoAzione_1.TabStop = True
		Me._optTipoAzione_1.Tag = "1254"
		Me._optTipoAzione_1.Text = "Inserimento*"
		Me._optTipoAzione_1.UseVisualStyleBackColor = False
		Me._optTipoAzione_0.BackColor = System.Drawing.SystemColors.Control
		Me._optTipoAzione_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optTipoAzione_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optTipoAzione_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTipoAzione.SetIndex(Me._optTipoAzione_0, CType(0, Short))
		Me._optTipoAzione_0.Location = New System.Drawing.Point(7, 20)
		Me._optTipoAzione_0.Name = "_optTipoAzione_0"
		Me._optTipoAzione_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optTipoAzione_0.Size = New System.Drawing.Size(150, 17)
		Me._optTipoAzione_0.TabIndex = 284
		Me._optTipoAzione_0.TabStop = True
		Me._optTipoAzione_0.Tag = "1249"
		Me._optTipoAzione_0.Text = "Nessuna azione*"
		Me._optTipoAzione_0.UseVisualStyleBackColor = False
		Me._lblAzione_5.BackColor = System.Drawing.Color.Transparent
		Me._lblAzione_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblAzione_5.Enabled = False
		Me._lblAzione_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblAzione_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAzione.SetIndex(Me._lblAzione_5, CType(5, Short))
		Me._lblAzione_5.Location = New System.Drawing.Point(163, 14)
		Me._lblAzione_5.Name = "_lblAzione_5"
		Me._lblAzione_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblAzione_5.Size = New System.Drawing.Size(119, 15)
		Me._lblAzione_5.TabIndex = 289
		Me._lblAzione_5.Tag = "1383"
		Me._lblAzione_5.Text = "***"
		Me._fraAzioni_0.BackColor = System.Drawing.SystemColors.Control
		Me._fraAzioni_0.Controls.Add(_dtpDataAzione_2)
		Me._fraAzioni_0.Controls.Add(_chkAzioneWeek_7)
		Me._fraAzioni_0.Controls.Add(_chkAzioneWeek_6)
		Me._fraAzioni_0.Controls.Add(_chkAzioneWeek_5)
		Me._fraAzioni_0.Controls.Add(_chkAzioneWeek_4)
		Me._fraAzioni_0.Controls.Add(_chkAzioneWeek_3)
		Me._fraAzioni_0.Controls.Add(_chkAzioneWeek_2)
		Me._fraAzioni_0.Controls.Add(_chkAzioneWeek_1)
		Me._fraAzioni_0.Controls.Add(_fraAzioni_1)
		Me._fraAzioni_0.Controls.Add(_dtpDataAzione_0)
		Me._fraAzioni_0.Controls.Add(_chkAzioneWeek_0)
		Me._fraAzioni_0.Controls.Add(_optAzioni_1)
		Me._fraAzioni_0.Controls.Add(_optAzioni_0)
		Me._fraAzioni_0.Controls.Add(_dtpDataAzione_1)
		Me._fraAzioni_0.Controls.Add(_lblAzioneTipo_1)
		Me._fraAzioni_0.Controls.Add(_lblAzioneTipo_0)
		Me._fraAzioni_0.Controls.Add(_lblAzione_4)
		Me._fraAzioni_0.Controls.Add(_lblAzione_3)
		Me._fraAzioni_0.Controls.Add(_lblAzione_2)
		Me._fraAzioni_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraAzioni_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAzioni.SetIndex(Me._fraAzioni_0, CType(0, Short))
		Me._fraAzioni_0.Location = New System.Drawing.Point(13, 62)
		Me._fraAzioni_0.Name = "_fraAzioni_0"
		Me._fraAzioni_0.Padding = New System.Windows.Forms.Padding(0)
		Me._fraAzioni_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraAzioni_0.Size = New System.Drawing.Size(442, 288)
		Me._fraAzioni_0.TabIndex = 274
		Me._fraAzioni_0.TabStop = False
		Me._fraAzioni_0.Tag = "1370"
		Me._fraAzioni_0.Text = "Frame1"
		Me._dtpDataAzione_2.CustomFormat = "HH:mm"
		Me._dtpDataAzione_2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me._dtpDataAzione_2.Location = New System.Drawing.Point(246, 105)
		Me._dtpDataAzione_2.Name = "_dtpDataAzione_2"
		Me._dtpDataAzione_2.ShowUpDown = True
		Me._dtpDataAzione_2.Size = New System.Drawing.Size(188, 20)
		Me._dtpDataAzione_2.TabIndex = 479
		Me._dtpDataAzione_2.Tag = 2
		Me._dtpDataAzione_0.CustomFormat = "dd/MM/yyyy"
		Me._dtpDataAzione_0.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me._dtpDataAzione_0.Location = New System.Drawing.Point(246, 44)
		Me._dtpDataAzione_0.Name = "_dtpDataAzione_0"
		Me._dtpDataAzione_0.Size = New System.Drawing.Size(188, 20)
		Me._dtpDataAzione_0.TabIndex = 281
		Me._dtpDataAzione_0.Tag = 0
		Me._optAzioni_1.BackColor = System.Drawing.SystemColors.Control
		Me._optAzioni_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optAzioni_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optAzioni_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAzioni.SetIndex(Me._optAzioni_1, CType(1, Short))
		Me._optAzioni_1.Location = New System.Drawing.Point(160, 20)
		Me._optAzioni_1.Name = "_optAzioni_1"
		Me._optAzioni_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optAzioni_1.Size = New System.Drawing.Size(100, 20)
		Me._optAzioni_1.TabIndex = 276
		Me._optAzioni_1.TabStop = True
		Me._optAzioni_1.Tag = "1372"
		Me._optAzioni_1.Text = "Periodo **"
		Me._optAzioni_1.UseVisualStyleBackColor = False
		Me._optAzioni_0.BackColor = System.Drawing.SystemColors.Control
		Me._optAzioni_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optAzioni_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optAzioni_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAzioni.SetIndex(Me._optAzioni_0, CType(0, Short))
		Me._optAzioni_0.Location = New System.Drawing.Point(17, 20)
		Me._optAzioni_0.Name = "_optAzioni_0"
		Me._optAzioni_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optAzioni_0.Size = New System.Drawing.Size(159, 20)
		Me._optAzioni_0.TabIndex = 275
		Me._optAzioni_0.TabStop = True
		Me._optAzioni_0.Tag = "1371"
		Me._optAzioni_0.Text = "Settimanale **"
		Me._optAzioni_0.UseVisualStyleBackColor = False
		Me._dtpDataAzione_1.CustomFormat = "dd/MM/yyyy"
		Me._dtpDataAzione_1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me._dtpDataAzione_1.Location = New System.Drawing.Point(246, 75)
		Me._dtpDataAzione_1.Name = "_dtpDataAzione_1"
		Me._dtpDataAzione_1.Size = New System.Drawing.Size(188, 20)
		Me._dtpDataAzione_1.TabIndex = 282
		Me._dtpDataAzione_1.Tag = 1
		Me._lblAzioneTipo_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblAzioneTipo_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblAzioneTipo_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblAzioneTipo_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAzioneTipo.SetIndex(Me._lblAzioneTipo_1, CType(1, Short))
		Me._lblAzioneTipo_1.Location = New System.Drawing.Point(160, 20)
		Me._lblAzioneTipo_1.Name = "_lblAzioneTipo_1"
		Me._lblAzioneTipo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblAzioneTipo_1.Size = New System.Drawing.Size(100, 16)
		Me._lblAzioneTipo_1.TabIndex = 713
		Me._lblAzioneTipo_1.Tag = "1372"
		Me._lblAzioneTipo_1.Text = "Periodo **"
		Me._lblAzioneTipo_1.Visible = False
		Me._lblAzioneTipo_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblAzioneTipo_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblAzioneTipo_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblAzioneTipo_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAzioneTipo.SetIndex(Me._lblAzioneTipo_0, CType(0, Short))
		Me._lblAzioneTipo_0.Location = New System.Drawing.Point(14, 20)
		Me._lblAzioneTipo_0.Name = "_lblAzioneTipo_0"
		Me._lblAzioneTipo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblAzioneTipo_0.Size = New System.Drawing.Size(100, 16)
		Me._lblAzioneTipo_0.TabIndex = 712
		Me._lblAzioneTipo_0.Tag = "1371"
		Me._lblAzioneTipo_0.Text = "Settimanale **"
		Me._lblAzioneTipo_0.Visible = False
		Me._lblAzione_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblAzione_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblAzione_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblAzione_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAzione.SetIndex(Me._lblAzione_4, CType(4, Short))
		Me._lblAzione_4.Location = New System.Drawing.Point(160, 108)
		Me._lblAzione_4.Name = "_lblAzione_4"
		Me._lblAzione_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblAzione_4.Size = New System.Drawing.Size(80, 15)
		Me._lblAzione_4.TabIndex = 280
		Me._lblAzione_4.Tag = "1383"
		Me._lblAzione_4.Text = "Ora Azione:*"
		Me._lblAzione_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblAzione_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblAzione_3.Enabled = False
		Me._lblAzione_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblAzione_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAzione.SetIndex(Me._lblAzione_3, CType(3, Short))
		Me._lblAzione_3.Location = New System.Drawing.Point(160, 75)
		Me._lblAzione_3.Name = "_lblAzione_3"
		Me._lblAzione_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblAzione_3.Size = New System.Drawing.Size(80, 15)
		Me._lblAzione_3.TabIndex = 279
		Me._lblAzione_3.Tag = "1382"
		Me._lblAzione_3.Text = "Data Fine :*"
		Me._lblAzione_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblAzione_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblAzione_2.Enabled = False
		Me._lblAzione_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblAzione_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAzione.SetIndex(Me._lblAzione_2, CType(2, Short))
		Me._lblAzione_2.Location = New System.Drawing.Point(160, 48)
		Me._lblAzione_2.Name = "_lblAzione_2"
		Me._lblAzione_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblAzione_2.Size = New System.Drawing.Size(80, 15)
		Me._lblAzione_2.TabIndex = 278
		Me._lblAzione_2.Tag = "1381"
		Me._lblAzione_2.Text = "Data Inizio :*"
		Me._fraCanaliConn_1.BackColor = System.Drawing.SystemColors.Control
		Me._fraCanaliConn_1.Controls.Add(_lstCanaliConn_1)
		Me._fraCanaliConn_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraCanaliConn_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraCanaliConn.SetIndex(Me._fraCanaliConn_1, CType(1, Short))
		Me._fraCanaliConn_1.Location = New System.Drawing.Point(260, 149)
		Me._fraCanaliConn_1.Name = "_fraCanaliConn_1"
		Me._fraCanaliConn_1.Padding = New System.Windows.Forms.Padding(0)
		Me._fraCanaliConn_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraCanaliConn_1.Size = New System.Drawing.Size(199, 240)
		Me._fraCanaliConn_1.TabIndex = 492
		Me._fraCanaliConn_1.TabStop = False
		Me._fraCanaliConn_1.Tag = "1389"
		Me._fraCanaliConn_1.Text = "Frame1"
		Me._lstCanaliConn_1.BackColor = System.Drawing.SystemColors.Window
		Me._lstCanaliConn_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lstCanaliConn_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lstCanaliConn_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstCanaliConn.SetIndex(Me._lstCanaliConn_1, CType(1, Short))
		Me._lstCanaliConn_1.ItemHeight = 14
		Me._lstCanaliConn_1.Location = New System.Drawing.Point(7, 17)
		Me._lstCanaliConn_1.Name = "_lstCanaliConn_1"
		Me._lstCanaliConn_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lstCanaliConn_1.Size = New System.Drawing.Size(185, 214)
		Me._lstCanaliConn_1.TabIndex = 493
		Me._fraCanaliConn_0.BackColor = System.Drawing.SystemColors.Control
		Me._fraCanaliConn_0.Controls.Add(_lstCanaliConn_0)
		Me._fraCanaliConn_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraCanaliConn_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraCanaliConn.SetIndex(Me._fraCanaliConn_0, CType(0, Short))
		Me._fraCanaliConn_0.Location = New System.Drawing.Point(6, 149)
		Me._fraCanaliConn_0.Name = "_fraCanaliConn_0"
		Me._fraCanaliConn_0.Padding = New System.Windows.Forms.Padding(0)
		Me._fraCanaliConn_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraCanaliConn_0.Size = New System.Drawing.Size(201, 240)
		Me._fraCanaliConn_0.TabIndex = 490
		Me._fraCanaliConn_0.TabStop = False
		Me._fraCanaliConn_0.Tag = "1386"
		Me._fraCanaliConn_0.Text = "Frame1"
		Me._lstCanaliConn_0.BackColor = System.Drawing.SystemColors.Window
		Me._lstCanaliConn_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lstCanaliConn_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lstCanaliConn_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstCanaliConn.SetIndex(Me._lstCanaliConn_0, CType(0, Short))
		Me._lstCanaliConn_0.ItemHeight = 14
		Me._lstCanaliConn_0.Location = New System.Drawing.Point(7, 17)
		Me._lstCanaliConn_0.Name = "_lstCanaliConn_0"
		Me._lstCanaliConn_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lstCanaliConn_0.Size = New System.Drawing.Size(187, 214)
		Me._lstCanaliConn_0.TabIndex = 491
		Me._fraOptArea_4.BackColor = System.Drawing.SystemColors.Control
		Me._fraOptArea_4.Controls.Add(_chkAreaSuoni_9)
		Me._fraOptArea_4.Controls.Add(_chkAreaSuoni_8)
		Me._fraOptArea_4.Controls.Add(_chkAreaSuoni_7)
		Me._fraOptArea_4.Controls.Add(_chkAreaSuoni_6)
		Me._fraOptArea_4.Controls.Add(_chkAreaSuoni_5)
		Me._fraOptArea_4.Controls.Add(_chkAreaSuoni_4)
		Me._fraOptArea_4.Controls.Add(_chkAreaSuoni_3)
		Me._fraOptArea_4.Controls.Add(_chkAreaSuoni_2)
		Me._fraOptArea_4.Controls.Add(_chkAreaSuoni_1)
		Me._fraOptArea_4.Controls.Add(_chkAreaSuoni_0)
		Me._fraOptArea_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraOptArea_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraOptArea.SetIndex(Me._fraOptArea_4, CType(4, Short))
		Me._fraOptArea_4.Location = New System.Drawing.Point(417, 241)
		Me._fraOptArea_4.Name = "_fraOptArea_4"
		Me._fraOptArea_4.Padding = New System.Windows.Forms.Padding(0)
		Me._fraOptArea_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraOptArea_4.Size = New System.Drawing.Size(387, 105)
		Me._fraOptArea_4.TabIndex = 636
		Me._fraOptArea_4.TabStop = False
		Me._fraOptArea_4.Tag = "5073"
		Me._fraOptArea_4.Text = "Suoni Centrale***"
		Me._fraOptArea_4.Visible = False
		Me._fraOptArea_2.BackColor = System.Drawing.SystemColors.Control
		Me._fraOptArea_2.Controls.Add(_chkOptArea_11)
		Me._fraOptArea_2.Controls.Add(_chkOptArea_12)
		Me._fraOptArea_2.Controls.Add(_chkOptArea_13)
		Me._fraOptArea_2.Controls.Add(_UpDownArea_4)
		Me._fraOptArea_2.Controls.Add(_UpDownArea_5)
		Me._fraOptArea_2.Controls.Add(_UpDownArea_6)
		Me._fraOptArea_2.Controls.Add(_UpDownArea_7)
		Me._fraOptArea_2.Controls.Add(_lblArea_10)
		Me._fraOptArea_2.Controls.Add(_lblArea_11)
		Me._fraOptArea_2.Controls.Add(_lblArea_12)
		Me._fraOptArea_2.Controls.Add(_lblArea_13)
		Me._fraOptArea_2.Controls.Add(_lblArea_14)
		Me._fraOptArea_2.Controls.Add(_lblArea_15)
		Me._fraOptArea_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraOptArea_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraOptArea.SetIndex(Me._fraOptArea_2, CType(2, Short))
		Me._fraOptArea_2.Location = New System.Drawing.Point(30, 19)
		Me._fraOptArea_2.Name = "_fraOptArea_2"
		Me._fraOptArea_2.Padding = New System.Windows.Forms.Padding(0)
		Me._fraOptArea_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraOptArea_2.Size = New System.Drawing.Size(334, 257)
		Me._fraOptArea_2.TabIndex = 400
		Me._fraOptArea_2.TabStop = False
		Me._fraOptArea_2.Tag = "3539"
		Me._fraOptArea_2.Text = "Frame1"
		Me._UpDownArea_4.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UpDownArea.SetIndex(Me._UpDownArea_4, 4)
		Me._UpDownArea_4.Location = New System.Drawing.Point(190, 40)
		Me._UpDownArea_4.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me._UpDownArea_4.Name = "_UpDownArea_4"
		Me._UpDownArea_4.Size = New System.Drawing.Size(53, 21)
		Me._UpDownArea_4.TabIndex = 408
		Me._UpDownArea_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._UpDownArea_5.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UpDownArea.SetIndex(Me._UpDownArea_5, 5)
		Me._UpDownArea_5.Location = New System.Drawing.Point(190, 67)
		Me._UpDownArea_5.Maximum = New Decimal(New Integer() {253, 0, 0, 0})
		Me._UpDownArea_5.Name = "_UpDownArea_5"
		Me._UpDownArea_5.Size = New System.Drawing.Size(53, 21)
		Me._UpDownArea_5.TabIndex = 409
		Me._UpDownArea_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._UpDownArea_6.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UpDownArea.SetIndex(Me._UpDownArea_6, 6)
		Me._UpDownArea_6.Location = New System.Drawing.Point(190, 144)
		Me._UpDownArea_6.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
		Me._UpDownArea_6.Name = "_UpDownArea_6"
		Me._UpDownArea_6.Size = New System.Drawing.Size(53, 21)
		Me._UpDownArea_6.TabIndex = 410
		Me._UpDownArea_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._UpDownArea_7.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UpDownArea.SetIndex(Me._UpDownArea_7, 7)
		Me._UpDownArea_7.Location = New System.Drawing.Point(190, 172)
		Me._UpDownArea_7.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
		Me._UpDownArea_7.Name = "_UpDownArea_7"
		Me._UpDownArea_7.Size = New System.Drawing.Size(53, 21)
		Me._UpDownArea_7.TabIndex = 411
		Me._UpDownArea_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._lblArea_10.AutoSize = True
		Me._lblArea_10.BackColor = System.Drawing.SystemColors.Control
		Me._lblArea_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblArea_10.Enabled = False
		Me._lblArea_10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblArea_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblArea.SetIndex(Me._lblArea_10, CType(10, Short))
		Me._lblArea_10.Location = New System.Drawing.Point(29, 43)
		Me._lblArea_10.Name = "_lblArea_10"
		Me._lblArea_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblArea_10.Size = New System.Drawing.Size(102, 14)
		Me._lblArea_10.TabIndex = 417
		Me._lblArea_10.Tag = "1198"
		Me._lblArea_10.Text = "Numero Tentativi ***"
		Me._lblArea_11.AutoSize = True
		Me._lblArea_11.BackColor = System.Drawing.SystemColors.Control
		Me._lblArea_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblArea_11.Enabled = False
		Me._lblArea_11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblArea_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblArea.SetIndex(Me._lblArea_11, CType(11, Short))
		Me._lblArea_11.Location = New System.Drawing.Point(29, 70)
		Me._lblArea_11.Name = "_lblArea_11"
		Me._lblArea_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblArea_11.Size = New System.Drawing.Size(143, 14)
		Me._lblArea_11.TabIndex = 416
		Me._lblArea_11.Tag = "1199"
		Me._lblArea_11.Text = "Tempo di Blocco Tastiera ***"
		Me._lblArea_12.AutoSize = True
		Me._lblArea_12.BackColor = System.Drawing.SystemColors.Control
		Me._lblArea_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblArea_12.Enabled = False
		Me._lblArea_12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblArea_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblArea.SetIndex(Me._lblArea_12, CType(12, Short))
		Me._lblArea_12.Location = New System.Drawing.Point(29, 147)
		Me._lblArea_12.Name = "_lblArea_12"
		Me._lblArea_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblArea_12.Size = New System.Drawing.Size(102, 14)
		Me._lblArea_12.TabIndex = 415
		Me._lblArea_12.Tag = "1198"
		Me._lblArea_12.Text = "Numero Tentativi ***"
		Me._lblArea_13.AutoSize = True
		Me._lblArea_13.BackColor = System.Drawing.SystemColors.Control
		Me._lblArea_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblArea_13.Enabled = False
		Me._lblArea_13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblArea_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblArea.SetIndex(Me._lblArea_13, CType(13, Short))
		Me._lblArea_13.Location = New System.Drawing.Point(29, 174)
		Me._lblArea_13.Name = "_lblArea_13"
		Me._lblArea_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblArea_13.Size = New System.Drawing.Size(143, 14)
		Me._lblArea_13.TabIndex = 414
		Me._lblArea_13.Tag = "1199"
		Me._lblArea_13.Text = "Tempo di Blocco Tastiera ***"
		Me._lblArea_14.AutoSize = True
		Me._lblArea_14.BackColor = System.Drawing.SystemColors.Control
		Me._lblArea_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblArea_14.Enabled = False
		Me._lblArea_14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblArea_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblArea.SetIndex(Me._lblArea_14, CType(14, Short))
		Me._lblArea_14.Location = New System.Drawing.Point(247, 74)
		Me._lblArea_14.Name = "_lblArea_14"
		Me._lblArea_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblArea_14.Size = New System.Drawing.Size(61, 14)
		Me._lblArea_14.TabIndex = 413
		Me._lblArea_14.Tag = "1093"
		Me._lblArea_14.Text = "Secondi ***"
		Me._lblArea_15.AutoSize = True
		Me._lblArea_15.BackColor = System.Drawing.SystemColors.Control
		Me._lblArea_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblArea_15.Enabled = False
		Me._lblArea_15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblArea_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblArea.SetIndex(Me._lblArea_15, CType(15, Short))
		Me._lblArea_15.Location = New System.Drawing.Point(247, 175)
		Me._lblArea_15.Name = "_lblArea_15"
		Me._lblArea_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblArea_15.Size = New System.Drawing.Size(49, 14)
		Me._lblArea_15.TabIndex = 412
		Me._lblArea_15.Tag = "1092"
		Me._lblArea_15.Text = "Minuti ***"
		Me._fraOptArea_0.BackColor = System.Drawing.SystemColors.Control
		Me._fraOptArea_0.Controls.Add(_chkOptArea_7)
		Me._fraOptArea_0.Controls.Add(_txtArea_7)
		Me._fraOptArea_0.Controls.Add(_chkOptArea_10)
		Me._fraOptArea_0.Controls.Add(_chkOptArea_9)
		Me._fraOptArea_0.Controls.Add(_chkOptArea_8)
		Me._fraOptArea_0.Controls.Add(_lblArea_9)
		Me._fraOptArea_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraOptArea_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraOptArea.SetIndex(Me._fraOptArea_0, CType(0, Short))
		Me._fraOptArea_0.Location = New System.Drawing.Point(410, 23)
		Me._fraOptArea_0.Name = "_fraOptArea_0"
		Me._fraOptArea_0.Padding = New System.Windows.Forms.Padding(0)
		Me._fraOptArea_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraOptArea_0.Size = New System.Drawing.Size(334, 127)
		Me._fraOptArea_0.TabIndex = 76
		Me._fraOptArea_0.TabStop = False
		Me._fraOptArea_0.Tag = "1190"
		Me._fraOptArea_0.Text = "Opzioni Telefoniche ***"
		Me._fraOptArea_0.Visible = False
		Me._txtArea_7.AcceptsReturn = True
		Me._txtArea_7.BackColor = System.Drawing.SystemColors.Window
		Me._txtArea_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtArea_7.Enabled = False
		Me._txtArea_7.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtArea_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtArea.SetIndex(Me._txtArea_7, CType(7, Short))
		Me._txtArea_7.Location = New System.Drawing.Point(159, 35)
		Me._txtArea_7.MaxLength = 3
		Me._txtArea_7.Name = "_txtArea_7"
		Me._txtArea_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtArea_7.Size = New System.Drawing.Size(67, 21)
		Me._txtArea_7.TabIndex = 39
		Me._txtArea_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._lblArea_9.BackColor = System.Drawing.SystemColors.Control
		Me._lblArea_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblArea_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblArea_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblArea.SetIndex(Me._lblArea_9, CType(9, Short))
		Me._lblArea_9.Location = New System.Drawing.Point(26, 39)
		Me._lblArea_9.Name = "_lblArea_9"
		Me._lblArea_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblArea_9.Size = New System.Drawing.Size(127, 14)
		Me._lblArea_9.TabIndex = 77
		Me._lblArea_9.Tag = "1216"
		Me._lblArea_9.Text = "Codice Conferma **"
		Me._fraOptArea_1.BackColor = System.Drawing.SystemColors.Control
		Me._fraOptArea_1.Controls.Add(UpDownFineTempoUscita)
		Me._fraOptArea_1.Controls.Add(_chkoptcentrale_2)
		Me._fraOptArea_1.Controls.Add(UpDownTempoAnd)
		Me._fraOptArea_1.Controls.Add(ChkOptAreaTast)
		Me._fraOptArea_1.Controls.Add(_chkoptcentrale_1)
		Me._fraOptArea_1.Controls.Add(_chkoptcentrale_0)
		Me._fraOptArea_1.Controls.Add(_chkOptArea_0)
		Me._fraOptArea_1.Controls.Add(_chkOptArea_1)
		Me._fraOptArea_1.Controls.Add(chkRTC)
		Me._fraOptArea_1.Controls.Add(_chkOptArea_2)
		Me._fraOptArea_1.Controls.Add(_chkOptArea_3)
		Me._fraOptArea_1.Controls.Add(_chkOptArea_4)
		Me._fraOptArea_1.Controls.Add(_chkOptArea_5)
		Me._fraOptArea_1.Controls.Add(_chkOptArea_6)
		Me._fraOptArea_1.Controls.Add(cmbArea)
		Me._fraOptArea_1.Controls.Add(_UpDownArea_0)
		Me._fraOptArea_1.Controls.Add(_UpDownArea_1)
		Me._fraOptArea_1.Controls.Add(_UpDownArea_2)
		Me._fraOptArea_1.Controls.Add(_UpDownArea_3)
		Me._fraOptArea_1.Controls.Add(_lblArea_17)
		Me._fraOptArea_1.Controls.Add(_lblFineTempoUscita_1)
		Me._fraOptArea_1.Controls.Add(_lblFineTempoUscita_0)
		Me._fraOptArea_1.Controls.Add(_lblTempoAnd_1)
		Me._fraOptArea_1.Controls.Add(_lblTempoAnd_0)
		Me._fraOptArea_1.Controls.Add(_lblArea_3)
		Me._fraOptArea_1.Controls.Add(_lblArea_4)
		Me._fraOptArea_1.Controls.Add(_lblArea_5)
		Me._fraOptArea_1.Controls.Add(_lblArea_6)
		Me._fraOptArea_1.Controls.Add(_lblArea_7)
		Me._fraOptArea_1.Controls.Add(_lblArea_8)
		Me._fraOptArea_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraOptArea_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraOptArea.SetIndex(Me._fraOptArea_1, CType(1, Short))
		Me._fraOptArea_1.Location = New System.Drawing.Point(6, 289)
		Me._fraOptArea_1.Name = "_fraOptArea_1"
		Me._fraOptArea_1.Padding = New System.Windows.Forms.Padding(0)
		Me._fraOptArea_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraOptArea_1.Size = New System.Drawing.Size(387, 386)
		Me._fraOptArea_1.TabIndex = 377
		Me._fraOptArea_1.TabStop = False
		Me._fraOptArea_1.Tag = "1217"
		Me._fraOptArea_1.Text = "Opzioni ***"
		Me._fraOptArea_1.Visible = False
		Me.UpDownFineTempoUscita.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UpDownFineTempoUscita.Location = New System.Drawing.Point(146, 355)
		Me.UpDownFineTempoUscita.Maximum = New Decimal(New Integer() {253, 0, 0, 0})
		Me.UpDownFineTempoUscita.Name = "UpDownFineTempoUscita"
		Me.UpDownFineTempoUscita.Size = New System.Drawing.Size(53, 21)
		Me.UpDownFineTempoUscita.TabIndex = 656
		Me.UpDownFineTempoUscita.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.UpDownFineTempoUscita.Visible = False
		Me.UpDownTempoAnd.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UpDownTempoAnd.Location = New System.Drawing.Point(146, 332)
		Me.UpDownTempoAnd.Maximum = New Decimal(New Integer() {253, 0, 0, 0})
		Me.UpDownTempoAnd.Name = "UpDownTempoAnd"
		Me.UpDownTempoAnd.Size = New System.Drawing.Size(53, 21)
		Me.UpDownTempoAnd.TabIndex = 651
		Me.UpDownTempoAnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.UpDownTempoAnd.Visible = False
		Me.ChkOptAreaTast.BackColor = System.Drawing.SystemColors.Control
		Me.ChkOptAreaTast.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkOptAreaTast.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkOptAreaTast.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkOptAreaTast.Location = New System.Drawing.Point(13, 140)
		Me.ChkOptAreaTast.Name = "ChkOptAreaTast"
		Me.ChkOptAreaTast.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkOptAreaTast.Size = New System.Drawing.Size(267, 21)
		Me.ChkOptAreaTast.TabIndex = 648
		Me.ChkOptAreaTast.Tag = "5074"
		Me.ChkOptAreaTast.Text = "Visualizzazione continua stato su Tastiere ***"
		Me.ChkOptAreaTast.UseVisualStyleBackColor = False
		Me.ChkOptAreaTast.Visible = False
		Me.chkRTC.BackColor = System.Drawing.SystemColors.Control
		Me.chkRTC.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkRTC.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkRTC.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkRTC.Location = New System.Drawing.Point(13, 214)
		Me.chkRTC.Name = "chkRTC"
		Me.chkRTC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkRTC.Size = New System.Drawing.Size(267, 21)
		Me.chkRTC.TabIndex = 645
		Me.chkRTC.Tag = "5075"
		Me.chkRTC.Text = "Scheda RTC Presente ***"
		Me.chkRTC.UseVisualStyleBackColor = False
		Me.chkRTC.Visible = False
		Me.cmbArea.BackColor = System.Drawing.SystemColors.Window
		Me.cmbArea.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbArea.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbArea.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbArea.Location = New System.Drawing.Point(265, 34)
		Me.cmbArea.Name = "cmbArea"
		Me.cmbArea.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbArea.Size = New System.Drawing.Size(67, 22)
		Me.cmbArea.TabIndex = 378
		Me._UpDownArea_0.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UpDownArea.SetIndex(Me._UpDownArea_0, 0)
		Me._UpDownArea_0.Location = New System.Drawing.Point(192, 15)
		Me._UpDownArea_0.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
		Me._UpDownArea_0.Name = "_UpDownArea_0"
		Me._UpDownArea_0.Size = New System.Drawing.Size(53, 21)
		Me._UpDownArea_0.TabIndex = 383
		Me._UpDownArea_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._UpDownArea_1.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UpDownArea.SetIndex(Me._UpDownArea_1, 1)
		Me._UpDownArea_1.Location = New System.Drawing.Point(192, 36)
		Me._UpDownArea_1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
		Me._UpDownArea_1.Name = "_UpDownArea_1"
		Me._UpDownArea_1.Size = New System.Drawing.Size(53, 21)
		Me._UpDownArea_1.TabIndex = 384
		Me._UpDownArea_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._UpDownArea_2.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UpDownArea.SetIndex(Me._UpDownArea_2, 2)
		Me._UpDownArea_2.Location = New System.Drawing.Point(192, 58)
		Me._UpDownArea_2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
		Me._UpDownArea_2.Name = "_UpDownArea_2"
		Me._UpDownArea_2.Size = New System.Drawing.Size(53, 21)
		Me._UpDownArea_2.TabIndex = 385
		Me._UpDownArea_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._UpDownArea_3.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._UpDownArea_3.Increment = New Decimal(New Integer() {15, 0, 0, 0})
		Me.UpDownArea.SetIndex(Me._UpDownArea_3, 3)
		Me._UpDownArea_3.Location = New System.Drawing.Point(192, 80)
		Me._UpDownArea_3.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
		Me._UpDownArea_3.Name = "_UpDownArea_3"
		Me._UpDownArea_3.Size = New System.Drawing.Size(53, 21)
		Me._UpDownArea_3.TabIndex = 386
		Me._UpDownArea_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._lblArea_17.AutoSize = True
		Me._lblArea_17.BackColor = System.Drawing.SystemColors.Control
		Me._lblArea_17.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblArea_17.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblArea_17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblArea.SetIndex(Me._lblArea_17, CType(17, Short))
		Me._lblArea_17.Location = New System.Drawing.Point(262, 38)
		Me._lblArea_17.Name = "_lblArea_17"
		Me._lblArea_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblArea_17.Size = New System.Drawing.Size(49, 14)
		Me._lblArea_17.TabIndex = 750
		Me._lblArea_17.Tag = "1092"
		Me._lblArea_17.Text = "Minuti ***"
		Me._lblArea_17.Visible = False
		Me._lblFineTempoUscita_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblFineTempoUscita_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFineTempoUscita_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFineTempoUscita_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFineTempoUscita.SetIndex(Me._lblFineTempoUscita_1, CType(1, Short))
		Me._lblFineTempoUscita_1.Location = New System.Drawing.Point(202, 355)
		Me._lblFineTempoUscita_1.Name = "_lblFineTempoUscita_1"
		Me._lblFineTempoUscita_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFineTempoUscita_1.Size = New System.Drawing.Size(54, 16)
		Me._lblFineTempoUscita_1.TabIndex = 657
		Me._lblFineTempoUscita_1.Tag = "1093"
		Me._lblFineTempoUscita_1.Text = "Secondi ***"
		Me._lblFineTempoUscita_1.Visible = False
		Me._lblFineTempoUscita_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblFineTempoUscita_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFineTempoUscita_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblFineTempoUscita_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFineTempoUscita.SetIndex(Me._lblFineTempoUscita_0, CType(0, Short))
		Me._lblFineTempoUscita_0.Location = New System.Drawing.Point(13, 355)
		Me._lblFineTempoUscita_0.Name = "_lblFineTempoUscita_0"
		Me._lblFineTempoUscita_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFineTempoUscita_0.Size = New System.Drawing.Size(127, 16)
		Me._lblFineTempoUscita_0.TabIndex = 654
		Me._lblFineTempoUscita_0.Tag = "5080"
		Me._lblFineTempoUscita_0.Text = "Fine Tempo Uscita ***"
		Me._lblFineTempoUscita_0.Visible = False
		Me._lblTempoAnd_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblTempoAnd_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTempoAnd_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTempoAnd_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTempoAnd.SetIndex(Me._lblTempoAnd_1, CType(1, Short))
		Me._lblTempoAnd_1.Location = New System.Drawing.Point(202, 331)
		Me._lblTempoAnd_1.Name = "_lblTempoAnd_1"
		Me._lblTempoAnd_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTempoAnd_1.Size = New System.Drawing.Size(54, 16)
		Me._lblTempoAnd_1.TabIndex = 653
		Me._lblTempoAnd_1.Tag = "1093"
		Me._lblTempoAnd_1.Text = "Secondi ***"
		Me._lblTempoAnd_1.Visible = False
		Me._lblTempoAnd_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblTempoAnd_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTempoAnd_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTempoAnd_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTempoAnd.SetIndex(Me._lblTempoAnd_0, CType(0, Short))
		Me._lblTempoAnd_0.Location = New System.Drawing.Point(13, 331)
		Me._lblTempoAnd_0.Name = "_lblTempoAnd_0"
		Me._lblTempoAnd_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTempoAnd_0.Size = New System.Drawing.Size(127, 16)
		Me._lblTempoAnd_0.TabIndex = 649
		Me._lblTempoAnd_0.Tag = "5079"
		Me._lblTempoAnd_0.Text = "Tempo And Linee ***"
		Me._lblTempoAnd_0.Visible = False
		Me._lblArea_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblArea_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblArea_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblArea_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblArea.SetIndex(Me._lblArea_3, CType(3, Short))
		Me._lblArea_3.Location = New System.Drawing.Point(13, 18)
		Me._lblArea_3.Name = "_lblArea_3"
		Me._lblArea_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblArea_3.Size = New System.Drawing.Size(173, 16)
		Me._lblArea_3.TabIndex = 392
		Me._lblArea_3.Tag = "1075"
		Me._lblArea_3.Text = "Max Allarmi Linea : ***"
		Me._lblArea_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblArea_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblArea_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblArea_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblArea.SetIndex(Me._lblArea_4, CType(4, Short))
		Me._lblArea_4.Location = New System.Drawing.Point(13, 39)
		Me._lblArea_4.Name = "_lblArea_4"
		Me._lblArea_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblArea_4.Size = New System.Drawing.Size(173, 16)
		Me._lblArea_4.TabIndex = 391
		Me._lblArea_4.Tag = "1076"
		Me._lblArea_4.Text = "Rit. Manc. Rete : ***"
		Me._lblArea_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblArea_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblArea_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblArea_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblArea.SetIndex(Me._lblArea_5, CType(5, Short))
		Me._lblArea_5.Location = New System.Drawing.Point(13, 60)
		Me._lblArea_5.Name = "_lblArea_5"
		Me._lblArea_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblArea_5.Size = New System.Drawing.Size(173, 16)
		Me._lblArea_5.TabIndex = 390
		Me._lblArea_5.Tag = "1089"
		Me._lblArea_5.Text = "Rit. Manc. Rete : ***"
		Me._lblArea_6.BackColor = System.Drawing.SystemColors.Control
		Me._lblArea_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblArea_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblArea_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblArea.SetIndex(Me._lblArea_6, CType(6, Short))
		Me._lblArea_6.Location = New System.Drawing.Point(13, 81)
		Me._lblArea_6.Name = "_lblArea_6"
		Me._lblArea_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblArea_6.Size = New System.Drawing.Size(173, 16)
		Me._lblArea_6.TabIndex = 389
		Me._lblArea_6.Tag = "1090"
		Me._lblArea_6.Text = "Rit. Manc. Rete : ***"
		Me._lblArea_7.AutoSize = True
		Me._lblArea_7.BackColor = System.Drawing.SystemColors.Control
		Me._lblArea_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblArea_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblArea_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblArea.SetIndex(Me._lblArea_7, CType(7, Short))
		Me._lblArea_7.Location = New System.Drawing.Point(262, 60)
		Me._lblArea_7.Name = "_lblArea_7"
		Me._lblArea_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblArea_7.Size = New System.Drawing.Size(61, 14)
		Me._lblArea_7.TabIndex = 388
		Me._lblArea_7.Tag = "1093"
		Me._lblArea_7.Text = "Secondi ***"
	End Sub
#End Region 
End Class
