Partial Class frmDocument
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart17()
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox4.Size = New System.Drawing.Size(659, 302)
        Me.GroupBox4.TabIndex = 468
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Tag = "1295"
        Me.GroupBox4.Text = "Frame1"
        '
        'DownUtenteUscita
        '
        Me.DownUtenteUscita.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DownUtenteUscita.Location = New System.Drawing.Point(611, 118)
        Me.DownUtenteUscita.Margin = New System.Windows.Forms.Padding(0)
        Me.DownUtenteUscita.Name = "DownUtenteUscita"
        Me.DownUtenteUscita.Size = New System.Drawing.Size(22, 21)
        Me.DownUtenteUscita.TabIndex = 477
        Me.DownUtenteUscita.Text = "▼"
        Me.DownUtenteUscita.UseVisualStyleBackColor = True
        '
        'UpUtenteUscita
        '
        Me.UpUtenteUscita.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpUtenteUscita.Location = New System.Drawing.Point(611, 85)
        Me.UpUtenteUscita.Margin = New System.Windows.Forms.Padding(0)
        Me.UpUtenteUscita.Name = "UpUtenteUscita"
        Me.UpUtenteUscita.Size = New System.Drawing.Size(22, 21)
        Me.UpUtenteUscita.TabIndex = 476
        Me.UpUtenteUscita.Text = "▲"
        Me.UpUtenteUscita.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelMaster
        '
        Me.TableLayoutPanelMaster.ColumnCount = 4
        Me.TableLayoutPanelMaster.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanelMaster.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanelMaster.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanelMaster.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanelMaster.Location = New System.Drawing.Point(122, 220)
        Me.TableLayoutPanelMaster.Name = "TableLayoutPanelMaster"
        Me.TableLayoutPanelMaster.RowCount = 2
        Me.TableLayoutPanelMaster.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelMaster.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        Me.TableLayoutPanelMaster.Size = New System.Drawing.Size(430, 48)
        Me.TableLayoutPanelMaster.TabIndex = 0
        '
        'TabPage33
        '
        Me.TabPage33.Controls.Add(Me._frAUtente_2)
        Me.TabPage33.Location = New System.Drawing.Point(4, 4)
        Me.TabPage33.Name = "TabPage33"
        Me.TabPage33.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage33.Size = New System.Drawing.Size(665, 308)
        Me.TabPage33.TabIndex = 2
        Me.TabPage33.Tag = "1269"
        Me.TabPage33.Text = "TabPage33"
        Me.TabPage33.UseVisualStyleBackColor = True
        '
        'fraTipoUtente
        '
        Me.fraTipoUtente.BackColor = System.Drawing.SystemColors.Control
        Me.fraTipoUtente.Controls.Add(Me._optTipoUtente_3)
        Me.fraTipoUtente.Controls.Add(Me._optTipoUtente_2)
        Me.fraTipoUtente.Controls.Add(Me._optTipoUtente_1)
        Me.fraTipoUtente.Controls.Add(Me._optTipoUtente_0)
        Me.fraTipoUtente.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTipoUtente.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTipoUtente.Location = New System.Drawing.Point(537, 33)
        Me.fraTipoUtente.Name = "fraTipoUtente"
        Me.fraTipoUtente.Padding = New System.Windows.Forms.Padding(0)
        Me.fraTipoUtente.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTipoUtente.Size = New System.Drawing.Size(132, 40)
        Me.fraTipoUtente.TabIndex = 488
        Me.fraTipoUtente.TabStop = False
        Me.fraTipoUtente.Tag = "1310"
        Me.fraTipoUtente.Text = "Tipo Codice **"
        Me.fraTipoUtente.Visible = False
        '
        'fraCodiceUtente
        '
        Me.fraCodiceUtente.BackColor = System.Drawing.SystemColors.Control
        Me.fraCodiceUtente.Controls.Add(Me._txtUtenti_3)
        Me.fraCodiceUtente.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCodiceUtente.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCodiceUtente.Location = New System.Drawing.Point(406, 33)
        Me.fraCodiceUtente.Name = "fraCodiceUtente"
        Me.fraCodiceUtente.Padding = New System.Windows.Forms.Padding(0)
        Me.fraCodiceUtente.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCodiceUtente.Size = New System.Drawing.Size(130, 40)
        Me.fraCodiceUtente.TabIndex = 487
        Me.fraCodiceUtente.TabStop = False
        Me.fraCodiceUtente.Tag = "1309"
        Me.fraCodiceUtente.Text = "Codice **"
        '
        '_txtUtenti_3
        '
        Me._txtUtenti_3.AcceptsReturn = True
        Me._txtUtenti_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtUtenti_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtUtenti_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtUtenti_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtUtenti_3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtUtenti.SetIndex(Me._txtUtenti_3, CType(3, Short))
        Me._txtUtenti_3.Location = New System.Drawing.Point(16, 14)
        Me._txtUtenti_3.MaxLength = 7
        Me._txtUtenti_3.Name = "_txtUtenti_3"
        Me._txtUtenti_3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me._txtUtenti_3.ReadOnly = True
        Me._txtUtenti_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtUtenti_3.Size = New System.Drawing.Size(97, 20)
        Me._txtUtenti_3.TabIndex = 214
        Me._txtUtenti_3.Text = "0000000"
        '
        'cmbAreaUtente
        '
        Me.cmbAreaUtente.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAreaUtente.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAreaUtente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAreaUtente.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAreaUtente.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAreaUtente.Location = New System.Drawing.Point(205, 103)
        Me.cmbAreaUtente.Name = "cmbAreaUtente"
        Me.cmbAreaUtente.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAreaUtente.Size = New System.Drawing.Size(194, 22)
        Me.cmbAreaUtente.TabIndex = 486
        '
        '_txtUtenti_2
        '
        Me._txtUtenti_2.AcceptsReturn = True
        Me._txtUtenti_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtUtenti_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtUtenti_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtUtenti_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUtenti.SetIndex(Me._txtUtenti_2, CType(2, Short))
        Me._txtUtenti_2.Location = New System.Drawing.Point(205, 77)
        Me._txtUtenti_2.MaxLength = 50
        Me._txtUtenti_2.Name = "_txtUtenti_2"
        Me._txtUtenti_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtUtenti_2.Size = New System.Drawing.Size(463, 20)
        Me._txtUtenti_2.TabIndex = 484
        '
        '_txtUtenti_1
        '
        Me._txtUtenti_1.AcceptsReturn = True
        Me._txtUtenti_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtUtenti_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtUtenti_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtUtenti_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUtenti.SetIndex(Me._txtUtenti_1, CType(1, Short))
        Me._txtUtenti_1.Location = New System.Drawing.Point(206, 46)
        Me._txtUtenti_1.MaxLength = 16
        Me._txtUtenti_1.Name = "_txtUtenti_1"
        Me._txtUtenti_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtUtenti_1.Size = New System.Drawing.Size(194, 20)
        Me._txtUtenti_1.TabIndex = 481
        Me._txtUtenti_1.Text = "Text1"
        '
        '_picDocument_11
        '
        Me._picDocument_11.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_11.Controls.Add(Me.grpParea)
        Me._picDocument_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_11.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_11, CType(11, Short))
        Me._picDocument_11.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_11.Name = "_picDocument_11"
        Me._picDocument_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_11.Size = New System.Drawing.Size(779, 484)
        Me._picDocument_11.TabIndex = 219
        Me._picDocument_11.TabStop = True
        '
        'grpParea
        '
        Me.grpParea.Controls.Add(Me._lblPartArea_0)
        Me.grpParea.Controls.Add(Me.UpDownPartArea)
        Me.grpParea.Controls.Add(Me._lblPartArea_1)
        Me.grpParea.Controls.Add(Me.lstPartArea)
        Me.grpParea.Location = New System.Drawing.Point(33, 3)
        Me.grpParea.Name = "grpParea"
        Me.grpParea.Size = New System.Drawing.Size(556, 385)
        Me.grpParea.TabIndex = 224
        Me.grpParea.TabStop = False
        '
        'UpDownPartArea
        '
        Me.UpDownPartArea.Location = New System.Drawing.Point(527, 204)
        Me.UpDownPartArea.Margin = New System.Windows.Forms.Padding(4)
        Me.UpDownPartArea.Maximum = 100
        Me.UpDownPartArea.Minimum = 0
        Me.UpDownPartArea.Name = "UpDownPartArea"
        Me.UpDownPartArea.Size = New System.Drawing.Size(21, 42)
        Me.UpDownPartArea.TabIndex = 223
        Me.UpDownPartArea.Value = 0
        '
        'lstPartArea
        '
        Me.lstPartArea.BackColor = System.Drawing.SystemColors.Window
        Me.lstPartArea.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstPartArea.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPartArea.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstPartArea.ItemHeight = 14
        Me.lstPartArea.Location = New System.Drawing.Point(7, 67)
        Me.lstPartArea.Name = "lstPartArea"
        Me.lstPartArea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstPartArea.Size = New System.Drawing.Size(513, 312)
        Me.lstPartArea.TabIndex = 222
        '
        '_picDocument_17
        '
        Me._picDocument_17.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_17.Controls.Add(Me.grpCan)
        Me._picDocument_17.Controls.Add(Me._cmdAggiorna_17)
        Me._picDocument_17.Controls.Add(Me._cmdModifica_17)
        Me._picDocument_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_17.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_17, CType(17, Short))
        Me._picDocument_17.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_17.Name = "_picDocument_17"
        Me._picDocument_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_17.Size = New System.Drawing.Size(779, 485)
        Me._picDocument_17.TabIndex = 301
        Me._picDocument_17.TabStop = True
        '
        'grpCan
        '
        Me.grpCan.Controls.Add(Me._lblcanale_0)
        Me.grpCan.Controls.Add(Me._chkEscluso_17)
        Me.grpCan.Controls.Add(Me.TabControlChannelType)
        Me.grpCan.Controls.Add(Me._lblcanale_1)
        Me.grpCan.Controls.Add(Me._lblcanale_2)
        Me.grpCan.Controls.Add(Me.fraTipoCanale)
        Me.grpCan.Controls.Add(Me._txtCanale_1)
        Me.grpCan.Controls.Add(Me.cmbAreaCanale)
        Me.grpCan.Location = New System.Drawing.Point(3, 3)
        Me.grpCan.Name = "grpCan"
        Me.grpCan.Size = New System.Drawing.Size(702, 494)
        Me.grpCan.TabIndex = 588
        Me.grpCan.TabStop = False
        '
        'TabControlChannelType
        '
        Me.TabControlChannelType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TabControlChannelType.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabControlChannelType.Controls.Add(Me.TabPage28)
        Me.TabControlChannelType.Controls.Add(Me.TabPage27)
        Me.TabControlChannelType.Controls.Add(Me.TabPage29)
        Me.TabControlChannelType.Controls.Add(Me.TabPage30)
        Me.TabControlChannelType.Location = New System.Drawing.Point(10, 81)
        Me.TabControlChannelType.Multiline = True
        Me.TabControlChannelType.Name = "TabControlChannelType"
        Me.TabControlChannelType.SelectedIndex = 0
        Me.TabControlChannelType.Size = New System.Drawing.Size(686, 395)
        Me.TabControlChannelType.TabIndex = 587
        '
        'TabPage28
        '
        Me.TabPage28.Controls.Add(Me._fraParCanale_0)
        Me.TabPage28.Location = New System.Drawing.Point(4, 25)
        Me.TabPage28.Name = "TabPage28"
        Me.TabPage28.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage28.Size = New System.Drawing.Size(678, 366)
        Me.TabPage28.TabIndex = 1
        Me.TabPage28.Text = "Digitale"
        Me.TabPage28.UseVisualStyleBackColor = True
        '
        'TabPage27
        '
        Me.TabPage27.Controls.Add(Me._fraParCanale_1)
        Me.TabPage27.Location = New System.Drawing.Point(4, 25)
        Me.TabPage27.Name = "TabPage27"
        Me.TabPage27.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage27.Size = New System.Drawing.Size(678, 366)
        Me.TabPage27.TabIndex = 0
        Me.TabPage27.Text = "Vocale"
        Me.TabPage27.UseVisualStyleBackColor = True
        '
        'TabPage29
        '
        Me.TabPage29.Controls.Add(Me._fraParCanale_2)
        Me.TabPage29.Location = New System.Drawing.Point(4, 25)
        Me.TabPage29.Name = "TabPage29"
        Me.TabPage29.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage29.Size = New System.Drawing.Size(678, 366)
        Me.TabPage29.TabIndex = 2
        Me.TabPage29.Text = "SMS"
        Me.TabPage29.UseVisualStyleBackColor = True
        '
        'TabPage30
        '
        Me.TabPage30.Controls.Add(Me._fraParCanale_3)
        Me.TabPage30.Location = New System.Drawing.Point(4, 25)
        Me.TabPage30.Name = "TabPage30"
        Me.TabPage30.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage30.Size = New System.Drawing.Size(678, 366)
        Me.TabPage30.TabIndex = 3
        Me.TabPage30.Text = "Telecomando"
        Me.TabPage30.UseVisualStyleBackColor = True
        '
        'fraTipoCanale
        '
        Me.fraTipoCanale.BackColor = System.Drawing.SystemColors.Control
        Me.fraTipoCanale.Controls.Add(Me._optTipoCanale_3)
        Me.fraTipoCanale.Controls.Add(Me._optTipoCanale_2)
        Me.fraTipoCanale.Controls.Add(Me._optTipoCanale_1)
        Me.fraTipoCanale.Controls.Add(Me._optTipoCanale_0)
        Me.fraTipoCanale.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTipoCanale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTipoCanale.Location = New System.Drawing.Point(342, 15)
        Me.fraTipoCanale.Name = "fraTipoCanale"
        Me.fraTipoCanale.Padding = New System.Windows.Forms.Padding(0)
        Me.fraTipoCanale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTipoCanale.Size = New System.Drawing.Size(213, 60)
        Me.fraTipoCanale.TabIndex = 309
        Me.fraTipoCanale.TabStop = False
        Me.fraTipoCanale.Tag = "1384"
        Me.fraTipoCanale.Text = "Frame1"
        '
        '_txtCanale_1
        '
        Me._txtCanale_1.AcceptsReturn = True
        Me._txtCanale_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtCanale_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCanale_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCanale_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCanale.SetIndex(Me._txtCanale_1, CType(1, Short))
        Me._txtCanale_1.Location = New System.Drawing.Point(170, 19)
        Me._txtCanale_1.MaxLength = 16
        Me._txtCanale_1.Name = "_txtCanale_1"
        Me._txtCanale_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCanale_1.Size = New System.Drawing.Size(156, 20)
        Me._txtCanale_1.TabIndex = 306
        '
        'cmbAreaCanale
        '
        Me.cmbAreaCanale.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAreaCanale.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAreaCanale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAreaCanale.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAreaCanale.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAreaCanale.Location = New System.Drawing.Point(170, 53)
        Me.cmbAreaCanale.Name = "cmbAreaCanale"
        Me.cmbAreaCanale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAreaCanale.Size = New System.Drawing.Size(156, 22)
        Me.cmbAreaCanale.TabIndex = 308
        '
        '_picDocument_14
        '
        Me._picDocument_14.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_14.Controls.Add(Me.grpAz)
        Me._picDocument_14.Controls.Add(Me._cmdAggiorna_14)
        Me._picDocument_14.Controls.Add(Me._cmdModifica_14)
        Me._picDocument_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_14.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_14, CType(14, Short))
        Me._picDocument_14.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_14.Name = "_picDocument_14"
        Me._picDocument_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_14.Size = New System.Drawing.Size(779, 485)
        Me._picDocument_14.TabIndex = 266
        Me._picDocument_14.TabStop = True
        Me._picDocument_14.Visible = False
        '
        'grpAz
        '
        Me.grpAz.Controls.Add(Me._lblAzione_0)
        Me.grpAz.Controls.Add(Me._fraAzioni_0)
        Me.grpAz.Controls.Add(Me._lblAzione_1)
        Me.grpAz.Controls.Add(Me._txtAzione_1)
        Me.grpAz.Location = New System.Drawing.Point(32, 28)
        Me.grpAz.Name = "grpAz"
        Me.grpAz.Size = New System.Drawing.Size(467, 362)
        Me.grpAz.TabIndex = 275
        Me.grpAz.TabStop = False
        '
        '_txtAzione_1
        '
        Me._txtAzione_1.AcceptsReturn = True
        Me._txtAzione_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtAzione_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAzione_1.Enabled = False
        Me._txtAzione_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtAzione_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAzione.SetIndex(Me._txtAzione_1, CType(1, Short))
        Me._txtAzione_1.Location = New System.Drawing.Point(165, 36)
        Me._txtAzione_1.MaxLength = 16
        Me._txtAzione_1.Name = "_txtAzione_1"
        Me._txtAzione_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtAzione_1.Size = New System.Drawing.Size(290, 20)
        Me._txtAzione_1.TabIndex = 273
        '
        '_picDocument_15
        '
        Me._picDocument_15.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_15.Controls.Add(Me.grdAzioni)
        Me._picDocument_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_15.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_15, CType(15, Short))
        Me._picDocument_15.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_15.Name = "_picDocument_15"
        Me._picDocument_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_15.Size = New System.Drawing.Size(779, 485)
        Me._picDocument_15.TabIndex = 269
        Me._picDocument_15.TabStop = True
        Me._picDocument_15.Visible = False
        '
        'grdAzioni
        '
        Me.grdAzioni.AllowUserToAddRows = False
        Me.grdAzioni.AllowUserToDeleteRows = False
        Me.grdAzioni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdAzioni.Location = New System.Drawing.Point(0, 0)
        Me.grdAzioni.Name = "grdAzioni"
        Me.grdAzioni.ReadOnly = True
        Me.grdAzioni.Size = New System.Drawing.Size(775, 480)
        Me.grdAzioni.TabIndex = 0
        '
        '_picDocument_13
        '
        Me._picDocument_13.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_13.Controls.Add(Me._dtpProgOr_0)
        Me._picDocument_13.Controls.Add(Me.fraProgOr)
        Me._picDocument_13.Controls.Add(Me._cmdModifica_13)
        Me._picDocument_13.Controls.Add(Me._cmdAggiorna_13)
        Me._picDocument_13.Controls.Add(Me._lblProgOr_0)
        Me._picDocument_13.Controls.Add(Me.grpProgOrCentrale)
        Me._picDocument_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_13.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_13, CType(13, Short))
        Me._picDocument_13.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_13.Name = "_picDocument_13"
        Me._picDocument_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_13.Size = New System.Drawing.Size(779, 484)
        Me._picDocument_13.TabIndex = 249
        Me._picDocument_13.TabStop = True
        '
        '_dtpProgOr_0
        '
        Me._dtpProgOr_0.CustomFormat = "dddd dd/MM/yyyy HH:mm"
        Me._dtpProgOr_0.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me._dtpProgOr_0.Location = New System.Drawing.Point(642, 74)
        Me._dtpProgOr_0.Name = "_dtpProgOr_0"
        Me._dtpProgOr_0.Size = New System.Drawing.Size(260, 20)
        Me._dtpProgOr_0.TabIndex = 257
        Me._dtpProgOr_0.Tag = 0
        '
        'fraProgOr
        '
        Me.fraProgOr.BackColor = System.Drawing.SystemColors.Control
        Me.fraProgOr.Controls.Add(Me._chkOptDialler_13)
        Me.fraProgOr.Controls.Add(Me._chkOptDialler_0)
        Me.fraProgOr.Controls.Add(Me._chkOptDialler_1)
        Me.fraProgOr.Controls.Add(Me._dtpProgOr_1)
        Me.fraProgOr.Controls.Add(Me._dtpProgOr_2)
        Me.fraProgOr.Controls.Add(Me._lblProgOr_3)
        Me.fraProgOr.Controls.Add(Me._lblProgOr_2)
        Me.fraProgOr.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraProgOr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraProgOr.Location = New System.Drawing.Point(642, 102)
        Me.fraProgOr.Name = "fraProgOr"
        Me.fraProgOr.Padding = New System.Windows.Forms.Padding(0)
        Me.fraProgOr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraProgOr.Size = New System.Drawing.Size(334, 178)
        Me.fraProgOr.TabIndex = 254
        Me.fraProgOr.TabStop = False
        Me.fraProgOr.Tag = "1347"
        Me.fraProgOr.Text = "Frame3"
        '
        '_dtpProgOr_1
        '
        Me._dtpProgOr_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._dtpProgOr_1.CustomFormat = "dd/MM/yyyy"
        Me._dtpProgOr_1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me._dtpProgOr_1.Location = New System.Drawing.Point(14, 36)
        Me._dtpProgOr_1.Name = "_dtpProgOr_1"
        Me._dtpProgOr_1.Size = New System.Drawing.Size(306, 20)
        Me._dtpProgOr_1.TabIndex = 258
        Me._dtpProgOr_1.Tag = 1
        '
        '_dtpProgOr_2
        '
        Me._dtpProgOr_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._dtpProgOr_2.CustomFormat = "dd/MM/yyyy"
        Me._dtpProgOr_2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me._dtpProgOr_2.Location = New System.Drawing.Point(14, 87)
        Me._dtpProgOr_2.Name = "_dtpProgOr_2"
        Me._dtpProgOr_2.Size = New System.Drawing.Size(306, 20)
        Me._dtpProgOr_2.TabIndex = 259
        Me._dtpProgOr_2.Tag = 2
        '
        'grpProgOrCentrale
        '
        Me.grpProgOrCentrale.Controls.Add(Me.grdFeste)
        Me.grpProgOrCentrale.Controls.Add(Me.chkAnnoInCorso)
        Me.grpProgOrCentrale.Controls.Add(Me._cmdAddFesta_1)
        Me.grpProgOrCentrale.Controls.Add(Me.mvwProgOr)
        Me.grpProgOrCentrale.Controls.Add(Me._cmdAddFesta_0)
        Me.grpProgOrCentrale.Location = New System.Drawing.Point(19, 14)
        Me.grpProgOrCentrale.Name = "grpProgOrCentrale"
        Me.grpProgOrCentrale.Size = New System.Drawing.Size(584, 596)
        Me.grpProgOrCentrale.TabIndex = 482
        Me.grpProgOrCentrale.TabStop = False
        '
        'grdFeste
        '
        Me.grdFeste.AllowUserToAddRows = False
        Me.grdFeste.AllowUserToDeleteRows = False
        Me.grdFeste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdFeste.Location = New System.Drawing.Point(6, 19)
        Me.grdFeste.Name = "grdFeste"
        Me.grdFeste.ReadOnly = True
        Me.grdFeste.Size = New System.Drawing.Size(323, 506)
        Me.grdFeste.TabIndex = 482
        '
        'chkAnnoInCorso
        '
        Me.chkAnnoInCorso.BackColor = System.Drawing.SystemColors.Control
        Me.chkAnnoInCorso.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAnnoInCorso.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAnnoInCorso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAnnoInCorso.Location = New System.Drawing.Point(335, 193)
        Me.chkAnnoInCorso.Name = "chkAnnoInCorso"
        Me.chkAnnoInCorso.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAnnoInCorso.Size = New System.Drawing.Size(160, 20)
        Me.chkAnnoInCorso.TabIndex = 481
        Me.chkAnnoInCorso.Tag = "1869"
        Me.chkAnnoInCorso.Text = "Check1"
        Me.chkAnnoInCorso.UseVisualStyleBackColor = False
        '
        'mvwProgOr
        '
        Me.mvwProgOr.Location = New System.Drawing.Point(335, 19)
        Me.mvwProgOr.MaxSelectionCount = 1
        Me.mvwProgOr.Name = "mvwProgOr"
        Me.mvwProgOr.TabIndex = 262
        '
        '_picDocument_7
        '
        Me._picDocument_7.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_7.Controls.Add(Me.grpIns)
        Me._picDocument_7.Controls.Add(Me._cmdModifica_7)
        Me._picDocument_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_7.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_7, CType(7, Short))
        Me._picDocument_7.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_7.Name = "_picDocument_7"
        Me._picDocument_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_7.Size = New System.Drawing.Size(779, 484)
        Me._picDocument_7.TabIndex = 163
        Me._picDocument_7.TabStop = True
        '
        'grpIns
        '
        Me.grpIns.Controls.Add(Me._txtInseritore_0)
        Me.grpIns.Controls.Add(Me._lblInseritore_2)
        Me.grpIns.Controls.Add(Me._txtInseritore_1)
        Me.grpIns.Controls.Add(Me._lblInseritore_1)
        Me.grpIns.Controls.Add(Me._txtInseritore_2)
        Me.grpIns.Controls.Add(Me._lblInseritore_0)
        Me.grpIns.Controls.Add(Me._chkAreeInseritore_0)
        Me.grpIns.Controls.Add(Me._chkEscluso_7)
        Me.grpIns.Controls.Add(Me._chkAreeInseritore_1)
        Me.grpIns.Controls.Add(Me._chkAreeInseritore_7)
        Me.grpIns.Controls.Add(Me._chkAreeInseritore_2)
        Me.grpIns.Controls.Add(Me._chkAreeInseritore_6)
        Me.grpIns.Controls.Add(Me._chkAreeInseritore_3)
        Me.grpIns.Controls.Add(Me._chkAreeInseritore_5)
        Me.grpIns.Controls.Add(Me._chkAreeInseritore_4)
        Me.grpIns.Location = New System.Drawing.Point(81, 143)
        Me.grpIns.Name = "grpIns"
        Me.grpIns.Size = New System.Drawing.Size(467, 151)
        Me.grpIns.TabIndex = 180
        Me.grpIns.TabStop = False
        '
        '_txtInseritore_0
        '
        Me._txtInseritore_0.AcceptsReturn = True
        Me._txtInseritore_0.BackColor = System.Drawing.Color.Black
        Me._txtInseritore_0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtInseritore_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInseritore_0.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInseritore_0.ForeColor = System.Drawing.Color.White
        Me.txtInseritore.SetIndex(Me._txtInseritore_0, CType(0, Short))
        Me._txtInseritore_0.Location = New System.Drawing.Point(6, 10)
        Me._txtInseritore_0.MaxLength = 0
        Me._txtInseritore_0.Name = "_txtInseritore_0"
        Me._txtInseritore_0.ReadOnly = True
        Me._txtInseritore_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInseritore_0.Size = New System.Drawing.Size(64, 37)
        Me._txtInseritore_0.TabIndex = 176
        Me._txtInseritore_0.Text = "16"
        Me._txtInseritore_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtInseritore_1
        '
        Me._txtInseritore_1.AcceptsReturn = True
        Me._txtInseritore_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtInseritore_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInseritore_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInseritore_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInseritore.SetIndex(Me._txtInseritore_1, CType(1, Short))
        Me._txtInseritore_1.Location = New System.Drawing.Point(192, 57)
        Me._txtInseritore_1.MaxLength = 16
        Me._txtInseritore_1.Name = "_txtInseritore_1"
        Me._txtInseritore_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInseritore_1.Size = New System.Drawing.Size(260, 20)
        Me._txtInseritore_1.TabIndex = 175
        '
        '_txtInseritore_2
        '
        Me._txtInseritore_2.AcceptsReturn = True
        Me._txtInseritore_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtInseritore_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInseritore_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInseritore_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInseritore.SetIndex(Me._txtInseritore_2, CType(2, Short))
        Me._txtInseritore_2.Location = New System.Drawing.Point(192, 83)
        Me._txtInseritore_2.MaxLength = 50
        Me._txtInseritore_2.Name = "_txtInseritore_2"
        Me._txtInseritore_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInseritore_2.Size = New System.Drawing.Size(260, 20)
        Me._txtInseritore_2.TabIndex = 174
        '
        '_picDocument_12
        '
        Me._picDocument_12.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_12.Controls.Add(Me.grpAscAmb)
        Me._picDocument_12.Controls.Add(Me._cmdAggiorna_12)
        Me._picDocument_12.Controls.Add(Me._cmdModifica_12)
        Me._picDocument_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_12.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_12, CType(12, Short))
        Me._picDocument_12.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_12.Name = "_picDocument_12"
        Me._picDocument_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_12.Size = New System.Drawing.Size(779, 485)
        Me._picDocument_12.TabIndex = 224
        Me._picDocument_12.TabStop = True
        '
        'grpAscAmb
        '
        Me.grpAscAmb.Controls.Add(Me._txtModAscolto_0)
        Me.grpAscAmb.Controls.Add(Me._optAreeModAudio_0)
        Me.grpAscAmb.Controls.Add(Me._DipSwitch_12)
        Me.grpAscAmb.Controls.Add(Me._chkEscluso_12)
        Me.grpAscAmb.Controls.Add(Me._lblModAscolto_0)
        Me.grpAscAmb.Controls.Add(Me._optAreeModAudio_8)
        Me.grpAscAmb.Controls.Add(Me._lblModAscolto_1)
        Me.grpAscAmb.Controls.Add(Me._optAreeModAudio_7)
        Me.grpAscAmb.Controls.Add(Me._lblModAscolto_2)
        Me.grpAscAmb.Controls.Add(Me._optAreeModAudio_6)
        Me.grpAscAmb.Controls.Add(Me._txtModAscolto_1)
        Me.grpAscAmb.Controls.Add(Me._optAreeModAudio_5)
        Me.grpAscAmb.Controls.Add(Me._txtModAscolto_2)
        Me.grpAscAmb.Controls.Add(Me._optAreeModAudio_4)
        Me.grpAscAmb.Controls.Add(Me._optAreeModAudio_1)
        Me.grpAscAmb.Controls.Add(Me._optAreeModAudio_3)
        Me.grpAscAmb.Controls.Add(Me._optAreeModAudio_2)
        Me.grpAscAmb.Location = New System.Drawing.Point(75, 66)
        Me.grpAscAmb.Name = "grpAscAmb"
        Me.grpAscAmb.Size = New System.Drawing.Size(417, 217)
        Me.grpAscAmb.TabIndex = 524
        Me.grpAscAmb.TabStop = False
        '
        '_txtModAscolto_0
        '
        Me._txtModAscolto_0.AcceptsReturn = True
        Me._txtModAscolto_0.BackColor = System.Drawing.Color.Black
        Me._txtModAscolto_0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtModAscolto_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtModAscolto_0.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtModAscolto_0.ForeColor = System.Drawing.Color.White
        Me.txtModAscolto.SetIndex(Me._txtModAscolto_0, CType(0, Short))
        Me._txtModAscolto_0.Location = New System.Drawing.Point(12, 19)
        Me._txtModAscolto_0.MaxLength = 0
        Me._txtModAscolto_0.Name = "_txtModAscolto_0"
        Me._txtModAscolto_0.ReadOnly = True
        Me._txtModAscolto_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtModAscolto_0.Size = New System.Drawing.Size(64, 37)
        Me._txtModAscolto_0.TabIndex = 231
        Me._txtModAscolto_0.Text = "16"
        Me._txtModAscolto_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_DipSwitch_12
        '
        Me._DipSwitch_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DipSwitch.SetIndex(Me._DipSwitch_12, 12)
        Me._DipSwitch_12.Indirizzo = CType(0, Byte)
        Me._DipSwitch_12.Location = New System.Drawing.Point(82, 19)
        Me._DipSwitch_12.Name = "_DipSwitch_12"
        Me._DipSwitch_12.Size = New System.Drawing.Size(140, 37)
        Me._DipSwitch_12.TabIndex = 232
        '
        '_txtModAscolto_1
        '
        Me._txtModAscolto_1.AcceptsReturn = True
        Me._txtModAscolto_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtModAscolto_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtModAscolto_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtModAscolto_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtModAscolto.SetIndex(Me._txtModAscolto_1, CType(1, Short))
        Me._txtModAscolto_1.Location = New System.Drawing.Point(138, 83)
        Me._txtModAscolto_1.MaxLength = 16
        Me._txtModAscolto_1.Name = "_txtModAscolto_1"
        Me._txtModAscolto_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtModAscolto_1.Size = New System.Drawing.Size(267, 20)
        Me._txtModAscolto_1.TabIndex = 229
        '
        '_txtModAscolto_2
        '
        Me._txtModAscolto_2.AcceptsReturn = True
        Me._txtModAscolto_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtModAscolto_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtModAscolto_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtModAscolto_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtModAscolto.SetIndex(Me._txtModAscolto_2, CType(2, Short))
        Me._txtModAscolto_2.Location = New System.Drawing.Point(138, 108)
        Me._txtModAscolto_2.MaxLength = 25
        Me._txtModAscolto_2.Name = "_txtModAscolto_2"
        Me._txtModAscolto_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtModAscolto_2.Size = New System.Drawing.Size(267, 20)
        Me._txtModAscolto_2.TabIndex = 230
        '
        '_picDocument_10
        '
        Me._picDocument_10.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_10.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_10, CType(10, Short))
        Me._picDocument_10.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_10.Name = "_picDocument_10"
        Me._picDocument_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_10.Size = New System.Drawing.Size(779, 484)
        Me._picDocument_10.TabIndex = 207
        Me._picDocument_10.TabStop = True
        '
        '_picDocument_0
        '
        Me._picDocument_0.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_0.Controls.Add(Me.groupInfo)
        Me._picDocument_0.Controls.Add(Me._lblCliente_9)
        Me._picDocument_0.Controls.Add(Me._txtcliente_8)
        Me._picDocument_0.Controls.Add(Me._cmdAggiorna_0)
        Me._picDocument_0.Controls.Add(Me._txtcliente_6)
        Me._picDocument_0.Controls.Add(Me._lblCliente_8)
        Me._picDocument_0.Controls.Add(Me._lblCliente_6)
        Me._picDocument_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_0, CType(0, Short))
        Me._picDocument_0.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_0.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me._picDocument_0.Name = "_picDocument_0"
        Me._picDocument_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_0.Size = New System.Drawing.Size(779, 484)
        Me._picDocument_0.TabIndex = 13
        Me._picDocument_0.TabStop = True
        Me._picDocument_0.Visible = False
        '
        'groupInfo
        '
        Me.groupInfo.Controls.Add(Me._lblCliente_0)
        Me.groupInfo.Controls.Add(Me._lblCliente_4)
        Me.groupInfo.Controls.Add(Me._lblCliente_1)
        Me.groupInfo.Controls.Add(Me._lblCliente_2)
        Me.groupInfo.Controls.Add(Me._txtcliente_1)
        Me.groupInfo.Controls.Add(Me._lblCliente_3)
        Me.groupInfo.Controls.Add(Me._txtcliente_7)
        Me.groupInfo.Controls.Add(Me._lblCliente_5)
        Me.groupInfo.Controls.Add(Me._lblCliente_7)
        Me.groupInfo.Controls.Add(Me._txtcliente_5)
        Me.groupInfo.Controls.Add(Me._txtcliente_4)
        Me.groupInfo.Controls.Add(Me._txtcliente_3)
        Me.groupInfo.Controls.Add(Me._txtcliente_0)
        Me.groupInfo.Controls.Add(Me._txtcliente_2)
        Me.groupInfo.Location = New System.Drawing.Point(71, 18)
        Me.groupInfo.Name = "groupInfo"
        Me.groupInfo.Size = New System.Drawing.Size(473, 237)
        Me.groupInfo.TabIndex = 526
        Me.groupInfo.TabStop = False
        '
        '_txtcliente_1
        '
        Me._txtcliente_1.AcceptsReturn = True
        Me._txtcliente_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtcliente_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcliente_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcliente_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcliente.SetIndex(Me._txtcliente_1, CType(1, Short))
        Me._txtcliente_1.Location = New System.Drawing.Point(180, 101)
        Me._txtcliente_1.MaxLength = 50
        Me._txtcliente_1.Name = "_txtcliente_1"
        Me._txtcliente_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcliente_1.Size = New System.Drawing.Size(277, 20)
        Me._txtcliente_1.TabIndex = 2
        '
        '_txtcliente_7
        '
        Me._txtcliente_7.AcceptsReturn = True
        Me._txtcliente_7.BackColor = System.Drawing.SystemColors.Window
        Me._txtcliente_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcliente_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcliente_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcliente.SetIndex(Me._txtcliente_7, CType(7, Short))
        Me._txtcliente_7.Location = New System.Drawing.Point(180, 205)
        Me._txtcliente_7.MaxLength = 12
        Me._txtcliente_7.Name = "_txtcliente_7"
        Me._txtcliente_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcliente_7.Size = New System.Drawing.Size(277, 20)
        Me._txtcliente_7.TabIndex = 8
        '
        '_txtcliente_5
        '
        Me._txtcliente_5.AcceptsReturn = True
        Me._txtcliente_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtcliente_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcliente_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcliente_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcliente.SetIndex(Me._txtcliente_5, CType(5, Short))
        Me._txtcliente_5.Location = New System.Drawing.Point(180, 179)
        Me._txtcliente_5.MaxLength = 20
        Me._txtcliente_5.Name = "_txtcliente_5"
        Me._txtcliente_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcliente_5.Size = New System.Drawing.Size(277, 20)
        Me._txtcliente_5.TabIndex = 5
        '
        '_txtcliente_4
        '
        Me._txtcliente_4.AcceptsReturn = True
        Me._txtcliente_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtcliente_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcliente_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcliente_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcliente.SetIndex(Me._txtcliente_4, CType(4, Short))
        Me._txtcliente_4.Location = New System.Drawing.Point(180, 45)
        Me._txtcliente_4.MaxLength = 50
        Me._txtcliente_4.Name = "_txtcliente_4"
        Me._txtcliente_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcliente_4.Size = New System.Drawing.Size(277, 20)
        Me._txtcliente_4.TabIndex = 1
        '
        '_txtcliente_3
        '
        Me._txtcliente_3.AcceptsReturn = True
        Me._txtcliente_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtcliente_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcliente_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcliente_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcliente.SetIndex(Me._txtcliente_3, CType(3, Short))
        Me._txtcliente_3.Location = New System.Drawing.Point(180, 153)
        Me._txtcliente_3.MaxLength = 20
        Me._txtcliente_3.Name = "_txtcliente_3"
        Me._txtcliente_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcliente_3.Size = New System.Drawing.Size(277, 20)
        Me._txtcliente_3.TabIndex = 4
        '
        '_txtcliente_0
        '
        Me._txtcliente_0.AcceptsReturn = True
        Me._txtcliente_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtcliente_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcliente_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcliente_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcliente.SetIndex(Me._txtcliente_0, CType(0, Short))
        Me._txtcliente_0.Location = New System.Drawing.Point(180, 19)
        Me._txtcliente_0.MaxLength = 16
        Me._txtcliente_0.Name = "_txtcliente_0"
        Me._txtcliente_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcliente_0.Size = New System.Drawing.Size(277, 20)
        Me._txtcliente_0.TabIndex = 0
        '
        '_txtcliente_2
        '
        Me._txtcliente_2.AcceptsReturn = True
        Me._txtcliente_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtcliente_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcliente_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcliente_2.ForeColor = System.Drawing.SystemColors.WindowText
    End Sub

End Class
