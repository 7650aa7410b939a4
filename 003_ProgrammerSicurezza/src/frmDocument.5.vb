Option Strict Off
Option Explicit On
Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
    Private Sub InitializeComponentPart13()
        '
        '_lblLinea_9
        '
        Me._lblLinea_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLinea.SetIndex(Me._lblLinea_9, CType(9, Short))
        Me._lblLinea_9.Location = New System.Drawing.Point(7, 14)
        Me._lblLinea_9.Name = "_lblLinea_9"
        Me._lblLinea_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLinea_9.Size = New System.Drawing.Size(134, 16)
        Me._lblLinea_9.TabIndex = 60
        Me._lblLinea_9.Tag = "1067"
        Me._lblLinea_9.Text = "Numero Linea :**"
        '
        '_lblLinea_3
        '
        Me._lblLinea_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblLinea_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLinea_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLinea_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLinea.SetIndex(Me._lblLinea_3, CType(3, Short))
        Me._lblLinea_3.Location = New System.Drawing.Point(8, 63)
        Me._lblLinea_3.Name = "_lblLinea_3"
        Me._lblLinea_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLinea_3.Size = New System.Drawing.Size(134, 16)
        Me._lblLinea_3.TabIndex = 57
        Me._lblLinea_3.Tag = "1150"
        Me._lblLinea_3.Text = "Tipo Linea : **"
        '
        '_lblLinea_2
        '
        Me._lblLinea_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblLinea_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLinea_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLinea_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLinea.SetIndex(Me._lblLinea_2, CType(2, Short))
        Me._lblLinea_2.Location = New System.Drawing.Point(8, 87)
        Me._lblLinea_2.Name = "_lblLinea_2"
        Me._lblLinea_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLinea_2.Size = New System.Drawing.Size(134, 16)
        Me._lblLinea_2.TabIndex = 56
        Me._lblLinea_2.Tag = "1156"
        Me._lblLinea_2.Text = "Assegnata a : **"
        '
        '_lblLinea_0
        '
        Me._lblLinea_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblLinea_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLinea_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLinea_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLinea.SetIndex(Me._lblLinea_0, CType(0, Short))
        Me._lblLinea_0.Location = New System.Drawing.Point(17, 15)
        Me._lblLinea_0.Name = "_lblLinea_0"
        Me._lblLinea_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLinea_0.Size = New System.Drawing.Size(134, 16)
        Me._lblLinea_0.TabIndex = 55
        Me._lblLinea_0.Tag = "1148"
        Me._lblLinea_0.Text = "Nome Linea :**"
        '
        '_lblArea_2
        '
        Me._lblArea_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblArea_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblArea_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArea_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblArea.SetIndex(Me._lblArea_2, CType(2, Short))
        Me._lblArea_2.Location = New System.Drawing.Point(16, 133)
        Me._lblArea_2.Name = "_lblArea_2"
        Me._lblArea_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblArea_2.Size = New System.Drawing.Size(127, 16)
        Me._lblArea_2.TabIndex = 75
        Me._lblArea_2.Tag = "1074"
        Me._lblArea_2.Text = "Dipende da:***"
        '
        '_lblArea_1
        '
        Me._lblArea_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblArea_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblArea_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArea_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblArea.SetIndex(Me._lblArea_1, CType(1, Short))
        Me._lblArea_1.Location = New System.Drawing.Point(16, 74)
        Me._lblArea_1.Name = "_lblArea_1"
        Me._lblArea_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblArea_1.Size = New System.Drawing.Size(127, 16)
        Me._lblArea_1.TabIndex = 26
        Me._lblArea_1.Tag = "1056"
        Me._lblArea_1.Text = "Descrizione Area :***"
        '
        '_lblArea_0
        '
        Me._lblArea_0.AutoSize = True
        Me._lblArea_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblArea_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblArea_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArea_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblArea.SetIndex(Me._lblArea_0, CType(0, Short))
        Me._lblArea_0.Location = New System.Drawing.Point(16, 48)
        Me._lblArea_0.Name = "_lblArea_0"
        Me._lblArea_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblArea_0.Size = New System.Drawing.Size(98, 14)
        Me._lblArea_0.TabIndex = 25
        Me._lblArea_0.Tag = "1055"
        Me._lblArea_0.Text = "Area Numero :***"
        '
        '_lblAzione_1
        '
        Me._lblAzione_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblAzione_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAzione_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAzione_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAzione.SetIndex(Me._lblAzione_1, CType(1, Short))
        Me._lblAzione_1.Location = New System.Drawing.Point(78, 40)
        Me._lblAzione_1.Name = "_lblAzione_1"
        Me._lblAzione_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAzione_1.Size = New System.Drawing.Size(81, 13)
        Me._lblAzione_1.TabIndex = 272
        Me._lblAzione_1.Tag = "1051"
        Me._lblAzione_1.Text = "Label1"
        '
        '_lblAzione_0
        '
        Me._lblAzione_0.AutoSize = True
        Me._lblAzione_0.BackColor = System.Drawing.SystemColors.MenuText
        Me._lblAzione_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAzione_0.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAzione_0.ForeColor = System.Drawing.Color.White
        Me.lblAzione.SetIndex(Me._lblAzione_0, CType(0, Short))
        Me._lblAzione_0.Location = New System.Drawing.Point(6, 16)
        Me._lblAzione_0.Name = "_lblAzione_0"
        Me._lblAzione_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAzione_0.Size = New System.Drawing.Size(53, 37)
        Me._lblAzione_0.TabIndex = 271
        Me._lblAzione_0.Text = "16"
        '
        '_lblAzioneSuperTasto_1
        '
        Me._lblAzioneSuperTasto_1.AutoSize = True
        Me._lblAzioneSuperTasto_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblAzioneSuperTasto_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAzioneSuperTasto_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAzioneSuperTasto_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAzioneSuperTasto.SetIndex(Me._lblAzioneSuperTasto_1, CType(1, Short))
        Me._lblAzioneSuperTasto_1.Location = New System.Drawing.Point(170, 54)
        Me._lblAzioneSuperTasto_1.Name = "_lblAzioneSuperTasto_1"
        Me._lblAzioneSuperTasto_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAzioneSuperTasto_1.Size = New System.Drawing.Size(204, 14)
        Me._lblAzioneSuperTasto_1.TabIndex = 800
        Me._lblAzioneSuperTasto_1.Text = "Uscita / Tipo Allarme (dipende da azione)"
        '
        '_lblAzioneSuperTasto_0
        '
        Me._lblAzioneSuperTasto_0.AutoSize = True
        Me._lblAzioneSuperTasto_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblAzioneSuperTasto_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAzioneSuperTasto_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAzioneSuperTasto_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAzioneSuperTasto.SetIndex(Me._lblAzioneSuperTasto_0, CType(0, Short))
        Me._lblAzioneSuperTasto_0.Location = New System.Drawing.Point(170, 21)
        Me._lblAzioneSuperTasto_0.Name = "_lblAzioneSuperTasto_0"
        Me._lblAzioneSuperTasto_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAzioneSuperTasto_0.Size = New System.Drawing.Size(52, 14)
        Me._lblAzioneSuperTasto_0.TabIndex = 799
        Me._lblAzioneSuperTasto_0.Tag = "1247"
        Me._lblAzioneSuperTasto_0.Text = "Azione **"
        '
        '_lblAzioneSuperTasto_3
        '
        Me._lblAzioneSuperTasto_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblAzioneSuperTasto_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAzioneSuperTasto_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAzioneSuperTasto_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAzioneSuperTasto.SetIndex(Me._lblAzioneSuperTasto_3, CType(3, Short))
        Me._lblAzioneSuperTasto_3.Location = New System.Drawing.Point(170, 122)
        Me._lblAzioneSuperTasto_3.Name = "_lblAzioneSuperTasto_3"
        Me._lblAzioneSuperTasto_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAzioneSuperTasto_3.Size = New System.Drawing.Size(77, 13)
        Me._lblAzioneSuperTasto_3.TabIndex = 798
        Me._lblAzioneSuperTasto_3.Text = "Label2"
        Me._lblAzioneSuperTasto_3.Visible = False
        '
        '_lblAzioneSuperTasto_4
        '
        Me._lblAzioneSuperTasto_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblAzioneSuperTasto_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAzioneSuperTasto_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAzioneSuperTasto_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAzioneSuperTasto.SetIndex(Me._lblAzioneSuperTasto_4, CType(4, Short))
        Me._lblAzioneSuperTasto_4.Location = New System.Drawing.Point(3, 106)
        Me._lblAzioneSuperTasto_4.Name = "_lblAzioneSuperTasto_4"
        Me._lblAzioneSuperTasto_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAzioneSuperTasto_4.Size = New System.Drawing.Size(55, 13)
        Me._lblAzioneSuperTasto_4.TabIndex = 797
        Me._lblAzioneSuperTasto_4.Text = "Utenti **"
        Me._lblAzioneSuperTasto_4.Visible = False
        '
        '_lblAzioneSuperTasto_2
        '
        Me._lblAzioneSuperTasto_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblAzioneSuperTasto_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAzioneSuperTasto_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAzioneSuperTasto_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAzioneSuperTasto.SetIndex(Me._lblAzioneSuperTasto_2, CType(2, Short))
        Me._lblAzioneSuperTasto_2.Location = New System.Drawing.Point(170, 90)
        Me._lblAzioneSuperTasto_2.Name = "_lblAzioneSuperTasto_2"
        Me._lblAzioneSuperTasto_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAzioneSuperTasto_2.Size = New System.Drawing.Size(77, 13)
        Me._lblAzioneSuperTasto_2.TabIndex = 796
        Me._lblAzioneSuperTasto_2.Text = "Label1"
        Me._lblAzioneSuperTasto_2.Visible = False
        '
        '_lblCliente_8
        '
        Me._lblCliente_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblCliente_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCliente_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCliente_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCliente.SetIndex(Me._lblCliente_8, CType(8, Short))
        Me._lblCliente_8.Location = New System.Drawing.Point(7, 363)
        Me._lblCliente_8.Name = "_lblCliente_8"
        Me._lblCliente_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCliente_8.Size = New System.Drawing.Size(189, 16)
        Me._lblCliente_8.TabIndex = 524
        Me._lblCliente_8.Tag = "1968"
        Me._lblCliente_8.Text = "Modello Centrale : **"
        Me._lblCliente_8.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblCliente_8.Visible = False
        '
        '_lblCliente_7
        '
        Me._lblCliente_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblCliente_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCliente_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCliente_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCliente.SetIndex(Me._lblCliente_7, CType(7, Short))
        Me._lblCliente_7.Location = New System.Drawing.Point(6, 209)
        Me._lblCliente_7.Name = "_lblCliente_7"
        Me._lblCliente_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCliente_7.Size = New System.Drawing.Size(156, 16)
        Me._lblCliente_7.TabIndex = 21
        Me._lblCliente_7.Tag = "1118"
        Me._lblCliente_7.Text = "Data Ultima Modifica : **"
        Me._lblCliente_7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblCliente_6
        '
        Me._lblCliente_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblCliente_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCliente_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCliente_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCliente.SetIndex(Me._lblCliente_6, CType(6, Short))
        Me._lblCliente_6.Location = New System.Drawing.Point(7, 390)
        Me._lblCliente_6.Name = "_lblCliente_6"
        Me._lblCliente_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCliente_6.Size = New System.Drawing.Size(189, 16)
        Me._lblCliente_6.TabIndex = 20
        Me._lblCliente_6.Tag = "1117"
        Me._lblCliente_6.Text = "Revisione FirmWare : **"
        Me._lblCliente_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblCliente_6.Visible = False
        '
        '_lblCliente_5
        '
        Me._lblCliente_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblCliente_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCliente_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCliente_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCliente.SetIndex(Me._lblCliente_5, CType(5, Short))
        Me._lblCliente_5.Location = New System.Drawing.Point(6, 182)
        Me._lblCliente_5.Name = "_lblCliente_5"
        Me._lblCliente_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCliente_5.Size = New System.Drawing.Size(156, 16)
        Me._lblCliente_5.TabIndex = 19
        Me._lblCliente_5.Tag = "1116"
        Me._lblCliente_5.Text = "Telefono Centrale : **"
        Me._lblCliente_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblCliente_3
        '
        Me._lblCliente_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblCliente_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCliente_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCliente_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCliente.SetIndex(Me._lblCliente_3, CType(3, Short))
        Me._lblCliente_3.Location = New System.Drawing.Point(11, 156)
        Me._lblCliente_3.Name = "_lblCliente_3"
        Me._lblCliente_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCliente_3.Size = New System.Drawing.Size(151, 16)
        Me._lblCliente_3.TabIndex = 18
        Me._lblCliente_3.Tag = "1114"
        Me._lblCliente_3.Text = "Telefono Cliente : **"
        Me._lblCliente_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblCliente_2
        '
        Me._lblCliente_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblCliente_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCliente_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCliente_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCliente.SetIndex(Me._lblCliente_2, CType(2, Short))
        Me._lblCliente_2.Location = New System.Drawing.Point(8, 130)
        Me._lblCliente_2.Name = "_lblCliente_2"
        Me._lblCliente_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCliente_2.Size = New System.Drawing.Size(154, 16)
        Me._lblCliente_2.TabIndex = 17
        Me._lblCliente_2.Tag = "1113"
        Me._lblCliente_2.Text = "Città : **"
        Me._lblCliente_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblCliente_1
        '
        Me._lblCliente_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblCliente_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCliente_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCliente_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCliente.SetIndex(Me._lblCliente_1, CType(1, Short))
        Me._lblCliente_1.Location = New System.Drawing.Point(15, 104)
        Me._lblCliente_1.Name = "_lblCliente_1"
        Me._lblCliente_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCliente_1.Size = New System.Drawing.Size(147, 16)
        Me._lblCliente_1.TabIndex = 16
        Me._lblCliente_1.Tag = "1112"
        Me._lblCliente_1.Text = "Indirizzo : **"
        Me._lblCliente_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblCliente_0
        '
        Me._lblCliente_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._lblCliente_0.AutoSize = True
        Me._lblCliente_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblCliente_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCliente_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCliente_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCliente.SetIndex(Me._lblCliente_0, CType(0, Short))
        Me._lblCliente_0.Location = New System.Drawing.Point(64, 22)
        Me._lblCliente_0.Name = "_lblCliente_0"
        Me._lblCliente_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCliente_0.Size = New System.Drawing.Size(98, 14)
        Me._lblCliente_0.TabIndex = 15
        Me._lblCliente_0.Tag = "1111"
        Me._lblCliente_0.Text = "Nome Cliente : **"
        Me._lblCliente_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblCliente_4
        '
        Me._lblCliente_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._lblCliente_4.AutoSize = True
        Me._lblCliente_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblCliente_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCliente_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCliente_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCliente.SetIndex(Me._lblCliente_4, CType(4, Short))
        Me._lblCliente_4.Location = New System.Drawing.Point(22, 51)
        Me._lblCliente_4.Name = "_lblCliente_4"
        Me._lblCliente_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCliente_4.Size = New System.Drawing.Size(140, 14)
        Me._lblCliente_4.TabIndex = 14
        Me._lblCliente_4.Tag = "1115"
        Me._lblCliente_4.Text = "Descrizione Impianto : **"
        Me._lblCliente_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblConnessione_3
        '
        Me._lblConnessione_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblConnessione_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblConnessione_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblConnessione_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConnessione.SetIndex(Me._lblConnessione_3, CType(3, Short))
        Me._lblConnessione_3.Location = New System.Drawing.Point(15, 119)
        Me._lblConnessione_3.Name = "_lblConnessione_3"
        Me._lblConnessione_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblConnessione_3.Size = New System.Drawing.Size(147, 13)
        Me._lblConnessione_3.TabIndex = 487
        Me._lblConnessione_3.Tag = "1387"
        Me._lblConnessione_3.Text = "Descrizione **"
        '
        '_lblConnessione_2
        '
        Me._lblConnessione_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblConnessione_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblConnessione_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblConnessione_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConnessione.SetIndex(Me._lblConnessione_2, CType(2, Short))
        Me._lblConnessione_2.Location = New System.Drawing.Point(15, 93)
        Me._lblConnessione_2.Name = "_lblConnessione_2"
        Me._lblConnessione_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblConnessione_2.Size = New System.Drawing.Size(147, 13)
        Me._lblConnessione_2.TabIndex = 485
        Me._lblConnessione_2.Tag = "1393"
        Me._lblConnessione_2.Text = "Descrizione **"
        '
        '_lblConnessione_1
        '
        Me._lblConnessione_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblConnessione_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblConnessione_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblConnessione_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConnessione.SetIndex(Me._lblConnessione_1, CType(1, Short))
        Me._lblConnessione_1.Location = New System.Drawing.Point(15, 66)
        Me._lblConnessione_1.Name = "_lblConnessione_1"
        Me._lblConnessione_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblConnessione_1.Size = New System.Drawing.Size(147, 13)
        Me._lblConnessione_1.TabIndex = 483
        Me._lblConnessione_1.Tag = "1385"
        Me._lblConnessione_1.Text = "Descrizione **"
        '
        '_lblConnessione_0
        '
        Me._lblConnessione_0.AutoSize = True
        Me._lblConnessione_0.BackColor = System.Drawing.SystemColors.MenuText
        Me._lblConnessione_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblConnessione_0.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblConnessione_0.ForeColor = System.Drawing.Color.White
        Me.lblConnessione.SetIndex(Me._lblConnessione_0, CType(0, Short))
        Me._lblConnessione_0.Location = New System.Drawing.Point(6, 16)
        Me._lblConnessione_0.Name = "_lblConnessione_0"
        Me._lblConnessione_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblConnessione_0.Size = New System.Drawing.Size(53, 37)
        Me._lblConnessione_0.TabIndex = 482
        Me._lblConnessione_0.Text = "16"
        '
        '_lblDialler_3
        '
        Me._lblDialler_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblDialler_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblDialler_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDialler_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDialler.SetIndex(Me._lblDialler_3, CType(3, Short))
        Me._lblDialler_3.Location = New System.Drawing.Point(10, 92)
        Me._lblDialler_3.Name = "_lblDialler_3"
        Me._lblDialler_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblDialler_3.Size = New System.Drawing.Size(134, 21)
        Me._lblDialler_3.TabIndex = 342
        Me._lblDialler_3.Tag = "1419"
        Me._lblDialler_3.Text = "Label1"
        '
        '_lblDialler_2
        '
        Me._lblDialler_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblDialler_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblDialler_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDialler_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDialler.SetIndex(Me._lblDialler_2, CType(2, Short))
        Me._lblDialler_2.Location = New System.Drawing.Point(10, 65)
        Me._lblDialler_2.Name = "_lblDialler_2"
        Me._lblDialler_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblDialler_2.Size = New System.Drawing.Size(134, 21)
        Me._lblDialler_2.TabIndex = 340
        Me._lblDialler_2.Tag = "1417"
        Me._lblDialler_2.Text = "Label1"
        '
        '_lblDialler_1
        '
        Me._lblDialler_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblDialler_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblDialler_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDialler_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDialler.SetIndex(Me._lblDialler_1, CType(1, Short))
        Me._lblDialler_1.Location = New System.Drawing.Point(10, 38)
        Me._lblDialler_1.Name = "_lblDialler_1"
        Me._lblDialler_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblDialler_1.Size = New System.Drawing.Size(134, 21)
        Me._lblDialler_1.TabIndex = 338
        Me._lblDialler_1.Tag = "1416"
        Me._lblDialler_1.Text = "Label1"
        '
        '_lblDialler_0
        '
        Me._lblDialler_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblDialler_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblDialler_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDialler_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDialler.SetIndex(Me._lblDialler_0, CType(0, Short))
        Me._lblDialler_0.Location = New System.Drawing.Point(10, 16)
        Me._lblDialler_0.Name = "_lblDialler_0"
        Me._lblDialler_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblDialler_0.Size = New System.Drawing.Size(134, 21)
        Me._lblDialler_0.TabIndex = 329
        Me._lblDialler_0.Tag = "1415"
        Me._lblDialler_0.Text = "Label1"
        Me._lblDialler_0.Visible = False
        '
        '_lblInseritore_0
        '
        Me._lblInseritore_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblInseritore_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInseritore_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInseritore_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInseritore.SetIndex(Me._lblInseritore_0, CType(0, Short))
        Me._lblInseritore_0.Location = New System.Drawing.Point(15, 60)
        Me._lblInseritore_0.Name = "_lblInseritore_0"
        Me._lblInseritore_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInseritore_0.Size = New System.Drawing.Size(147, 16)
        Me._lblInseritore_0.TabIndex = 179
        Me._lblInseritore_0.Tag = "1271"
        Me._lblInseritore_0.Text = "Nome Tastiera : **"
        Me._lblInseritore_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblInseritore_1
        '
        Me._lblInseritore_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblInseritore_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInseritore_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInseritore_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInseritore.SetIndex(Me._lblInseritore_1, CType(1, Short))
        Me._lblInseritore_1.Location = New System.Drawing.Point(15, 87)
        Me._lblInseritore_1.Name = "_lblInseritore_1"
        Me._lblInseritore_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInseritore_1.Size = New System.Drawing.Size(147, 16)
        Me._lblInseritore_1.TabIndex = 178
        Me._lblInseritore_1.Tag = "1272"
        Me._lblInseritore_1.Text = "Descrizione Tastiera : **"
        Me._lblInseritore_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblInseritore_2
        '
        Me._lblInseritore_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblInseritore_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInseritore_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInseritore_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInseritore.SetIndex(Me._lblInseritore_2, CType(2, Short))
        Me._lblInseritore_2.Location = New System.Drawing.Point(15, 124)
        Me._lblInseritore_2.Name = "_lblInseritore_2"
        Me._lblInseritore_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInseritore_2.Size = New System.Drawing.Size(147, 16)
        Me._lblInseritore_2.TabIndex = 177
        Me._lblInseritore_2.Tag = "1228"
        Me._lblInseritore_2.Text = "Descrizione Tastiera : **"
        Me._lblInseritore_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblLinea_7
        '
        Me._lblLinea_7.AutoSize = True
        Me._lblLinea_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblLinea_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLinea_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLinea_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLinea.SetIndex(Me._lblLinea_7, CType(7, Short))
        Me._lblLinea_7.Location = New System.Drawing.Point(184, 64)
        Me._lblLinea_7.Name = "_lblLinea_7"
        Me._lblLinea_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLinea_7.Size = New System.Drawing.Size(57, 14)
        Me._lblLinea_7.TabIndex = 86
        Me._lblLinea_7.Tag = "1093"
        Me._lblLinea_7.Text = "Secondi **"
        Me._lblLinea_7.Visible = False
        '
        '_lblLinea_6
        '
        Me._lblLinea_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblLinea_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLinea_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLinea_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLinea.SetIndex(Me._lblLinea_6, CType(6, Short))
        Me._lblLinea_6.Location = New System.Drawing.Point(109, 49)
        Me._lblLinea_6.Name = "_lblLinea_6"
        Me._lblLinea_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLinea_6.Size = New System.Drawing.Size(135, 15)
        Me._lblLinea_6.TabIndex = 85
        Me._lblLinea_6.Tag = "1222"
        Me._lblLinea_6.Text = "Tempo di interrogazione **"
        Me._lblLinea_6.Visible = False
        '
        '_lblLinea_5
        '
        Me._lblLinea_5.AutoSize = True
        Me._lblLinea_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblLinea_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLinea_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLinea_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLinea.SetIndex(Me._lblLinea_5, CType(5, Short))
        Me._lblLinea_5.Location = New System.Drawing.Point(189, 28)
        Me._lblLinea_5.Name = "_lblLinea_5"
        Me._lblLinea_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLinea_5.Size = New System.Drawing.Size(50, 14)
        Me._lblLinea_5.TabIndex = 84
        Me._lblLinea_5.Tag = "1221"
        Me._lblLinea_5.Text = "Implusi **"
        Me._lblLinea_5.Visible = False
        '
        '_lblLinea_4
        '
        Me._lblLinea_4.AutoSize = True
        Me._lblLinea_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblLinea_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLinea_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLinea_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLinea.SetIndex(Me._lblLinea_4, CType(4, Short))
        Me._lblLinea_4.Location = New System.Drawing.Point(173, 83)
        Me._lblLinea_4.Name = "_lblLinea_4"
        Me._lblLinea_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLinea_4.Size = New System.Drawing.Size(68, 14)
        Me._lblLinea_4.TabIndex = 83
        Me._lblLinea_4.Tag = "1153"
        Me._lblLinea_4.Text = "Sensibilit� **"
        Me._lblLinea_4.Visible = False
        '
        '_lblLineeAssociate_1
        '
        Me._lblLineeAssociate_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblLineeAssociate_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLineeAssociate_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLineeAssociate_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLineeAssociate.SetIndex(Me._lblLineeAssociate_1, CType(1, Short))
        Me._lblLineeAssociate_1.Location = New System.Drawing.Point(277, 136)
        Me._lblLineeAssociate_1.Name = "_lblLineeAssociate_1"
        Me._lblLineeAssociate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLineeAssociate_1.Size = New System.Drawing.Size(133, 19)
        Me._lblLineeAssociate_1.TabIndex = 200
        Me._lblLineeAssociate_1.Tag = "1268"
        Me._lblLineeAssociate_1.Text = "Linee Associate **"
        '
        '_lblLineeAssociate_0
        '
        Me._lblLineeAssociate_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblLineeAssociate_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLineeAssociate_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLineeAssociate_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLineeAssociate.SetIndex(Me._lblLineeAssociate_0, CType(0, Short))
        Me._lblLineeAssociate_0.Location = New System.Drawing.Point(17, 136)
        Me._lblLineeAssociate_0.Name = "_lblLineeAssociate_0"
        Me._lblLineeAssociate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLineeAssociate_0.Size = New System.Drawing.Size(134, 19)
        Me._lblLineeAssociate_0.TabIndex = 199
        Me._lblLineeAssociate_0.Tag = "1267"
        Me._lblLineeAssociate_0.Text = "Linee Associate **"
        '
        '_lblMPE_1
        '
        Me._lblMPE_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblMPE_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMPE_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMPE_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMPE.SetIndex(Me._lblMPE_1, CType(1, Short))
        Me._lblMPE_1.Location = New System.Drawing.Point(18, 99)
        Me._lblMPE_1.Name = "_lblMPE_1"
        Me._lblMPE_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMPE_1.Size = New System.Drawing.Size(154, 16)
        Me._lblMPE_1.TabIndex = 578
        Me._lblMPE_1.Tag = "1264"
        Me._lblMPE_1.Text = "Descrizione Modulo : **"
        Me._lblMPE_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblMPE_0
        '
        Me._lblMPE_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblMPE_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMPE_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMPE_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMPE.SetIndex(Me._lblMPE_0, CType(0, Short))
        Me._lblMPE_0.Location = New System.Drawing.Point(18, 72)
        Me._lblMPE_0.Name = "_lblMPE_0"
        Me._lblMPE_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMPE_0.Size = New System.Drawing.Size(154, 16)
        Me._lblMPE_0.TabIndex = 577
        Me._lblMPE_0.Tag = "1772"
        Me._lblMPE_0.Text = "Nome Modulo : **"
        Me._lblMPE_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblModAscolto_2
        '
        Me._lblModAscolto_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblModAscolto_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblModAscolto_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblModAscolto_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblModAscolto.SetIndex(Me._lblModAscolto_2, CType(2, Short))
        Me._lblModAscolto_2.Location = New System.Drawing.Point(6, 153)
        Me._lblModAscolto_2.Name = "_lblModAscolto_2"
        Me._lblModAscolto_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblModAscolto_2.Size = New System.Drawing.Size(126, 16)
        Me._lblModAscolto_2.TabIndex = 228
        Me._lblModAscolto_2.Tag = "1315"
        Me._lblModAscolto_2.Text = "Nome Modulo : ***"
        Me._lblModAscolto_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblModAscolto_1
        '
        Me._lblModAscolto_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblModAscolto_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblModAscolto_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblModAscolto_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblModAscolto.SetIndex(Me._lblModAscolto_1, CType(1, Short))
        Me._lblModAscolto_1.Location = New System.Drawing.Point(6, 111)
        Me._lblModAscolto_1.Name = "_lblModAscolto_1"
        Me._lblModAscolto_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblModAscolto_1.Size = New System.Drawing.Size(126, 16)
        Me._lblModAscolto_1.TabIndex = 227
        Me._lblModAscolto_1.Tag = "1314"
        Me._lblModAscolto_1.Text = "Nome Modulo : ***"
        Me._lblModAscolto_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblModAscolto_0
        '
        Me._lblModAscolto_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblModAscolto_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblModAscolto_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblModAscolto_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblModAscolto.SetIndex(Me._lblModAscolto_0, CType(0, Short))
        Me._lblModAscolto_0.Location = New System.Drawing.Point(9, 86)
        Me._lblModAscolto_0.Name = "_lblModAscolto_0"
        Me._lblModAscolto_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblModAscolto_0.Size = New System.Drawing.Size(123, 16)
        Me._lblModAscolto_0.TabIndex = 226
        Me._lblModAscolto_0.Tag = "1313"
        Me._lblModAscolto_0.Text = "Nome Modulo : ***"
        Me._lblModAscolto_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblModulOUT_1
        '
        Me._lblModulOUT_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblModulOUT_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblModulOUT_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblModulOUT_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblModulOUT.SetIndex(Me._lblModulOUT_1, CType(1, Short))
        Me._lblModulOUT_1.Location = New System.Drawing.Point(10, 71)
        Me._lblModulOUT_1.Name = "_lblModulOUT_1"
        Me._lblModulOUT_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblModulOUT_1.Size = New System.Drawing.Size(137, 20)
        Me._lblModulOUT_1.TabIndex = 196
        Me._lblModulOUT_1.Tag = "1264"
        Me._lblModulOUT_1.Text = "Descrizione **"
        '
        '_lblModuloIN_1
        '
        Me._lblModuloIN_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblModuloIN_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblModuloIN_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblModuloIN_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblModuloIN.SetIndex(Me._lblModuloIN_1, CType(1, Short))
        Me._lblModuloIN_1.Location = New System.Drawing.Point(10, 82)
        Me._lblModuloIN_1.Name = "_lblModuloIN_1"
        Me._lblModuloIN_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblModuloIN_1.Size = New System.Drawing.Size(123, 20)
        Me._lblModuloIN_1.TabIndex = 65
        Me._lblModuloIN_1.Tag = "1264"
        Me._lblModuloIN_1.Text = "Descrizione **"
        '
        '_lblModuloIN_0
        '
        Me._lblModuloIN_0.AutoSize = True
        Me._lblModuloIN_0.BackColor = System.Drawing.SystemColors.MenuText
        Me._lblModuloIN_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblModuloIN_0.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblModuloIN_0.ForeColor = System.Drawing.Color.White
        Me.lblModuloIN.SetIndex(Me._lblModuloIN_0, CType(0, Short))
        Me._lblModuloIN_0.Location = New System.Drawing.Point(15, 19)
        Me._lblModuloIN_0.Name = "_lblModuloIN_0"
        Me._lblModuloIN_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblModuloIN_0.Size = New System.Drawing.Size(53, 37)
        Me._lblModuloIN_0.TabIndex = 64
        Me._lblModuloIN_0.Text = "16"
        '
        '_lblModuloOUT_0
        '
        Me._lblModuloOUT_0.AutoSize = True
        Me._lblModuloOUT_0.BackColor = System.Drawing.SystemColors.MenuText
        Me._lblModuloOUT_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblModuloOUT_0.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblModuloOUT_0.ForeColor = System.Drawing.Color.White
        Me.lblModuloOUT.SetIndex(Me._lblModuloOUT_0, CType(0, Short))
        Me._lblModuloOUT_0.Location = New System.Drawing.Point(6, 15)
        Me._lblModuloOUT_0.Name = "_lblModuloOUT_0"
        Me._lblModuloOUT_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblModuloOUT_0.Size = New System.Drawing.Size(53, 37)
        Me._lblModuloOUT_0.TabIndex = 197
        Me._lblModuloOUT_0.Text = "16"
        '
        '_lblPartArea_1
        '
        Me._lblPartArea_1.AutoSize = True
        Me._lblPartArea_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblPartArea_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPartArea_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPartArea_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPartArea.SetIndex(Me._lblPartArea_1, CType(1, Short))
        Me._lblPartArea_1.Location = New System.Drawing.Point(6, 50)
        Me._lblPartArea_1.Name = "_lblPartArea_1"
        Me._lblPartArea_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPartArea_1.Size = New System.Drawing.Size(54, 14)
        Me._lblPartArea_1.TabIndex = 221
        Me._lblPartArea_1.Tag = "1337"
        Me._lblPartArea_1.Text = "Label1 ***"
        '
        '_lblPartArea_0
        '
        Me._lblPartArea_0.AutoSize = True
        Me._lblPartArea_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblPartArea_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPartArea_0.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPartArea_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPartArea.SetIndex(Me._lblPartArea_0, CType(0, Short))
        Me._lblPartArea_0.Location = New System.Drawing.Point(355, 11)
        Me._lblPartArea_0.Name = "_lblPartArea_0"
        Me._lblPartArea_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPartArea_0.Size = New System.Drawing.Size(165, 37)
        Me._lblPartArea_0.TabIndex = 220
        Me._lblPartArea_0.Text = "Label1 ***"
        '
        '_lblPartizione_3
        '
        Me._lblPartizione_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblPartizione_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPartizione_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPartizione_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPartizione.SetIndex(Me._lblPartizione_3, CType(3, Short))
        Me._lblPartizione_3.Location = New System.Drawing.Point(59, 105)
        Me._lblPartizione_3.Name = "_lblPartizione_3"
        Me._lblPartizione_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPartizione_3.Size = New System.Drawing.Size(147, 16)
        Me._lblPartizione_3.TabIndex = 46
        Me._lblPartizione_3.Tag = "1147"
        Me._lblPartizione_3.Text = "Tipo Partizione : **"
        Me._lblPartizione_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblPartizione_3.Visible = False
        '
        '_lblPartizione_2
        '
        Me._lblPartizione_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblPartizione_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPartizione_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPartizione_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPartizione.SetIndex(Me._lblPartizione_2, CType(2, Short))
        Me._lblPartizione_2.Location = New System.Drawing.Point(59, 78)
        Me._lblPartizione_2.Name = "_lblPartizione_2"
        Me._lblPartizione_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPartizione_2.Size = New System.Drawing.Size(147, 16)
        Me._lblPartizione_2.TabIndex = 45
        Me._lblPartizione_2.Tag = "1146"
        Me._lblPartizione_2.Text = "Area : **"
        Me._lblPartizione_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblPartizione_1
        '
        Me._lblPartizione_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblPartizione_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPartizione_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPartizione_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPartizione.SetIndex(Me._lblPartizione_1, CType(1, Short))
        Me._lblPartizione_1.Location = New System.Drawing.Point(59, 52)
        Me._lblPartizione_1.Name = "_lblPartizione_1"
        Me._lblPartizione_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPartizione_1.Size = New System.Drawing.Size(147, 16)
        Me._lblPartizione_1.TabIndex = 44
        Me._lblPartizione_1.Tag = "1145"
        Me._lblPartizione_1.Text = "Descriione Partizione : **"
        Me._lblPartizione_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblPartizione_0
        '
        Me._lblPartizione_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblPartizione_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPartizione_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPartizione_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPartizione.SetIndex(Me._lblPartizione_0, CType(0, Short))
        Me._lblPartizione_0.Location = New System.Drawing.Point(59, 25)
        Me._lblPartizione_0.Name = "_lblPartizione_0"
        Me._lblPartizione_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPartizione_0.Size = New System.Drawing.Size(147, 16)
        Me._lblPartizione_0.TabIndex = 43
        Me._lblPartizione_0.Tag = "1144"
        Me._lblPartizione_0.Text = "Nome Partizzione : **"
        Me._lblPartizione_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblProgOr_3
        '
        Me._lblProgOr_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblProgOr_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblProgOr_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblProgOr_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProgOr.SetIndex(Me._lblProgOr_3, CType(3, Short))
        Me._lblProgOr_3.Location = New System.Drawing.Point(13, 67)
        Me._lblProgOr_3.Name = "_lblProgOr_3"
        Me._lblProgOr_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblProgOr_3.Size = New System.Drawing.Size(307, 13)
        Me._lblProgOr_3.TabIndex = 256
        Me._lblProgOr_3.Tag = "1353"
        Me._lblProgOr_3.Text = "Label1"
        '
        '_lblProgOr_2
        '
        Me._lblProgOr_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblProgOr_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblProgOr_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblProgOr_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProgOr.SetIndex(Me._lblProgOr_2, CType(2, Short))
        Me._lblProgOr_2.Location = New System.Drawing.Point(13, 20)
        Me._lblProgOr_2.Name = "_lblProgOr_2"
        Me._lblProgOr_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblProgOr_2.Size = New System.Drawing.Size(307, 13)
        Me._lblProgOr_2.TabIndex = 255
        Me._lblProgOr_2.Tag = "1352"
        Me._lblProgOr_2.Text = "Label1"
        '
        '_lblProgOr_0
        '
        Me._lblProgOr_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblProgOr_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblProgOr_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblProgOr_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProgOr.SetIndex(Me._lblProgOr_0, CType(0, Short))
        Me._lblProgOr_0.Location = New System.Drawing.Point(639, 58)
        Me._lblProgOr_0.Name = "_lblProgOr_0"
        Me._lblProgOr_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblProgOr_0.Size = New System.Drawing.Size(120, 13)
        Me._lblProgOr_0.TabIndex = 253
        Me._lblProgOr_0.Tag = "1349"
        Me._lblProgOr_0.Text = "Label1"
        '
        '_lblTSF_3
        '
        Me._lblTSF_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblTSF_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTSF_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTSF_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTSF.SetIndex(Me._lblTSF_3, CType(3, Short))
        Me._lblTSF_3.Location = New System.Drawing.Point(244, 48)
        Me._lblTSF_3.Name = "_lblTSF_3"
    End Sub
End Class
