Partial Class frmDocument
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart12()
        Me._optStatoUscita_0.Location = New System.Drawing.Point(5, 18)
        Me._optStatoUscita_0.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me._optStatoUscita_0.Name = "_optStatoUscita_0"
        Me._optStatoUscita_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optStatoUscita_0.Size = New System.Drawing.Size(81, 20)
        Me._optStatoUscita_0.TabIndex = 103
        Me._optStatoUscita_0.TabStop = True
        Me._optStatoUscita_0.Tag = "1168"
        Me._optStatoUscita_0.Text = "Impulsiva **"
        Me._optStatoUscita_0.UseVisualStyleBackColor = False
        '
        '_fraUscita_0
        '
        Me._fraUscita_0.BackColor = System.Drawing.SystemColors.Control
        Me._fraUscita_0.Controls.Add(Me._lblUscita_3)
        Me._fraUscita_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraUscita_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraUscita.SetIndex(Me._fraUscita_0, CType(0, Short))
        Me._fraUscita_0.Location = New System.Drawing.Point(414, 46)
        Me._fraUscita_0.Name = "_fraUscita_0"
        Me._fraUscita_0.Padding = New System.Windows.Forms.Padding(0)
        Me._fraUscita_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraUscita_0.Size = New System.Drawing.Size(149, 26)
        Me._fraUscita_0.TabIndex = 100
        Me._fraUscita_0.TabStop = False
        '
        '_lblUscita_3
        '
        Me._lblUscita_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblUscita_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUscita_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUscita_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUscita.SetIndex(Me._lblUscita_3, CType(3, Short))
        Me._lblUscita_3.Location = New System.Drawing.Point(5, 9)
        Me._lblUscita_3.Name = "_lblUscita_3"
        Me._lblUscita_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUscita_3.Size = New System.Drawing.Size(141, 14)
        Me._lblUscita_3.TabIndex = 101
        Me._lblUscita_3.Text = "A collettore aperto **"
        Me._lblUscita_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_fraUscita_8
        '
        Me._fraUscita_8.BackColor = System.Drawing.SystemColors.Control
        Me._fraUscita_8.Controls.Add(Me._txtUscita_5)
        Me._fraUscita_8.Controls.Add(Me._cmbHms_3)
        Me._fraUscita_8.Controls.Add(Me._UpDownUscita_3)
        Me._fraUscita_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraUscita_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraUscita.SetIndex(Me._fraUscita_8, CType(8, Short))
        Me._fraUscita_8.Location = New System.Drawing.Point(459, 172)
        Me._fraUscita_8.Name = "_fraUscita_8"
        Me._fraUscita_8.Padding = New System.Windows.Forms.Padding(0)
        Me._fraUscita_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraUscita_8.Size = New System.Drawing.Size(134, 65)
        Me._fraUscita_8.TabIndex = 533
        Me._fraUscita_8.TabStop = False
        Me._fraUscita_8.Tag = "1173"
        Me._fraUscita_8.Text = "Tempo Att**"
        Me._fraUscita_8.Visible = False
        '
        '_txtUscita_5
        '
        Me._txtUscita_5.AcceptsReturn = True
        Me._txtUscita_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtUscita_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtUscita_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtUscita_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUscita.SetIndex(Me._txtUscita_5, CType(5, Short))
        Me._txtUscita_5.Location = New System.Drawing.Point(7, 27)
        Me._txtUscita_5.MaxLength = 0
        Me._txtUscita_5.Name = "_txtUscita_5"
        Me._txtUscita_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtUscita_5.Size = New System.Drawing.Size(51, 20)
        Me._txtUscita_5.TabIndex = 535
        Me._txtUscita_5.Text = "0"
        Me._txtUscita_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_UpDownUscita_3
        '
        Me.UpDownUscita.SetIndex(Me._UpDownUscita_3, 3)
        Me._UpDownUscita_3.Location = New System.Drawing.Point(60, 27)
        Me._UpDownUscita_3.Maximum = New Decimal(New Integer() {253, 0, 0, 0})
        Me._UpDownUscita_3.Name = "_UpDownUscita_3"
        Me._UpDownUscita_3.Size = New System.Drawing.Size(17, 20)
        Me._UpDownUscita_3.TabIndex = 536
        '
        '_fralinea_3
        '
        Me._fralinea_3.BackColor = System.Drawing.SystemColors.Control
        Me._fralinea_3.Controls.Add(Me._UpDownNumMax_1)
        Me._fralinea_3.Controls.Add(Me._UpDownNumMax_2)
        Me._fralinea_3.Controls.Add(Me._lblNumMax_3)
        Me._fralinea_3.Controls.Add(Me._lblNumMax_2)
        Me._fralinea_3.Controls.Add(Me._lblNumMax_1)
        Me._fralinea_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fralinea_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fralinea.SetIndex(Me._fralinea_3, CType(3, Short))
        Me._fralinea_3.Location = New System.Drawing.Point(6, 430)
        Me._fralinea_3.Name = "_fralinea_3"
        Me._fralinea_3.Padding = New System.Windows.Forms.Padding(0)
        Me._fralinea_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fralinea_3.Size = New System.Drawing.Size(567, 52)
        Me._fralinea_3.TabIndex = 752
        Me._fralinea_3.TabStop = False
        Me._fralinea_3.Tag = "5094"
        Me._fralinea_3.Text = "Allarme Confermato ***"
        Me._fralinea_3.Visible = False
        '
        '_UpDownNumMax_1
        '
        Me._UpDownNumMax_1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.UpDownNumMax.SetIndex(Me._UpDownNumMax_1, 1)
        Me._UpDownNumMax_1.Location = New System.Drawing.Point(157, 20)
        Me._UpDownNumMax_1.Name = "_UpDownNumMax_1"
        Me._UpDownNumMax_1.Size = New System.Drawing.Size(51, 21)
        Me._UpDownNumMax_1.TabIndex = 755
        Me._UpDownNumMax_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_UpDownNumMax_2
        '
        Me._UpDownNumMax_2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.UpDownNumMax.SetIndex(Me._UpDownNumMax_2, 2)
        Me._UpDownNumMax_2.Location = New System.Drawing.Point(353, 20)
        Me._UpDownNumMax_2.Name = "_UpDownNumMax_2"
        Me._UpDownNumMax_2.Size = New System.Drawing.Size(51, 21)
        Me._UpDownNumMax_2.TabIndex = 758
        Me._UpDownNumMax_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_lblNumMax_3
        '
        Me._lblNumMax_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblNumMax_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNumMax_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNumMax_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNumMax.SetIndex(Me._lblNumMax_3, CType(3, Short))
        Me._lblNumMax_3.Location = New System.Drawing.Point(409, 24)
        Me._lblNumMax_3.Name = "_lblNumMax_3"
        Me._lblNumMax_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNumMax_3.Size = New System.Drawing.Size(67, 16)
        Me._lblNumMax_3.TabIndex = 759
        Me._lblNumMax_3.Tag = "1093"
        Me._lblNumMax_3.Text = "secondi ***"
        '
        '_lblNumMax_2
        '
        Me._lblNumMax_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblNumMax_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNumMax_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNumMax_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNumMax.SetIndex(Me._lblNumMax_2, CType(2, Short))
        Me._lblNumMax_2.Location = New System.Drawing.Point(244, 24)
        Me._lblNumMax_2.Name = "_lblNumMax_2"
        Me._lblNumMax_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNumMax_2.Size = New System.Drawing.Size(120, 16)
        Me._lblNumMax_2.TabIndex = 756
        Me._lblNumMax_2.Tag = "5605"
        Me._lblNumMax_2.Text = "Tempo : ***"
        '
        '_lblNumMax_1
        '
        Me._lblNumMax_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblNumMax_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNumMax_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNumMax_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNumMax.SetIndex(Me._lblNumMax_1, CType(1, Short))
        Me._lblNumMax_1.Location = New System.Drawing.Point(24, 24)
        Me._lblNumMax_1.Name = "_lblNumMax_1"
        Me._lblNumMax_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNumMax_1.Size = New System.Drawing.Size(127, 16)
        Me._lblNumMax_1.TabIndex = 754
        Me._lblNumMax_1.Tag = "5604"
        Me._lblNumMax_1.Text = "Impulsi  : ***"
        '
        '_fralinea_2
        '
        Me._fralinea_2.BackColor = System.Drawing.SystemColors.Control
        Me._fralinea_2.Controls.Add(Me._chkoptlineachiave_6)
        Me._fralinea_2.Controls.Add(Me._chkoptlineachiave_5)
        Me._fralinea_2.Controls.Add(Me.cmbUscitaChiave)
        Me._fralinea_2.Controls.Add(Me._chkoptlineachiave_4)
        Me._fralinea_2.Controls.Add(Me._chkoptlineachiave_3)
        Me._fralinea_2.Controls.Add(Me._chkoptlineachiave_2)
        Me._fralinea_2.Controls.Add(Me._chkoptlineachiave_1)
        Me._fralinea_2.Controls.Add(Me._chkoptlineachiave_0)
        Me._fralinea_2.Controls.Add(Me._lblLinea_14)
        Me._fralinea_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fralinea_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fralinea.SetIndex(Me._fralinea_2, CType(2, Short))
        Me._fralinea_2.Location = New System.Drawing.Point(6, 163)
        Me._fralinea_2.Name = "_fralinea_2"
        Me._fralinea_2.Padding = New System.Windows.Forms.Padding(0)
        Me._fralinea_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fralinea_2.Size = New System.Drawing.Size(567, 117)
        Me._fralinea_2.TabIndex = 732
        Me._fralinea_2.TabStop = False
        Me._fralinea_2.Tag = "1157"
        Me._fralinea_2.Text = "Opzioni Chiave ***"
        Me._fralinea_2.Visible = False
        '
        'cmbUscitaChiave
        '
        Me.cmbUscitaChiave.BackColor = System.Drawing.SystemColors.Window
        Me.cmbUscitaChiave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbUscitaChiave.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUscitaChiave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUscitaChiave.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbUscitaChiave.Location = New System.Drawing.Point(92, 89)
        Me.cmbUscitaChiave.Name = "cmbUscitaChiave"
        Me.cmbUscitaChiave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbUscitaChiave.Size = New System.Drawing.Size(154, 22)
        Me.cmbUscitaChiave.TabIndex = 738
        '
        '_lblLinea_14
        '
        Me._lblLinea_14.BackColor = System.Drawing.SystemColors.Control
        Me._lblLinea_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLinea_14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLinea_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLinea.SetIndex(Me._lblLinea_14, CType(14, Short))
        Me._lblLinea_14.Location = New System.Drawing.Point(8, 92)
        Me._lblLinea_14.Name = "_lblLinea_14"
        Me._lblLinea_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLinea_14.Size = New System.Drawing.Size(54, 20)
        Me._lblLinea_14.TabIndex = 741
        Me._lblLinea_14.Tag = "1277"
        Me._lblLinea_14.Text = "Uscita :**"
        Me._lblLinea_14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_fralinea_1
        '
        Me._fralinea_1.BackColor = System.Drawing.SystemColors.Control
        Me._fralinea_1.Controls.Add(Me._txtTempoAllarme_1)
        Me._fralinea_1.Controls.Add(Me._chkOpzioniLinea_5)
        Me._fralinea_1.Controls.Add(Me.fraTempiLinea)
        Me._fralinea_1.Controls.Add(Me._txtTempoAllarme_0)
        Me._fralinea_1.Controls.Add(Me.cmbUtenteChiave)
        Me._fralinea_1.Controls.Add(Me.fraTipoComando)
        Me._fralinea_1.Controls.Add(Me._optOpzioniLinea_7)
        Me._fralinea_1.Controls.Add(Me._optOpzioniLinea_6)
        Me._fralinea_1.Controls.Add(Me._optOpzioniLinea_5)
        Me._fralinea_1.Controls.Add(Me._optOpzioniLinea_4)
        Me._fralinea_1.Controls.Add(Me.cmbInAndCon)
        Me._fralinea_1.Controls.Add(Me._UpDownNumMax_0)
        Me._fralinea_1.Controls.Add(Me._lblNumMax_0)
        Me._fralinea_1.Controls.Add(Me._optOpzioniLinea_3)
        Me._fralinea_1.Controls.Add(Me._lblTempoAllarme_1)
        Me._fralinea_1.Controls.Add(Me._optOpzioniLinea_2)
        Me._fralinea_1.Controls.Add(Me._lblTempoAllarme_0)
        Me._fralinea_1.Controls.Add(Me._chkOpzioniLinea_0)
        Me._fralinea_1.Controls.Add(Me._optOpzioniLinea_1)
        Me._fralinea_1.Controls.Add(Me._lblLinea_13)
        Me._fralinea_1.Controls.Add(Me._chkOpzioniLinea_1)
        Me._fralinea_1.Controls.Add(Me._lblLinea_8)
        Me._fralinea_1.Controls.Add(Me._optOpzioniLinea_0)
        Me._fralinea_1.Controls.Add(Me._chkOpzioniLinea_3)
        Me._fralinea_1.Controls.Add(Me._chkOpzioniLinea_2)
        Me._fralinea_1.Controls.Add(Me._chkOpzioniLinea_4)
        Me._fralinea_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fralinea_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fralinea.SetIndex(Me._fralinea_1, CType(1, Short))
        Me._fralinea_1.Location = New System.Drawing.Point(6, 163)
        Me._fralinea_1.Name = "_fralinea_1"
        Me._fralinea_1.Padding = New System.Windows.Forms.Padding(0)
        Me._fralinea_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fralinea_1.Size = New System.Drawing.Size(567, 110)
        Me._fralinea_1.TabIndex = 670
        Me._fralinea_1.TabStop = False
        Me._fralinea_1.Tag = "1157"
        Me._fralinea_1.Text = "Opzioni **"
        '
        '_txtTempoAllarme_1
        '
        Me._txtTempoAllarme_1.AcceptsReturn = True
        Me._txtTempoAllarme_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtTempoAllarme_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTempoAllarme_1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me._txtTempoAllarme_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTempoAllarme.SetIndex(Me._txtTempoAllarme_1, CType(1, Short))
        Me._txtTempoAllarme_1.Location = New System.Drawing.Point(293, 14)
        Me._txtTempoAllarme_1.MaxLength = 2
        Me._txtTempoAllarme_1.Name = "_txtTempoAllarme_1"
        Me._txtTempoAllarme_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTempoAllarme_1.Size = New System.Drawing.Size(27, 21)
        Me._txtTempoAllarme_1.TabIndex = 786
        Me._txtTempoAllarme_1.Text = "0"
        Me._txtTempoAllarme_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtTempoAllarme_1.Visible = False
        '
        'fraTempiLinea
        '
        Me.fraTempiLinea.BackColor = System.Drawing.SystemColors.Control
        Me.fraTempiLinea.Controls.Add(Me._UpDownLinea_2)
        Me.fraTempiLinea.Controls.Add(Me._UpDownLinea_4)
        Me.fraTempiLinea.Controls.Add(Me._lblTimeLinea_2)
        Me.fraTempiLinea.Controls.Add(Me._UpDownLinea_3)
        Me.fraTempiLinea.Controls.Add(Me._lblTimeLinea_1)
        Me.fraTempiLinea.Controls.Add(Me._lblTimeLinea_0)
        Me.fraTempiLinea.Controls.Add(Me._lblLinea_12)
        Me.fraTempiLinea.Controls.Add(Me._lblLinea_11)
        Me.fraTempiLinea.Controls.Add(Me._lblLinea_10)
        Me.fraTempiLinea.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTempiLinea.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTempiLinea.Location = New System.Drawing.Point(367, 10)
        Me.fraTempiLinea.Name = "fraTempiLinea"
        Me.fraTempiLinea.Padding = New System.Windows.Forms.Padding(0)
        Me.fraTempiLinea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTempiLinea.Size = New System.Drawing.Size(194, 61)
        Me.fraTempiLinea.TabIndex = 674
        Me.fraTempiLinea.TabStop = False
        Me.fraTempiLinea.Visible = False
        '
        '_UpDownLinea_2
        '
        Me._UpDownLinea_2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.UpDownLinea.SetIndex(Me._UpDownLinea_2, 2)
        Me._UpDownLinea_2.Location = New System.Drawing.Point(105, 13)
        Me._UpDownLinea_2.Name = "_UpDownLinea_2"
        Me._UpDownLinea_2.Size = New System.Drawing.Size(52, 21)
        Me._UpDownLinea_2.TabIndex = 678
        Me._UpDownLinea_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UpDownLinea_2.Visible = False
        '
        '_UpDownLinea_4
        '
        Me._UpDownLinea_4.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.UpDownLinea.SetIndex(Me._UpDownLinea_4, 4)
        Me._UpDownLinea_4.Location = New System.Drawing.Point(105, 36)
        Me._UpDownLinea_4.Name = "_UpDownLinea_4"
        Me._UpDownLinea_4.Size = New System.Drawing.Size(52, 21)
        Me._UpDownLinea_4.TabIndex = 680
        Me._UpDownLinea_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UpDownLinea_4.Visible = False
        '
        '_lblTimeLinea_2
        '
        Me._lblTimeLinea_2.AutoSize = True
        Me._lblTimeLinea_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblTimeLinea_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTimeLinea_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTimeLinea_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTimeLinea.SetIndex(Me._lblTimeLinea_2, CType(2, Short))
        Me._lblTimeLinea_2.Location = New System.Drawing.Point(160, 38)
        Me._lblTimeLinea_2.Name = "_lblTimeLinea_2"
        Me._lblTimeLinea_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTimeLinea_2.Size = New System.Drawing.Size(28, 14)
        Me._lblTimeLinea_2.TabIndex = 686
        Me._lblTimeLinea_2.Tag = "1989"
        Me._lblTimeLinea_2.Text = "sec."
        '
        '_UpDownLinea_3
        '
        Me._UpDownLinea_3.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.UpDownLinea.SetIndex(Me._UpDownLinea_3, 3)
        Me._UpDownLinea_3.Location = New System.Drawing.Point(105, 36)
        Me._UpDownLinea_3.Name = "_UpDownLinea_3"
        Me._UpDownLinea_3.Size = New System.Drawing.Size(52, 21)
        Me._UpDownLinea_3.TabIndex = 679
        Me._UpDownLinea_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UpDownLinea_3.Visible = False
        '
        '_lblTimeLinea_1
        '
        Me._lblTimeLinea_1.AutoSize = True
        Me._lblTimeLinea_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblTimeLinea_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTimeLinea_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTimeLinea_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTimeLinea.SetIndex(Me._lblTimeLinea_1, CType(1, Short))
        Me._lblTimeLinea_1.Location = New System.Drawing.Point(160, 37)
        Me._lblTimeLinea_1.Name = "_lblTimeLinea_1"
        Me._lblTimeLinea_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTimeLinea_1.Size = New System.Drawing.Size(28, 14)
        Me._lblTimeLinea_1.TabIndex = 685
        Me._lblTimeLinea_1.Tag = "1989"
        Me._lblTimeLinea_1.Text = "sec."
        '
        '_lblTimeLinea_0
        '
        Me._lblTimeLinea_0.AutoSize = True
        Me._lblTimeLinea_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblTimeLinea_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTimeLinea_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTimeLinea_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTimeLinea.SetIndex(Me._lblTimeLinea_0, CType(0, Short))
        Me._lblTimeLinea_0.Location = New System.Drawing.Point(160, 17)
        Me._lblTimeLinea_0.Name = "_lblTimeLinea_0"
        Me._lblTimeLinea_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTimeLinea_0.Size = New System.Drawing.Size(28, 14)
        Me._lblTimeLinea_0.TabIndex = 684
        Me._lblTimeLinea_0.Tag = "1989"
        Me._lblTimeLinea_0.Text = "sec."
        '
        '_lblLinea_12
        '
        Me._lblLinea_12.AutoSize = True
        Me._lblLinea_12.BackColor = System.Drawing.SystemColors.Control
        Me._lblLinea_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLinea_12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLinea_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLinea.SetIndex(Me._lblLinea_12, CType(12, Short))
        Me._lblLinea_12.Location = New System.Drawing.Point(7, 37)
        Me._lblLinea_12.Name = "_lblLinea_12"
        Me._lblLinea_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLinea_12.Size = New System.Drawing.Size(57, 14)
        Me._lblLinea_12.TabIndex = 683
        Me._lblLinea_12.Tag = "1210"
        Me._lblLinea_12.Text = "Secondi **"
        Me._lblLinea_12.Visible = False
        '
        '_lblLinea_11
        '
        Me._lblLinea_11.AutoSize = True
        Me._lblLinea_11.BackColor = System.Drawing.SystemColors.Control
        Me._lblLinea_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLinea_11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLinea_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLinea.SetIndex(Me._lblLinea_11, CType(11, Short))
        Me._lblLinea_11.Location = New System.Drawing.Point(7, 37)
        Me._lblLinea_11.Name = "_lblLinea_11"
        Me._lblLinea_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLinea_11.Size = New System.Drawing.Size(57, 14)
        Me._lblLinea_11.TabIndex = 682
        Me._lblLinea_11.Tag = "1206"
        Me._lblLinea_11.Text = "Secondi **"
        Me._lblLinea_11.Visible = False
        '
        '_lblLinea_10
        '
        Me._lblLinea_10.AutoSize = True
        Me._lblLinea_10.BackColor = System.Drawing.SystemColors.Control
        Me._lblLinea_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLinea_10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLinea_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLinea.SetIndex(Me._lblLinea_10, CType(10, Short))
        Me._lblLinea_10.Location = New System.Drawing.Point(7, 16)
        Me._lblLinea_10.Name = "_lblLinea_10"
        Me._lblLinea_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLinea_10.Size = New System.Drawing.Size(92, 14)
        Me._lblLinea_10.TabIndex = 681
        Me._lblLinea_10.Tag = "1205"
        Me._lblLinea_10.Text = "Tempo d'ingresso"
        Me._lblLinea_10.Visible = False
        '
        '_txtTempoAllarme_0
        '
        Me._txtTempoAllarme_0.AcceptsReturn = True
        Me._txtTempoAllarme_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtTempoAllarme_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTempoAllarme_0.Font = New System.Drawing.Font("Arial", 9.0!)
        Me._txtTempoAllarme_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTempoAllarme.SetIndex(Me._txtTempoAllarme_0, CType(0, Short))
        Me._txtTempoAllarme_0.Location = New System.Drawing.Point(261, 14)
        Me._txtTempoAllarme_0.MaxLength = 2
        Me._txtTempoAllarme_0.Name = "_txtTempoAllarme_0"
        Me._txtTempoAllarme_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTempoAllarme_0.Size = New System.Drawing.Size(27, 21)
        Me._txtTempoAllarme_0.TabIndex = 703
        Me._txtTempoAllarme_0.Text = "0"
        Me._txtTempoAllarme_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtTempoAllarme_0.Visible = False
        '
        'cmbUtenteChiave
        '
        Me.cmbUtenteChiave.BackColor = System.Drawing.SystemColors.Window
        Me.cmbUtenteChiave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbUtenteChiave.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUtenteChiave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUtenteChiave.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbUtenteChiave.Location = New System.Drawing.Point(410, 77)
        Me.cmbUtenteChiave.Name = "cmbUtenteChiave"
        Me.cmbUtenteChiave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbUtenteChiave.Size = New System.Drawing.Size(151, 22)
        Me.cmbUtenteChiave.TabIndex = 701
        Me.cmbUtenteChiave.Visible = False
        '
        'fraTipoComando
        '
        Me.fraTipoComando.BackColor = System.Drawing.SystemColors.Control
        Me.fraTipoComando.Controls.Add(Me._optTipoComando_1)
        Me.fraTipoComando.Controls.Add(Me._optTipoComando_0)
        Me.fraTipoComando.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTipoComando.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTipoComando.Location = New System.Drawing.Point(376, 8)
        Me.fraTipoComando.Name = "fraTipoComando"
        Me.fraTipoComando.Padding = New System.Windows.Forms.Padding(0)
        Me.fraTipoComando.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTipoComando.Size = New System.Drawing.Size(185, 60)
        Me.fraTipoComando.TabIndex = 671
        Me.fraTipoComando.TabStop = False
        Me.fraTipoComando.Tag = "1278"
        Me.fraTipoComando.Text = "Tipo Comando **"
        Me.fraTipoComando.Visible = False
        '
        '_optTipoComando_1
        '
        Me._optTipoComando_1.BackColor = System.Drawing.SystemColors.Control
        Me._optTipoComando_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optTipoComando_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optTipoComando_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipoComando.SetIndex(Me._optTipoComando_1, CType(1, Short))
        Me._optTipoComando_1.Location = New System.Drawing.Point(11, 37)
        Me._optTipoComando_1.Name = "_optTipoComando_1"
        Me._optTipoComando_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optTipoComando_1.Size = New System.Drawing.Size(80, 19)
        Me._optTipoComando_1.TabIndex = 673
        Me._optTipoComando_1.TabStop = True
        Me._optTipoComando_1.Tag = "1341"
        Me._optTipoComando_1.Text = "Option1"
        Me._optTipoComando_1.UseVisualStyleBackColor = False
        '
        '_optTipoComando_0
        '
        Me._optTipoComando_0.BackColor = System.Drawing.SystemColors.Control
        Me._optTipoComando_0.Checked = True
        Me._optTipoComando_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optTipoComando_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optTipoComando_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipoComando.SetIndex(Me._optTipoComando_0, CType(0, Short))
        Me._optTipoComando_0.Location = New System.Drawing.Point(11, 17)
        Me._optTipoComando_0.Name = "_optTipoComando_0"
        Me._optTipoComando_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optTipoComando_0.Size = New System.Drawing.Size(80, 19)
        Me._optTipoComando_0.TabIndex = 672
        Me._optTipoComando_0.TabStop = True
        Me._optTipoComando_0.Tag = "1280"
        Me._optTipoComando_0.Text = "Option1"
        Me._optTipoComando_0.UseVisualStyleBackColor = False
        '
        '_optOpzioniLinea_7
        '
        Me._optOpzioniLinea_7.BackColor = System.Drawing.SystemColors.Control
        Me._optOpzioniLinea_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._optOpzioniLinea_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optOpzioniLinea_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpzioniLinea.SetIndex(Me._optOpzioniLinea_7, CType(7, Short))
        Me._optOpzioniLinea_7.Location = New System.Drawing.Point(200, 47)
        Me._optOpzioniLinea_7.Name = "_optOpzioniLinea_7"
        Me._optOpzioniLinea_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optOpzioniLinea_7.Size = New System.Drawing.Size(100, 15)
        Me._optOpzioniLinea_7.TabIndex = 700
        Me._optOpzioniLinea_7.TabStop = True
        Me._optOpzioniLinea_7.Tag = "1252"
        Me._optOpzioniLinea_7.Text = "Option1"
        Me._optOpzioniLinea_7.UseVisualStyleBackColor = False
        '
        '_optOpzioniLinea_6
        '
        Me._optOpzioniLinea_6.BackColor = System.Drawing.SystemColors.Control
        Me._optOpzioniLinea_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._optOpzioniLinea_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optOpzioniLinea_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpzioniLinea.SetIndex(Me._optOpzioniLinea_6, CType(6, Short))
        Me._optOpzioniLinea_6.Location = New System.Drawing.Point(200, 32)
        Me._optOpzioniLinea_6.Name = "_optOpzioniLinea_6"
        Me._optOpzioniLinea_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optOpzioniLinea_6.Size = New System.Drawing.Size(100, 15)
        Me._optOpzioniLinea_6.TabIndex = 699
        Me._optOpzioniLinea_6.TabStop = True
        Me._optOpzioniLinea_6.Tag = "1251"
        Me._optOpzioniLinea_6.Text = "Option1"
        Me._optOpzioniLinea_6.UseVisualStyleBackColor = False
        '
        '_optOpzioniLinea_5
        '
        Me._optOpzioniLinea_5.BackColor = System.Drawing.SystemColors.Control
        Me._optOpzioniLinea_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._optOpzioniLinea_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optOpzioniLinea_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpzioniLinea.SetIndex(Me._optOpzioniLinea_5, CType(5, Short))
        Me._optOpzioniLinea_5.Location = New System.Drawing.Point(200, 17)
        Me._optOpzioniLinea_5.Name = "_optOpzioniLinea_5"
        Me._optOpzioniLinea_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optOpzioniLinea_5.Size = New System.Drawing.Size(100, 15)
        Me._optOpzioniLinea_5.TabIndex = 698
        Me._optOpzioniLinea_5.TabStop = True
        Me._optOpzioniLinea_5.Tag = "1250"
        Me._optOpzioniLinea_5.Text = "Option1"
        Me._optOpzioniLinea_5.UseVisualStyleBackColor = False
        '
        '_optOpzioniLinea_4
        '
        Me._optOpzioniLinea_4.BackColor = System.Drawing.SystemColors.Control
        Me._optOpzioniLinea_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._optOpzioniLinea_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optOpzioniLinea_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpzioniLinea.SetIndex(Me._optOpzioniLinea_4, CType(4, Short))
        Me._optOpzioniLinea_4.Location = New System.Drawing.Point(101, 79)
        Me._optOpzioniLinea_4.Name = "_optOpzioniLinea_4"
        Me._optOpzioniLinea_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optOpzioniLinea_4.Size = New System.Drawing.Size(100, 15)
        Me._optOpzioniLinea_4.TabIndex = 697
        Me._optOpzioniLinea_4.TabStop = True
        Me._optOpzioniLinea_4.Tag = "1212"
        Me._optOpzioniLinea_4.Text = "Option1"
        Me._optOpzioniLinea_4.UseVisualStyleBackColor = False
        '
        'cmbInAndCon
        '
        Me.cmbInAndCon.BackColor = System.Drawing.SystemColors.Window
        Me.cmbInAndCon.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbInAndCon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInAndCon.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbInAndCon.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbInAndCon.Location = New System.Drawing.Point(412, 76)
        Me.cmbInAndCon.Name = "cmbInAndCon"
        Me.cmbInAndCon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbInAndCon.Size = New System.Drawing.Size(149, 22)
        Me.cmbInAndCon.TabIndex = 687
        Me.cmbInAndCon.Visible = False
        '
        '_UpDownNumMax_0
        '
        Me._UpDownNumMax_0.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.UpDownNumMax.SetIndex(Me._UpDownNumMax_0, 0)
        Me._UpDownNumMax_0.Location = New System.Drawing.Point(261, 41)
        Me._UpDownNumMax_0.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me._UpDownNumMax_0.Name = "_UpDownNumMax_0"
        Me._UpDownNumMax_0.Size = New System.Drawing.Size(59, 21)
        Me._UpDownNumMax_0.TabIndex = 704
        Me._UpDownNumMax_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UpDownNumMax_0.Visible = False
        '
        '_lblNumMax_0
        '
        Me._lblNumMax_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblNumMax_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNumMax_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNumMax_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNumMax.SetIndex(Me._lblNumMax_0, CType(0, Short))
        Me._lblNumMax_0.Location = New System.Drawing.Point(155, 43)
        Me._lblNumMax_0.Name = "_lblNumMax_0"
        Me._lblNumMax_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNumMax_0.Size = New System.Drawing.Size(105, 16)
        Me._lblNumMax_0.TabIndex = 707
        Me._lblNumMax_0.Tag = "1075"
        Me._lblNumMax_0.Text = "Max Allarmi Linea : ***"
        Me._lblNumMax_0.Visible = False
        '
        '_optOpzioniLinea_3
        '
        Me._optOpzioniLinea_3.BackColor = System.Drawing.SystemColors.Control
        Me._optOpzioniLinea_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optOpzioniLinea_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optOpzioniLinea_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpzioniLinea.SetIndex(Me._optOpzioniLinea_3, CType(3, Short))
        Me._optOpzioniLinea_3.Location = New System.Drawing.Point(101, 63)
        Me._optOpzioniLinea_3.Name = "_optOpzioniLinea_3"
        Me._optOpzioniLinea_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optOpzioniLinea_3.Size = New System.Drawing.Size(100, 15)
        Me._optOpzioniLinea_3.TabIndex = 696
        Me._optOpzioniLinea_3.TabStop = True
        Me._optOpzioniLinea_3.Tag = "1211"
        Me._optOpzioniLinea_3.Text = "Option1"
        Me._optOpzioniLinea_3.UseVisualStyleBackColor = False
        '
        '_lblTempoAllarme_1
        '
        Me._lblTempoAllarme_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblTempoAllarme_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTempoAllarme_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTempoAllarme_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTempoAllarme.SetIndex(Me._lblTempoAllarme_1, CType(1, Short))
        Me._lblTempoAllarme_1.Location = New System.Drawing.Point(325, 17)
        Me._lblTempoAllarme_1.Name = "_lblTempoAllarme_1"
        Me._lblTempoAllarme_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTempoAllarme_1.Size = New System.Drawing.Size(38, 18)
        Me._lblTempoAllarme_1.TabIndex = 709
        Me._lblTempoAllarme_1.Tag = "1988"
        Me._lblTempoAllarme_1.Text = "mm:ss"
        Me._lblTempoAllarme_1.Visible = False
        '
        '_optOpzioniLinea_2
        '
        Me._optOpzioniLinea_2.BackColor = System.Drawing.SystemColors.Control
        Me._optOpzioniLinea_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optOpzioniLinea_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optOpzioniLinea_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpzioniLinea.SetIndex(Me._optOpzioniLinea_2, CType(2, Short))
        Me._optOpzioniLinea_2.Location = New System.Drawing.Point(101, 47)
        Me._optOpzioniLinea_2.Name = "_optOpzioniLinea_2"
        Me._optOpzioniLinea_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optOpzioniLinea_2.Size = New System.Drawing.Size(100, 15)
        Me._optOpzioniLinea_2.TabIndex = 695
        Me._optOpzioniLinea_2.TabStop = True
        Me._optOpzioniLinea_2.Tag = "1215"
        Me._optOpzioniLinea_2.Text = "Option1"
        Me._optOpzioniLinea_2.UseVisualStyleBackColor = False
        '
        '_lblTempoAllarme_0
        '
        Me._lblTempoAllarme_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblTempoAllarme_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTempoAllarme_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTempoAllarme_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTempoAllarme.SetIndex(Me._lblTempoAllarme_0, CType(0, Short))
        Me._lblTempoAllarme_0.Location = New System.Drawing.Point(155, 17)
        Me._lblTempoAllarme_0.Name = "_lblTempoAllarme_0"
        Me._lblTempoAllarme_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTempoAllarme_0.Size = New System.Drawing.Size(121, 16)
        Me._lblTempoAllarme_0.TabIndex = 708
        Me._lblTempoAllarme_0.Tag = "5096"
        Me._lblTempoAllarme_0.Text = "Tempo Allarme ***"
        Me._lblTempoAllarme_0.Visible = False
        '
        '_optOpzioniLinea_1
        '
        Me._optOpzioniLinea_1.BackColor = System.Drawing.SystemColors.Control
        Me._optOpzioniLinea_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optOpzioniLinea_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optOpzioniLinea_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpzioniLinea.SetIndex(Me._optOpzioniLinea_1, CType(1, Short))
        Me._optOpzioniLinea_1.Location = New System.Drawing.Point(101, 31)
        Me._optOpzioniLinea_1.Name = "_optOpzioniLinea_1"
        Me._optOpzioniLinea_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optOpzioniLinea_1.Size = New System.Drawing.Size(100, 15)
        Me._optOpzioniLinea_1.TabIndex = 694
        Me._optOpzioniLinea_1.TabStop = True
        Me._optOpzioniLinea_1.Tag = "1214"
        Me._optOpzioniLinea_1.Text = "Option1"
        Me._optOpzioniLinea_1.UseVisualStyleBackColor = False
        '
        '_lblLinea_13
        '
        Me._lblLinea_13.BackColor = System.Drawing.SystemColors.Control
        Me._lblLinea_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLinea_13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLinea_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLinea.SetIndex(Me._lblLinea_13, CType(13, Short))
        Me._lblLinea_13.Location = New System.Drawing.Point(290, 81)
        Me._lblLinea_13.Name = "_lblLinea_13"
        Me._lblLinea_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLinea_13.Size = New System.Drawing.Size(100, 13)
        Me._lblLinea_13.TabIndex = 706
        Me._lblLinea_13.Tag = "1277"
        Me._lblLinea_13.Text = "Utente Chiave **"
        Me._lblLinea_13.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblLinea_13.Visible = False
        '
        '_lblLinea_8
        '
        Me._lblLinea_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblLinea_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLinea_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLinea_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLinea.SetIndex(Me._lblLinea_8, CType(8, Short))
        Me._lblLinea_8.Location = New System.Drawing.Point(304, 82)
        Me._lblLinea_8.Name = "_lblLinea_8"
        Me._lblLinea_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLinea_8.Size = New System.Drawing.Size(100, 13)
        Me._lblLinea_8.TabIndex = 705
        Me._lblLinea_8.Tag = "1208"
        Me._lblLinea_8.Text = "In AND con"
        Me._lblLinea_8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._lblLinea_8.Visible = False
        '
        '_optOpzioniLinea_0
        '
        Me._optOpzioniLinea_0.BackColor = System.Drawing.SystemColors.Control
        Me._optOpzioniLinea_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optOpzioniLinea_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optOpzioniLinea_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpzioniLinea.SetIndex(Me._optOpzioniLinea_0, CType(0, Short))
        Me._optOpzioniLinea_0.Location = New System.Drawing.Point(101, 16)
        Me._optOpzioniLinea_0.Name = "_optOpzioniLinea_0"
        Me._optOpzioniLinea_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optOpzioniLinea_0.Size = New System.Drawing.Size(100, 15)
        Me._optOpzioniLinea_0.TabIndex = 693
        Me._optOpzioniLinea_0.TabStop = True
        Me._optOpzioniLinea_0.Tag = "1213"
        Me._optOpzioniLinea_0.Text = "Option1"
        Me._optOpzioniLinea_0.UseVisualStyleBackColor = False
        '
        '_fralinea_0
        '
        Me._fralinea_0.BackColor = System.Drawing.SystemColors.Control
        Me._fralinea_0.Controls.Add(Me._txtLinea_1)
        Me._fralinea_0.Controls.Add(Me.cmbLineaArea)
        Me._fralinea_0.Controls.Add(Me._txtLinea_2)
        Me._fralinea_0.Controls.Add(Me.cmbTipoLinea)
        Me._fralinea_0.Controls.Add(Me._txtLinea_0)
        Me._fralinea_0.Controls.Add(Me._lblLinea_1)
        Me._fralinea_0.Controls.Add(Me._lblLinea_9)
        Me._fralinea_0.Controls.Add(Me._lblLinea_3)
        Me._fralinea_0.Controls.Add(Me._lblLinea_2)
        Me._fralinea_0.Controls.Add(Me._lblLinea_0)
        Me._fralinea_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fralinea_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fralinea.SetIndex(Me._fralinea_0, CType(0, Short))
        Me._fralinea_0.Location = New System.Drawing.Point(6, 39)
        Me._fralinea_0.Name = "_fralinea_0"
        Me._fralinea_0.Padding = New System.Windows.Forms.Padding(0)
        Me._fralinea_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fralinea_0.Size = New System.Drawing.Size(567, 115)
        Me._fralinea_0.TabIndex = 54
        Me._fralinea_0.TabStop = False
        '
        '_txtLinea_1
        '
        Me._txtLinea_1.AcceptsReturn = True
        Me._txtLinea_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtLinea_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLinea_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLinea_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLinea.SetIndex(Me._txtLinea_1, CType(1, Short))
        Me._txtLinea_1.Location = New System.Drawing.Point(367, 34)
        Me._txtLinea_1.MaxLength = 50
        Me._txtLinea_1.Multiline = True
        Me._txtLinea_1.Name = "_txtLinea_1"
        Me._txtLinea_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLinea_1.Size = New System.Drawing.Size(188, 74)
        Me._txtLinea_1.TabIndex = 93
        '
        'cmbLineaArea
        '
        Me.cmbLineaArea.BackColor = System.Drawing.SystemColors.Window
        Me.cmbLineaArea.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbLineaArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLineaArea.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLineaArea.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbLineaArea.Location = New System.Drawing.Point(147, 84)
        Me.cmbLineaArea.Name = "cmbLineaArea"
        Me.cmbLineaArea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbLineaArea.Size = New System.Drawing.Size(214, 22)
        Me.cmbLineaArea.TabIndex = 62
        '
        '_txtLinea_2
        '
        Me._txtLinea_2.AcceptsReturn = True
        Me._txtLinea_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtLinea_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLinea_2.Enabled = False
        Me._txtLinea_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLinea_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLinea.SetIndex(Me._txtLinea_2, CType(2, Short))
        Me._txtLinea_2.Location = New System.Drawing.Point(147, 10)
        Me._txtLinea_2.MaxLength = 2
        Me._txtLinea_2.Name = "_txtLinea_2"
        Me._txtLinea_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLinea_2.Size = New System.Drawing.Size(28, 20)
        Me._txtLinea_2.TabIndex = 61
        Me._txtLinea_2.Text = "64"
        Me._txtLinea_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbTipoLinea
        '
        Me.cmbTipoLinea.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTipoLinea.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipoLinea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoLinea.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoLinea.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipoLinea.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8"})
        Me.cmbTipoLinea.Location = New System.Drawing.Point(147, 60)
        Me.cmbTipoLinea.Name = "cmbTipoLinea"
        Me.cmbTipoLinea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipoLinea.Size = New System.Drawing.Size(214, 22)
        Me.cmbTipoLinea.TabIndex = 59
        Me.cmbTipoLinea.Tag = "1180"
        '
        '_txtLinea_0
        '
        Me._txtLinea_0.AcceptsReturn = True
        Me._txtLinea_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtLinea_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLinea_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLinea_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLinea.SetIndex(Me._txtLinea_0, CType(0, Short))
        Me._txtLinea_0.Location = New System.Drawing.Point(147, 34)
        Me._txtLinea_0.MaxLength = 16
        Me._txtLinea_0.Name = "_txtLinea_0"
        Me._txtLinea_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLinea_0.Size = New System.Drawing.Size(214, 20)
        Me._txtLinea_0.TabIndex = 58
        '
        '_lblLinea_1
        '
        Me._lblLinea_1.AutoSize = True
        Me._lblLinea_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblLinea_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLinea_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLinea_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLinea.SetIndex(Me._lblLinea_1, CType(1, Short))
        Me._lblLinea_1.Location = New System.Drawing.Point(364, 13)
        Me._lblLinea_1.Name = "_lblLinea_1"
        Me._lblLinea_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLinea_1.Size = New System.Drawing.Size(119, 14)
        Me._lblLinea_1.TabIndex = 92
        Me._lblLinea_1.Tag = "1149"
        Me._lblLinea_1.Text = "Descrzione Linea : **"
        '
        '_lblLinea_9
        '
        Me._lblLinea_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblLinea_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLinea_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

    End Sub
#End Region 
End Class
