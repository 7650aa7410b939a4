Partial Class frmDocument
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart15()
		Me._optTipoUtente_3.UseVisualStyleBackColor = False
		Me._optTipoUtente_2.BackColor = System.Drawing.SystemColors.Control
		Me._optTipoUtente_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optTipoUtente_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optTipoUtente_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTipoUtente.SetIndex(Me._optTipoUtente_2, CType(2, Short))
		Me._optTipoUtente_2.Location = New System.Drawing.Point(3, 16)
		Me._optTipoUtente_2.Name = "_optTipoUtente_2"
		Me._optTipoUtente_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optTipoUtente_2.Size = New System.Drawing.Size(73, 19)
		Me._optTipoUtente_2.TabIndex = 453
		Me._optTipoUtente_2.TabStop = True
		Me._optTipoUtente_2.Tag = "1311"
		Me._optTipoUtente_2.Text = "Option1"
		Me._optTipoUtente_2.UseVisualStyleBackColor = False
		Me._optTipoUtente_1.BackColor = System.Drawing.SystemColors.Control
		Me._optTipoUtente_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optTipoUtente_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optTipoUtente_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTipoUtente.SetIndex(Me._optTipoUtente_1, CType(1, Short))
		Me._optTipoUtente_1.Location = New System.Drawing.Point(-133, 40)
		Me._optTipoUtente_1.Name = "_optTipoUtente_1"
		Me._optTipoUtente_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optTipoUtente_1.Size = New System.Drawing.Size(127, 17)
		Me._optTipoUtente_1.TabIndex = 217
		Me._optTipoUtente_1.TabStop = True
		Me._optTipoUtente_1.Tag = "1312"
		Me._optTipoUtente_1.Text = "Option1"
		Me._optTipoUtente_1.UseVisualStyleBackColor = False
		Me._optTipoUtente_0.BackColor = System.Drawing.SystemColors.Control
		Me._optTipoUtente_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optTipoUtente_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optTipoUtente_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTipoUtente.SetIndex(Me._optTipoUtente_0, CType(0, Short))
		Me._optTipoUtente_0.Location = New System.Drawing.Point(-1333, 20)
		Me._optTipoUtente_0.Name = "_optTipoUtente_0"
		Me._optTipoUtente_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optTipoUtente_0.Size = New System.Drawing.Size(127, 17)
		Me._optTipoUtente_0.TabIndex = 216
		Me._optTipoUtente_0.TabStop = True
		Me._optTipoUtente_0.Tag = "1311"
		Me._optTipoUtente_0.Text = "Option1"
		Me._optTipoUtente_0.UseVisualStyleBackColor = False
		Me._picDocument_20.BackColor = System.Drawing.SystemColors.Control
		Me._picDocument_20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._picDocument_20.Controls.Add(Me.fraOptSuoniTastiera)
		Me._picDocument_20.Cursor = System.Windows.Forms.Cursors.Default
		Me._picDocument_20.Dock = System.Windows.Forms.DockStyle.Fill
		Me._picDocument_20.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picDocument_20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picDocument.SetIndex(Me._picDocument_20, CType(20, Short))
		Me._picDocument_20.Location = New System.Drawing.Point(3, 3)
		Me._picDocument_20.Name = "_picDocument_20"
		Me._picDocument_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picDocument_20.Size = New System.Drawing.Size(779, 485)
		Me._picDocument_20.TabIndex = 714
		Me._picDocument_20.TabStop = True
		Me.fraOptSuoniTastiera.BackColor = System.Drawing.SystemColors.Control
		Me.fraOptSuoniTastiera.Controls.Add(Me._chkTastieraSuoni_2)
		Me.fraOptSuoniTastiera.Controls.Add(Me._chkTastieraSuoni_1)
		Me.fraOptSuoniTastiera.Controls.Add(Me._chkTastieraSuoni_9)
		Me.fraOptSuoniTastiera.Controls.Add(Me._chkTastieraSuoni_8)
		Me.fraOptSuoniTastiera.Controls.Add(Me._chkTastieraSuoni_7)
		Me.fraOptSuoniTastiera.Controls.Add(Me._chkTastieraSuoni_6)
		Me.fraOptSuoniTastiera.Controls.Add(Me._chkTastieraSuoni_5)
		Me.fraOptSuoniTastiera.Controls.Add(Me._chkTastieraSuoni_4)
		Me.fraOptSuoniTastiera.Controls.Add(Me._chkTastieraSuoni_3)
		Me.fraOptSuoniTastiera.Controls.Add(Me._chkTastieraSuoni_0)
		Me.fraOptSuoniTastiera.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraOptSuoniTastiera.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraOptSuoniTastiera.Location = New System.Drawing.Point(20, 18)
		Me.fraOptSuoniTastiera.Name = "fraOptSuoniTastiera"
		Me.fraOptSuoniTastiera.Padding = New System.Windows.Forms.Padding(0)
		Me.fraOptSuoniTastiera.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraOptSuoniTastiera.Size = New System.Drawing.Size(397, 139)
		Me.fraOptSuoniTastiera.TabIndex = 715
		Me.fraOptSuoniTastiera.TabStop = False
		Me.fraOptSuoniTastiera.Tag = "5089"
		Me.fraOptSuoniTastiera.Text = "Suoni Tastiere***"
		Me._picDocument_19.BackColor = System.Drawing.SystemColors.Control
		Me._picDocument_19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._picDocument_19.Controls.Add(Me.grpCom)
		Me._picDocument_19.Controls.Add(Me._cmdModifica_19)
		Me._picDocument_19.Cursor = System.Windows.Forms.Cursors.Default
		Me._picDocument_19.Dock = System.Windows.Forms.DockStyle.Fill
		Me._picDocument_19.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picDocument_19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picDocument.SetIndex(Me._picDocument_19, CType(19, Short))
		Me._picDocument_19.Location = New System.Drawing.Point(3, 3)
		Me._picDocument_19.Name = "_picDocument_19"
		Me._picDocument_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picDocument_19.Size = New System.Drawing.Size(779, 485)
		Me._picDocument_19.TabIndex = 572
		Me._picDocument_19.TabStop = True
		Me.grpCom.Controls.Add(Me.Serial_MPE)
		Me.grpCom.Controls.Add(Me.Label14)
		Me.grpCom.Controls.Add(Me.IFR_Versione_label)
		Me.grpCom.Controls.Add(Me.Versione_MPE)
		Me.grpCom.Controls.Add(Me._txtMPE_2)
		Me.grpCom.Controls.Add(Me._lblMPE_0)
		Me.grpCom.Controls.Add(Me.frmMPE)
		Me.grpCom.Controls.Add(Me._lblMPE_1)
		Me.grpCom.Controls.Add(Me._chkEscluso_19)
		Me.grpCom.Controls.Add(Me._txtMPE_0)
		Me.grpCom.Controls.Add(Me._txtMPE_1)
		Me.grpCom.Location = New System.Drawing.Point(25, 28)
		Me.grpCom.Name = "grpCom"
		Me.grpCom.Size = New System.Drawing.Size(456, 454)
		Me.grpCom.TabIndex = 732
		Me.grpCom.TabStop = False
		Me.Serial_MPE.AcceptsReturn = True
		Me.Serial_MPE.BackColor = System.Drawing.SystemColors.Window
		Me.Serial_MPE.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Serial_MPE.Enabled = False
		Me.Serial_MPE.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Serial_MPE.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Serial_MPE.Location = New System.Drawing.Point(178, 148)
		Me.Serial_MPE.MaxLength = 1
		Me.Serial_MPE.Name = "Serial_MPE"
		Me.Serial_MPE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Serial_MPE.Size = New System.Drawing.Size(111, 20)
		Me.Serial_MPE.TabIndex = 583
		Me.Serial_MPE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(38, 151)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(134, 21)
		Me.Label14.TabIndex = 582
		Me.Label14.Tag = "9119"
		Me.Label14.Text = "S/N Modulo **"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.IFR_Versione_label.BackColor = System.Drawing.SystemColors.Control
		Me.IFR_Versione_label.Cursor = System.Windows.Forms.Cursors.Default
		Me.IFR_Versione_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.IFR_Versione_label.ForeColor = System.Drawing.SystemColors.ControlText
		Me.IFR_Versione_label.Location = New System.Drawing.Point(38, 125)
		Me.IFR_Versione_label.Name = "IFR_Versione_label"
		Me.IFR_Versione_label.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.IFR_Versione_label.Size = New System.Drawing.Size(134, 21)
		Me.IFR_Versione_label.TabIndex = 580
		Me.IFR_Versione_label.Tag = "9118"
		Me.IFR_Versione_label.Text = "Versione SW **"
		Me.IFR_Versione_label.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Versione_MPE.AcceptsReturn = True
		Me.Versione_MPE.BackColor = System.Drawing.SystemColors.Window
		Me.Versione_MPE.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Versione_MPE.Enabled = False
		Me.Versione_MPE.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Versione_MPE.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Versione_MPE.Location = New System.Drawing.Point(178, 122)
		Me.Versione_MPE.MaxLength = 1
		Me.Versione_MPE.Name = "Versione_MPE"
		Me.Versione_MPE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Versione_MPE.Size = New System.Drawing.Size(34, 20)
		Me.Versione_MPE.TabIndex = 581
		Me.Versione_MPE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._txtMPE_2.BackColor = System.Drawing.Color.Black
		Me._txtMPE_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtMPE_2.Font = New System.Drawing.Font("Arial", 24!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtMPE_2.ForeColor = System.Drawing.Color.White
		Me.txtMPE.SetIndex(Me._txtMPE_2, CType(2, Short))
		Me._txtMPE_2.Location = New System.Drawing.Point(6, 10)
		Me._txtMPE_2.Name = "_txtMPE_2"
		Me._txtMPE_2.ReadOnly = True
		Me._txtMPE_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtMPE_2.Size = New System.Drawing.Size(64, 44)
		Me._txtMPE_2.TabIndex = 573
		Me._txtMPE_2.Text = "16"
		Me._txtMPE_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.frmMPE.BackColor = System.Drawing.SystemColors.Control
		Me.frmMPE.Controls.Add(Me._optMPE_5)
		Me.frmMPE.Controls.Add(Me._optMPE_4)
		Me.frmMPE.Controls.Add(Me._optMPE_3)
		Me.frmMPE.Controls.Add(Me._optMPE_1)
		Me.frmMPE.Controls.Add(Me._optMPE_0)
		Me.frmMPE.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmMPE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmMPE.Location = New System.Drawing.Point(41, 175)
		Me.frmMPE.Name = "frmMPE"
		Me.frmMPE.Padding = New System.Windows.Forms.Padding(0)
		Me.frmMPE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmMPE.Size = New System.Drawing.Size(310, 254)
		Me.frmMPE.TabIndex = 579
		Me.frmMPE.TabStop = False
		Me.frmMPE.Tag = "1384"
		Me.frmMPE.Text = "Frame1"
		Me._txtMPE_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtMPE_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtMPE_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtMPE_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMPE.SetIndex(Me._txtMPE_0, CType(0, Short))
		Me._txtMPE_0.Location = New System.Drawing.Point(178, 69)
		Me._txtMPE_0.MaxLength = 16
		Me._txtMPE_0.Name = "_txtMPE_0"
		Me._txtMPE_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtMPE_0.Size = New System.Drawing.Size(260, 20)
		Me._txtMPE_0.TabIndex = 574
		Me._txtMPE_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtMPE_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtMPE_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtMPE_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMPE.SetIndex(Me._txtMPE_1, CType(1, Short))
		Me._txtMPE_1.Location = New System.Drawing.Point(178, 96)
		Me._txtMPE_1.MaxLength = 50
		Me._txtMPE_1.Name = "_txtMPE_1"
		Me._txtMPE_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtMPE_1.Size = New System.Drawing.Size(260, 20)
		Me._txtMPE_1.TabIndex = 575
		Me._picDocument_1.BackColor = System.Drawing.SystemColors.Control
		Me._picDocument_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._picDocument_1.Controls.Add(Me.TabControlAreaCentrale)
		Me._picDocument_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._picDocument_1.Dock = System.Windows.Forms.DockStyle.Fill
		Me._picDocument_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picDocument_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picDocument.SetIndex(Me._picDocument_1, CType(1, Short))
		Me._picDocument_1.Location = New System.Drawing.Point(3, 3)
		Me._picDocument_1.Name = "_picDocument_1"
		Me._picDocument_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picDocument_1.Size = New System.Drawing.Size(779, 484)
		Me._picDocument_1.TabIndex = 22
		Me._picDocument_1.TabStop = True
		Me._picDocument_1.Visible = False
		Me.TabControlAreaCentrale.Appearance = System.Windows.Forms.TabAppearance.Buttons
		Me.TabControlAreaCentrale.Controls.Add(Me.TabPage25)
		Me.TabControlAreaCentrale.Controls.Add(Me.TabPage26)
		Me.TabControlAreaCentrale.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TabControlAreaCentrale.Location = New System.Drawing.Point(0, 0)
		Me.TabControlAreaCentrale.Name = "TabControlAreaCentrale"
		Me.TabControlAreaCentrale.SelectedIndex = 0
		Me.TabControlAreaCentrale.Size = New System.Drawing.Size(775, 480)
		Me.TabControlAreaCentrale.TabIndex = 660
		Me.TabPage25.Controls.Add(Me.grpArea)
		Me.TabPage25.Location = New System.Drawing.Point(4, 25)
		Me.TabPage25.Name = "TabPage25"
		Me.TabPage25.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage25.Size = New System.Drawing.Size(767, 451)
		Me.TabPage25.TabIndex = 0
		Me.TabPage25.Text = "Area"
		Me.TabPage25.UseVisualStyleBackColor = True
		Me.grpArea.Controls.Add(Me._txtArea_2)
		Me.grpArea.Controls.Add(Me._txtArea_0)
		Me.grpArea.Controls.Add(Me._chkArea_6)
		Me.grpArea.Controls.Add(Me._chkArea_4)
		Me.grpArea.Controls.Add(Me._txtArea_1)
		Me.grpArea.Controls.Add(Me._lblArea_2)
		Me.grpArea.Controls.Add(Me._lblArea_0)
		Me.grpArea.Controls.Add(Me._chkArea_2)
		Me.grpArea.Controls.Add(Me._chkArea_1)
		Me.grpArea.Controls.Add(Me._chkArea_3)
		Me.grpArea.Controls.Add(Me._chkArea_5)
		Me.grpArea.Controls.Add(Me._chkArea_7)
		Me.grpArea.Controls.Add(Me._chkArea_0)
		Me.grpArea.Controls.Add(Me._lblArea_1)
		Me.grpArea.Location = New System.Drawing.Point(146, 123)
		Me.grpArea.Name = "grpArea"
		Me.grpArea.Size = New System.Drawing.Size(445, 158)
		Me.grpArea.TabIndex = 76
		Me.grpArea.TabStop = False
		Me._txtArea_2.AcceptsReturn = True
		Me._txtArea_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtArea_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtArea_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtArea_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtArea.SetIndex(Me._txtArea_2, CType(2, Short))
		Me._txtArea_2.Location = New System.Drawing.Point(149, 74)
		Me._txtArea_2.MaxLength = 177
		Me._txtArea_2.Multiline = True
		Me._txtArea_2.Name = "_txtArea_2"
		Me._txtArea_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtArea_2.Size = New System.Drawing.Size(276, 55)
		Me._txtArea_2.TabIndex = 30
		Me._txtArea_0.AcceptsReturn = True
		Me._txtArea_0.BackColor = System.Drawing.Color.Black
		Me._txtArea_0.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me._txtArea_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtArea_0.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtArea_0.ForeColor = System.Drawing.Color.White
		Me.txtArea.SetIndex(Me._txtArea_0, CType(0, Short))
		Me._txtArea_0.Location = New System.Drawing.Point(8, 14)
		Me._txtArea_0.MaxLength = 0
		Me._txtArea_0.Name = "_txtArea_0"
		Me._txtArea_0.ReadOnly = True
		Me._txtArea_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtArea_0.Size = New System.Drawing.Size(36, 21)
		Me._txtArea_0.TabIndex = 74
		Me._txtArea_0.TabStop = False
		Me._txtArea_0.Text = "16"
		Me._txtArea_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._txtArea_1.AcceptsReturn = True
		Me._txtArea_1.BackColor = System.Drawing.Color.White
		Me._txtArea_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtArea_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtArea_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtArea.SetIndex(Me._txtArea_1, CType(1, Short))
		Me._txtArea_1.Location = New System.Drawing.Point(149, 45)
		Me._txtArea_1.MaxLength = 16
		Me._txtArea_1.Name = "_txtArea_1"
		Me._txtArea_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtArea_1.Size = New System.Drawing.Size(276, 20)
		Me._txtArea_1.TabIndex = 29
		Me._txtArea_1.Text = "MMMMMMMMMMMMMMMMMMMMMMMMM"
		Me.TabPage26.Controls.Add(Me.grpCen)
		Me.TabPage26.Controls.Add(Me.fraCodiceImp)
		Me.TabPage26.Controls.Add(Me._cmdAggiorna_1)
		Me.TabPage26.Controls.Add(Me._cmdModifica_1)
		Me.TabPage26.Location = New System.Drawing.Point(4, 25)
		Me.TabPage26.Name = "TabPage26"
		Me.TabPage26.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage26.Size = New System.Drawing.Size(767, 452)
		Me.TabPage26.TabIndex = 1
		Me.TabPage26.Text = "Centrale"
		Me.TabPage26.UseVisualStyleBackColor = True
		Me.grpCen.Controls.Add(Me._fraOptArea_4)
		Me.grpCen.Controls.Add(Me.fraSF)
		Me.grpCen.Controls.Add(Me._fraOptArea_5)
		Me.grpCen.Controls.Add(Me._fraOptArea_0)
		Me.grpCen.Controls.Add(Me._fraOptArea_2)
		Me.grpCen.Controls.Add(Me._fraOptArea_1)
		Me.grpCen.Location = New System.Drawing.Point(6, 6)
		Me.grpCen.Name = "grpCen"
		Me.grpCen.Size = New System.Drawing.Size(755, 439)
		Me.grpCen.TabIndex = 661
		Me.grpCen.TabStop = False
		Me.fraSF.BackColor = System.Drawing.SystemColors.Control
		Me.fraSF.Controls.Add(Me._UpDownTSF_0)
		Me.fraSF.Controls.Add(Me._UpDownTSF_1)
		Me.fraSF.Controls.Add(Me._lblTSF_3)
		Me.fraSF.Controls.Add(Me._lblTSF_1)
		Me.fraSF.Controls.Add(Me._lblTSF_2)
		Me.fraSF.Controls.Add(Me._lblTSF_0)
		Me.fraSF.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraSF.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSF.Location = New System.Drawing.Point(14, 62)
		Me.fraSF.Name = "fraSF"
		Me.fraSF.Padding = New System.Windows.Forms.Padding(0)
		Me.fraSF.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSF.Size = New System.Drawing.Size(334, 82)
		Me.fraSF.TabIndex = 659
		Me.fraSF.TabStop = False
		Me.fraSF.Tag = "5081"
		Me.fraSF.Text = "Sensori Fuoco ***"
		Me.fraSF.Visible = False
		Me._UpDownTSF_0.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UpDownTSF.SetIndex(Me._UpDownTSF_0, CType(0, Short))
		Me._UpDownTSF_0.Location = New System.Drawing.Point(185, 18)
		Me._UpDownTSF_0.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
		Me._UpDownTSF_0.Name = "_UpDownTSF_0"
		Me._UpDownTSF_0.Size = New System.Drawing.Size(53, 21)
		Me._UpDownTSF_0.TabIndex = 665
		Me._UpDownTSF_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._UpDownTSF_1.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UpDownTSF.SetIndex(Me._UpDownTSF_1, CType(1, Short))
		Me._UpDownTSF_1.Location = New System.Drawing.Point(185, 45)
		Me._UpDownTSF_1.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
		Me._UpDownTSF_1.Name = "_UpDownTSF_1"
		Me._UpDownTSF_1.Size = New System.Drawing.Size(53, 21)
		Me._UpDownTSF_1.TabIndex = 668
		Me._UpDownTSF_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.fraCodiceImp.BackColor = System.Drawing.SystemColors.Control
		Me.fraCodiceImp.Controls.Add(Me.txtCodiceImp)
		Me.fraCodiceImp.Controls.Add(Me.lblCodiceImp)
		Me.fraCodiceImp.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraCodiceImp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraCodiceImp.Location = New System.Drawing.Point(3, 542)
		Me.fraCodiceImp.Name = "fraCodiceImp"
		Me.fraCodiceImp.Padding = New System.Windows.Forms.Padding(0)
		Me.fraCodiceImp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraCodiceImp.Size = New System.Drawing.Size(387, 40)
		Me.fraCodiceImp.TabIndex = 658
		Me.fraCodiceImp.TabStop = False
		Me.fraCodiceImp.Tag = "1417"
		Me.fraCodiceImp.Text = "Codice Impianto ***"
		Me.fraCodiceImp.Visible = False
		Me.txtCodiceImp.AcceptsReturn = True
		Me.txtCodiceImp.BackColor = System.Drawing.SystemColors.Window
		Me.txtCodiceImp.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCodiceImp.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCodiceImp.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCodiceImp.Location = New System.Drawing.Point(175, 14)
		Me.txtCodiceImp.MaxLength = 1
		Me.txtCodiceImp.Name = "txtCodiceImp"
		Me.txtCodiceImp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCodiceImp.Size = New System.Drawing.Size(27, 21)
		Me.txtCodiceImp.TabIndex = 661
		Me.txtCodiceImp.Text = "1"
		Me.txtCodiceImp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.lblCodiceImp.BackColor = System.Drawing.SystemColors.Control
		Me.lblCodiceImp.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCodiceImp.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCodiceImp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCodiceImp.Location = New System.Drawing.Point(11, 17)
		Me.lblCodiceImp.Name = "lblCodiceImp"
		Me.lblCodiceImp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCodiceImp.Size = New System.Drawing.Size(158, 17)
		Me.lblCodiceImp.TabIndex = 660
		Me.lblCodiceImp.Tag = "1417"
		Me.lblCodiceImp.Text = "Codice Impianto :***"
		Me.lblCodiceImp.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._picDocument_16.BackColor = System.Drawing.SystemColors.Control
		Me._picDocument_16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._picDocument_16.Controls.Add(Me.grpRub)
		Me._picDocument_16.Controls.Add(Me._cmdModifica_16)
		Me._picDocument_16.Controls.Add(Me._cmdAggiorna_16)
		Me._picDocument_16.Cursor = System.Windows.Forms.Cursors.Default
		Me._picDocument_16.Dock = System.Windows.Forms.DockStyle.Fill
		Me._picDocument_16.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picDocument_16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picDocument.SetIndex(Me._picDocument_16, CType(16, Short))
		Me._picDocument_16.Location = New System.Drawing.Point(3, 3)
		Me._picDocument_16.Name = "_picDocument_16"
		Me._picDocument_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picDocument_16.Size = New System.Drawing.Size(779, 485)
		Me._picDocument_16.TabIndex = 298
		Me._picDocument_16.TabStop = True
		Me.grpRub.Controls.Add(Me._lblConnessione_0)
		Me.grpRub.Controls.Add(Me.chkRubrica)
		Me.grpRub.Controls.Add(Me._lblConnessione_1)
		Me.grpRub.Controls.Add(Me._cmdCanaliConn_1)
		Me.grpRub.Controls.Add(Me._lblConnessione_2)
		Me.grpRub.Controls.Add(Me._cmdCanaliConn_0)
		Me.grpRub.Controls.Add(Me._lblConnessione_3)
		Me.grpRub.Controls.Add(Me._fraCanaliConn_1)
		Me.grpRub.Controls.Add(Me._txtConnessione_1)
		Me.grpRub.Controls.Add(Me._fraCanaliConn_0)
		Me.grpRub.Controls.Add(Me.cmbAreaConnessione)
		Me.grpRub.Controls.Add(Me._chkEscluso_16)
		Me.grpRub.Controls.Add(Me._txtConnessione_3)
		Me.grpRub.Location = New System.Drawing.Point(14, 41)
		Me.grpRub.Name = "grpRub"
		Me.grpRub.Size = New System.Drawing.Size(470, 397)
		Me.grpRub.TabIndex = 788
		Me.grpRub.TabStop = False
		Me.chkRubrica.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.chkRubrica.BackColor = System.Drawing.SystemColors.Control
		Me.chkRubrica.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkRubrica.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkRubrica.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkRubrica.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkRubrica.Location = New System.Drawing.Point(164, 16)
		Me.chkRubrica.Name = "chkRubrica"
		Me.chkRubrica.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me.chkRubrica.Size = New System.Drawing.Size(156, 19)
		Me.chkRubrica.TabIndex = 787
		Me.chkRubrica.Tag = "8111"
		Me.chkRubrica.Text = "Chiamata di Sicurezza*"
		Me.chkRubrica.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkRubrica.UseVisualStyleBackColor = False
		Me.chkRubrica.Visible = False
		Me._txtConnessione_1.AcceptsReturn = True
		Me._txtConnessione_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtConnessione_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtConnessione_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtConnessione_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtConnessione.SetIndex(Me._txtConnessione_1, CType(1, Short))
		Me._txtConnessione_1.Location = New System.Drawing.Point(164, 64)
		Me._txtConnessione_1.MaxLength = 16
		Me._txtConnessione_1.Name = "_txtConnessione_1"
		Me._txtConnessione_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtConnessione_1.Size = New System.Drawing.Size(295, 20)
		Me._txtConnessione_1.TabIndex = 484
		Me.cmbAreaConnessione.BackColor = System.Drawing.SystemColors.Window
		Me.cmbAreaConnessione.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbAreaConnessione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbAreaConnessione.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbAreaConnessione.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbAreaConnessione.Location = New System.Drawing.Point(164, 91)
		Me.cmbAreaConnessione.Name = "cmbAreaConnessione"
		Me.cmbAreaConnessione.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbAreaConnessione.Size = New System.Drawing.Size(295, 22)
		Me.cmbAreaConnessione.TabIndex = 486
		Me._txtConnessione_3.AcceptsReturn = True
		Me._txtConnessione_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtConnessione_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtConnessione_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtConnessione_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtConnessione.SetIndex(Me._txtConnessione_3, CType(3, Short))
		Me._txtConnessione_3.Location = New System.Drawing.Point(164, 118)
		Me._txtConnessione_3.MaxLength = 30
		Me._txtConnessione_3.Name = "_txtConnessione_3"
		Me._txtConnessione_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtConnessione_3.Size = New System.Drawing.Size(295, 20)
		Me._txtConnessione_3.TabIndex = 488
		Me._picDocument_5.BackColor = System.Drawing.SystemColors.Control
		Me._picDocument_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._picDocument_5.Controls.Add(Me.grpOut)
		Me._picDocument_5.Controls.Add(Me._cmdAggiorna_5)
		Me._picDocument_5.Controls.Add(Me._cmdModifica_5)
		Me._picDocument_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._picDocument_5.Dock = System.Windows.Forms.DockStyle.Fill
		Me._picDocument_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picDocument_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picDocument.SetIndex(Me._picDocument_5, CType(5, Short))
		Me._picDocument_5.Location = New System.Drawing.Point(3, 3)
		Me._picDocument_5.Name = "_picDocument_5"
		Me._picDocument_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picDocument_5.Size = New System.Drawing.Size(779, 484)
		Me._picDocument_5.TabIndex = 94
		Me._picDocument_5.TabStop = True
		Me._picDocument_5.Visible = False
		Me.grpOut.Controls.Add(Me._lblUscita_0)
		Me.grpOut.Controls.Add(Me._fraUscita_10)
		Me.grpOut.Controls.Add(Me._lblUscita_1)
		Me.grpOut.Controls.Add(Me._fraUscita_9)
		Me.grpOut.Controls.Add(Me._lblUscita_2)
		Me.grpOut.Controls.Add(Me._fraUscita_4)
		Me.grpOut.Controls.Add(Me._lblUscita_4)
		Me.grpOut.Controls.Add(Me._fraUscita_3)
		Me.grpOut.Controls.Add(Me._txtUscita_0)
		Me.grpOut.Controls.Add(Me._chkEscluso_5)
		Me.grpOut.Controls.Add(Me._txtUscita_1)
		Me.grpOut.Controls.Add(Me.fraEventi)
		Me.grpOut.Controls.Add(Me._fraUscita_0)
		Me.grpOut.Controls.Add(Me._fraUscita_1)
		Me.grpOut.Controls.Add(Me.chkIgnoraPartSet)
		Me.grpOut.Controls.Add(Me._fraUscita_2)
		Me.grpOut.Controls.Add(Me.chkUscitaManuale)
		Me.grpOut.Controls.Add(Me.cmbAreeUScita)
		Me.grpOut.Location = New System.Drawing.Point(22, 3)
		Me.grpOut.Name = "grpOut"
		Me.grpOut.Size = New System.Drawing.Size(581, 506)
		Me.grpOut.TabIndex = 569
		Me.grpOut.TabStop = False
		Me._txtUscita_0.AcceptsReturn = True
		Me._txtUscita_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtUscita_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtUscita_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtUscita_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUscita.SetIndex(Me._txtUscita_0, CType(0, Short))
		Me._txtUscita_0.Location = New System.Drawing.Point(194, 21)
		Me._txtUscita_0.MaxLength = 16
		Me._txtUscita_0.Name = "_txtUscita_0"
		Me._txtUscita_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtUscita_0.Size = New System.Drawing.Size(186, 20)
		Me._txtUscita_0.TabIndex = 97
		Me._txtUscita_1.AcceptsReturn = True
		Me._txtUscita_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtUscita_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtUscita_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtUscita_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUscita.SetIndex(Me._txtUscita_1, CType(1, Short))
		Me._txtUscita_1.Location = New System.Drawing.Point(194, 46)
		Me._txtUscita_1.MaxLength = 50
		Me._txtUscita_1.Name = "_txtUscita_1"
		Me._txtUscita_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtUscita_1.Size = New System.Drawing.Size(186, 20)
		Me._txtUscita_1.TabIndex = 99
		Me.fraEventi.BackColor = System.Drawing.SystemColors.Control
		Me.fraEventi.Controls.Add(Me._trvwEvUscita_0)
		Me.fraEventi.Controls.Add(Me._trvwEvUscita_1)
		Me.fraEventi.Controls.Add(Me.cmdAzzeraEventi)
		Me.fraEventi.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraEventi.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraEventi.Location = New System.Drawing.Point(11, 189)
		Me.fraEventi.Name = "fraEventi"
		Me.fraEventi.Padding = New System.Windows.Forms.Padding(0)
		Me.fraEventi.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraEventi.Size = New System.Drawing.Size(558, 297)
		Me.fraEventi.TabIndex = 246
		Me.fraEventi.TabStop = False
		Me.fraEventi.Tag = "1600"
		Me.fraEventi.Text = "Frame3"
		Me._trvwEvUscita_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._trvwEvUscita_0.HideSelection = False
		Me._trvwEvUscita_0.ImageIndex = 0
		Me._trvwEvUscita_0.ImageList = Me.ImgEventi
		Me.trvwEvUscita.SetIndex(Me._trvwEvUscita_0, CType(0, Short))
		Me._trvwEvUscita_0.Location = New System.Drawing.Point(8, 20)
		Me._trvwEvUscita_0.Name = "_trvwEvUscita_0"
		Me._trvwEvUscita_0.SelectedImageIndex = 0
		Me._trvwEvUscita_0.Size = New System.Drawing.Size(275, 241)
		Me._trvwEvUscita_0.Sorted = True
		Me._trvwEvUscita_0.TabIndex = 248
		Me._trvwEvUscita_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._trvwEvUscita_1.HideSelection = False
		Me._trvwEvUscita_1.ImageIndex = 0
		Me._trvwEvUscita_1.ImageList = Me.ImgEventi
		Me.trvwEvUscita.SetIndex(Me._trvwEvUscita_1, CType(1, Short))
		Me._trvwEvUscita_1.Location = New System.Drawing.Point(281, 20)
		Me._trvwEvUscita_1.Name = "_trvwEvUscita_1"
		Me._trvwEvUscita_1.SelectedImageIndex = 0
		Me._trvwEvUscita_1.Size = New System.Drawing.Size(271, 241)
		Me._trvwEvUscita_1.Sorted = True
		Me._trvwEvUscita_1.TabIndex = 263
		Me.cmdAzzeraEventi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdAzzeraEventi.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAzzeraEventi.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAzzeraEventi.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAzzeraEventi.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAzzeraEventi.Location = New System.Drawing.Point(434, 267)
		Me.cmdAzzeraEventi.Name = "cmdAzzeraEventi"
		Me.cmdAzzeraEventi.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAzzeraEventi.Size = New System.Drawing.Size(118, 22)
		Me.cmdAzzeraEventi.TabIndex = 480
		Me.cmdAzzeraEventi.Tag = "1868"
		Me.cmdAzzeraEventi.Text = "Azzera Eventi***"
		Me.cmdAzzeraEventi.UseVisualStyleBackColor = False
		Me.chkIgnoraPartSet.BackColor = System.Drawing.Color.Transparent
		Me.chkIgnoraPartSet.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkIgnoraPartSet.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkIgnoraPartSet.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkIgnoraPartSet.Location = New System.Drawing.Point(450, 151)
		Me.chkIgnoraPartSet.Name = "chkIgnoraPartSet"
		Me.chkIgnoraPartSet.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkIgnoraPartSet.Size = New System.Drawing.Size(131, 20)
		Me.chkIgnoraPartSet.TabIndex = 238
		Me.chkIgnoraPartSet.Tag = "1837"
		Me.chkIgnoraPartSet.Text = "Ignora tempo part set"
		Me.chkIgnoraPartSet.UseVisualStyleBackColor = False
		Me.chkUscitaManuale.BackColor = System.Drawing.SystemColors.Control
		Me.chkUscitaManuale.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkUscitaManuale.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkUscitaManuale.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUscitaManuale.Location = New System.Drawing.Point(333, 151)
		Me.chkUscitaManuale.Name = "chkUscitaManuale"
		Me.chkUscitaManuale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkUscitaManuale.Size = New System.Drawing.Size(111, 20)
		Me.chkUscitaManuale.TabIndex = 237
		Me.chkUscitaManuale.Tag = "1836"
		Me.chkUscitaManuale.Text = "Uscita Manuale"
		Me.chkUscitaManuale.UseVisualStyleBackColor = False
		Me.cmbAreeUScita.BackColor = System.Drawing.SystemColors.Window
		Me.cmbAreeUScita.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbAreeUScita.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbAreeUScita.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbAreeUScita.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbAreeUScita.Location = New System.Drawing.Point(194, 71)
		Me.cmbAreeUScita.Name = "cmbAreeUScita"
		Me.cmbAreeUScita.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbAreeUScita.Size = New System.Drawing.Size(186, 22)
		Me.cmbAreeUScita.TabIndex = 198
		Me._picDocument_6.BackColor = System.Drawing.SystemColors.Control
		Me._picDocument_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._picDocument_6.Controls.Add(Me.grpTast)
		Me._picDocument_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._picDocument_6.Dock = System.Windows.Forms.DockStyle.Fill
		Me._picDocument_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picDocument_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picDocument.SetIndex(Me._picDocument_6, CType(6, Short))
		Me._picDocument_6.Location = New System.Drawing.Point(3, 3)
		Me._picDocument_6.Name = "_picDocument_6"
		Me._picDocument_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picDocument_6.Size = New System.Drawing.Size(779, 484)
		Me._picDocument_6.TabIndex = 120
		Me._picDocument_6.TabStop = True
		Me.grpTast.Controls.Add(Me._txtTastiera_0)
		Me.grpTast.Controls.Add(Me.fraTastiFunzione)
		Me.grpTast.Controls.Add(Me._DipSwitch_6)
		Me.grpTast.Controls.Add(Me._fraOpzioniTastiera_4)
		Me.grpTast.Controls.Add(Me._lblTastiera_0)
		Me.grpTast.Controls.Add(Me.fraTastiLed)
		Me.grpTast.Controls.Add(Me.FraEventiLed)
		Me.grpTast.Controls.Add(Me._lblTastiera_1)
		Me.grpTast.Controls.Add(Me._CheckPar2_8)
		Me.grpTast.Controls.Add(Me._lblTastiera_2)
		Me.grpTast.Controls.Add(Me.lblContrastoTastiera)
		Me.grpTast.Controls.Add(Me._fraUscita_8)
		Me.grpTast.Controls.Add(Me._txtTastiera_1)
		Me.grpTast.Controls.Add(Me._cmdAggiorna_6)
		Me.grpTast.Controls.Add(Me._txtTastiera_2)
		Me.grpTast.Controls.Add(Me.UpDownTastiera)
		Me.grpTast.Controls.Add(Me._chkAreeTastiera_0)
		Me.grpTast.Controls.Add(Me._chkEscluso_6)
		Me.grpTast.Controls.Add(Me._chkAreeTastiera_1)
		Me.grpTast.Controls.Add(Me._fraOpzioniTastiera_2)
		Me.grpTast.Controls.Add(Me._chkAreeTastiera_2)
		Me.grpTast.Controls.Add(Me._fraOpzioniTastiera_3)
		Me.grpTast.Controls.Add(Me._chkAreeTastiera_3)
		Me.grpTast.Controls.Add(Me._fraOpzioniTastiera_1)
		Me.grpTast.Controls.Add(Me._chkAreeTastiera_4)
		Me.grpTast.Controls.Add(Me._fraOpzioniTastiera_0)
		Me.grpTast.Controls.Add(Me._chkAreeTastiera_5)
		Me.grpTast.Controls.Add(Me._cmdModifica_6)
		Me.grpTast.Controls.Add(Me._chkAreeTastiera_6)
		Me.grpTast.Controls.Add(Me._chkAreeTastiera_7)
		Me.grpTast.Location = New System.Drawing.Point(23, 3)
		Me.grpTast.Name = "grpTast"
		Me.grpTast.Size = New System.Drawing.Size(604, 474)
		Me.grpTast.TabIndex = 791
		Me.grpTast.TabStop = False
		Me._txtTastiera_0.AcceptsReturn = True
		Me._txtTastiera_0.BackColor = System.Drawing.Color.Black
		Me._txtTastiera_0.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me._txtTastiera_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTastiera_0.Font = New System.Drawing.Font("Arial", 24!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTastiera_0.ForeColor = System.Drawing.Color.White
		Me.txtTastiera.SetIndex(Me._txtTastiera_0, CType(0, Short))
		Me._txtTastiera_0.Location = New System.Drawing.Point(6, 19)
		Me._txtTastiera_0.MaxLength = 0
		Me._txtTastiera_0.Name = "_txtTastiera_0"
		Me._txtTastiera_0.ReadOnly = True
		Me._txtTastiera_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTastiera_0.Size = New System.Drawing.Size(64, 37)
		Me._txtTastiera_0.TabIndex = 121
		Me._txtTastiera_0.Text = "16"
		Me._txtTastiera_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.fraTastiFunzione.BackColor = System.Drawing.SystemColors.Control
		Me.fraTastiFunzione.Controls.Add(Me._ListPart_1)
		Me.fraTastiFunzione.Controls.Add(Me._ListPart_0)
		Me.fraTastiFunzione.Controls.Add(Me.lstSupertasto)
		Me.fraTastiFunzione.Controls.Add(Me._cmbAzioneSuperTasto_1)
		Me.fraTastiFunzione.Controls.Add(Me._cmbCmdSuperTasto_1)
		Me.fraTastiFunzione.Controls.Add(Me._cmbAzioneSuperTasto_0)
		Me.fraTastiFunzione.Controls.Add(Me.ListUte)
		Me.fraTastiFunzione.Controls.Add(Me._cmbCmdSuperTasto_0)
		Me.fraTastiFunzione.Controls.Add(Me._lblAzioneSuperTasto_1)
		Me.fraTastiFunzione.Controls.Add(Me._lblAzioneSuperTasto_0)
		Me.fraTastiFunzione.Controls.Add(Me._lblAzioneSuperTasto_3)
		Me.fraTastiFunzione.Controls.Add(Me._lblAzioneSuperTasto_4)
		Me.fraTastiFunzione.Controls.Add(Me._lblAzioneSuperTasto_2)
		Me.fraTastiFunzione.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraTastiFunzione.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTastiFunzione.Location = New System.Drawing.Point(159, 272)
		Me.fraTastiFunzione.Name = "fraTastiFunzione"
		Me.fraTastiFunzione.Padding = New System.Windows.Forms.Padding(0)
		Me.fraTastiFunzione.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTastiFunzione.Size = New System.Drawing.Size(434, 154)
		Me.fraTastiFunzione.TabIndex = 788
		Me.fraTastiFunzione.TabStop = False
		Me.fraTastiFunzione.Tag = "1243"
		Me.fraTastiFunzione.Text = "Super Tasti **"
		Me.lstSupertasto.BackColor = System.Drawing.SystemColors.Window
		Me.lstSupertasto.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstSupertasto.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstSupertasto.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstSupertasto.ItemHeight = 14
		Me.lstSupertasto.Location = New System.Drawing.Point(17, 21)
		Me.lstSupertasto.Name = "lstSupertasto"
		Me.lstSupertasto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstSupertasto.Size = New System.Drawing.Size(140, 60)
		Me.lstSupertasto.TabIndex = 793
		Me.lstSupertasto.Tag = "1244"
		Me.ListUte.BackColor = System.Drawing.SystemColors.Window
		Me.ListUte.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
#End Region 
End Class
