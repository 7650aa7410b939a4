Partial Class frmDocument
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart10()
		'
		'_optStatoLed_0
		'
		Me._optStatoLed_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optStatoLed_0.Size = New System.Drawing.Size(94, 17)
		Me._optStatoLed_0.TabIndex = 546
		Me._optStatoLed_0.TabStop = True
		Me._optStatoLed_0.Tag = "1167"
		Me._optStatoLed_0.Text = "Stabile **"
		Me._optStatoLed_0.UseVisualStyleBackColor = False
		'
		'_optStatoLed_1
		'
		Me._optStatoLed_1.BackColor = System.Drawing.SystemColors.Control
		Me._optStatoLed_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optStatoLed_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optStatoLed_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optStatoLed.SetIndex(Me._optStatoLed_1, CType(1, Short))
		Me._optStatoLed_1.Location = New System.Drawing.Point(7, 20)
		Me._optStatoLed_1.Name = "_optStatoLed_1"
		Me._optStatoLed_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optStatoLed_1.Size = New System.Drawing.Size(94, 17)
		Me._optStatoLed_1.TabIndex = 545
		Me._optStatoLed_1.TabStop = True
		Me._optStatoLed_1.Tag = "1168"
		Me._optStatoLed_1.Text = "Impulsiva **"
		Me._optStatoLed_1.UseVisualStyleBackColor = False
		'
		'_fraUscita_6
		'
		Me._fraUscita_6.BackColor = System.Drawing.SystemColors.Control
		Me._fraUscita_6.Controls.Add(_optSicurezzaLed_0)
		Me._fraUscita_6.Controls.Add(_optSicurezzaLed_1)
		Me._fraUscita_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraUscita_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraUscita.SetIndex(Me._fraUscita_6, CType(6, Short))
		Me._fraUscita_6.Location = New System.Drawing.Point(131, 0)
		Me._fraUscita_6.Name = "_fraUscita_6"
		Me._fraUscita_6.Padding = New System.Windows.Forms.Padding(0)
		Me._fraUscita_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraUscita_6.Size = New System.Drawing.Size(144, 65)
		Me._fraUscita_6.TabIndex = 541
		Me._fraUscita_6.TabStop = False
		Me._fraUscita_6.Tag = "1166"
		Me._fraUscita_6.Text = "Sicurezza"
		Me._fraUscita_6.Visible = False
		'
		'_optSicurezzaLed_0
		'
		Me._optSicurezzaLed_0.BackColor = System.Drawing.SystemColors.Control
		Me._optSicurezzaLed_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSicurezzaLed_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optSicurezzaLed_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSicurezzaLed.SetIndex(Me._optSicurezzaLed_0, CType(0, Short))
		Me._optSicurezzaLed_0.Location = New System.Drawing.Point(7, 40)
		Me._optSicurezzaLed_0.Name = "_optSicurezzaLed_0"
		Me._optSicurezzaLed_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSicurezzaLed_0.Size = New System.Drawing.Size(120, 17)
		Me._optSicurezzaLed_0.TabIndex = 543
		Me._optSicurezzaLed_0.TabStop = True
		Me._optSicurezzaLed_0.Tag = "1170"
		Me._optSicurezzaLed_0.Text = "Normalmente Attiva "
		Me._optSicurezzaLed_0.UseVisualStyleBackColor = False
		'
		'_optSicurezzaLed_1
		'
		Me._optSicurezzaLed_1.BackColor = System.Drawing.SystemColors.Control
		Me._optSicurezzaLed_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSicurezzaLed_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optSicurezzaLed_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSicurezzaLed.SetIndex(Me._optSicurezzaLed_1, CType(1, Short))
		Me._optSicurezzaLed_1.Location = New System.Drawing.Point(7, 16)
		Me._optSicurezzaLed_1.Name = "_optSicurezzaLed_1"
		Me._optSicurezzaLed_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSicurezzaLed_1.Size = New System.Drawing.Size(120, 17)
		Me._optSicurezzaLed_1.TabIndex = 542
		Me._optSicurezzaLed_1.TabStop = True
		Me._optSicurezzaLed_1.Tag = "1171"
		Me._optSicurezzaLed_1.Text = "Normalmente Inattiva"
		Me._optSicurezzaLed_1.UseVisualStyleBackColor = False
		'
		'_fraParCanale_3
		'
		Me._fraParCanale_3.BackColor = System.Drawing.SystemColors.Control
		Me._fraParCanale_3.Controls.Add(Frame3)
		Me._fraParCanale_3.Controls.Add(_frmCanaleTele_0)
		Me._fraParCanale_3.Controls.Add(_frmCanaleTele_1)
		Me._fraParCanale_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraParCanale_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraParCanale.SetIndex(Me._fraParCanale_3, CType(3, Short))
		Me._fraParCanale_3.Location = New System.Drawing.Point(137, 6)
		Me._fraParCanale_3.Name = "_fraParCanale_3"
		Me._fraParCanale_3.Padding = New System.Windows.Forms.Padding(0)
		Me._fraParCanale_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraParCanale_3.Size = New System.Drawing.Size(396, 357)
		Me._fraParCanale_3.TabIndex = 586
		Me._fraParCanale_3.TabStop = False
		Me._fraParCanale_3.Tag = "1773"
		Me._fraParCanale_3.Text = "Telecomando"
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(_chkCanaleTele_1)
		Me.Frame3.Controls.Add(_chkCanaleTele_0)
		Me.Frame3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(4, 16)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(387, 64)
		Me.Frame3.TabIndex = 607
		Me.Frame3.TabStop = False
		Me.Frame3.Tag = "1190"
		Me.Frame3.Text = "Opzioni **"
		'
		'_frmCanaleTele_0
		'
		Me._frmCanaleTele_0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me._frmCanaleTele_0.BackColor = System.Drawing.SystemColors.Control
		Me._frmCanaleTele_0.Controls.Add(Me.cmbCanaleUscita)
		Me._frmCanaleTele_0.Controls.Add(Me.Label1)
		Me._frmCanaleTele_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._frmCanaleTele_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmCanaleTele.SetIndex(Me._frmCanaleTele_0, CType(0, Short))
		Me._frmCanaleTele_0.Location = New System.Drawing.Point(3, 84)
		Me._frmCanaleTele_0.Name = "_frmCanaleTele_0"
		Me._frmCanaleTele_0.Padding = New System.Windows.Forms.Padding(0)
		Me._frmCanaleTele_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._frmCanaleTele_0.Size = New System.Drawing.Size(387, 54)
		Me._frmCanaleTele_0.TabIndex = 604
		Me._frmCanaleTele_0.TabStop = False
		Me._frmCanaleTele_0.Tag = "1780"
		Me._frmCanaleTele_0.Text = "Uscita **"
		'
		'cmbCanaleUscita
		'
		Me.cmbCanaleUscita.BackColor = System.Drawing.SystemColors.Window
		Me.cmbCanaleUscita.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbCanaleUscita.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbCanaleUscita.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbCanaleUscita.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbCanaleUscita.Location = New System.Drawing.Point(112, 20)
		Me.cmbCanaleUscita.Name = "cmbCanaleUscita"
		Me.cmbCanaleUscita.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbCanaleUscita.Size = New System.Drawing.Size(167, 22)
		Me.cmbCanaleUscita.TabIndex = 606
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(20, 23)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(60, 19)
		Me.Label1.TabIndex = 605
		Me.Label1.Tag = "1780"
		Me.Label1.Text = "Uscita **"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_frmCanaleTele_1
		'
		Me._frmCanaleTele_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me._frmCanaleTele_1.BackColor = System.Drawing.SystemColors.Control
		Me._frmCanaleTele_1.Controls.Add(Me._TabNumeri3)
		Me._frmCanaleTele_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._frmCanaleTele_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmCanaleTele.SetIndex(Me._frmCanaleTele_1, CType(1, Short))
		Me._frmCanaleTele_1.Location = New System.Drawing.Point(4, 144)
		Me._frmCanaleTele_1.Name = "_frmCanaleTele_1"
		Me._frmCanaleTele_1.Padding = New System.Windows.Forms.Padding(0)
		Me._frmCanaleTele_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._frmCanaleTele_1.Size = New System.Drawing.Size(387, 210)
		Me._frmCanaleTele_1.TabIndex = 596
		Me._frmCanaleTele_1.TabStop = False
		Me._frmCanaleTele_1.Tag = "1775"
		Me._frmCanaleTele_1.Text = "Eleco **"
		'
		'_TabNumeri3
		'
		Me._TabNumeri3.AllowUserToAddRows = False
		Me._TabNumeri3.AllowUserToDeleteRows = False
		Me._TabNumeri3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me._TabNumeri3.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me._TabNumeri3.Location = New System.Drawing.Point(7, 14)
		Me._TabNumeri3.Name = "_TabNumeri3"
		Me._TabNumeri3.ReadOnly = True
		Me._TabNumeri3.Size = New System.Drawing.Size(369, 193)
		Me._TabNumeri3.TabIndex = 0
		'
		'_fraParCanale_2
		'
		Me._fraParCanale_2.BackColor = System.Drawing.SystemColors.Control
		Me._fraParCanale_2.Controls.Add(_frmCanaleSMS_2)
		Me._fraParCanale_2.Controls.Add(_frmCanaleSMS_1)
		Me._fraParCanale_2.Controls.Add(_frmCanaleSMS_0)
		Me._fraParCanale_2.Controls.Add(chkoptSMS)
		Me._fraParCanale_2.Controls.Add(txtCanaleSMS)
		Me._fraParCanale_2.Controls.Add(cmbcanaleSMS)
		Me._fraParCanale_2.Controls.Add(_lblcanale_10)
		Me._fraParCanale_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraParCanale_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraParCanale.SetIndex(Me._fraParCanale_2, CType(2, Short))
		Me._fraParCanale_2.Location = New System.Drawing.Point(30, 3)
		Me._fraParCanale_2.Name = "_fraParCanale_2"
		Me._fraParCanale_2.Padding = New System.Windows.Forms.Padding(0)
		Me._fraParCanale_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraParCanale_2.Size = New System.Drawing.Size(619, 357)
		Me._fraParCanale_2.TabIndex = 585
		Me._fraParCanale_2.TabStop = False
		Me._fraParCanale_2.Text = "SMS"
		'
		'_frmCanaleSMS_2
		'
		Me._frmCanaleSMS_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me._frmCanaleSMS_2.BackColor = System.Drawing.SystemColors.Control
		Me._frmCanaleSMS_2.Controls.Add(Me._TabNumeri2)
		Me._frmCanaleSMS_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._frmCanaleSMS_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmCanaleSMS.SetIndex(Me._frmCanaleSMS_2, CType(2, Short))
		Me._frmCanaleSMS_2.Location = New System.Drawing.Point(9, 128)
		Me._frmCanaleSMS_2.Name = "_frmCanaleSMS_2"
		Me._frmCanaleSMS_2.Padding = New System.Windows.Forms.Padding(0)
		Me._frmCanaleSMS_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._frmCanaleSMS_2.Size = New System.Drawing.Size(296, 226)
		Me._frmCanaleSMS_2.TabIndex = 594
		Me._frmCanaleSMS_2.TabStop = False
		Me._frmCanaleSMS_2.Tag = "1775"
		Me._frmCanaleSMS_2.Text = "Frame3"
		'
		'_TabNumeri2
		'
		Me._TabNumeri2.AllowUserToAddRows = False
		Me._TabNumeri2.AllowUserToDeleteRows = False
		Me._TabNumeri2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me._TabNumeri2.Location = New System.Drawing.Point(3, 15)
		Me._TabNumeri2.Name = "_TabNumeri2"
		Me._TabNumeri2.ReadOnly = True
		Me._TabNumeri2.Size = New System.Drawing.Size(290, 205)
		Me._TabNumeri2.TabIndex = 0
		'
		'_frmCanaleSMS_1
		'
		Me._frmCanaleSMS_1.BackColor = System.Drawing.SystemColors.Control
		Me._frmCanaleSMS_1.Controls.Add(Label4)
		Me._frmCanaleSMS_1.Controls.Add(txtSMSCONT)
		Me._frmCanaleSMS_1.Controls.Add(txtSMS)
		Me._frmCanaleSMS_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._frmCanaleSMS_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmCanaleSMS.SetIndex(Me._frmCanaleSMS_1, CType(1, Short))
		Me._frmCanaleSMS_1.Location = New System.Drawing.Point(9, 16)
		Me._frmCanaleSMS_1.Name = "_frmCanaleSMS_1"
		Me._frmCanaleSMS_1.Padding = New System.Windows.Forms.Padding(0)
		Me._frmCanaleSMS_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._frmCanaleSMS_1.Size = New System.Drawing.Size(296, 106)
		Me._frmCanaleSMS_1.TabIndex = 592
		Me._frmCanaleSMS_1.TabStop = False
		Me._frmCanaleSMS_1.Tag = "1774"
		Me._frmCanaleSMS_1.Text = "Frame2"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(75, 19)
		Me.Label4.Margin = New System.Windows.Forms.Padding(0)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(48, 14)
		Me.Label4.TabIndex = 598
		Me.Label4.Tag = "1990"
		Me.Label4.Text = "Caratteri"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtSMSCONT
		'
		Me.txtSMSCONT.AcceptsReturn = True
		Me.txtSMSCONT.BackColor = System.Drawing.SystemColors.Window
		Me.txtSMSCONT.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSMSCONT.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSMSCONT.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSMSCONT.Location = New System.Drawing.Point(3, 16)
		Me.txtSMSCONT.MaxLength = 7
		Me.txtSMSCONT.Name = "txtSMSCONT"
		Me.txtSMSCONT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSMSCONT.Size = New System.Drawing.Size(64, 20)
		Me.txtSMSCONT.TabIndex = 597
		Me.txtSMSCONT.Text = "160/160"
		Me.txtSMSCONT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtSMS
		'
		Me.txtSMS.AcceptsReturn = True
		Me.txtSMS.BackColor = System.Drawing.SystemColors.Window
		Me.txtSMS.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSMS.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSMS.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSMS.Location = New System.Drawing.Point(3, 36)
		Me.txtSMS.MaxLength = 160
		Me.txtSMS.Multiline = True
		Me.txtSMS.Name = "txtSMS"
		Me.txtSMS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSMS.Size = New System.Drawing.Size(290, 67)
		Me.txtSMS.TabIndex = 593
		'
		'_frmCanaleSMS_0
		'
		Me._frmCanaleSMS_0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me._frmCanaleSMS_0.BackColor = System.Drawing.SystemColors.Control
		Me._frmCanaleSMS_0.Controls.Add(Me.trvwEventiCentraleSMSContainer)
		Me._frmCanaleSMS_0.Controls.Add(cmdCanaleEv)
		Me._frmCanaleSMS_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._frmCanaleSMS_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmCanaleSMS.SetIndex(Me._frmCanaleSMS_0, CType(0, Short))
		Me._frmCanaleSMS_0.Location = New System.Drawing.Point(311, 17)
		Me._frmCanaleSMS_0.Name = "_frmCanaleSMS_0"
		Me._frmCanaleSMS_0.Padding = New System.Windows.Forms.Padding(0)
		Me._frmCanaleSMS_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._frmCanaleSMS_0.Size = New System.Drawing.Size(298, 303)
		Me._frmCanaleSMS_0.TabIndex = 591
		Me._frmCanaleSMS_0.TabStop = False
		Me._frmCanaleSMS_0.Tag = "1472"
		Me._frmCanaleSMS_0.Text = "Frame1"
		'
		'trvwEventiCentraleSMSContainer
		'
		Me.trvwEventiCentraleSMSContainer.BackColor = System.Drawing.SystemColors.Window
		Me.trvwEventiCentraleSMSContainer.Location = New System.Drawing.Point(3, 16)
		Me.trvwEventiCentraleSMSContainer.Name = "trvwEventiCentraleSMSContainer"
		Me.trvwEventiCentraleSMSContainer.Size = New System.Drawing.Size(292, 252)
		Me.trvwEventiCentraleSMSContainer.TabIndex = 604
		'
		'cmdCanaleEv
		'
		Me.cmdCanaleEv.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdCanaleEv.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCanaleEv.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCanaleEv.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCanaleEv.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCanaleEv.Location = New System.Drawing.Point(185, 274)
		Me.cmdCanaleEv.Name = "cmdCanaleEv"
		Me.cmdCanaleEv.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCanaleEv.Size = New System.Drawing.Size(107, 23)
		Me.cmdCanaleEv.TabIndex = 603
		Me.cmdCanaleEv.Tag = "1868"
		Me.cmdCanaleEv.Text = "Azzera Eventi ***"
		Me.cmdCanaleEv.UseVisualStyleBackColor = False
		'
		'chkoptSMS
		'
		Me.chkoptSMS.BackColor = System.Drawing.SystemColors.Control
		Me.chkoptSMS.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkoptSMS.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkoptSMS.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkoptSMS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkoptSMS.Location = New System.Drawing.Point(311, 329)
		Me.chkoptSMS.Name = "chkoptSMS"
		Me.chkoptSMS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkoptSMS.Size = New System.Drawing.Size(128, 19)
		Me.chkoptSMS.TabIndex = 590
		Me.chkoptSMS.Tag = "1440"
		Me.chkoptSMS.Text = "chkcanaleSMSTAPS"
		Me.chkoptSMS.UseVisualStyleBackColor = False
		'
		'txtCanaleSMS
		'
		Me.txtCanaleSMS.AcceptsReturn = True
		Me.txtCanaleSMS.BackColor = System.Drawing.SystemColors.Window
		Me.txtCanaleSMS.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCanaleSMS.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCanaleSMS.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCanaleSMS.Location = New System.Drawing.Point(512, 326)
		Me.txtCanaleSMS.MaxLength = 3
		Me.txtCanaleSMS.Name = "txtCanaleSMS"
		Me.txtCanaleSMS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCanaleSMS.Size = New System.Drawing.Size(36, 20)
		Me.txtCanaleSMS.TabIndex = 588
		Me.txtCanaleSMS.Text = "10"
		Me.txtCanaleSMS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'cmbcanaleSMS
		'
		Me.cmbcanaleSMS.BackColor = System.Drawing.SystemColors.Window
		Me.cmbcanaleSMS.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbcanaleSMS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbcanaleSMS.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbcanaleSMS.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbcanaleSMS.Items.AddRange(New Object(){"sec.", "min."})
		Me.cmbcanaleSMS.Location = New System.Drawing.Point(552, 326)
		Me.cmbcanaleSMS.Name = "cmbcanaleSMS"
		Me.cmbcanaleSMS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbcanaleSMS.Size = New System.Drawing.Size(57, 22)
		Me.cmbcanaleSMS.TabIndex = 587
		'
		'_lblcanale_10
		'
		Me._lblcanale_10.BackColor = System.Drawing.SystemColors.Control
		Me._lblcanale_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblcanale_10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblcanale_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblcanale.SetIndex(Me._lblcanale_10, CType(10, Short))
		Me._lblcanale_10.Location = New System.Drawing.Point(446, 322)
		Me._lblcanale_10.Name = "_lblcanale_10"
		Me._lblcanale_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblcanale_10.Size = New System.Drawing.Size(60, 28)
		Me._lblcanale_10.TabIndex = 589
		Me._lblcanale_10.Tag = "1403"
		Me._lblcanale_10.Text = "Label1"
		Me._lblcanale_10.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_fraParCanale_1
		'
		Me._fraParCanale_1.BackColor = System.Drawing.SystemColors.Control
		Me._fraParCanale_1.Controls.Add(Me.fraTrvwEvCanale)
		Me._fraParCanale_1.Controls.Add(Me.fraCanaleMsgVocale)
		Me._fraParCanale_1.Controls.Add(Me.Frame1)
		Me._fraParCanale_1.Controls.Add(chkNoRitAttCanale)
		Me._fraParCanale_1.Controls.Add(_UpDnCanale_4)
		Me._fraParCanale_1.Controls.Add(cmbUMRitAtt)
		Me._fraParCanale_1.Controls.Add(_txtCanale_3)
		Me._fraParCanale_1.Controls.Add(_UpDnCanale_5)
		Me._fraParCanale_1.Controls.Add(_lblcanale_6)
		Me._fraParCanale_1.Controls.Add(_lblcanale_5)
		Me._fraParCanale_1.Controls.Add(_lblcanale_4)
		Me._fraParCanale_1.Controls.Add(_lblcanale_3)
		Me._fraParCanale_1.Dock = System.Windows.Forms.DockStyle.Fill
		Me._fraParCanale_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraParCanale_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraParCanale.SetIndex(Me._fraParCanale_1, CType(1, Short))
		Me._fraParCanale_1.Location = New System.Drawing.Point(3, 3)
		Me._fraParCanale_1.Name = "_fraParCanale_1"
		Me._fraParCanale_1.Padding = New System.Windows.Forms.Padding(0)
		Me._fraParCanale_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraParCanale_1.Size = New System.Drawing.Size(672, 360)
		Me._fraParCanale_1.TabIndex = 312
		Me._fraParCanale_1.TabStop = False
		Me._fraParCanale_1.Tag = "1413"
		Me._fraParCanale_1.Text = "Vocale"
		'
		'fraTrvwEvCanale
		'
		Me.fraTrvwEvCanale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.fraTrvwEvCanale.BackColor = System.Drawing.SystemColors.Control
		Me.fraTrvwEvCanale.Controls.Add(Me.trvwEventiCentraleVocalContainer)
		Me.fraTrvwEvCanale.Controls.Add(Me.cmdAzzeraEvCanale)
		Me.fraTrvwEvCanale.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraTrvwEvCanale.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTrvwEvCanale.Location = New System.Drawing.Point(7, 71)
		Me.fraTrvwEvCanale.Name = "fraTrvwEvCanale"
		Me.fraTrvwEvCanale.Padding = New System.Windows.Forms.Padding(0)
		Me.fraTrvwEvCanale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTrvwEvCanale.Size = New System.Drawing.Size(400, 192)
		Me.fraTrvwEvCanale.TabIndex = 624
		Me.fraTrvwEvCanale.TabStop = False
		Me.fraTrvwEvCanale.Tag = "1472"
		Me.fraTrvwEvCanale.Text = "Frame1"
		'
		'trvwEventiCentraleVocalContainer
		'
		Me.trvwEventiCentraleVocalContainer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.trvwEventiCentraleVocalContainer.Controls.Add(Me.trvwEvCanale)
		Me.trvwEventiCentraleVocalContainer.Location = New System.Drawing.Point(3, 19)
		Me.trvwEventiCentraleVocalContainer.Name = "trvwEventiCentraleVocalContainer"
		Me.trvwEventiCentraleVocalContainer.Size = New System.Drawing.Size(388, 135)
		Me.trvwEventiCentraleVocalContainer.TabIndex = 604
		'
		'trvwEvCanale
		'
		Me.trvwEvCanale.Dock = System.Windows.Forms.DockStyle.Fill
		Me.trvwEvCanale.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.trvwEvCanale.ImageIndex = 0
		Me.trvwEvCanale.ImageList = Me.ImgEventi
		Me.trvwEvCanale.Location = New System.Drawing.Point(0, 0)
		Me.trvwEvCanale.Name = "trvwEvCanale"
		Me.trvwEvCanale.SelectedImageIndex = 0
		Me.trvwEvCanale.Size = New System.Drawing.Size(388, 135)
		Me.trvwEvCanale.TabIndex = 325
		'
		'cmdAzzeraEvCanale
		'
		Me.cmdAzzeraEvCanale.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdAzzeraEvCanale.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAzzeraEvCanale.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAzzeraEvCanale.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAzzeraEvCanale.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAzzeraEvCanale.Location = New System.Drawing.Point(284, 160)
		Me.cmdAzzeraEvCanale.Name = "cmdAzzeraEvCanale"
		Me.cmdAzzeraEvCanale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAzzeraEvCanale.Size = New System.Drawing.Size(107, 23)
		Me.cmdAzzeraEvCanale.TabIndex = 603
		Me.cmdAzzeraEvCanale.Tag = "1868"
		Me.cmdAzzeraEvCanale.Text = "Azzera Eventi ***"
		Me.cmdAzzeraEvCanale.UseVisualStyleBackColor = False
		'
		'fraCanaleMsgVocale
		'
		Me.fraCanaleMsgVocale.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.fraCanaleMsgVocale.BackColor = System.Drawing.SystemColors.Control
		Me.fraCanaleMsgVocale.Controls.Add(_CmbCanaleVocabolario_0)
		Me.fraCanaleMsgVocale.Controls.Add(_CmbCanaleVocabolario_1)
		Me.fraCanaleMsgVocale.Controls.Add(_CmbCanaleVocabolario_2)
		Me.fraCanaleMsgVocale.Controls.Add(_CmbCanaleVocabolario_3)
		Me.fraCanaleMsgVocale.Controls.Add(_lblCanaleVocabolo_0)
		Me.fraCanaleMsgVocale.Controls.Add(cmbMsgCanale)
		Me.fraCanaleMsgVocale.Controls.Add(_lblCanaleVocabolo_1)
		Me.fraCanaleMsgVocale.Controls.Add(_lblCanaleVocabolo_2)
		Me.fraCanaleMsgVocale.Controls.Add(_lblCanaleVocabolo_3)
		Me.fraCanaleMsgVocale.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraCanaleMsgVocale.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraCanaleMsgVocale.Location = New System.Drawing.Point(7, 269)
		Me.fraCanaleMsgVocale.Name = "fraCanaleMsgVocale"
		Me.fraCanaleMsgVocale.Padding = New System.Windows.Forms.Padding(0)
		Me.fraCanaleMsgVocale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraCanaleMsgVocale.Size = New System.Drawing.Size(658, 88)
		Me.fraCanaleMsgVocale.TabIndex = 623
		Me.fraCanaleMsgVocale.TabStop = False
		Me.fraCanaleMsgVocale.Tag = "1410"
		Me.fraCanaleMsgVocale.Text = "Messaggio Vocale ***"
		Me.fraCanaleMsgVocale.Visible = False
		'
		'_lblCanaleVocabolo_0
		'
		Me._lblCanaleVocabolo_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblCanaleVocabolo_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCanaleVocabolo_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCanaleVocabolo_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCanaleVocabolo.SetIndex(Me._lblCanaleVocabolo_0, CType(0, Short))
		Me._lblCanaleVocabolo_0.Location = New System.Drawing.Point(76, 43)
		Me._lblCanaleVocabolo_0.Name = "_lblCanaleVocabolo_0"
		Me._lblCanaleVocabolo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCanaleVocabolo_0.Size = New System.Drawing.Size(107, 17)
		Me._lblCanaleVocabolo_0.TabIndex = 631
		Me._lblCanaleVocabolo_0.Tag = "5254"
		Me._lblCanaleVocabolo_0.Text = "Vocabolo N.1 ***"
		'
		'cmbMsgCanale
		'
		Me.cmbMsgCanale.BackColor = System.Drawing.SystemColors.Window
		Me.cmbMsgCanale.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbMsgCanale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbMsgCanale.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbMsgCanale.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbMsgCanale.Location = New System.Drawing.Point(209, 16)
		Me.cmbMsgCanale.Name = "cmbMsgCanale"
		Me.cmbMsgCanale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbMsgCanale.Size = New System.Drawing.Size(254, 22)
		Me.cmbMsgCanale.TabIndex = 323
		'
		'_lblCanaleVocabolo_1
		'
		Me._lblCanaleVocabolo_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblCanaleVocabolo_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCanaleVocabolo_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCanaleVocabolo_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCanaleVocabolo.SetIndex(Me._lblCanaleVocabolo_1, CType(1, Short))
		Me._lblCanaleVocabolo_1.Location = New System.Drawing.Point(206, 43)
		Me._lblCanaleVocabolo_1.Name = "_lblCanaleVocabolo_1"
		Me._lblCanaleVocabolo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCanaleVocabolo_1.Size = New System.Drawing.Size(107, 17)
		Me._lblCanaleVocabolo_1.TabIndex = 630
		Me._lblCanaleVocabolo_1.Tag = "5255"
		Me._lblCanaleVocabolo_1.Text = "Vocabolo N.2 ***"
		'
		'_lblCanaleVocabolo_2
		'
		Me._lblCanaleVocabolo_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblCanaleVocabolo_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCanaleVocabolo_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCanaleVocabolo_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCanaleVocabolo.SetIndex(Me._lblCanaleVocabolo_2, CType(2, Short))
		Me._lblCanaleVocabolo_2.Location = New System.Drawing.Point(339, 43)
		Me._lblCanaleVocabolo_2.Name = "_lblCanaleVocabolo_2"
		Me._lblCanaleVocabolo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCanaleVocabolo_2.Size = New System.Drawing.Size(107, 17)
		Me._lblCanaleVocabolo_2.TabIndex = 629
		Me._lblCanaleVocabolo_2.Tag = "5256"
		Me._lblCanaleVocabolo_2.Text = "Vocabolo N.3 ***"
		'
		'_lblCanaleVocabolo_3
		'
		Me._lblCanaleVocabolo_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblCanaleVocabolo_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCanaleVocabolo_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCanaleVocabolo_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCanaleVocabolo.SetIndex(Me._lblCanaleVocabolo_3, CType(3, Short))
		Me._lblCanaleVocabolo_3.Location = New System.Drawing.Point(469, 43)
		Me._lblCanaleVocabolo_3.Name = "_lblCanaleVocabolo_3"
		Me._lblCanaleVocabolo_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCanaleVocabolo_3.Size = New System.Drawing.Size(107, 17)
		Me._lblCanaleVocabolo_3.TabIndex = 628
		Me._lblCanaleVocabolo_3.Tag = "5257"
		Me._lblCanaleVocabolo_3.Text = "Vocabolo N.4 ***"
		'
		'Frame1
		'
		Me.Frame1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me._TabNumeri1)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(413, 71)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(252, 192)
		Me.Frame1.TabIndex = 599
		Me.Frame1.TabStop = False
		Me.Frame1.Tag = "1775"
		Me.Frame1.Text = "Frame1"
		'
		'_TabNumeri1
		'
		Me._TabNumeri1.AllowUserToAddRows = False
		Me._TabNumeri1.AllowUserToDeleteRows = False
		Me._TabNumeri1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me._TabNumeri1.Location = New System.Drawing.Point(8, 16)
		Me._TabNumeri1.Name = "_TabNumeri1"
		Me._TabNumeri1.ReadOnly = True
		Me._TabNumeri1.Size = New System.Drawing.Size(233, 167)
		Me._TabNumeri1.TabIndex = 0
		'
		'chkNoRitAttCanale
		'
		Me.chkNoRitAttCanale.BackColor = System.Drawing.SystemColors.Control
		Me.chkNoRitAttCanale.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkNoRitAttCanale.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkNoRitAttCanale.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkNoRitAttCanale.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkNoRitAttCanale.Location = New System.Drawing.Point(512, 16)
		Me.chkNoRitAttCanale.Name = "chkNoRitAttCanale"
		Me.chkNoRitAttCanale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkNoRitAttCanale.Size = New System.Drawing.Size(149, 21)
		Me.chkNoRitAttCanale.TabIndex = 324
		Me.chkNoRitAttCanale.Tag = "1440"
		Me.chkNoRitAttCanale.Text = "Check1"
		Me.chkNoRitAttCanale.UseVisualStyleBackColor = False
		'
		'_UpDnCanale_4
		'
		Me.UpDnCanale.SetIndex(Me._UpDnCanale_4, 4)
		Me._UpDnCanale_4.Location = New System.Drawing.Point(100, 44)
		Me._UpDnCanale_4.Name = "_UpDnCanale_4"
		Me._UpDnCanale_4.Size = New System.Drawing.Size(90, 20)
		Me._UpDnCanale_4.TabIndex = 318
		Me._UpDnCanale_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'cmbUMRitAtt
		'
		Me.cmbUMRitAtt.BackColor = System.Drawing.SystemColors.Window
		Me.cmbUMRitAtt.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbUMRitAtt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbUMRitAtt.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbUMRitAtt.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbUMRitAtt.Items.AddRange(New Object(){"sec.", "min."})
		Me.cmbUMRitAtt.Location = New System.Drawing.Point(140, 16)
		Me.cmbUMRitAtt.Name = "cmbUMRitAtt"
		Me.cmbUMRitAtt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbUMRitAtt.Size = New System.Drawing.Size(49, 22)
		Me.cmbUMRitAtt.TabIndex = 315
		'
		'_txtCanale_3
		'
		Me._txtCanale_3.AcceptsReturn = True
		Me._txtCanale_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtCanale_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCanale_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCanale_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCanale.SetIndex(Me._txtCanale_3, CType(3, Short))
		Me._txtCanale_3.Location = New System.Drawing.Point(100, 17)
		Me._txtCanale_3.MaxLength = 3
		Me._txtCanale_3.Name = "_txtCanale_3"
		Me._txtCanale_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCanale_3.Size = New System.Drawing.Size(34, 20)
		Me._txtCanale_3.TabIndex = 314
		Me._txtCanale_3.Text = "10"
		Me._txtCanale_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_UpDnCanale_5
		'
		Me.UpDnCanale.SetIndex(Me._UpDnCanale_5, 5)
		Me._UpDnCanale_5.Location = New System.Drawing.Point(317, 44)
		Me._UpDnCanale_5.Name = "_UpDnCanale_5"
		Me._UpDnCanale_5.Size = New System.Drawing.Size(90, 20)
		Me._UpDnCanale_5.TabIndex = 321
		Me._UpDnCanale_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._UpDnCanale_5.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'_lblcanale_6
		'
		Me._lblcanale_6.BackColor = System.Drawing.SystemColors.Control
		Me._lblcanale_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblcanale_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblcanale_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblcanale.SetIndex(Me._lblcanale_6, CType(6, Short))
		Me._lblcanale_6.Location = New System.Drawing.Point(521, 47)
		Me._lblcanale_6.Name = "_lblcanale_6"
		Me._lblcanale_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblcanale_6.Size = New System.Drawing.Size(120, 21)
		Me._lblcanale_6.TabIndex = 322
		Me._lblcanale_6.Tag = "1410"
		Me._lblcanale_6.Text = "Label1"
		'
		'_lblcanale_5
		'
		Me._lblcanale_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblcanale_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblcanale_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblcanale_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblcanale.SetIndex(Me._lblcanale_5, CType(5, Short))
		Me._lblcanale_5.Location = New System.Drawing.Point(213, 47)
		Me._lblcanale_5.Name = "_lblcanale_5"
		Me._lblcanale_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblcanale_5.Size = New System.Drawing.Size(120, 21)
		Me._lblcanale_5.TabIndex = 319
		Me._lblcanale_5.Tag = "1439"
		Me._lblcanale_5.Text = "Label1"
		'
		'_lblcanale_4
		'
		Me._lblcanale_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblcanale_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblcanale_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblcanale_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblcanale.SetIndex(Me._lblcanale_4, CType(4, Short))
		Me._lblcanale_4.Location = New System.Drawing.Point(6, 47)
		Me._lblcanale_4.Name = "_lblcanale_4"
		Me._lblcanale_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblcanale_4.Size = New System.Drawing.Size(120, 21)
		Me._lblcanale_4.TabIndex = 316
		Me._lblcanale_4.Tag = "1438"
		Me._lblcanale_4.Text = "Label1"
		'
		'_lblcanale_3
		'
		Me._lblcanale_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblcanale_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblcanale_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblcanale_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblcanale.SetIndex(Me._lblcanale_3, CType(3, Short))
		Me._lblcanale_3.Location = New System.Drawing.Point(6, 20)
		Me._lblcanale_3.Name = "_lblcanale_3"
		Me._lblcanale_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblcanale_3.Size = New System.Drawing.Size(128, 21)
		Me._lblcanale_3.TabIndex = 313
		Me._lblcanale_3.Tag = "1403"
		Me._lblcanale_3.Text = "Label1"
		'
		'_fraParCanale_0
		'
		Me._fraParCanale_0.BackColor = System.Drawing.SystemColors.Control
		Me._fraParCanale_0.Controls.Add(Me.fraTrvwEvCanaleAD)
		Me._fraParCanale_0.Controls.Add(Me.Frame2)
		Me._fraParCanale_0.Controls.Add(Me.fraCodRapporto)
		Me._fraParCanale_0.Controls.Add(Me.dtpOraTest)
		Me._fraParCanale_0.Controls.Add(Me.cmbUMInt)
		Me._fraParCanale_0.Controls.Add(_txtCanale_13)
		Me._fraParCanale_0.Controls.Add(Me.cmbFormato)
		Me._fraParCanale_0.Controls.Add(chkOptcanale)
		Me._fraParCanale_0.Controls.Add(_txtCanale_11)
		Me._fraParCanale_0.Controls.Add(_txtCanale_7)
		Me._fraParCanale_0.Controls.Add(_lblcanale_13)
		Me._fraParCanale_0.Controls.Add(_lblcanale_12)
		Me._fraParCanale_0.Controls.Add(_lblcanale_11)
		Me._fraParCanale_0.Controls.Add(_lblcanale_8)
		Me._fraParCanale_0.Controls.Add(_lblcanale_7)
		Me._fraParCanale_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraParCanale_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraParCanale.SetIndex(Me._fraParCanale_0, CType(0, Short))
		Me._fraParCanale_0.Location = New System.Drawing.Point(6, 3)
		Me._fraParCanale_0.Name = "_fraParCanale_0"
		Me._fraParCanale_0.Padding = New System.Windows.Forms.Padding(0)
		Me._fraParCanale_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraParCanale_0.Size = New System.Drawing.Size(669, 357)
		Me._fraParCanale_0.TabIndex = 365
		Me._fraParCanale_0.TabStop = False
		Me._fraParCanale_0.Tag = "1412"
		Me._fraParCanale_0.Text = "Digitale"
		'
		'fraTrvwEvCanaleAD
		'
		Me.fraTrvwEvCanaleAD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.fraTrvwEvCanaleAD.Controls.Add(Me.trvwEvCanaleAD)
		Me.fraTrvwEvCanaleAD.Controls.Add(Me.fraEventCodeMng)
		Me.fraTrvwEvCanaleAD.Location = New System.Drawing.Point(223, 69)
		Me.fraTrvwEvCanaleAD.Name = "fraTrvwEvCanaleAD"
		Me.fraTrvwEvCanaleAD.Size = New System.Drawing.Size(213, 285)
		Me.fraTrvwEvCanaleAD.TabIndex = 602
		Me.fraTrvwEvCanaleAD.TabStop = False
		'
		'trvwEvCanaleAD
		'
		Me.trvwEvCanaleAD.Dock = System.Windows.Forms.DockStyle.Top
		Me.trvwEvCanaleAD.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.trvwEvCanaleAD.Location = New System.Drawing.Point(3, 16)
		Me.trvwEvCanaleAD.Name = "trvwEvCanaleAD"
		Me.trvwEvCanaleAD.Size = New System.Drawing.Size(207, 212)
		Me.trvwEvCanaleAD.TabIndex = 516
		'
		'fraEventCodeMng
		'
		Me.fraEventCodeMng.Controls.Add(_lblcanale_9)
		Me.fraEventCodeMng.Controls.Add(_txtCanale_9)
		Me.fraEventCodeMng.Controls.Add(_cmdAggEvento_1)
		Me.fraEventCodeMng.Controls.Add(_cmdAggEvento_0)
		Me.fraEventCodeMng.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.fraEventCodeMng.Location = New System.Drawing.Point(3, 217)
		Me.fraEventCodeMng.Name = "fraEventCodeMng"
		Me.fraEventCodeMng.Size = New System.Drawing.Size(207, 65)
		Me.fraEventCodeMng.TabIndex = 517
		'
		'_lblcanale_9
		'
		Me._lblcanale_9.BackColor = System.Drawing.SystemColors.Control
		Me._lblcanale_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblcanale_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblcanale_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblcanale.SetIndex(Me._lblcanale_9, CType(9, Short))
		Me._lblcanale_9.Location = New System.Drawing.Point(10, 14)
		Me._lblcanale_9.Name = "_lblcanale_9"
		Me._lblcanale_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblcanale_9.Size = New System.Drawing.Size(134, 18)
		Me._lblcanale_9.TabIndex = 517
		Me._lblcanale_9.Tag = "1411"
		Me._lblcanale_9.Text = "Label1"
		Me._lblcanale_9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_txtCanale_9
		'
		Me._txtCanale_9.AcceptsReturn = True
		Me._txtCanale_9.BackColor = System.Drawing.SystemColors.Window
		Me._txtCanale_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCanale_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCanale_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCanale.SetIndex(Me._txtCanale_9, CType(9, Short))
		Me._txtCanale_9.Location = New System.Drawing.Point(150, 13)
		Me._txtCanale_9.MaxLength = 1
		Me._txtCanale_9.Name = "_txtCanale_9"
		Me._txtCanale_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCanale_9.Size = New System.Drawing.Size(54, 20)
		Me._txtCanale_9.TabIndex = 518
		Me._txtCanale_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Frame2
		'
		Me.Frame2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me._tabNumeri0)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(442, 70)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(221, 284)
		Me.Frame2.TabIndex = 601
		Me.Frame2.TabStop = False
		Me.Frame2.Tag = "1775"
		Me.Frame2.Text = "Frame2"
		'
		'_tabNumeri0
		'
		Me._tabNumeri0.AllowUserToAddRows = False
		Me._tabNumeri0.AllowUserToDeleteRows = False
		Me._tabNumeri0.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me._tabNumeri0.Location = New System.Drawing.Point(3, 16)
		Me._tabNumeri0.Name = "_tabNumeri0"
		Me._tabNumeri0.ReadOnly = True
		Me._tabNumeri0.Size = New System.Drawing.Size(216, 261)
		Me._tabNumeri0.TabIndex = 0
		'
		'fraCodRapporto
		'
		Me.fraCodRapporto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.fraCodRapporto.BackColor = System.Drawing.SystemColors.Control
	End Sub
#End Region 
End Class
