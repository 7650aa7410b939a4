Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart16()
        Me.ListUte.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListUte.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListUte.Location = New System.Drawing.Point(59, 100)
        Me.ListUte.Name = "ListUte"
        Me.ListUte.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListUte.Size = New System.Drawing.Size(98, 34)
        Me.ListUte.TabIndex = 789
        Me.ListUte.Visible = False
        Me._DipSwitch_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DipSwitch.SetIndex(Me._DipSwitch_6, 6)
        Me._DipSwitch_6.Indirizzo = CType(0, Byte)
        Me._DipSwitch_6.Location = New System.Drawing.Point(76, 19)
        Me._DipSwitch_6.Name = "_DipSwitch_6"
        Me._DipSwitch_6.Size = New System.Drawing.Size(140, 37)
        Me._DipSwitch_6.TabIndex = 233
        Me.fraTastiLed.BackColor = System.Drawing.SystemColors.Control
        Me.fraTastiLed.Controls.Add(Me._cmdled_0)
        Me.fraTastiLed.Controls.Add(Me._cmdled_1)
        Me.fraTastiLed.Controls.Add(Me._cmdled_4)
        Me.fraTastiLed.Controls.Add(Me._cmdled_3)
        Me.fraTastiLed.Controls.Add(Me._cmdled_2)
        Me.fraTastiLed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fraTastiLed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTastiLed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTastiLed.Location = New System.Drawing.Point(89, 426)
        Me.fraTastiLed.Name = "fraTastiLed"
        Me.fraTastiLed.Padding = New System.Windows.Forms.Padding(0)
        Me.fraTastiLed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTastiLed.Size = New System.Drawing.Size(418, 37)
        Me.fraTastiLed.TabIndex = 547
        Me.fraTastiLed.TabStop = False
        Me.fraTastiLed.Visible = False
        Me.FraEventiLed.BackColor = System.Drawing.SystemColors.Control
        Me.FraEventiLed.Controls.Add(Me.trvwEvLed)
        Me.FraEventiLed.Controls.Add(Me.cmdAzzeraEv)
        Me.FraEventiLed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FraEventiLed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FraEventiLed.Location = New System.Drawing.Point(10, 172)
        Me.FraEventiLed.Name = "FraEventiLed"
        Me.FraEventiLed.Padding = New System.Windows.Forms.Padding(0)
        Me.FraEventiLed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FraEventiLed.Size = New System.Drawing.Size(583, 254)
        Me.FraEventiLed.TabIndex = 553
        Me.FraEventiLed.TabStop = False
        Me.FraEventiLed.Tag = "5645"
        Me.FraEventiLed.Text = "Eventi Attivanti*"
        Me.FraEventiLed.Visible = False
        Me.trvwEvLed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trvwEvLed.HideSelection = False
        Me.trvwEvLed.Location = New System.Drawing.Point(10, 14)
        Me.trvwEvLed.Name = "trvwEvLed"
        Me.trvwEvLed.Size = New System.Drawing.Size(564, 200)
        Me.trvwEvLed.Sorted = True
        Me.trvwEvLed.TabIndex = 554
        Me.cmdAzzeraEv.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAzzeraEv.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAzzeraEv.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAzzeraEv.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAzzeraEv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAzzeraEv.Location = New System.Drawing.Point(463, 222)
        Me.cmdAzzeraEv.Name = "cmdAzzeraEv"
        Me.cmdAzzeraEv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAzzeraEv.Size = New System.Drawing.Size(110, 22)
        Me.cmdAzzeraEv.TabIndex = 555
        Me.cmdAzzeraEv.Tag = "1868"
        Me.cmdAzzeraEv.Text = "AzzeraEventi **"
        Me.cmdAzzeraEv.UseVisualStyleBackColor = False
        Me.cmdAzzeraEv.Visible = False
        Me.lblContrastoTastiera.AutoSize = True
        Me.lblContrastoTastiera.BackColor = System.Drawing.SystemColors.Control
        Me.lblContrastoTastiera.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContrastoTastiera.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContrastoTastiera.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContrastoTastiera.Location = New System.Drawing.Point(466, 146)
        Me.lblContrastoTastiera.Name = "lblContrastoTastiera"
        Me.lblContrastoTastiera.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContrastoTastiera.Size = New System.Drawing.Size(65, 14)
        Me.lblContrastoTastiera.TabIndex = 160
        Me.lblContrastoTastiera.Tag = "1242"
        Me.lblContrastoTastiera.Text = "Contrasto **"
        Me._txtTastiera_1.AcceptsReturn = True
        Me._txtTastiera_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtTastiera_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTastiera_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTastiera_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTastiera.SetIndex(Me._txtTastiera_1, CType(1, Short))
        Me._txtTastiera_1.Location = New System.Drawing.Point(165, 79)
        Me._txtTastiera_1.MaxLength = 16
        Me._txtTastiera_1.Name = "_txtTastiera_1"
        Me._txtTastiera_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTastiera_1.Size = New System.Drawing.Size(260, 20)
        Me._txtTastiera_1.TabIndex = 123
        Me._txtTastiera_2.AcceptsReturn = True
        Me._txtTastiera_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtTastiera_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTastiera_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTastiera_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTastiera.SetIndex(Me._txtTastiera_2, CType(2, Short))
        Me._txtTastiera_2.Location = New System.Drawing.Point(165, 104)
        Me._txtTastiera_2.MaxLength = 50
        Me._txtTastiera_2.Name = "_txtTastiera_2"
        Me._txtTastiera_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTastiera_2.Size = New System.Drawing.Size(260, 20)
        Me._txtTastiera_2.TabIndex = 125
        Me.UpDownTastiera.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.UpDownTastiera.Location = New System.Drawing.Point(545, 144)
        Me.UpDownTastiera.Name = "UpDownTastiera"
        Me.UpDownTastiera.Size = New System.Drawing.Size(48, 21)
        Me.UpDownTastiera.TabIndex = 162
        Me.UpDownTastiera.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._picDocument_4.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_4.Controls.Add(Me.grpMod)
        Me._picDocument_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_4, CType(4, Short))
        Me._picDocument_4.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_4.Name = "_picDocument_4"
        Me._picDocument_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_4.Size = New System.Drawing.Size(779, 484)
        Me._picDocument_4.TabIndex = 63
        Me._picDocument_4.TabStop = True
        Me.grpMod.Controls.Add(Me.grdModuloIN)
        Me.grpMod.Controls.Add(Me.addIN)
        Me.grpMod.Controls.Add(Me.fraNLinee)
        Me.grpMod.Controls.Add(Me._lblModuloIN_0)
        Me.grpMod.Controls.Add(Me.chkModuloIN)
        Me.grpMod.Controls.Add(Me._lblModuloIN_1)
        Me.grpMod.Controls.Add(Me._cmdAggiorna_4)
        Me.grpMod.Controls.Add(Me.txtModuloIN)
        Me.grpMod.Controls.Add(Me._cmdAssociaModuloIN_2)
        Me.grpMod.Controls.Add(Me._chkEscluso_4)
        Me.grpMod.Controls.Add(Me._cmdAssociaModuloIN_1)
        Me.grpMod.Controls.Add(Me._cmdModifica_4)
        Me.grpMod.Controls.Add(Me._cmdAssociaModuloIN_0)
        Me.grpMod.Controls.Add(Me.lstLineeAssociabili)
        Me.grpMod.Controls.Add(Me._DipSwitch_4)
        Me.grpMod.Location = New System.Drawing.Point(63, 18)
        Me.grpMod.Name = "grpMod"
        Me.grpMod.Size = New System.Drawing.Size(534, 438)
        Me.grpMod.TabIndex = 243
        Me.grpMod.TabStop = False
        Me.grdModuloIN.AllowUserToAddRows = False
        Me.grdModuloIN.AllowUserToDeleteRows = False
        Me.grdModuloIN.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdModuloIN.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdModuloIN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdModuloIN.curPos = 0
        Me.grdModuloIN.curValue = ""
        Me.grdModuloIN.Location = New System.Drawing.Point(293, 169)
        Me.grdModuloIN.MultiSelect = False
        Me.grdModuloIN.Name = "grdModuloIN"
        Me.grdModuloIN.ReadOnly = True
        Me.grdModuloIN.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdModuloIN.Size = New System.Drawing.Size(231, 256)
        Me.grdModuloIN.TabIndex = 497
        Me.addIN.BackColor = System.Drawing.SystemColors.Control
        Me.addIN.Cursor = System.Windows.Forms.Cursors.Default
        Me.addIN.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.addIN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.addIN.Location = New System.Drawing.Point(246, 271)
        Me.addIN.Name = "addIN"
        Me.addIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.addIN.Size = New System.Drawing.Size(41, 24)
        Me.addIN.TabIndex = 496
        Me.addIN.Text = "->"
        Me.addIN.UseVisualStyleBackColor = False
        Me.fraNLinee.BackColor = System.Drawing.SystemColors.Control
        Me.fraNLinee.Controls.Add(Me._optNlinee_2)
        Me.fraNLinee.Controls.Add(Me._optNlinee_1)
        Me.fraNLinee.Controls.Add(Me._optNlinee_0)
        Me.fraNLinee.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraNLinee.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNLinee.Location = New System.Drawing.Point(13, 105)
        Me.fraNLinee.Name = "fraNLinee"
        Me.fraNLinee.Padding = New System.Windows.Forms.Padding(0)
        Me.fraNLinee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraNLinee.Size = New System.Drawing.Size(173, 55)
        Me.fraNLinee.TabIndex = 67
        Me.fraNLinee.TabStop = False
        Me.fraNLinee.Tag = "1263"
        Me.fraNLinee.Text = "Numero Linee **"
        Me.chkModuloIN.BackColor = System.Drawing.SystemColors.Control
        Me.chkModuloIN.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkModuloIN.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkModuloIN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkModuloIN.Location = New System.Drawing.Point(416, 43)
        Me.chkModuloIN.Name = "chkModuloIN"
        Me.chkModuloIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkModuloIN.Size = New System.Drawing.Size(112, 20)
        Me.chkModuloIN.TabIndex = 72
        Me.chkModuloIN.Tag = "1135"
        Me.chkModuloIN.Text = "Modulo Wireless **"
        Me.chkModuloIN.UseVisualStyleBackColor = False
        Me.chkModuloIN.Visible = False
        Me.txtModuloIN.AcceptsReturn = True
        Me.txtModuloIN.BackColor = System.Drawing.SystemColors.Window
        Me.txtModuloIN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtModuloIN.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModuloIN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtModuloIN.Location = New System.Drawing.Point(139, 79)
        Me.txtModuloIN.MaxLength = 16
        Me.txtModuloIN.Name = "txtModuloIN"
        Me.txtModuloIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtModuloIN.Size = New System.Drawing.Size(385, 20)
        Me.txtModuloIN.TabIndex = 66
        Me.lstLineeAssociabili.BackColor = System.Drawing.SystemColors.Window
        Me.lstLineeAssociabili.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstLineeAssociabili.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstLineeAssociabili.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstLineeAssociabili.ItemHeight = 14
        Me.lstLineeAssociabili.Location = New System.Drawing.Point(13, 169)
        Me.lstLineeAssociabili.Name = "lstLineeAssociabili"
        Me.lstLineeAssociabili.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstLineeAssociabili.Size = New System.Drawing.Size(225, 256)
        Me.lstLineeAssociabili.Sorted = True
        Me.lstLineeAssociabili.TabIndex = 180
        Me._DipSwitch_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DipSwitch.SetIndex(Me._DipSwitch_4, 4)
        Me._DipSwitch_4.Indirizzo = CType(0, Byte)
        Me._DipSwitch_4.Location = New System.Drawing.Point(83, 19)
        Me._DipSwitch_4.Name = "_DipSwitch_4"
        Me._DipSwitch_4.Size = New System.Drawing.Size(140, 37)
        Me._DipSwitch_4.TabIndex = 234
        Me._picDocument_8.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_8.Controls.Add(Me.grpModOut)
        Me._picDocument_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_8.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_8, CType(8, Short))
        Me._picDocument_8.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_8.Name = "_picDocument_8"
        Me._picDocument_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_8.Size = New System.Drawing.Size(779, 484)
        Me._picDocument_8.TabIndex = 184
        Me._picDocument_8.TabStop = True
        Me.grpModOut.Controls.Add(Me.grdModuloOUT)
        Me.grpModOut.Controls.Add(Me.addOut)
        Me.grpModOut.Controls.Add(Me._lblModuloOUT_0)
        Me.grpModOut.Controls.Add(Me._cmdAggiorna_8)
        Me.grpModOut.Controls.Add(Me._lblModulOUT_1)
        Me.grpModOut.Controls.Add(Me.txtModuloOUT)
        Me.grpModOut.Controls.Add(Me.fraNUscite)
        Me.grpModOut.Controls.Add(Me._cmdAssociaModuloOUT_2)
        Me.grpModOut.Controls.Add(Me._chkEscluso_8)
        Me.grpModOut.Controls.Add(Me._cmdAssociaModuloOUT_1)
        Me.grpModOut.Controls.Add(Me._cmdModifica_8)
        Me.grpModOut.Controls.Add(Me._cmdAssociaModuloOUT_0)
        Me.grpModOut.Controls.Add(Me._DipSwitch_8)
        Me.grpModOut.Controls.Add(Me.lstUsciteAssociabili)
        Me.grpModOut.Location = New System.Drawing.Point(51, 3)
        Me.grpModOut.Name = "grpModOut"
        Me.grpModOut.Size = New System.Drawing.Size(553, 431)
        Me.grpModOut.TabIndex = 242
        Me.grpModOut.TabStop = False
        Me.grdModuloOUT.AllowUserToAddRows = False
        Me.grdModuloOUT.AllowUserToDeleteRows = False
        Me.grdModuloOUT.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdModuloOUT.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdModuloOUT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdModuloOUT.curPos = 0
        Me.grdModuloOUT.curValue = ""
        Me.grdModuloOUT.Location = New System.Drawing.Point(302, 160)
        Me.grdModuloOUT.MultiSelect = False
        Me.grdModuloOUT.Name = "grdModuloOUT"
        Me.grdModuloOUT.ReadOnly = True
        Me.grdModuloOUT.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdModuloOUT.Size = New System.Drawing.Size(241, 256)
        Me.grdModuloOUT.TabIndex = 498
        Me.addOut.BackColor = System.Drawing.SystemColors.Control
        Me.addOut.Cursor = System.Windows.Forms.Cursors.Default
        Me.addOut.Enabled = False
        Me.addOut.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.addOut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.addOut.Location = New System.Drawing.Point(255, 253)
        Me.addOut.Name = "addOut"
        Me.addOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.addOut.Size = New System.Drawing.Size(41, 24)
        Me.addOut.TabIndex = 495
        Me.addOut.Text = "->"
        Me.addOut.UseVisualStyleBackColor = False
        Me.txtModuloOUT.AcceptsReturn = True
        Me.txtModuloOUT.BackColor = System.Drawing.SystemColors.Window
        Me.txtModuloOUT.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtModuloOUT.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModuloOUT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtModuloOUT.Location = New System.Drawing.Point(150, 68)
        Me.txtModuloOUT.MaxLength = 16
        Me.txtModuloOUT.Name = "txtModuloOUT"
        Me.txtModuloOUT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtModuloOUT.Size = New System.Drawing.Size(393, 20)
        Me.txtModuloOUT.TabIndex = 195
        Me.fraNUscite.BackColor = System.Drawing.SystemColors.Control
        Me.fraNUscite.Controls.Add(Me._optNUscite_0)
        Me.fraNUscite.Controls.Add(Me._optNUscite_1)
        Me.fraNUscite.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraNUscite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNUscite.Location = New System.Drawing.Point(10, 102)
        Me.fraNUscite.Name = "fraNUscite"
        Me.fraNUscite.Padding = New System.Windows.Forms.Padding(0)
        Me.fraNUscite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraNUscite.Size = New System.Drawing.Size(140, 52)
        Me.fraNUscite.TabIndex = 192
        Me.fraNUscite.TabStop = False
        Me.fraNUscite.Tag = "1615"
        Me.fraNUscite.Text = "Numero Linee **"
        Me._DipSwitch_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DipSwitch.SetIndex(Me._DipSwitch_8, 8)
        Me._DipSwitch_8.Indirizzo = CType(0, Byte)
        Me._DipSwitch_8.Location = New System.Drawing.Point(65, 16)
        Me._DipSwitch_8.Name = "_DipSwitch_8"
        Me._DipSwitch_8.Size = New System.Drawing.Size(140, 37)
        Me._DipSwitch_8.TabIndex = 235
        Me.lstUsciteAssociabili.BackColor = System.Drawing.SystemColors.Window
        Me.lstUsciteAssociabili.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstUsciteAssociabili.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstUsciteAssociabili.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstUsciteAssociabili.ItemHeight = 14
        Me.lstUsciteAssociabili.Location = New System.Drawing.Point(10, 160)
        Me.lstUsciteAssociabili.Name = "lstUsciteAssociabili"
        Me.lstUsciteAssociabili.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstUsciteAssociabili.Size = New System.Drawing.Size(239, 256)
        Me.lstUsciteAssociabili.Sorted = True
        Me.lstUsciteAssociabili.TabIndex = 188
        Me._picDocument_2.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_2.Controls.Add(Me.grpPart)
        Me._picDocument_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_2, CType(2, Short))
        Me._picDocument_2.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_2.Name = "_picDocument_2"
        Me._picDocument_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_2.Size = New System.Drawing.Size(779, 484)
        Me._picDocument_2.TabIndex = 23
        Me._picDocument_2.TabStop = True
        Me._picDocument_2.Visible = False
        Me.grpPart.Controls.Add(Me._txtPartizione_0)
        Me.grpPart.Controls.Add(Me.frmParOpz)
        Me.grpPart.Controls.Add(Me._lblPartizione_0)
        Me.grpPart.Controls.Add(Me._cmdAggiorna_2)
        Me.grpPart.Controls.Add(Me._lblPartizione_1)
        Me.grpPart.Controls.Add(Me._cmdLineeAssociate_1)
        Me.grpPart.Controls.Add(Me._lblPartizione_2)
        Me.grpPart.Controls.Add(Me._cmdLineeAssociate_0)
        Me.grpPart.Controls.Add(Me._lblPartizione_3)
        Me.grpPart.Controls.Add(Me._lstLineeAssociate_1)
        Me.grpPart.Controls.Add(Me._lblLineeAssociate_0)
        Me.grpPart.Controls.Add(Me._lstLineeAssociate_0)
        Me.grpPart.Controls.Add(Me._lblLineeAssociate_1)
        Me.grpPart.Controls.Add(Me.cmbPartTipo)
        Me.grpPart.Controls.Add(Me._txtPartizione_1)
        Me.grpPart.Controls.Add(Me.cmbPartArea)
        Me.grpPart.Controls.Add(Me._cmdModifica_2)
        Me.grpPart.Controls.Add(Me._txtPartizione_2)
        Me.grpPart.Location = New System.Drawing.Point(14, 3)
        Me.grpPart.Name = "grpPart"
        Me.grpPart.Size = New System.Drawing.Size(667, 393)
        Me.grpPart.TabIndex = 633
        Me.grpPart.TabStop = False
        Me._txtPartizione_0.AcceptsReturn = True
        Me._txtPartizione_0.BackColor = System.Drawing.Color.Black
        Me._txtPartizione_0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtPartizione_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPartizione_0.Enabled = False
        Me._txtPartizione_0.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPartizione_0.ForeColor = System.Drawing.Color.White
        Me.txtPartizione.SetIndex(Me._txtPartizione_0, CType(0, Short))
        Me._txtPartizione_0.Location = New System.Drawing.Point(10, 16)
        Me._txtPartizione_0.MaxLength = 0
        Me._txtPartizione_0.Name = "_txtPartizione_0"
        Me._txtPartizione_0.ReadOnly = True
        Me._txtPartizione_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPartizione_0.Size = New System.Drawing.Size(34, 22)
        Me._txtPartizione_0.TabIndex = 47
        Me._txtPartizione_0.Text = "16"
        Me._txtPartizione_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.frmParOpz.BackColor = System.Drawing.SystemColors.Control
        Me.frmParOpz.Controls.Add(Me._chkParOpz_2)
        Me.frmParOpz.Controls.Add(Me._chkParOpz_1)
        Me.frmParOpz.Controls.Add(Me._chkParOpz_0)
        Me.frmParOpz.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmParOpz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmParOpz.Location = New System.Drawing.Point(457, 149)
        Me.frmParOpz.Name = "frmParOpz"
        Me.frmParOpz.Padding = New System.Windows.Forms.Padding(0)
        Me.frmParOpz.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmParOpz.Size = New System.Drawing.Size(200, 94)
        Me.frmParOpz.TabIndex = 632
        Me.frmParOpz.TabStop = False
        Me.frmParOpz.Tag = "5270"
        Me.frmParOpz.Text = "Opzioni***"
        Me.frmParOpz.Visible = False
        Me.cmbPartTipo.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPartTipo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPartTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPartTipo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPartTipo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPartTipo.Location = New System.Drawing.Point(212, 101)
        Me.cmbPartTipo.Name = "cmbPartTipo"
        Me.cmbPartTipo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPartTipo.Size = New System.Drawing.Size(283, 22)
        Me.cmbPartTipo.TabIndex = 52
        Me.cmbPartTipo.Tag = "1136"
        Me.cmbPartTipo.Visible = False
        Me._txtPartizione_1.AcceptsReturn = True
        Me._txtPartizione_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtPartizione_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPartizione_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPartizione_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPartizione.SetIndex(Me._txtPartizione_1, CType(1, Short))
        Me._txtPartizione_1.Location = New System.Drawing.Point(212, 22)
        Me._txtPartizione_1.MaxLength = 16
        Me._txtPartizione_1.Name = "_txtPartizione_1"
        Me._txtPartizione_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPartizione_1.Size = New System.Drawing.Size(283, 20)
        Me._txtPartizione_1.TabIndex = 48
        Me.cmbPartArea.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPartArea.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPartArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPartArea.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPartArea.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPartArea.Location = New System.Drawing.Point(212, 74)
        Me.cmbPartArea.Name = "cmbPartArea"
        Me.cmbPartArea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPartArea.Size = New System.Drawing.Size(283, 22)
        Me.cmbPartArea.TabIndex = 51
        Me._txtPartizione_2.AcceptsReturn = True
        Me._txtPartizione_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtPartizione_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPartizione_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPartizione_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPartizione.SetIndex(Me._txtPartizione_2, CType(2, Short))
        Me._txtPartizione_2.Location = New System.Drawing.Point(212, 48)
        Me._txtPartizione_2.MaxLength = 25
        Me._txtPartizione_2.Name = "_txtPartizione_2"
        Me._txtPartizione_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPartizione_2.Size = New System.Drawing.Size(283, 20)
        Me._txtPartizione_2.TabIndex = 50
        Me._picDocument_3.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_3.Controls.Add(Me.grpLin)
        Me._picDocument_3.Controls.Add(Me._cmdAggiorna_3)
        Me._picDocument_3.Controls.Add(Me._cmdModifica_3)
        Me._picDocument_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_3, CType(3, Short))
        Me._picDocument_3.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_3.Name = "_picDocument_3"
        Me._picDocument_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_3.Size = New System.Drawing.Size(779, 484)
        Me._picDocument_3.TabIndex = 24
        Me._picDocument_3.TabStop = True
        Me._picDocument_3.Visible = False
        Me.grpLin.Controls.Add(Me._fralinea_0)
        Me.grpLin.Controls.Add(Me.chkLineaInTest)
        Me.grpLin.Controls.Add(Me._chkEscluso_3)
        Me.grpLin.Controls.Add(Me._fralinea_3)
        Me.grpLin.Controls.Add(Me.fraSensibilità)
        Me.grpLin.Controls.Add(Me._fralinea_1)
        Me.grpLin.Controls.Add(Me._fralinea_2)
        Me.grpLin.Controls.Add(Me.fraBilanciamento)
        Me.grpLin.Location = New System.Drawing.Point(3, 3)
        Me.grpLin.Name = "grpLin"
        Me.grpLin.Size = New System.Drawing.Size(579, 500)
        Me.grpLin.TabIndex = 753
        Me.grpLin.TabStop = False
        Me.chkLineaInTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkLineaInTest.BackColor = System.Drawing.SystemColors.Control
        Me.chkLineaInTest.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLineaInTest.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLineaInTest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLineaInTest.Location = New System.Drawing.Point(331, 11)
        Me.chkLineaInTest.Name = "chkLineaInTest"
        Me.chkLineaInTest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLineaInTest.Size = New System.Drawing.Size(106, 20)
        Me.chkLineaInTest.TabIndex = 419
        Me.chkLineaInTest.Tag = "3541"
        Me.chkLineaInTest.Text = "Check1"
        Me.chkLineaInTest.UseVisualStyleBackColor = False
        Me.fraSensibilità.BackColor = System.Drawing.SystemColors.Control
        Me.fraSensibilità.Controls.Add(Me.ResetToDefaultLinee)
        Me.fraSensibilità.Controls.Add(Me._UpDownLinea_0)
        Me.fraSensibilità.Controls.Add(Me._optSensibilità_2)
        Me.fraSensibilità.Controls.Add(Me._optSensibilità_1)
        Me.fraSensibilità.Controls.Add(Me._optSensibilità_0)
        Me.fraSensibilità.Controls.Add(Me._UpDownLinea_1)
        Me.fraSensibilità.Controls.Add(Me._UpDownLinea_5)
        Me.fraSensibilità.Controls.Add(Me._lblLinea_7)
        Me.fraSensibilità.Controls.Add(Me._lblLinea_6)
        Me.fraSensibilità.Controls.Add(Me._lblLinea_5)
        Me.fraSensibilità.Controls.Add(Me._lblLinea_4)
        Me.fraSensibilità.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSensibilità.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSensibilità.Location = New System.Drawing.Point(273, 286)
        Me.fraSensibilità.Name = "fraSensibilità"
        Me.fraSensibilità.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSensibilità.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSensibilità.Size = New System.Drawing.Size(300, 138)
        Me.fraSensibilità.TabIndex = 79
        Me.fraSensibilità.TabStop = False
        Me.fraSensibilità.Tag = "1207"
        Me.fraSensibilità.Text = "Sesibilità **"
        Me.ResetToDefaultLinee.BackColor = System.Drawing.SystemColors.Control
        Me.ResetToDefaultLinee.Cursor = System.Windows.Forms.Cursors.Default
        Me.ResetToDefaultLinee.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetToDefaultLinee.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ResetToDefaultLinee.Location = New System.Drawing.Point(160, 106)
        Me.ResetToDefaultLinee.Name = "ResetToDefaultLinee"
        Me.ResetToDefaultLinee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ResetToDefaultLinee.Size = New System.Drawing.Size(134, 23)
        Me.ResetToDefaultLinee.TabIndex = 532
        Me.ResetToDefaultLinee.Tag = "8112"
        Me.ResetToDefaultLinee.Text = "Reset a valori di Default*"
        Me.ResetToDefaultLinee.UseVisualStyleBackColor = False
        Me._UpDownLinea_0.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.UpDownLinea.SetIndex(Me._UpDownLinea_0, 0)
        Me._UpDownLinea_0.Location = New System.Drawing.Point(244, 25)
        Me._UpDownLinea_0.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me._UpDownLinea_0.Name = "_UpDownLinea_0"
        Me._UpDownLinea_0.Size = New System.Drawing.Size(50, 21)
        Me._UpDownLinea_0.TabIndex = 90
        Me._UpDownLinea_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UpDownLinea_0.Visible = False
        Me._UpDownLinea_1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.UpDownLinea.SetIndex(Me._UpDownLinea_1, 1)
        Me._UpDownLinea_1.Location = New System.Drawing.Point(244, 52)
        Me._UpDownLinea_1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me._UpDownLinea_1.Name = "_UpDownLinea_1"
        Me._UpDownLinea_1.Size = New System.Drawing.Size(50, 21)
        Me._UpDownLinea_1.TabIndex = 91
        Me._UpDownLinea_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UpDownLinea_1.Visible = False
        Me._UpDownLinea_5.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.UpDownLinea.SetIndex(Me._UpDownLinea_5, 5)
        Me._UpDownLinea_5.Location = New System.Drawing.Point(244, 79)
        Me._UpDownLinea_5.Name = "_UpDownLinea_5"
        Me._UpDownLinea_5.Size = New System.Drawing.Size(50, 21)
        Me._UpDownLinea_5.TabIndex = 119
        Me._UpDownLinea_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UpDownLinea_5.Visible = False
        Me.fraBilanciamento.BackColor = System.Drawing.SystemColors.Control
        Me.fraBilanciamento.Controls.Add(Me.Picture1)
        Me.fraBilanciamento.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBilanciamento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBilanciamento.Location = New System.Drawing.Point(6, 286)
        Me.fraBilanciamento.Name = "fraBilanciamento"
        Me.fraBilanciamento.Padding = New System.Windows.Forms.Padding(0)
        Me.fraBilanciamento.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBilanciamento.Size = New System.Drawing.Size(261, 138)
        Me.fraBilanciamento.TabIndex = 78
        Me.fraBilanciamento.TabStop = False
        Me.fraBilanciamento.Tag = "1151"
        Me.fraBilanciamento.Text = "Bilanciamento **"
        Me.Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.Picture1.Controls.Add(Me._optBilanciamento_0)
        Me.Picture1.Controls.Add(Me._optBilanciamento_1)
        Me.Picture1.Controls.Add(Me._optBilanciamento_2)
        Me.Picture1.Controls.Add(Me._optBilanciamento_3)
        Me.Picture1.Controls.Add(Me._optBilanciamento_4)
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(8, 16)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(250, 119)
        Me.Picture1.TabIndex = 805
        Me.Picture1.TabStop = True
        Me._picDocument_18.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_18.Controls.Add(Me.grpdial)
        Me._picDocument_18.Controls.Add(Me._cmdModifica_18)
        Me._picDocument_18.Controls.Add(Me._cmdAggiorna_18)
        Me._picDocument_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_18.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_18, CType(18, Short))
        Me._picDocument_18.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_18.Name = "_picDocument_18"
        Me._picDocument_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_18.Size = New System.Drawing.Size(779, 485)
        Me._picDocument_18.TabIndex = 326
        Me._picDocument_18.TabStop = True
        Me.grpdial.Controls.Add(Me._lblDialler_0)
        Me.grpdial.Controls.Add(Me._chkEscluso_18)
        Me.grpdial.Controls.Add(Me._fraOptDialler_3)
        Me.grpdial.Controls.Add(Me._lblDialler_1)
        Me.grpdial.Controls.Add(Me._fraOptDialler_0)
        Me.grpdial.Controls.Add(Me._lblDialler_2)
        Me.grpdial.Controls.Add(Me._fraOptArea_3)
        Me.grpdial.Controls.Add(Me._lblDialler_3)
        Me.grpdial.Controls.Add(Me._chkCanaliAd_0)
        Me.grpdial.Controls.Add(Me._txtDialler_3)
        Me.grpdial.Controls.Add(Me._chkCanaliAd_1)
        Me.grpdial.Controls.Add(Me._txtDialler_2)
        Me.grpdial.Controls.Add(Me._chkCanaliAd_2)
        Me.grpdial.Controls.Add(Me._txtDialler_1)
        Me.grpdial.Controls.Add(Me._chkCanaliAd_3)
        Me.grpdial.Controls.Add(Me._chkCanaliAd_7)
        Me.grpdial.Controls.Add(Me._chkCanaliAd_4)
        Me.grpdial.Controls.Add(Me._chkCanaliAd_6)
        Me.grpdial.Controls.Add(Me._chkCanaliAd_5)
        Me.grpdial.Location = New System.Drawing.Point(18, 6)
        Me.grpdial.Name = "grpdial"
        Me.grpdial.Size = New System.Drawing.Size(633, 471)
        Me.grpdial.TabIndex = 764
        Me.grpdial.TabStop = False
        Me._txtDialler_3.AcceptsReturn = True
        Me._txtDialler_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtDialler_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDialler_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDialler_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDialler.SetIndex(Me._txtDialler_3, CType(3, Short))
        Me._txtDialler_3.Location = New System.Drawing.Point(150, 89)
        Me._txtDialler_3.MaxLength = 30
        Me._txtDialler_3.Name = "_txtDialler_3"
        Me._txtDialler_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDialler_3.Size = New System.Drawing.Size(260, 20)
        Me._txtDialler_3.TabIndex = 343
        Me._txtDialler_2.AcceptsReturn = True
        Me._txtDialler_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtDialler_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDialler_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDialler_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDialler.SetIndex(Me._txtDialler_2, CType(2, Short))
        Me._txtDialler_2.Location = New System.Drawing.Point(150, 62)
        Me._txtDialler_2.MaxLength = 2
        Me._txtDialler_2.Name = "_txtDialler_2"
        Me._txtDialler_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDialler_2.Size = New System.Drawing.Size(34, 20)
        Me._txtDialler_2.TabIndex = 341
        Me._txtDialler_1.AcceptsReturn = True
        Me._txtDialler_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtDialler_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDialler_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDialler_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDialler.SetIndex(Me._txtDialler_1, CType(1, Short))
        Me._txtDialler_1.Location = New System.Drawing.Point(150, 35)
        Me._txtDialler_1.MaxLength = 1
        Me._txtDialler_1.Name = "_txtDialler_1"
        Me._txtDialler_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDialler_1.Size = New System.Drawing.Size(34, 20)
        Me._txtDialler_1.TabIndex = 339
        Me._txtDialler_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._picDocument_9.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_9.Controls.Add(Me.grpUt)
        Me._picDocument_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_9.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_9, CType(9, Short))
        Me._picDocument_9.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_9.Name = "_picDocument_9"
        Me._picDocument_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_9.Size = New System.Drawing.Size(779, 484)
        Me._picDocument_9.TabIndex = 204
        Me._picDocument_9.TabStop = True
        Me.grpUt.Controls.Add(Me._lblUtenti_0)
        Me.grpUt.Controls.Add(Me.tabControlUtente)
        Me.grpUt.Controls.Add(Me._cmdModifica_9)
        Me.grpUt.Controls.Add(Me.fraTipoUtente)
        Me.grpUt.Controls.Add(Me._cmdAggiorna_9)
        Me.grpUt.Controls.Add(Me.fraCodiceUtente)
        Me.grpUt.Controls.Add(Me._lblUtenti_1)
        Me.grpUt.Controls.Add(Me.cmbAreaUtente)
        Me.grpUt.Controls.Add(Me._lblUtenti_2)
        Me.grpUt.Controls.Add(Me._txtUtenti_2)
        Me.grpUt.Controls.Add(Me._lblUtenti_3)
        Me.grpUt.Controls.Add(Me._txtUtenti_1)
        Me.grpUt.Location = New System.Drawing.Point(22, 3)
        Me.grpUt.Name = "grpUt"
        Me.grpUt.Size = New System.Drawing.Size(685, 474)
        Me.grpUt.TabIndex = 490
        Me.grpUt.TabStop = False
        Me.tabControlUtente.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.tabControlUtente.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.tabControlUtente.Controls.Add(Me.TabPage22)
        Me.tabControlUtente.Controls.Add(Me.TabPage32)
        Me.tabControlUtente.Controls.Add(Me.TabPage33)
        Me.tabControlUtente.Location = New System.Drawing.Point(9, 131)
        Me.tabControlUtente.Name = "tabControlUtente"
        Me.tabControlUtente.SelectedIndex = 0
        Me.tabControlUtente.Size = New System.Drawing.Size(673, 337)
        Me.tabControlUtente.TabIndex = 0
        Me.TabPage22.Controls.Add(Me._frAUtente_0)
        Me.TabPage22.Location = New System.Drawing.Point(4, 4)
        Me.TabPage22.Name = "TabPage22"
        Me.TabPage22.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage22.Size = New System.Drawing.Size(665, 308)
        Me.TabPage22.TabIndex = 0
        Me.TabPage22.Tag = "1849"
        Me.TabPage22.Text = "TabPage22"
        Me.TabPage22.UseVisualStyleBackColor = True
        Me.TabPage32.Controls.Add(Me.GroupBox4)
        Me.TabPage32.Location = New System.Drawing.Point(4, 4)
        Me.TabPage32.Name = "TabPage32"
        Me.TabPage32.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage32.Size = New System.Drawing.Size(665, 308)
        Me.TabPage32.TabIndex = 1
        Me.TabPage32.Tag = "1295"
        Me.TabPage32.Text = "TabPage32"
        Me.TabPage32.UseVisualStyleBackColor = True
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.DownUtenteUscita)
        Me.GroupBox4.Controls.Add(Me.UpUtenteUscita)
        Me.GroupBox4.Controls.Add(Me.TableLayoutPanelMaster)
        Me.GroupBox4.Controls.Add(Me._cmdUtenteUscita_1)
        Me.GroupBox4.Controls.Add(Me._cmdUtenteUscita_0)
        Me.GroupBox4.Controls.Add(Me._lstUtenteUscita_1)
        Me.GroupBox4.Controls.Add(Me._lstUtenteUscita_0)
        Me.GroupBox4.Controls.Add(Me._lblUtenti_12)
        Me.GroupBox4.Controls.Add(Me._lblUtenti_11)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox4.Location = New System.Drawing.Point(3, 3)
    End Sub
End Class
