Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart7()
		Me._cmdModifica_12.BackColor = System.Drawing.SystemColors.Control
		Me._cmdModifica_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdModifica_12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdModifica_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdModifica.SetIndex(Me._cmdModifica_12, CType(12, Short))
		Me._cmdModifica_12.Location = New System.Drawing.Point(738, 463)
		Me._cmdModifica_12.Name = "_cmdModifica_12"
		Me._cmdModifica_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdModifica_12.Size = New System.Drawing.Size(107, 28)
		Me._cmdModifica_12.TabIndex = 236
		Me._cmdModifica_12.Tag = "1110"
		Me._cmdModifica_12.Text = "Modifica **"
		Me._cmdModifica_12.UseVisualStyleBackColor = False
		Me._cmdModifica_12.Visible = False
		Me._cmdUtentePartizioni_3.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUtentePartizioni_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUtentePartizioni_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUtentePartizioni_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUtentePartizioni.SetIndex(Me._cmdUtentePartizioni_3, CType(3, Short))
		Me._cmdUtentePartizioni_3.Location = New System.Drawing.Point(307, 224)
		Me._cmdUtentePartizioni_3.Name = "_cmdUtentePartizioni_3"
		Me._cmdUtentePartizioni_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUtentePartizioni_3.Size = New System.Drawing.Size(33, 20)
		Me._cmdUtentePartizioni_3.TabIndex = 464
		Me._cmdUtentePartizioni_3.Text = "◄"
		Me._cmdUtentePartizioni_3.UseVisualStyleBackColor = False
		Me._cmdUtentePartizioni_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUtentePartizioni_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUtentePartizioni_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUtentePartizioni_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUtentePartizioni.SetIndex(Me._cmdUtentePartizioni_0, CType(0, Short))
		Me._cmdUtentePartizioni_0.Location = New System.Drawing.Point(307, 72)
		Me._cmdUtentePartizioni_0.Name = "_cmdUtentePartizioni_0"
		Me._cmdUtentePartizioni_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUtentePartizioni_0.Size = New System.Drawing.Size(33, 20)
		Me._cmdUtentePartizioni_0.TabIndex = 459
		Me._cmdUtentePartizioni_0.Text = "►"
		Me._cmdUtentePartizioni_0.UseVisualStyleBackColor = False
		Me._cmdUtentePartizioni_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUtentePartizioni_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUtentePartizioni_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUtentePartizioni_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUtentePartizioni.SetIndex(Me._cmdUtentePartizioni_1, CType(1, Short))
		Me._cmdUtentePartizioni_1.Location = New System.Drawing.Point(307, 98)
		Me._cmdUtentePartizioni_1.Name = "_cmdUtentePartizioni_1"
		Me._cmdUtentePartizioni_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUtentePartizioni_1.Size = New System.Drawing.Size(33, 20)
		Me._cmdUtentePartizioni_1.TabIndex = 458
		Me._cmdUtentePartizioni_1.Text = "◄"
		Me._cmdUtentePartizioni_1.UseVisualStyleBackColor = False
		Me._cmdUtentePartizioni_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUtentePartizioni_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUtentePartizioni_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUtentePartizioni_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUtentePartizioni.SetIndex(Me._cmdUtentePartizioni_2, CType(2, Short))
		Me._cmdUtentePartizioni_2.Location = New System.Drawing.Point(307, 198)
		Me._cmdUtentePartizioni_2.Name = "_cmdUtentePartizioni_2"
		Me._cmdUtentePartizioni_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUtentePartizioni_2.Size = New System.Drawing.Size(33, 20)
		Me._cmdUtentePartizioni_2.TabIndex = 456
		Me._cmdUtentePartizioni_2.Text = "►"
		Me._cmdUtentePartizioni_2.UseVisualStyleBackColor = False
		Me._cmdUtenteUscita_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUtenteUscita_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUtenteUscita_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUtenteUscita_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUtenteUscita.SetIndex(Me._cmdUtenteUscita_1, CType(1, Short))
		Me._cmdUtenteUscita_1.Location = New System.Drawing.Point(305, 118)
		Me._cmdUtenteUscita_1.Name = "_cmdUtenteUscita_1"
		Me._cmdUtenteUscita_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUtenteUscita_1.Size = New System.Drawing.Size(36, 21)
		Me._cmdUtenteUscita_1.TabIndex = 472
		Me._cmdUtenteUscita_1.Text = "◄"
		Me._cmdUtenteUscita_1.UseVisualStyleBackColor = False
		Me._cmdUtenteUscita_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUtenteUscita_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUtenteUscita_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUtenteUscita_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUtenteUscita.SetIndex(Me._cmdUtenteUscita_0, CType(0, Short))
		Me._cmdUtenteUscita_0.Location = New System.Drawing.Point(305, 85)
		Me._cmdUtenteUscita_0.Name = "_cmdUtenteUscita_0"
		Me._cmdUtenteUscita_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUtenteUscita_0.Size = New System.Drawing.Size(36, 21)
		Me._cmdUtenteUscita_0.TabIndex = 471
		Me._cmdUtenteUscita_0.Text = "►"
		Me._cmdUtenteUscita_0.UseVisualStyleBackColor = False
		Me._cmdled_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdled_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdled_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdled_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdled.SetIndex(Me._cmdled_0, CType(0, Short))
		Me._cmdled_0.Location = New System.Drawing.Point(96, 10)
		Me._cmdled_0.Name = "_cmdled_0"
		Me._cmdled_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdled_0.Size = New System.Drawing.Size(73, 23)
		Me._cmdled_0.TabIndex = 552
		Me._cmdled_0.TabStop = False
		Me._cmdled_0.Text = "LED 1"
		Me._cmdled_0.UseVisualStyleBackColor = False
		Me._cmdled_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdled_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdled_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdled_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdled.SetIndex(Me._cmdled_1, CType(1, Short))
		Me._cmdled_1.Location = New System.Drawing.Point(175, 10)
		Me._cmdled_1.Name = "_cmdled_1"
		Me._cmdled_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdled_1.Size = New System.Drawing.Size(73, 23)
		Me._cmdled_1.TabIndex = 551
		Me._cmdled_1.TabStop = False
		Me._cmdled_1.Text = "LED 2"
		Me._cmdled_1.UseVisualStyleBackColor = False
		Me._cmdled_4.BackColor = System.Drawing.SystemColors.Control
		Me._cmdled_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdled_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdled_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdled.SetIndex(Me._cmdled_4, CType(4, Short))
		Me._cmdled_4.Location = New System.Drawing.Point(21, 10)
		Me._cmdled_4.Name = "_cmdled_4"
		Me._cmdled_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdled_4.Size = New System.Drawing.Size(69, 23)
		Me._cmdled_4.TabIndex = 550
		Me._cmdled_4.Tag = "1072"
		Me._cmdled_4.Text = "Tastiera*"
		Me._cmdled_4.UseVisualStyleBackColor = False
		Me._cmdled_3.BackColor = System.Drawing.SystemColors.Control
		Me._cmdled_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdled_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdled_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdled.SetIndex(Me._cmdled_3, CType(3, Short))
		Me._cmdled_3.Location = New System.Drawing.Point(327, 10)
		Me._cmdled_3.Name = "_cmdled_3"
		Me._cmdled_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdled_3.Size = New System.Drawing.Size(71, 23)
		Me._cmdled_3.TabIndex = 549
		Me._cmdled_3.TabStop = False
		Me._cmdled_3.Text = "LED 4"
		Me._cmdled_3.UseVisualStyleBackColor = False
		Me._cmdled_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdled_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdled_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdled_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdled.SetIndex(Me._cmdled_2, CType(2, Short))
		Me._cmdled_2.Location = New System.Drawing.Point(254, 10)
		Me._cmdled_2.Name = "_cmdled_2"
		Me._cmdled_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdled_2.Size = New System.Drawing.Size(68, 23)
		Me._cmdled_2.TabIndex = 548
		Me._cmdled_2.TabStop = False
		Me._cmdled_2.Text = "LED 3"
		Me._cmdled_2.UseVisualStyleBackColor = False
		Me._frAUtente_2.BackColor = System.Drawing.SystemColors.Control
		Me._frAUtente_2.Controls.Add(Me.DownUtentePartizioneNew)
		Me._frAUtente_2.Controls.Add(Me.UpUtentePartizioneNew)
		Me._frAUtente_2.Controls.Add(Me._lstUtentePartizioni_2)
		Me._frAUtente_2.Controls.Add(Me._cmdUtentePartizioni_3)
		Me._frAUtente_2.Controls.Add(Me._lstUtentePartizioni_0)
		Me._frAUtente_2.Controls.Add(Me._lstUtentePartizioni_1)
		Me._frAUtente_2.Controls.Add(Me._cmdUtentePartizioni_0)
		Me._frAUtente_2.Controls.Add(Me._cmdUtentePartizioni_1)
		Me._frAUtente_2.Controls.Add(Me._cmdUtentePartizioni_2)
		Me._frAUtente_2.Controls.Add(Me._UpDownUtentePartizioni_0)
		Me._frAUtente_2.Controls.Add(Me._UpDownUtentePartizioni_1)
		Me._frAUtente_2.Controls.Add(Me._lblUtenti_10)
		Me._frAUtente_2.Controls.Add(Me._lblUtenti_4)
		Me._frAUtente_2.Controls.Add(Me._lblUtenti_5)
		Me._frAUtente_2.Dock = System.Windows.Forms.DockStyle.Fill
		Me._frAUtente_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._frAUtente_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frAUtente.SetIndex(Me._frAUtente_2, CType(2, Short))
		Me._frAUtente_2.Location = New System.Drawing.Point(3, 3)
		Me._frAUtente_2.Name = "_frAUtente_2"
		Me._frAUtente_2.Padding = New System.Windows.Forms.Padding(0)
		Me._frAUtente_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._frAUtente_2.Size = New System.Drawing.Size(659, 302)
		Me._frAUtente_2.TabIndex = 455
		Me._frAUtente_2.TabStop = False
		Me._frAUtente_2.Tag = "1269"
		Me._frAUtente_2.Text = "Frame2"
		Me.DownUtentePartizioneNew.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DownUtentePartizioneNew.Location = New System.Drawing.Point(311, 158)
		Me.DownUtentePartizioneNew.Margin = New System.Windows.Forms.Padding(0)
		Me.DownUtentePartizioneNew.Name = "DownUtentePartizioneNew"
		Me.DownUtentePartizioneNew.Size = New System.Drawing.Size(22, 21)
		Me.DownUtentePartizioneNew.TabIndex = 479
		Me.DownUtentePartizioneNew.Text = "▼"
		Me.DownUtentePartizioneNew.UseVisualStyleBackColor = True
		Me.UpUtentePartizioneNew.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UpUtentePartizioneNew.Location = New System.Drawing.Point(311, 136)
		Me.UpUtentePartizioneNew.Margin = New System.Windows.Forms.Padding(0)
		Me.UpUtentePartizioneNew.Name = "UpUtentePartizioneNew"
		Me.UpUtentePartizioneNew.Size = New System.Drawing.Size(22, 21)
		Me.UpUtentePartizioneNew.TabIndex = 478
		Me.UpUtentePartizioneNew.Text = "▲"
		Me.UpUtentePartizioneNew.UseVisualStyleBackColor = True
		Me._lstUtentePartizioni_2.BackColor = System.Drawing.SystemColors.Window
		Me._lstUtentePartizioni_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lstUtentePartizioni_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lstUtentePartizioni_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstUtentePartizioni.SetIndex(Me._lstUtentePartizioni_2, CType(2, Short))
		Me._lstUtentePartizioni_2.ItemHeight = 14
		Me._lstUtentePartizioni_2.Location = New System.Drawing.Point(346, 166)
		Me._lstUtentePartizioni_2.Name = "_lstUtentePartizioni_2"
		Me._lstUtentePartizioni_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lstUtentePartizioni_2.Size = New System.Drawing.Size(257, 102)
		Me._lstUtentePartizioni_2.TabIndex = 465
		Me._lstUtentePartizioni_0.BackColor = System.Drawing.SystemColors.Window
		Me._lstUtentePartizioni_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lstUtentePartizioni_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lstUtentePartizioni_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstUtentePartizioni.SetIndex(Me._lstUtentePartizioni_0, CType(0, Short))
		Me._lstUtentePartizioni_0.ItemHeight = 14
		Me._lstUtentePartizioni_0.Location = New System.Drawing.Point(43, 40)
		Me._lstUtentePartizioni_0.Name = "_lstUtentePartizioni_0"
		Me._lstUtentePartizioni_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lstUtentePartizioni_0.Size = New System.Drawing.Size(257, 228)
		Me._lstUtentePartizioni_0.TabIndex = 461
		Me._lstUtentePartizioni_1.BackColor = System.Drawing.SystemColors.Window
		Me._lstUtentePartizioni_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lstUtentePartizioni_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lstUtentePartizioni_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstUtentePartizioni.SetIndex(Me._lstUtentePartizioni_1, CType(1, Short))
		Me._lstUtentePartizioni_1.ItemHeight = 14
		Me._lstUtentePartizioni_1.Location = New System.Drawing.Point(346, 39)
		Me._lstUtentePartizioni_1.Name = "_lstUtentePartizioni_1"
		Me._lstUtentePartizioni_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lstUtentePartizioni_1.Size = New System.Drawing.Size(257, 102)
		Me._lstUtentePartizioni_1.TabIndex = 460
		Me._UpDownUtentePartizioni_0.Location = New System.Drawing.Point(610, 72)
		Me._UpDownUtentePartizioni_0.Margin = New System.Windows.Forms.Padding(4)
		Me._UpDownUtentePartizioni_0.Maximum = 100
		Me._UpDownUtentePartizioni_0.Minimum = 0
		Me._UpDownUtentePartizioni_0.Name = "_UpDownUtentePartizioni_0"
		Me._UpDownUtentePartizioni_0.Size = New System.Drawing.Size(21, 41)
		Me._UpDownUtentePartizioni_0.TabIndex = 457
		Me._UpDownUtentePartizioni_0.Value = 0
		Me.UpDownUtentePartizioni.SetIndex(Me._UpDownUtentePartizioni_0, CType(0, Short))
		Me._UpDownUtentePartizioni_1.Location = New System.Drawing.Point(610, 201)
		Me._UpDownUtentePartizioni_1.Margin = New System.Windows.Forms.Padding(4)
		Me._UpDownUtentePartizioni_1.Maximum = 100
		Me._UpDownUtentePartizioni_1.Minimum = 0
		Me._UpDownUtentePartizioni_1.Name = "_UpDownUtentePartizioni_1"
		Me._UpDownUtentePartizioni_1.Size = New System.Drawing.Size(21, 37)
		Me._UpDownUtentePartizioni_1.TabIndex = 466
		Me._UpDownUtentePartizioni_1.Value = 0
		Me.UpDownUtentePartizioni.SetIndex(Me._UpDownUtentePartizioni_1, CType(1, Short))
		Me._lblUtenti_10.AutoSize = True
		Me._lblUtenti_10.BackColor = System.Drawing.SystemColors.Control
		Me._lblUtenti_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUtenti_10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblUtenti_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUtenti.SetIndex(Me._lblUtenti_10, CType(10, Short))
		Me._lblUtenti_10.Location = New System.Drawing.Point(343, 146)
		Me._lblUtenti_10.Name = "_lblUtenti_10"
		Me._lblUtenti_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUtenti_10.Size = New System.Drawing.Size(104, 14)
		Me._lblUtenti_10.TabIndex = 467
		Me._lblUtenti_10.Tag = "1857"
		Me._lblUtenti_10.Text = "Partizioni dell'area **"
		Me._lblUtenti_4.AutoSize = True
		Me._lblUtenti_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblUtenti_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUtenti_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblUtenti_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUtenti.SetIndex(Me._lblUtenti_4, CType(4, Short))
		Me._lblUtenti_4.Location = New System.Drawing.Point(43, 20)
		Me._lblUtenti_4.Name = "_lblUtenti_4"
		Me._lblUtenti_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUtenti_4.Size = New System.Drawing.Size(104, 14)
		Me._lblUtenti_4.TabIndex = 463
		Me._lblUtenti_4.Tag = "1337"
		Me._lblUtenti_4.Text = "Partizioni dell'area **"
		Me._lblUtenti_5.AutoSize = True
		Me._lblUtenti_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblUtenti_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUtenti_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblUtenti_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUtenti.SetIndex(Me._lblUtenti_5, CType(5, Short))
		Me._lblUtenti_5.Location = New System.Drawing.Point(343, 20)
		Me._lblUtenti_5.Name = "_lblUtenti_5"
		Me._lblUtenti_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUtenti_5.Size = New System.Drawing.Size(104, 14)
		Me._lblUtenti_5.TabIndex = 462
		Me._lblUtenti_5.Tag = "1338"
		Me._lblUtenti_5.Text = "Partizioni dell'area **"
		Me._frAUtente_1.BackColor = System.Drawing.SystemColors.Control
		Me.frAUtente.SetIndex(Me._frAUtente_1, CType(1, Short))
		Me._frAUtente_1.Location = New System.Drawing.Point(0, 0)
		Me._frAUtente_1.Name = "_frAUtente_1"
		Me._frAUtente_1.Size = New System.Drawing.Size(200, 100)
		Me._frAUtente_1.TabIndex = 0
		Me._frAUtente_1.TabStop = False
		Me._frAUtente_0.BackColor = System.Drawing.SystemColors.Control
		Me._frAUtente_0.Controls.Add(Me.TableLayoutPanelUtente)
		Me._frAUtente_0.Controls.Add(Me._chkoptUtente_13)
		Me._frAUtente_0.Controls.Add(Me._chkoptUtente_12)
		Me._frAUtente_0.Controls.Add(Me._chkoptUtente_11)
		Me._frAUtente_0.Controls.Add(Me._chkoptUtente_6)
		Me._frAUtente_0.Controls.Add(Me._chkUtentiAbiSet_7)
		Me._frAUtente_0.Controls.Add(Me._chkUtentiAbiSet_6)
		Me._frAUtente_0.Controls.Add(Me._chkUtentiAbiSet_5)
		Me._frAUtente_0.Controls.Add(Me._chkUtentiAbiSet_4)
		Me._frAUtente_0.Controls.Add(Me._chkUtentiAbiSet_3)
		Me._frAUtente_0.Controls.Add(Me._chkUtentiAbiSet_2)
		Me._frAUtente_0.Controls.Add(Me._chkUtentiAbiSet_1)
		Me._frAUtente_0.Controls.Add(Me._chkUtentiAbiSet_0)
		Me._frAUtente_0.Controls.Add(Me._dtpValidita_0)
		Me._frAUtente_0.Controls.Add(Me._chkoptUtente_2)
		Me._frAUtente_0.Controls.Add(Me._chkoptUtente_1)
		Me._frAUtente_0.Controls.Add(Me._fraAttUser_1)
		Me._frAUtente_0.Controls.Add(Me._fraAttUser_0)
		Me._frAUtente_0.Controls.Add(Me._dtpValidita_1)
		Me._frAUtente_0.Controls.Add(Me._dtpValidita_2)
		Me._frAUtente_0.Controls.Add(Me._dtpValidita_3)
		Me._frAUtente_0.Controls.Add(Me.lblUtentiAbiSet)
		Me._frAUtente_0.Controls.Add(Me._lblUtenti_13)
		Me._frAUtente_0.Controls.Add(Me._lblUtenti_9)
		Me._frAUtente_0.Controls.Add(Me._lblUtenti_8)
		Me._frAUtente_0.Controls.Add(Me._lblUtenti_7)
		Me._frAUtente_0.Dock = System.Windows.Forms.DockStyle.Fill
		Me._frAUtente_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._frAUtente_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frAUtente.SetIndex(Me._frAUtente_0, CType(0, Short))
		Me._frAUtente_0.Location = New System.Drawing.Point(3, 3)
		Me._frAUtente_0.Name = "_frAUtente_0"
		Me._frAUtente_0.Padding = New System.Windows.Forms.Padding(0)
		Me._frAUtente_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._frAUtente_0.Size = New System.Drawing.Size(659, 302)
		Me._frAUtente_0.TabIndex = 432
		Me._frAUtente_0.TabStop = False
		Me._frAUtente_0.Tag = "1849"
		Me._frAUtente_0.Text = "Frame1"
		Me.TableLayoutPanelUtente.ColumnCount = 4
		Me.TableLayoutPanelUtente.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.7971!))
		Me.TableLayoutPanelUtente.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.565217!))
		Me.TableLayoutPanelUtente.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.46377!))
		Me.TableLayoutPanelUtente.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.88406!))
		Me.TableLayoutPanelUtente.Controls.Add(Me._lblUtenti_6, 0, 0)
		Me.TableLayoutPanelUtente.Controls.Add(Me._txtUtenti_6, 1, 0)
		Me.TableLayoutPanelUtente.Controls.Add(Me._txtUtenti_7, 3, 0)
		Me.TableLayoutPanelUtente.Controls.Add(Me.chkUtenteAbilitato, 0, 1)
		Me.TableLayoutPanelUtente.Controls.Add(Me._chkoptUtente_4, 2, 2)
		Me.TableLayoutPanelUtente.Controls.Add(Me._chkoptUtente_0, 0, 2)
		Me.TableLayoutPanelUtente.Controls.Add(Me._chkoptUtente_5, 0, 3)
		Me.TableLayoutPanelUtente.Controls.Add(Me._chkoptUtente_3, 2, 3)
		Me.TableLayoutPanelUtente.Controls.Add(Me._lblUtenti_14, 2, 0)
		Me.TableLayoutPanelUtente.Controls.Add(Me._lblUtenti_15, 2, 1)
		Me.TableLayoutPanelUtente.Controls.Add(Me._txtUtenti_8, 3, 1)
		Me.TableLayoutPanelUtente.Location = New System.Drawing.Point(303, 16)
		Me.TableLayoutPanelUtente.Name = "TableLayoutPanelUtente"
		Me.TableLayoutPanelUtente.RowCount = 4
		Me.TableLayoutPanelUtente.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TableLayoutPanelUtente.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TableLayoutPanelUtente.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TableLayoutPanelUtente.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TableLayoutPanelUtente.Size = New System.Drawing.Size(345, 112)
		Me.TableLayoutPanelUtente.TabIndex = 433
		Me.lblUtenti.SetIndex(Me._lblUtenti_6, CType(6, Short))
		Me._lblUtenti_6.Location = New System.Drawing.Point(3, 0)
		Me._lblUtenti_6.Name = "_lblUtenti_6"
		Me._lblUtenti_6.Size = New System.Drawing.Size(152, 23)
		Me._lblUtenti_6.TabIndex = 0
		Me._lblUtenti_6.Tag = "1297"
		Me._lblUtenti_6.Text = "Numero Attivazioni Parziali**"
		Me._txtUtenti_6.AcceptsReturn = True
		Me._txtUtenti_6.Anchor = System.Windows.Forms.AnchorStyles.Right
		Me._txtUtenti_6.BackColor = System.Drawing.SystemColors.Window
		Me._txtUtenti_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtUtenti_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtUtenti_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUtenti.SetIndex(Me._txtUtenti_6, CType(6, Short))
		Me._txtUtenti_6.Location = New System.Drawing.Point(161, 4)
		Me._txtUtenti_6.MaxLength = 1
		Me._txtUtenti_6.Name = "_txtUtenti_6"
		Me._txtUtenti_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtUtenti_6.Size = New System.Drawing.Size(27, 20)
		Me._txtUtenti_6.TabIndex = 442
		Me._txtUtenti_6.Text = "4"
		Me._txtUtenti_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._txtUtenti_7.AcceptsReturn = True
		Me._txtUtenti_7.Anchor = System.Windows.Forms.AnchorStyles.Right
		Me._txtUtenti_7.BackColor = System.Drawing.SystemColors.Window
		Me._txtUtenti_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtUtenti_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtUtenti_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUtenti.SetIndex(Me._txtUtenti_7, CType(7, Short))
		Me._txtUtenti_7.Location = New System.Drawing.Point(312, 4)
		Me._txtUtenti_7.MaxLength = 1
		Me._txtUtenti_7.Name = "_txtUtenti_7"
		Me._txtUtenti_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtUtenti_7.Size = New System.Drawing.Size(30, 20)
		Me._txtUtenti_7.TabIndex = 761
		Me._txtUtenti_7.Text = "4"
		Me._txtUtenti_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._txtUtenti_7.Visible = False
		Me.chkUtenteAbilitato.BackColor = System.Drawing.SystemColors.Control
		Me.chkUtenteAbilitato.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.TableLayoutPanelUtente.SetColumnSpan(Me.chkUtenteAbilitato, 2)
		Me.chkUtenteAbilitato.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkUtenteAbilitato.Dock = System.Windows.Forms.DockStyle.Fill
		Me.chkUtenteAbilitato.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkUtenteAbilitato.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUtenteAbilitato.Location = New System.Drawing.Point(3, 31)
		Me.chkUtenteAbilitato.Name = "chkUtenteAbilitato"
		Me.chkUtenteAbilitato.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkUtenteAbilitato.Size = New System.Drawing.Size(185, 22)
		Me.chkUtenteAbilitato.TabIndex = 443
		Me.chkUtenteAbilitato.Tag = "1308"
		Me.chkUtenteAbilitato.Text = "Codice Abilitato **"
		Me.chkUtenteAbilitato.UseVisualStyleBackColor = False
		Me._lblUtenti_14.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me._lblUtenti_14.AutoSize = True
		Me._lblUtenti_14.BackColor = System.Drawing.SystemColors.Control
		Me._lblUtenti_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUtenti_14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblUtenti_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUtenti.SetIndex(Me._lblUtenti_14, CType(14, Short))
		Me._lblUtenti_14.Location = New System.Drawing.Point(194, 7)
		Me._lblUtenti_14.Name = "_lblUtenti_14"
		Me._lblUtenti_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUtenti_14.Size = New System.Drawing.Size(102, 14)
		Me._lblUtenti_14.TabIndex = 762
		Me._lblUtenti_14.Tag = "5098"
		Me._lblUtenti_14.Text = "Num.Parz. Remoto:*"
		Me._lblUtenti_14.Visible = False
		Me._lblUtenti_15.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me._lblUtenti_15.AutoSize = True
		Me._lblUtenti_15.BackColor = System.Drawing.SystemColors.Control
		Me._lblUtenti_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUtenti_15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblUtenti_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUtenti.SetIndex(Me._lblUtenti_15, CType(15, Short))
		Me._lblUtenti_15.Location = New System.Drawing.Point(194, 35)
		Me._lblUtenti_15.Name = "_lblUtenti_15"
		Me._lblUtenti_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUtenti_15.Size = New System.Drawing.Size(102, 14)
		Me._lblUtenti_15.TabIndex = 804
		Me._lblUtenti_15.Tag = "5108"
		Me._lblUtenti_15.Text = "Num. Usc. Remoto:*"
		Me._lblUtenti_15.Visible = False
		Me._txtUtenti_8.AcceptsReturn = True
		Me._txtUtenti_8.Anchor = System.Windows.Forms.AnchorStyles.Right
		Me._txtUtenti_8.BackColor = System.Drawing.SystemColors.Window
		Me._txtUtenti_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtUtenti_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtUtenti_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUtenti.SetIndex(Me._txtUtenti_8, CType(8, Short))
		Me._txtUtenti_8.Location = New System.Drawing.Point(312, 32)
		Me._txtUtenti_8.MaxLength = 2
		Me._txtUtenti_8.Name = "_txtUtenti_8"
		Me._txtUtenti_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtUtenti_8.Size = New System.Drawing.Size(30, 20)
		Me._txtUtenti_8.TabIndex = 803
		Me._txtUtenti_8.Text = "4"
		Me._txtUtenti_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._txtUtenti_8.Visible = False
		Me._dtpValidita_0.CustomFormat = "HH:mm"
		Me._dtpValidita_0.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me._dtpValidita_0.Location = New System.Drawing.Point(77, 167)
		Me._dtpValidita_0.Name = "_dtpValidita_0"
		Me._dtpValidita_0.ShowUpDown = True
		Me._dtpValidita_0.Size = New System.Drawing.Size(105, 20)
		Me._dtpValidita_0.TabIndex = 450
		Me._dtpValidita_0.Tag = 0
		Me._fraAttUser_1.BackColor = System.Drawing.SystemColors.Control
		Me._fraAttUser_1.Controls.Add(Me._chkoptUtente_10)
		Me._fraAttUser_1.Controls.Add(Me._chkoptUtente_9)
		Me._fraAttUser_1.Controls.Add(Me._optDisattUser_0)
		Me._fraAttUser_1.Controls.Add(Me._optDisattUser_1)
		Me._fraAttUser_1.Controls.Add(Me._optDisattUser_2)
		Me._fraAttUser_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraAttUser_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAttUser.SetIndex(Me._fraAttUser_1, CType(1, Short))
		Me._fraAttUser_1.Location = New System.Drawing.Point(149, 20)
		Me._fraAttUser_1.Name = "_fraAttUser_1"
		Me._fraAttUser_1.Padding = New System.Windows.Forms.Padding(0)
		Me._fraAttUser_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraAttUser_1.Size = New System.Drawing.Size(150, 93)
		Me._fraAttUser_1.TabIndex = 437
		Me._fraAttUser_1.TabStop = False
		Me._fraAttUser_1.Tag = "1299"
		Me._fraAttUser_1.Text = "Frame1"
		Me._optDisattUser_0.BackColor = System.Drawing.SystemColors.Control
		Me._optDisattUser_0.Checked = True
		Me._optDisattUser_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optDisattUser_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optDisattUser_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDisattUser.SetIndex(Me._optDisattUser_0, CType(0, Short))
		Me._optDisattUser_0.Location = New System.Drawing.Point(6, 18)
		Me._optDisattUser_0.Name = "_optDisattUser_0"
		Me._optDisattUser_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optDisattUser_0.Size = New System.Drawing.Size(116, 19)
		Me._optDisattUser_0.TabIndex = 440
		Me._optDisattUser_0.TabStop = True
		Me._optDisattUser_0.Tag = "1850"
		Me._optDisattUser_0.Text = "Option1"
		Me._optDisattUser_0.UseVisualStyleBackColor = False
		Me._optDisattUser_1.BackColor = System.Drawing.SystemColors.Control
		Me._optDisattUser_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optDisattUser_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optDisattUser_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDisattUser.SetIndex(Me._optDisattUser_1, CType(1, Short))
		Me._optDisattUser_1.Location = New System.Drawing.Point(6, 43)
		Me._optDisattUser_1.Name = "_optDisattUser_1"
		Me._optDisattUser_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optDisattUser_1.Size = New System.Drawing.Size(116, 19)
		Me._optDisattUser_1.TabIndex = 439
		Me._optDisattUser_1.TabStop = True
		Me._optDisattUser_1.Tag = "1851"
		Me._optDisattUser_1.Text = "Option1"
		Me._optDisattUser_1.UseVisualStyleBackColor = False
		Me._optDisattUser_2.BackColor = System.Drawing.SystemColors.Control
		Me._optDisattUser_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optDisattUser_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optDisattUser_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDisattUser.SetIndex(Me._optDisattUser_2, CType(2, Short))
		Me._optDisattUser_2.Location = New System.Drawing.Point(6, 68)
		Me._optDisattUser_2.Name = "_optDisattUser_2"
		Me._optDisattUser_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optDisattUser_2.Size = New System.Drawing.Size(116, 19)
		Me._optDisattUser_2.TabIndex = 438
		Me._optDisattUser_2.TabStop = True
		Me._optDisattUser_2.Tag = "1852"
		Me._optDisattUser_2.Text = "Option1"
		Me._optDisattUser_2.UseVisualStyleBackColor = False
		Me._fraAttUser_0.BackColor = System.Drawing.SystemColors.Control
		Me._fraAttUser_0.Controls.Add(Me._chkoptUtente_8)
		Me._fraAttUser_0.Controls.Add(Me._chkoptUtente_7)
		Me._fraAttUser_0.Controls.Add(Me._optAttUser_2)
		Me._fraAttUser_0.Controls.Add(Me._optAttUser_1)
		Me._fraAttUser_0.Controls.Add(Me._optAttUser_0)
		Me._fraAttUser_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraAttUser_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAttUser.SetIndex(Me._fraAttUser_0, CType(0, Short))
		Me._fraAttUser_0.Location = New System.Drawing.Point(5, 20)
		Me._fraAttUser_0.Name = "_fraAttUser_0"
		Me._fraAttUser_0.Padding = New System.Windows.Forms.Padding(0)
		Me._fraAttUser_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraAttUser_0.Size = New System.Drawing.Size(140, 93)
		Me._fraAttUser_0.TabIndex = 433
		Me._fraAttUser_0.TabStop = False
		Me._fraAttUser_0.Tag = "1298"
		Me._fraAttUser_0.Text = "Frame1"
		Me._optAttUser_2.BackColor = System.Drawing.SystemColors.Control
		Me._optAttUser_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optAttUser_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optAttUser_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAttUser.SetIndex(Me._optAttUser_2, CType(2, Short))
		Me._optAttUser_2.Location = New System.Drawing.Point(6, 68)
		Me._optAttUser_2.Name = "_optAttUser_2"
		Me._optAttUser_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optAttUser_2.Size = New System.Drawing.Size(116, 19)
		Me._optAttUser_2.TabIndex = 436
		Me._optAttUser_2.TabStop = True
		Me._optAttUser_2.Tag = "1852"
		Me._optAttUser_2.Text = "Option1"
		Me._optAttUser_2.UseVisualStyleBackColor = False
		Me._optAttUser_1.BackColor = System.Drawing.SystemColors.Control
		Me._optAttUser_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optAttUser_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optAttUser_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAttUser.SetIndex(Me._optAttUser_1, CType(1, Short))
		Me._optAttUser_1.Location = New System.Drawing.Point(6, 43)
		Me._optAttUser_1.Name = "_optAttUser_1"
		Me._optAttUser_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optAttUser_1.Size = New System.Drawing.Size(116, 19)
		Me._optAttUser_1.TabIndex = 435
		Me._optAttUser_1.TabStop = True
		Me._optAttUser_1.Tag = "1851"
		Me._optAttUser_1.Text = "Option1"
		Me._optAttUser_1.UseVisualStyleBackColor = False
		Me._optAttUser_0.BackColor = System.Drawing.SystemColors.Control
		Me._optAttUser_0.Checked = True
		Me._optAttUser_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optAttUser_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optAttUser_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAttUser.SetIndex(Me._optAttUser_0, CType(0, Short))
		Me._optAttUser_0.Location = New System.Drawing.Point(6, 18)
		Me._optAttUser_0.Name = "_optAttUser_0"
		Me._optAttUser_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optAttUser_0.Size = New System.Drawing.Size(116, 19)
		Me._optAttUser_0.TabIndex = 434
		Me._optAttUser_0.TabStop = True
		Me._optAttUser_0.Tag = "1850"
		Me._optAttUser_0.Text = "Option1"
		Me._optAttUser_0.UseVisualStyleBackColor = False
		Me._dtpValidita_1.CustomFormat = "HH:mm"
		Me._dtpValidita_1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me._dtpValidita_1.Location = New System.Drawing.Point(77, 207)
		Me._dtpValidita_1.Name = "_dtpValidita_1"
		Me._dtpValidita_1.ShowUpDown = True
		Me._dtpValidita_1.Size = New System.Drawing.Size(105, 20)
		Me._dtpValidita_1.TabIndex = 451
		Me._dtpValidita_1.Tag = 1
		Me._dtpValidita_2.CustomFormat = "dd/MM/yyyy"
		Me._dtpValidita_2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me._dtpValidita_2.Location = New System.Drawing.Point(266, 209)
		Me._dtpValidita_2.Name = "_dtpValidita_2"
		Me._dtpValidita_2.Size = New System.Drawing.Size(165, 20)
		Me._dtpValidita_2.TabIndex = 452
		Me._dtpValidita_2.Tag = 2
		Me._dtpValidita_3.CustomFormat = "dd/MM/yyyy"
		Me._dtpValidita_3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me._dtpValidita_3.Location = New System.Drawing.Point(266, 167)
		Me._dtpValidita_3.Name = "_dtpValidita_3"
		Me._dtpValidita_3.Size = New System.Drawing.Size(165, 20)
		Me._dtpValidita_3.TabIndex = 610
		Me._dtpValidita_3.Tag = 3
		Me._dtpValidita_3.Visible = False
		Me.lblUtentiAbiSet.BackColor = System.Drawing.SystemColors.Control
		Me.lblUtentiAbiSet.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUtentiAbiSet.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUtentiAbiSet.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUtentiAbiSet.Location = New System.Drawing.Point(457, 146)
		Me.lblUtentiAbiSet.Name = "lblUtentiAbiSet"
		Me.lblUtentiAbiSet.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUtentiAbiSet.Size = New System.Drawing.Size(185, 19)
		Me.lblUtentiAbiSet.TabIndex = 612
		Me.lblUtentiAbiSet.Tag = "1783"
		Me.lblUtentiAbiSet.Text = "Abilitazione Settimanale*"
		Me.lblUtentiAbiSet.Visible = False
		Me._lblUtenti_13.BackColor = System.Drawing.SystemColors.Control
		Me._lblUtenti_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUtenti_13.Enabled = False
		Me._lblUtenti_13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblUtenti_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUtenti.SetIndex(Me._lblUtenti_13, CType(13, Short))
		Me._lblUtenti_13.Location = New System.Drawing.Point(200, 170)
		Me._lblUtenti_13.Name = "_lblUtenti_13"
		Me._lblUtenti_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUtenti_13.Size = New System.Drawing.Size(60, 19)
		Me._lblUtenti_13.TabIndex = 611
		Me._lblUtenti_13.Tag = "1781"
		Me._lblUtenti_13.Text = "Dal : **"
		Me._lblUtenti_13.Visible = False
		Me._lblUtenti_9.BackColor = System.Drawing.SystemColors.Control
		Me._lblUtenti_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUtenti_9.Enabled = False
		Me._lblUtenti_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblUtenti_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUtenti.SetIndex(Me._lblUtenti_9, CType(9, Short))
		Me._lblUtenti_9.Location = New System.Drawing.Point(198, 210)
		Me._lblUtenti_9.Name = "_lblUtenti_9"
		Me._lblUtenti_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUtenti_9.Size = New System.Drawing.Size(62, 19)
		Me._lblUtenti_9.TabIndex = 449
		Me._lblUtenti_9.Tag = "1301"
		Me._lblUtenti_9.Text = "Fino Al : **"
		Me._lblUtenti_8.AutoSize = True
		Me._lblUtenti_8.BackColor = System.Drawing.SystemColors.Control
		Me._lblUtenti_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUtenti_8.Enabled = False
		Me._lblUtenti_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblUtenti_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUtenti.SetIndex(Me._lblUtenti_8, CType(8, Short))
		Me._lblUtenti_8.Location = New System.Drawing.Point(11, 210)
		Me._lblUtenti_8.Name = "_lblUtenti_8"
		Me._lblUtenti_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUtenti_8.Size = New System.Drawing.Size(38, 14)
		Me._lblUtenti_8.TabIndex = 448
		Me._lblUtenti_8.Tag = "1856"
		Me._lblUtenti_8.Text = "Fine **"
		Me._lblUtenti_7.AutoSize = True
		Me._lblUtenti_7.BackColor = System.Drawing.SystemColors.Control
		Me._lblUtenti_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUtenti_7.Enabled = False
		Me._lblUtenti_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblUtenti_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUtenti.SetIndex(Me._lblUtenti_7, CType(7, Short))
		Me._lblUtenti_7.Location = New System.Drawing.Point(11, 170)
		Me._lblUtenti_7.Name = "_lblUtenti_7"
		Me._lblUtenti_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUtenti_7.Size = New System.Drawing.Size(35, 14)
		Me._lblUtenti_7.TabIndex = 447
		Me._lblUtenti_7.Tag = "1855"
		Me._lblUtenti_7.Text = "Inizio*"
		Me._fraAzioni_1.BackColor = System.Drawing.SystemColors.Control
		Me._fraAzioni_1.Controls.Add(Me.cmbAzioneCMD)
		Me._fraAzioni_1.Controls.Add(Me._optTipoAzione_4)
		Me._fraAzioni_1.Controls.Add(Me._optTipoAzione_3)
		Me._fraAzioni_1.Controls.Add(Me._optTipoAzione_2)
		Me._fraAzioni_1.Controls.Add(Me._optTipoAzione_1)
		Me._fraAzioni_1.Controls.Add(Me._optTipoAzione_0)
		Me._fraAzioni_1.Controls.Add(Me._lblAzione_5)
		Me._fraAzioni_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraAzioni_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAzioni.SetIndex(Me._fraAzioni_1, CType(1, Short))
		Me._fraAzioni_1.Location = New System.Drawing.Point(152, 152)
		Me._fraAzioni_1.Name = "_fraAzioni_1"
		Me._fraAzioni_1.Padding = New System.Windows.Forms.Padding(0)
		Me._fraAzioni_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraAzioni_1.Size = New System.Drawing.Size(282, 124)
		Me._fraAzioni_1.TabIndex = 283
		Me._fraAzioni_1.TabStop = False
		Me._fraAzioni_1.Tag = "1384"
		Me._fraAzioni_1.Text = "Frame1"
		Me.cmbAzioneCMD.BackColor = System.Drawing.SystemColors.Window
		Me.cmbAzioneCMD.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbAzioneCMD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbAzioneCMD.Enabled = False
		Me.cmbAzioneCMD.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbAzioneCMD.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbAzioneCMD.Location = New System.Drawing.Point(163, 38)
		Me.cmbAzioneCMD.Name = "cmbAzioneCMD"
		Me.cmbAzioneCMD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbAzioneCMD.Size = New System.Drawing.Size(108, 22)
		Me.cmbAzioneCMD.TabIndex = 290
		Me._optTipoAzione_4.BackColor = System.Drawing.SystemColors.Control
		Me._optTipoAzione_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._optTipoAzione_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optTipoAzione_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTipoAzione.SetIndex(Me._optTipoAzione_4, CType(4, Short))
		Me._optTipoAzione_4.Location = New System.Drawing.Point(7, 100)
		Me._optTipoAzione_4.Name = "_optTipoAzione_4"
		Me._optTipoAzione_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optTipoAzione_4.Size = New System.Drawing.Size(150, 17)
		Me._optTipoAzione_4.TabIndex = 288
		Me._optTipoAzione_4.TabStop = True
		Me._optTipoAzione_4.Tag = "1251"
		Me._optTipoAzione_4.Text = "Disattiva Uscita*"
		Me._optTipoAzione_4.UseVisualStyleBackColor = False
		Me._optTipoAzione_3.BackColor = System.Drawing.SystemColors.Control
		Me._optTipoAzione_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optTipoAzione_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optTipoAzione_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTipoAzione.SetIndex(Me._optTipoAzione_3, CType(3, Short))
		Me._optTipoAzione_3.Location = New System.Drawing.Point(7, 80)
		Me._optTipoAzione_3.Name = "_optTipoAzione_3"
		Me._optTipoAzione_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optTipoAzione_3.Size = New System.Drawing.Size(150, 17)
		Me._optTipoAzione_3.TabIndex = 287
		Me._optTipoAzione_3.TabStop = True
		Me._optTipoAzione_3.Tag = "1250"
		Me._optTipoAzione_3.Text = "Attiva Uscita*"
		Me._optTipoAzione_3.UseVisualStyleBackColor = False
		Me._optTipoAzione_2.BackColor = System.Drawing.SystemColors.Control
	End Sub
#End Region 
End Class
