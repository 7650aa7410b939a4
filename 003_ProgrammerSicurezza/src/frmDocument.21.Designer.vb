Partial Class frmDocument
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart18()
        Me.txtcliente.SetIndex(Me._txtcliente_2, CType(2, Short))
        Me._txtcliente_2.Location = New System.Drawing.Point(180, 127)
        Me._txtcliente_2.MaxLength = 25
        Me._txtcliente_2.Name = "_txtcliente_2"
        Me._txtcliente_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcliente_2.Size = New System.Drawing.Size(277, 20)
        Me._txtcliente_2.TabIndex = 3
        Me._lblCliente_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblCliente_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCliente_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCliente_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblCliente_9.Location = New System.Drawing.Point(13, 443)
        Me._lblCliente_9.Name = "_lblCliente_9"
        Me._lblCliente_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCliente_9.Size = New System.Drawing.Size(189, 16)
        Me._lblCliente_9.TabIndex = 525
        Me._lblCliente_9.Tag = "9000"
        Me._lblCliente_9.Text = "Data Ultima Modifica : **"
        Me._lblCliente_9.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblCliente_9.Visible = False
        Me._txtcliente_8.AcceptsReturn = True
        Me._txtcliente_8.BackColor = System.Drawing.SystemColors.Window
        Me._txtcliente_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcliente_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcliente_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcliente.SetIndex(Me._txtcliente_8, CType(8, Short))
        Me._txtcliente_8.Location = New System.Drawing.Point(217, 360)
        Me._txtcliente_8.MaxLength = 12
        Me._txtcliente_8.Name = "_txtcliente_8"
        Me._txtcliente_8.ReadOnly = True
        Me._txtcliente_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcliente_8.Size = New System.Drawing.Size(120, 20)
        Me._txtcliente_8.TabIndex = 6
        Me._txtcliente_8.Visible = False
        Me._txtcliente_6.AcceptsReturn = True
        Me._txtcliente_6.BackColor = System.Drawing.SystemColors.Window
        Me._txtcliente_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcliente_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcliente_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcliente.SetIndex(Me._txtcliente_6, CType(6, Short))
        Me._txtcliente_6.Location = New System.Drawing.Point(217, 390)
        Me._txtcliente_6.MaxLength = 10
        Me._txtcliente_6.Name = "_txtcliente_6"
        Me._txtcliente_6.ReadOnly = True
        Me._txtcliente_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcliente_6.Size = New System.Drawing.Size(120, 20)
        Me._txtcliente_6.TabIndex = 7
        Me._txtcliente_6.Visible = False
        Me.TabPage31.Controls.Add(Me._picDocument_21)
        Me.picDocument.SetIndex(Me._picDocument_21, CType(21, Short))
        Me.TabPage31.Location = New System.Drawing.Point(4, 23)
        Me.TabPage31.Name = "TabPage31"
        Me.TabPage31.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage31.Size = New System.Drawing.Size(785, 491)
        Me.TabPage31.TabIndex = 21
        Me.TabPage31.Text = "Lan Mod"
        Me.TabPage31.UseVisualStyleBackColor = True
        Me._picDocument_21.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_21.Controls.Add(Me.grpLan)
        Me._picDocument_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_21.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_21.ForeColor = System.Drawing.SystemColors.ControlText
        Me._picDocument_21.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_21.Name = "_picDocument_21"
        Me._picDocument_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_21.Size = New System.Drawing.Size(779, 485)
        Me._picDocument_21.TabIndex = 715
        Me._picDocument_21.TabStop = True
        Me.grpLan.Controls.Add(Me.infoLan)
        Me.grpLan.Controls.Add(Me.fraPorts)
        Me.grpLan.Controls.Add(Me.fraNetSett)
        Me.grpLan.Location = New System.Drawing.Point(17, 6)
        Me.grpLan.Name = "grpLan"
        Me.grpLan.Size = New System.Drawing.Size(717, 386)
        Me.grpLan.TabIndex = 722
        Me.grpLan.TabStop = False
        Me.infoLan.Controls.Add(Me._lblInfo_1)
        Me.infoLan.Controls.Add(Me._lblInfo_5)
        Me.infoLan.Controls.Add(Me.cmdConnect)
        Me.infoLan.Controls.Add(Me._lblInfo_7)
        Me.infoLan.Controls.Add(Me._lblInfo_2)
        Me.infoLan.Controls.Add(Me.cmdUp)
        Me.infoLan.Controls.Add(Me.txtUpFile)
        Me.infoLan.Location = New System.Drawing.Point(6, 19)
        Me.infoLan.Name = "infoLan"
        Me.infoLan.Size = New System.Drawing.Size(698, 73)
        Me.infoLan.TabIndex = 719
        Me.infoLan.TabStop = False
        Me.infoLan.Tag = "9022"
        Me.infoLan.Text = "InfoModLan"
        Me._lblInfo_1.AutoSize = True
        Me._lblInfo_1.Location = New System.Drawing.Point(18, 17)
        Me._lblInfo_1.Name = "_lblInfo_1"
        Me._lblInfo_1.Size = New System.Drawing.Size(72, 14)
        Me._lblInfo_1.TabIndex = 11
        Me._lblInfo_1.Tag = "9015"
        Me._lblInfo_1.Text = "firmware Lan"
        Me._lblInfo_5.AutoSize = True
        Me.lblInfo.SetIndex(Me._lblInfo_5, CType(5, Short))
        Me._lblInfo_5.Location = New System.Drawing.Point(459, 47)
        Me._lblInfo_5.Name = "_lblInfo_5"
        Me._lblInfo_5.Size = New System.Drawing.Size(67, 14)
        Me._lblInfo_5.TabIndex = 15
        Me._lblInfo_5.Tag = "9013"
        Me._lblInfo_5.Text = "state trasfer"
        Me.cmdConnect.Location = New System.Drawing.Point(385, 43)
        Me.cmdConnect.Name = "cmdConnect"
        Me.cmdConnect.Size = New System.Drawing.Size(68, 23)
        Me.cmdConnect.TabIndex = 16
        Me.cmdConnect.Tag = "9017"
        Me.cmdConnect.Text = "Send"
        Me.cmdConnect.UseVisualStyleBackColor = True
        Me._lblInfo_7.AutoSize = True
        Me._lblInfo_7.Cursor = System.Windows.Forms.Cursors.Hand
        Me._lblInfo_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_7.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblInfo.SetIndex(Me._lblInfo_7, CType(7, Short))
        Me._lblInfo_7.Location = New System.Drawing.Point(275, 17)
        Me._lblInfo_7.Name = "_lblInfo_7"
        Me._lblInfo_7.Size = New System.Drawing.Size(141, 14)
        Me._lblInfo_7.TabIndex = 17
        Me._lblInfo_7.Tag = "9043"
        Me._lblInfo_7.Text = "Link to download repository"
        Me._lblInfo_2.AutoSize = True
        Me.lblInfo.SetIndex(Me._lblInfo_2, CType(2, Short))
        Me._lblInfo_2.Location = New System.Drawing.Point(18, 47)
        Me._lblInfo_2.Name = "_lblInfo_2"
        Me._lblInfo_2.Size = New System.Drawing.Size(21, 14)
        Me._lblInfo_2.TabIndex = 13
        Me._lblInfo_2.Tag = "9016"
        Me._lblInfo_2.Text = "file"
        Me.cmdUp.Location = New System.Drawing.Point(311, 43)
        Me.cmdUp.Name = "cmdUp"
        Me.cmdUp.Size = New System.Drawing.Size(68, 23)
        Me.cmdUp.TabIndex = 14
        Me.cmdUp.Tag = "9018"
        Me.cmdUp.Text = "Dir"
        Me.cmdUp.UseVisualStyleBackColor = True
        Me.txtUpFile.Location = New System.Drawing.Point(73, 44)
        Me.txtUpFile.Name = "txtUpFile"
        Me.txtUpFile.Size = New System.Drawing.Size(232, 20)
        Me.txtUpFile.TabIndex = 12
        Me.fraPorts.Controls.Add(Me._lblPort_0)
        Me.fraPorts.Controls.Add(Me.txtApp)
        Me.fraPorts.Location = New System.Drawing.Point(359, 98)
        Me.fraPorts.Name = "fraPorts"
        Me.fraPorts.Size = New System.Drawing.Size(347, 123)
        Me.fraPorts.TabIndex = 721
        Me.fraPorts.TabStop = False
        Me.fraPorts.Tag = "9031"
        Me.fraPorts.Text = "Port"
        Me._lblPort_0.AutoSize = True
        Me._lblPort_0.Location = New System.Drawing.Point(6, 26)
        Me._lblPort_0.Name = "_lblPort_0"
        Me._lblPort_0.Size = New System.Drawing.Size(27, 14)
        Me._lblPort_0.TabIndex = 9
        Me._lblPort_0.Tag = "8121"
        Me._lblPort_0.Text = "App"
        Me.txtApp.Location = New System.Drawing.Point(92, 23)
        Me.txtApp.MaxLength = 5
        Me.txtApp.Name = "txtApp"
        Me.txtApp.Size = New System.Drawing.Size(217, 20)
        Me.txtApp.TabIndex = 5
        Me.fraNetSett.Controls.Add(Me.txtdns)
        Me.fraNetSett.Controls.Add(Me.txtgate)
        Me.fraNetSett.Controls.Add(Me.txtNet)
        Me.fraNetSett.Controls.Add(Me.txtIP)
        Me.fraNetSett.Controls.Add(Me.chkDMCD)
        Me.fraNetSett.Controls.Add(Me._lblNet_3)
        Me.fraNetSett.Controls.Add(Me._lblNet_2)
        Me.fraNetSett.Controls.Add(Me._lblNet_1)
        Me.fraNetSett.Controls.Add(Me._lblNet_0)
        Me.fraNetSett.Location = New System.Drawing.Point(6, 98)
        Me.fraNetSett.Name = "fraNetSett"
        Me.fraNetSett.Size = New System.Drawing.Size(347, 123)
        Me.fraNetSett.TabIndex = 720
        Me.fraNetSett.TabStop = False
        Me.fraNetSett.Tag = "9026"
        Me.fraNetSett.Text = "Net"
        Me.txtdns.Location = New System.Drawing.Point(75, 95)
        Me.txtdns.Name = "txtdns"
        Me.txtdns.Size = New System.Drawing.Size(232, 20)
        Me.txtdns.TabIndex = 8
        Me.txtgate.Location = New System.Drawing.Point(75, 71)
        Me.txtgate.Name = "txtgate"
        Me.txtgate.Size = New System.Drawing.Size(232, 20)
        Me.txtgate.TabIndex = 7
        Me.txtNet.Location = New System.Drawing.Point(75, 47)
        Me.txtNet.Name = "txtNet"
        Me.txtNet.Size = New System.Drawing.Size(232, 20)
        Me.txtNet.TabIndex = 6
        Me.txtIP.Location = New System.Drawing.Point(75, 23)
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Size = New System.Drawing.Size(232, 20)
        Me.txtIP.TabIndex = 5
        Me.chkDMCD.AutoSize = True
        Me.chkDMCD.Location = New System.Drawing.Point(75, 120)
        Me.chkDMCD.Name = "chkDMCD"
        Me.chkDMCD.Size = New System.Drawing.Size(55, 18)
        Me.chkDMCD.TabIndex = 4
        Me.chkDMCD.Tag = "9030"
        Me.chkDMCD.Text = "DMCD"
        Me.chkDMCD.UseVisualStyleBackColor = True
        Me._lblNet_3.AutoSize = True
        Me._lblNet_3.Location = New System.Drawing.Point(7, 98)
        Me._lblNet_3.Name = "_lblNet_3"
        Me._lblNet_3.Size = New System.Drawing.Size(25, 14)
        Me._lblNet_3.TabIndex = 3
        Me._lblNet_3.Tag = "8120"
        Me._lblNet_3.Text = "dns"
        Me._lblNet_2.AutoSize = True
        Me._lblNet_2.Location = New System.Drawing.Point(7, 74)
        Me._lblNet_2.Name = "_lblNet_2"
        Me._lblNet_2.Size = New System.Drawing.Size(50, 14)
        Me._lblNet_2.TabIndex = 2
        Me._lblNet_2.Tag = "9029"
        Me._lblNet_2.Text = "gateway"
        Me._lblNet_1.AutoSize = True
        Me._lblNet_1.Location = New System.Drawing.Point(7, 50)
        Me._lblNet_1.Name = "_lblNet_1"
        Me._lblNet_1.Size = New System.Drawing.Size(51, 14)
        Me._lblNet_1.TabIndex = 1
        Me._lblNet_1.Tag = "9028"
        Me._lblNet_1.Text = "Net mask"
        Me._lblNet_0.AutoSize = True
        Me._lblNet_0.Location = New System.Drawing.Point(7, 26)
        Me._lblNet_0.Name = "_lblNet_0"
        Me._lblNet_0.Size = New System.Drawing.Size(58, 14)
        Me._lblNet_0.TabIndex = 0
        Me._lblNet_0.Tag = "9027"
        Me._lblNet_0.Text = "IP address"
        Me._picDocument_22.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_22.Controls.Add(Me.GroupBox5)
        Me._picDocument_22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picDocument.SetIndex(Me._picDocument_22, CType(22, Short))
        Me._picDocument_22.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_22.Name = "_picDocument_22"
        Me._picDocument_22.Size = New System.Drawing.Size(779, 485)
        Me._picDocument_22.TabIndex = 0
        Me.GroupBox5.Controls.Add(Me.IFR_HA)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.IFR_Supervisione)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 18)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(633, 81)
        Me.GroupBox5.TabIndex = 765
        Me.GroupBox5.TabStop = False
        Me.IFR_HA.Enabled = False
        Me.IFR_HA.Location = New System.Drawing.Point(146, 51)
        Me.IFR_HA.Name = "IFR_HA"
        Me.IFR_HA.Size = New System.Drawing.Size(111, 20)
        Me.IFR_HA.TabIndex = 355
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 54)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(94, 14)
        Me.Label28.TabIndex = 354
        Me.Label28.Tag = "9129"
        Me.Label28.Text = "House Address **"
        Me.IFR_Supervisione.FormattingEnabled = True
        Me.IFR_Supervisione.Location = New System.Drawing.Point(146, 17)
        Me.IFR_Supervisione.Name = "IFR_Supervisione"
        Me.IFR_Supervisione.Size = New System.Drawing.Size(111, 22)
        Me.IFR_Supervisione.TabIndex = 353
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(6, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(134, 21)
        Me.Label13.TabIndex = 352
        Me.Label13.Tag = "9128"
        Me.Label13.Text = "Supervisione **"
        Me._picDocument_23.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_23.Controls.Add(Me.Label15)
        Me._picDocument_23.Controls.Add(Me.ListaSensoriWL)
        Me._picDocument_23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picDocument.SetIndex(Me._picDocument_23, CType(23, Short))
        Me._picDocument_23.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_23.Name = "_picDocument_23"
        Me._picDocument_23.Size = New System.Drawing.Size(779, 485)
        Me._picDocument_23.TabIndex = 1
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(51, 46)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(99, 14)
        Me.Label15.TabIndex = 1
        Me.Label15.Tag = "9131"
        Me.Label15.Text = "Sensori Acquisiti **"
        Me.ListaSensoriWL.AllowUserToAddRows = False
        Me.ListaSensoriWL.AllowUserToDeleteRows = False
        Me.ListaSensoriWL.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ListaSensoriWL.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SensorName, Me.SensorHA, Me.TipoSensore, Me.SensoreWLLinea})
        Me.ListaSensoriWL.Location = New System.Drawing.Point(50, 71)
        Me.ListaSensoriWL.Name = "ListaSensoriWL"
        Me.ListaSensoriWL.ReadOnly = True
        Me.ListaSensoriWL.Size = New System.Drawing.Size(486, 397)
        Me.ListaSensoriWL.TabIndex = 0
        Me.SensorName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.SensorName.HeaderText = "Nome **"
        Me.SensorName.Name = "SensorName"
        Me.SensorName.ReadOnly = True
        Me.SensorName.ToolTipText = "1779"
        Me.SensorName.Width = 65
        Me.SensorHA.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.SensorHA.HeaderText = "House Address **"
        Me.SensorHA.Name = "SensorHA"
        Me.SensorHA.ReadOnly = True
        Me.SensorHA.ToolTipText = "9129"
        Me.SensorHA.Width = 99
        Me.TipoSensore.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TipoSensore.HeaderText = "Tipo Sensore **"
        Me.TipoSensore.Name = "TipoSensore"
        Me.TipoSensore.ReadOnly = True
        Me.TipoSensore.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TipoSensore.ToolTipText = "9131"
        Me.TipoSensore.Width = 88
        Me.SensoreWLLinea.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.SensoreWLLinea.HeaderText = "Linea Associata **"
        Me.SensoreWLLinea.Name = "SensoreWLLinea"
        Me.SensoreWLLinea.ReadOnly = True
        Me.SensoreWLLinea.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SensoreWLLinea.ToolTipText = "9132"
        Me.SensoreWLLinea.Width = 101
        Me._picDocument_24.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_24.Controls.Add(Me.Label16)
        Me._picDocument_24.Controls.Add(Me.ListaUsciteWL)
        Me._picDocument_24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picDocument.SetIndex(Me._picDocument_24, CType(24, Short))
        Me._picDocument_24.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_24.Name = "_picDocument_24"
        Me._picDocument_24.Size = New System.Drawing.Size(779, 485)
        Me._picDocument_24.TabIndex = 1
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(41, 37)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(130, 14)
        Me.Label16.TabIndex = 2
        Me.Label16.Tag = "9133"
        Me.Label16.Text = "Uscite/Sirene Acquisite **"
        Me.ListaUsciteWL.AllowUserToAddRows = False
        Me.ListaUsciteWL.AllowUserToDeleteRows = False
        Me.ListaUsciteWL.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ListaUsciteWL.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.DataGridViewTextBoxColumn1, Me.DataGridViewComboBoxColumn1, Me.DataGridViewCheckBoxColumn1})
        Me.ListaUsciteWL.Location = New System.Drawing.Point(44, 66)
        Me.ListaUsciteWL.Name = "ListaUsciteWL"
        Me.ListaUsciteWL.ReadOnly = True
        Me.ListaUsciteWL.Size = New System.Drawing.Size(591, 394)
        Me.ListaUsciteWL.TabIndex = 1
        Me.Column1.HeaderText = "Nome **"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.ToolTipText = "1779"
        Me.DataGridViewTextBoxColumn1.HeaderText = "House Address **"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.ToolTipText = "9129"
        Me.DataGridViewComboBoxColumn1.HeaderText = "Tipo **"
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        Me.DataGridViewComboBoxColumn1.ReadOnly = True
        Me.DataGridViewComboBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewComboBoxColumn1.ToolTipText = "1384"
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Uscita Associata **"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.ReadOnly = True
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewCheckBoxColumn1.ToolTipText = "9134"
        Me._picDocument_25.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_25.Controls.Add(Me.Label17)
        Me._picDocument_25.Controls.Add(Me.ListaTelecomandiWL)
        Me._picDocument_25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picDocument.SetIndex(Me._picDocument_25, CType(25, Short))
        Me._picDocument_25.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_25.Name = "_picDocument_25"
        Me._picDocument_25.Size = New System.Drawing.Size(779, 485)
        Me._picDocument_25.TabIndex = 1
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(50, 37)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(152, 14)
        Me.Label17.TabIndex = 2
        Me.Label17.Tag = "9135"
        Me.Label17.Text = "Organi di comando Acquisiti **"
        Me.ListaTelecomandiWL.AllowUserToAddRows = False
        Me.ListaTelecomandiWL.AllowUserToDeleteRows = False
        Me.ListaTelecomandiWL.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ListaTelecomandiWL.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.DataGridViewTextBoxColumn2, Me.DataGridViewComboBoxColumn2})
        Me.ListaTelecomandiWL.Location = New System.Drawing.Point(53, 64)
        Me.ListaTelecomandiWL.Name = "ListaTelecomandiWL"
        Me.ListaTelecomandiWL.ReadOnly = True
        Me.ListaTelecomandiWL.Size = New System.Drawing.Size(359, 395)
        Me.ListaTelecomandiWL.TabIndex = 1
        Me.Column2.HeaderText = "Nome **"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.ToolTipText = "1779"
        Me.DataGridViewTextBoxColumn2.HeaderText = "House Address **"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn2.ToolTipText = "9129"
        Me.DataGridViewComboBoxColumn2.HeaderText = "Tipo **"
        Me.DataGridViewComboBoxColumn2.Name = "DataGridViewComboBoxColumn2"
        Me.DataGridViewComboBoxColumn2.ReadOnly = True
        Me.DataGridViewComboBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewComboBoxColumn2.ToolTipText = "1384"
        Me._picDocument_26.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_26.Controls.Add(Me.GroupBox8)
        Me._picDocument_26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picDocument.SetIndex(Me._picDocument_26, CType(26, Short))
        Me._picDocument_26.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_26.Name = "_picDocument_26"
        Me._picDocument_26.Size = New System.Drawing.Size(779, 485)
        Me._picDocument_26.TabIndex = 2
        Me.GroupBox8.Controls.Add(Me.IFR_Sen_HA)
        Me.GroupBox8.Controls.Add(Me.Label27)
        Me.GroupBox8.Controls.Add(Me.IFR_sen_Nome)
        Me.GroupBox8.Controls.Add(Me.Label26)
        Me.GroupBox8.Controls.Add(Me.IFR_Sen_LineaAssociata)
        Me.GroupBox8.Controls.Add(Me.Label21)
        Me.GroupBox8.Controls.Add(Me.IFR_Sen_grp_Filtro)
        Me.GroupBox8.Controls.Add(Me.IFR_Sen_Tipo)
        Me.GroupBox8.Controls.Add(Me.Label20)
        Me.GroupBox8.Location = New System.Drawing.Point(61, 52)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(440, 306)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.IFR_Sen_HA.Location = New System.Drawing.Point(143, 39)
        Me.IFR_Sen_HA.Name = "IFR_Sen_HA"
        Me.IFR_Sen_HA.Size = New System.Drawing.Size(210, 20)
        Me.IFR_Sen_HA.TabIndex = 18
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(21, 42)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(91, 14)
        Me.Label27.TabIndex = 17
        Me.Label27.Tag = "9129"
        Me.Label27.Text = "HouseAddress **"
        Me.IFR_sen_Nome.Location = New System.Drawing.Point(143, 13)
        Me.IFR_sen_Nome.Name = "IFR_sen_Nome"
        Me.IFR_sen_Nome.Size = New System.Drawing.Size(210, 20)
        Me.IFR_sen_Nome.TabIndex = 16
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(21, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(45, 14)
        Me.Label26.TabIndex = 15
        Me.Label26.Tag = "1779"
        Me.Label26.Text = "Nome **"
        Me.IFR_Sen_LineaAssociata.FormattingEnabled = True
        Me.IFR_Sen_LineaAssociata.Location = New System.Drawing.Point(143, 93)
        Me.IFR_Sen_LineaAssociata.Name = "IFR_Sen_LineaAssociata"
        Me.IFR_Sen_LineaAssociata.Size = New System.Drawing.Size(210, 22)
        Me.IFR_Sen_LineaAssociata.TabIndex = 14
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(21, 96)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(96, 14)
        Me.Label21.TabIndex = 13
        Me.Label21.Tag = "9132"
        Me.Label21.Text = "Linea Associata **"
        Me.IFR_Sen_grp_Filtro.Controls.Add(Me.IFR_Sen_Filtro_impulsi)
        Me.IFR_Sen_grp_Filtro.Controls.Add(Me.IFR_Sen_Filtro_label)
        Me.IFR_Sen_grp_Filtro.Controls.Add(Me.IFR_Sen_Filtro_filo)
        Me.IFR_Sen_grp_Filtro.Controls.Add(Me.IFR_Sen_filtro_NC)
        Me.IFR_Sen_grp_Filtro.Controls.Add(Me.IFR_Sen_Filtro_standard)
        Me.IFR_Sen_grp_Filtro.Location = New System.Drawing.Point(24, 121)
        Me.IFR_Sen_grp_Filtro.Name = "IFR_Sen_grp_Filtro"
        Me.IFR_Sen_grp_Filtro.Size = New System.Drawing.Size(382, 175)
        Me.IFR_Sen_grp_Filtro.TabIndex = 12
        Me.IFR_Sen_grp_Filtro.TabStop = False
        Me.IFR_Sen_grp_Filtro.Tag = "9255"
        Me.IFR_Sen_grp_Filtro.Text = "Filtro **"
        Me.IFR_Sen_Filtro_impulsi.Location = New System.Drawing.Point(97, 102)
        Me.IFR_Sen_Filtro_impulsi.MaxLength = 2
        Me.IFR_Sen_Filtro_impulsi.Name = "IFR_Sen_Filtro_impulsi"
        Me.IFR_Sen_Filtro_impulsi.Size = New System.Drawing.Size(54, 20)
        Me.IFR_Sen_Filtro_impulsi.TabIndex = 4
        Me.IFR_Sen_Filtro_label.AutoSize = True
        Me.IFR_Sen_Filtro_label.Location = New System.Drawing.Point(28, 105)
        Me.IFR_Sen_Filtro_label.Name = "IFR_Sen_Filtro_label"
        Me.IFR_Sen_Filtro_label.Size = New System.Drawing.Size(50, 14)
        Me.IFR_Sen_Filtro_label.TabIndex = 3
        Me.IFR_Sen_Filtro_label.Tag = "1221"
        Me.IFR_Sen_Filtro_label.Text = "Impulsi **"
        Me.IFR_Sen_Filtro_filo.AutoSize = True
        Me.IFR_Sen_Filtro_filo.Location = New System.Drawing.Point(13, 81)
        Me.IFR_Sen_Filtro_filo.Name = "IFR_Sen_Filtro_filo"
        Me.IFR_Sen_Filtro_filo.Size = New System.Drawing.Size(113, 18)
        Me.IFR_Sen_Filtro_filo.TabIndex = 2
        Me.IFR_Sen_Filtro_filo.TabStop = True
        Me.IFR_Sen_Filtro_filo.Tag = "9137"
        Me.IFR_Sen_Filtro_filo.Text = "Magnetico + Filo **"
        Me.IFR_Sen_Filtro_filo.UseVisualStyleBackColor = True
        Me.IFR_Sen_filtro_NC.AutoSize = True
        Me.IFR_Sen_filtro_NC.Location = New System.Drawing.Point(13, 57)
        Me.IFR_Sen_filtro_NC.Name = "IFR_Sen_filtro_NC"
        Me.IFR_Sen_filtro_NC.Size = New System.Drawing.Size(111, 18)
        Me.IFR_Sen_filtro_NC.TabIndex = 1
        Me.IFR_Sen_filtro_NC.TabStop = True
        Me.IFR_Sen_filtro_NC.Tag = "9136"
        Me.IFR_Sen_filtro_NC.Text = "Magnetico + NC **"
        Me.IFR_Sen_filtro_NC.UseVisualStyleBackColor = True
        Me.IFR_Sen_Filtro_standard.AutoSize = True
        Me.IFR_Sen_Filtro_standard.Location = New System.Drawing.Point(13, 33)
        Me.IFR_Sen_Filtro_standard.Name = "IFR_Sen_Filtro_standard"
        Me.IFR_Sen_Filtro_standard.Size = New System.Drawing.Size(80, 18)
        Me.IFR_Sen_Filtro_standard.TabIndex = 0
        Me.IFR_Sen_Filtro_standard.TabStop = True
        Me.IFR_Sen_Filtro_standard.Tag = "1022"
        Me.IFR_Sen_Filtro_standard.Text = "Standard **"
        Me.IFR_Sen_Filtro_standard.UseVisualStyleBackColor = True
        Me.IFR_Sen_Tipo.FormattingEnabled = True
        Me.IFR_Sen_Tipo.Location = New System.Drawing.Point(143, 65)
        Me.IFR_Sen_Tipo.Name = "IFR_Sen_Tipo"
        Me.IFR_Sen_Tipo.Size = New System.Drawing.Size(210, 22)
        Me.IFR_Sen_Tipo.TabIndex = 11
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(21, 68)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(81, 14)
        Me.Label20.TabIndex = 10
        Me.Label20.Tag = "9131"
        Me.Label20.Text = "Tipo sensore **"
        Me._picDocument_27.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_27.Controls.Add(Me.GroupBox10)
        Me._picDocument_27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picDocument.SetIndex(Me._picDocument_27, CType(27, Short))
        Me._picDocument_27.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_27.Name = "_picDocument_27"
        Me._picDocument_27.Size = New System.Drawing.Size(779, 485)
        Me._picDocument_27.TabIndex = 3
        Me.GroupBox10.Controls.Add(Me.IFR_Usc_HA)
        Me.GroupBox10.Controls.Add(Me.Label30)
        Me.GroupBox10.Controls.Add(Me.IFR_Usc_nome)
        Me.GroupBox10.Controls.Add(Me.Label31)
        Me.GroupBox10.Controls.Add(Me.IFR_Usc_Eventi)
        Me.GroupBox10.Controls.Add(Me.Label24)
        Me.GroupBox10.Controls.Add(Me.IFR_Usc_UscitaAssociata)
        Me.GroupBox10.Controls.Add(Me.Label23)
        Me.GroupBox10.Controls.Add(Me.IFR_Usc_tipo)
        Me.GroupBox10.Controls.Add(Me.Label25)
        Me.GroupBox10.Location = New System.Drawing.Point(86, 18)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(440, 334)
        Me.GroupBox10.TabIndex = 1
        Me.GroupBox10.TabStop = False
        Me.IFR_Usc_HA.Location = New System.Drawing.Point(143, 39)
        Me.IFR_Usc_HA.Name = "IFR_Usc_HA"
        Me.IFR_Usc_HA.Size = New System.Drawing.Size(177, 20)
        Me.IFR_Usc_HA.TabIndex = 24
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(21, 42)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(91, 14)
        Me.Label30.TabIndex = 23
        Me.Label30.Tag = "9129"
        Me.Label30.Text = "HouseAddress **"
        Me.IFR_Usc_nome.Location = New System.Drawing.Point(143, 13)
        Me.IFR_Usc_nome.Name = "IFR_Usc_nome"
        Me.IFR_Usc_nome.Size = New System.Drawing.Size(177, 20)
        Me.IFR_Usc_nome.TabIndex = 22
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(21, 16)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(45, 14)
        Me.Label31.TabIndex = 21
        Me.Label31.Tag = "1779"
        Me.Label31.Text = "Nome **"
        Me.IFR_Usc_Eventi.ImageIndex = 0
        Me.IFR_Usc_Eventi.ImageList = Me.ImgEventi
        Me.IFR_Usc_Eventi.Location = New System.Drawing.Point(24, 144)
        Me.IFR_Usc_Eventi.Name = "IFR_Usc_Eventi"
        Me.IFR_Usc_Eventi.SelectedImageIndex = 0
        Me.IFR_Usc_Eventi.Size = New System.Drawing.Size(375, 174)
        Me.IFR_Usc_Eventi.TabIndex = 16
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(21, 127)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(79, 14)
        Me.Label24.TabIndex = 15
        Me.Label24.Tag = "9139"
        Me.Label24.Text = "Segnalazioni **"
        Me.IFR_Usc_UscitaAssociata.FormattingEnabled = True
        Me.IFR_Usc_UscitaAssociata.Location = New System.Drawing.Point(143, 93)
        Me.IFR_Usc_UscitaAssociata.Name = "IFR_Usc_UscitaAssociata"
        Me.IFR_Usc_UscitaAssociata.Size = New System.Drawing.Size(177, 22)
        Me.IFR_Usc_UscitaAssociata.TabIndex = 14
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(21, 96)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(100, 14)
        Me.Label23.TabIndex = 13
        Me.Label23.Tag = "9134"
        Me.Label23.Text = "Uscita Associata **"
        Me.IFR_Usc_tipo.FormattingEnabled = True
        Me.IFR_Usc_tipo.Location = New System.Drawing.Point(143, 65)
        Me.IFR_Usc_tipo.Name = "IFR_Usc_tipo"
        Me.IFR_Usc_tipo.Size = New System.Drawing.Size(177, 22)
        Me.IFR_Usc_tipo.TabIndex = 11
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(21, 68)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(70, 14)
        Me.Label25.TabIndex = 10
        Me.Label25.Tag = "9138"
        Me.Label25.Text = "Tipo uscita **"
        Me._picDocument_28.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_28.Controls.Add(Me.GroupBox6)
        Me._picDocument_28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picDocument.SetIndex(Me._picDocument_28, CType(28, Short))
        Me._picDocument_28.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_28.Name = "_picDocument_28"
        Me._picDocument_28.Size = New System.Drawing.Size(779, 485)
        Me._picDocument_28.TabIndex = 3
        Me.GroupBox6.Controls.Add(Me.IFR_TC_HA)
        Me.GroupBox6.Controls.Add(Me.Label32)
        Me.GroupBox6.Controls.Add(Me.IFR_TC_Nome)
        Me.GroupBox6.Controls.Add(Me.Label33)
        Me.GroupBox6.Controls.Add(Me.IFR_TC_Tipo)
        Me.GroupBox6.Controls.Add(Me.GroupBox7)
        Me.GroupBox6.Controls.Add(Me.IFR_TC_Tipo_Label)
        Me.GroupBox6.Location = New System.Drawing.Point(41, 41)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(528, 400)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.IFR_TC_HA.Location = New System.Drawing.Point(158, 41)
        Me.IFR_TC_HA.Name = "IFR_TC_HA"
        Me.IFR_TC_HA.Size = New System.Drawing.Size(177, 20)
        Me.IFR_TC_HA.TabIndex = 28
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(37, 44)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(91, 14)
        Me.Label32.TabIndex = 27
        Me.Label32.Tag = "9129"
        Me.Label32.Text = "HouseAddress **"
        Me.IFR_TC_Nome.Location = New System.Drawing.Point(158, 15)
        Me.IFR_TC_Nome.Name = "IFR_TC_Nome"
        Me.IFR_TC_Nome.Size = New System.Drawing.Size(177, 20)
        Me.IFR_TC_Nome.TabIndex = 26
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(36, 18)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(45, 14)
        Me.Label33.TabIndex = 25
        Me.Label33.Tag = "1779"
        Me.Label33.Text = "Nome **"
        Me.IFR_TC_Tipo.FormattingEnabled = True
        Me.IFR_TC_Tipo.Location = New System.Drawing.Point(158, 67)
        Me.IFR_TC_Tipo.Name = "IFR_TC_Tipo"
        Me.IFR_TC_Tipo.Size = New System.Drawing.Size(177, 22)
        Me.IFR_TC_Tipo.TabIndex = 9
        Me.GroupBox7.Controls.Add(Me.IFR_TC_Option)
        Me.GroupBox7.Controls.Add(Me.IFR_TC_Option_Label)
        Me.GroupBox7.Controls.Add(Me.IFR_TC_Azione)
        Me.GroupBox7.Controls.Add(Me.Label19)
        Me.GroupBox7.Controls.Add(Me.IFR_TC_Tasto2)
        Me.GroupBox7.Controls.Add(Me.IFR_TC_Tasto3)
        Me.GroupBox7.Controls.Add(Me.IFR_TC_Tasto4)
        Me.GroupBox7.Controls.Add(Me.IFR_TC_Tasto5)
        Me.GroupBox7.Controls.Add(Me.IFR_TC_Tasto6)
        Me.GroupBox7.Controls.Add(Me.IFR_TC_Tasto7)
        Me.GroupBox7.Controls.Add(Me.IFR_TC_Tasto1)
        Me.GroupBox7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox7.Location = New System.Drawing.Point(26, 122)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(491, 272)
        Me.GroupBox7.TabIndex = 8
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Tag = "9259"
        Me.GroupBox7.Text = "Azioni **"
        Me.IFR_TC_Option.FormattingEnabled = True
        Me.IFR_TC_Option.Location = New System.Drawing.Point(133, 101)
        Me.IFR_TC_Option.Name = "IFR_TC_Option"
        Me.IFR_TC_Option.Size = New System.Drawing.Size(176, 22)
        Me.IFR_TC_Option.TabIndex = 17
        Me.IFR_TC_Option_Label.AutoSize = True
        Me.IFR_TC_Option_Label.Location = New System.Drawing.Point(130, 84)
        Me.IFR_TC_Option_Label.Name = "IFR_TC_Option_Label"
        Me.IFR_TC_Option_Label.Size = New System.Drawing.Size(49, 14)
        Me.IFR_TC_Option_Label.TabIndex = 16
        Me.IFR_TC_Option_Label.Text = "Utente **"
        Me.IFR_TC_Azione.FormattingEnabled = True
        Me.IFR_TC_Azione.Location = New System.Drawing.Point(133, 46)
        Me.IFR_TC_Azione.Name = "IFR_TC_Azione"
        Me.IFR_TC_Azione.Size = New System.Drawing.Size(177, 22)
        Me.IFR_TC_Azione.TabIndex = 15
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(130, 29)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(52, 14)
        Me.Label19.TabIndex = 14
        Me.Label19.Tag = "1247"
        Me.Label19.Text = "Azione **"
        Me.IFR_TC_Tasto2.Location = New System.Drawing.Point(6, 49)
        Me.IFR_TC_Tasto2.Name = "IFR_TC_Tasto2"
        Me.IFR_TC_Tasto2.Size = New System.Drawing.Size(93, 24)
        Me.IFR_TC_Tasto2.TabIndex = 13
        Me.IFR_TC_Tasto2.Tag = "9142"
        Me.IFR_TC_Tasto2.Text = "Tasto 2**"
        Me.IFR_TC_Tasto2.UseVisualStyleBackColor = True
        Me.IFR_TC_Tasto3.Location = New System.Drawing.Point(6, 79)
        Me.IFR_TC_Tasto3.Name = "IFR_TC_Tasto3"
        Me.IFR_TC_Tasto3.Size = New System.Drawing.Size(93, 24)
        Me.IFR_TC_Tasto3.TabIndex = 12
        Me.IFR_TC_Tasto3.Tag = "9143"
        Me.IFR_TC_Tasto3.Text = "Tasto 3**"
        Me.IFR_TC_Tasto3.UseVisualStyleBackColor = True
        Me.IFR_TC_Tasto4.Location = New System.Drawing.Point(6, 109)
        Me.IFR_TC_Tasto4.Name = "IFR_TC_Tasto4"
        Me.IFR_TC_Tasto4.Size = New System.Drawing.Size(93, 24)
        Me.IFR_TC_Tasto4.TabIndex = 11
        Me.IFR_TC_Tasto4.Tag = "9144"
        Me.IFR_TC_Tasto4.Text = "Tasto 4**"
        Me.IFR_TC_Tasto4.UseVisualStyleBackColor = True
        Me.IFR_TC_Tasto5.Location = New System.Drawing.Point(6, 139)
        Me.IFR_TC_Tasto5.Name = "IFR_TC_Tasto5"
        Me.IFR_TC_Tasto5.Size = New System.Drawing.Size(93, 24)
        Me.IFR_TC_Tasto5.TabIndex = 10
        Me.IFR_TC_Tasto5.Tag = "9145"
        Me.IFR_TC_Tasto5.Text = "Tasto 5**"
        Me.IFR_TC_Tasto5.UseVisualStyleBackColor = True
        Me.IFR_TC_Tasto6.Location = New System.Drawing.Point(6, 169)
        Me.IFR_TC_Tasto6.Name = "IFR_TC_Tasto6"
        Me.IFR_TC_Tasto6.Size = New System.Drawing.Size(93, 24)
        Me.IFR_TC_Tasto6.TabIndex = 9
        Me.IFR_TC_Tasto6.Tag = "9146"
        Me.IFR_TC_Tasto6.Text = "Tasto 6**"
        Me.IFR_TC_Tasto6.UseVisualStyleBackColor = True
        Me.IFR_TC_Tasto7.Location = New System.Drawing.Point(6, 199)
        Me.IFR_TC_Tasto7.Name = "IFR_TC_Tasto7"
        Me.IFR_TC_Tasto7.Size = New System.Drawing.Size(93, 24)
        Me.IFR_TC_Tasto7.TabIndex = 8
        Me.IFR_TC_Tasto7.Tag = "9147"
        Me.IFR_TC_Tasto7.Text = "Tasto 7**"
        Me.IFR_TC_Tasto7.UseVisualStyleBackColor = True
        Me.IFR_TC_Tasto1.Location = New System.Drawing.Point(6, 19)
        Me.IFR_TC_Tasto1.Name = "IFR_TC_Tasto1"
        Me.IFR_TC_Tasto1.Size = New System.Drawing.Size(93, 24)
        Me.IFR_TC_Tasto1.TabIndex = 7
        Me.IFR_TC_Tasto1.Tag = "9141"
        Me.IFR_TC_Tasto1.Text = "Tasto 1**"
        Me.IFR_TC_Tasto1.UseVisualStyleBackColor = True
        Me.IFR_TC_Tipo_Label.AutoSize = True
        Me.IFR_TC_Tipo_Label.Location = New System.Drawing.Point(36, 70)
        Me.IFR_TC_Tipo_Label.Name = "IFR_TC_Tipo_Label"
        Me.IFR_TC_Tipo_Label.Size = New System.Drawing.Size(92, 14)
        Me.IFR_TC_Tipo_Label.TabIndex = 7
        Me.IFR_TC_Tipo_Label.Tag = "9140"
        Me.IFR_TC_Tipo_Label.Text = "Tipo dispositivo **"
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.06832!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.625259!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.43892!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.748184!))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(72, 214)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(483, 64)
        Me.TableLayoutPanel2.TabIndex = 476
        Me.CustomTabControl1.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.CustomTabControl1.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.CustomTabControl1.Controls.Add(Me.TabPage24)
        Me.CustomTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.CustomTabControl1.Name = "CustomTabControl1"
        Me.CustomTabControl1.SelectedIndex = 0
        Me.CustomTabControl1.Size = New System.Drawing.Size(667, 330)
        Me.CustomTabControl1.TabIndex = 489
        Me.TabPage24.Controls.Add(Me.GroupBox1)
    End Sub

End Class
