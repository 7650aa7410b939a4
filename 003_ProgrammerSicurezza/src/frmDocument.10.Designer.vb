Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Me.ListPart.SetIndex(_ListPart_1, CType(1, Short))
        Me._ListPart_1.Location = New System.Drawing.Point(244, 119)
        Me._ListPart_1.Name = "_ListPart_1"
        Me._ListPart_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ListPart_1.Size = New System.Drawing.Size(173, 19)
        Me._ListPart_1.TabIndex = 802
        Me._ListPart_1.Visible = False
        '
        '_ListPart_0
        '
        Me._ListPart_0.BackColor = System.Drawing.SystemColors.Window
        Me._ListPart_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ListPart_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ListPart_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListPart.SetIndex(_ListPart_0, CType(0, Short))
        Me._ListPart_0.Location = New System.Drawing.Point(244, 50)
        Me._ListPart_0.Name = "_ListPart_0"
        Me._ListPart_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ListPart_0.Size = New System.Drawing.Size(173, 19)
        Me._ListPart_0.TabIndex = 801
        Me._ListPart_0.Visible = False
        '
        '_chkArea_7
        '
        Me._chkArea_7.BackColor = System.Drawing.SystemColors.Control
        Me._chkArea_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkArea_7.Enabled = False
        Me._chkArea_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkArea_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkArea.SetIndex(_chkArea_7, CType(7, Short))
        Me._chkArea_7.Location = New System.Drawing.Point(401, 133)
        Me._chkArea_7.Name = "_chkArea_7"
        Me._chkArea_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkArea_7.Size = New System.Drawing.Size(36, 19)
        Me._chkArea_7.TabIndex = 38
        Me._chkArea_7.Text = "8"
        Me._chkArea_7.UseVisualStyleBackColor = False
        '
        '_chkArea_6
        '
        Me._chkArea_6.BackColor = System.Drawing.SystemColors.Control
        Me._chkArea_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkArea_6.Enabled = False
        Me._chkArea_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkArea_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkArea.SetIndex(_chkArea_6, CType(6, Short))
        Me._chkArea_6.Location = New System.Drawing.Point(365, 133)
        Me._chkArea_6.Name = "_chkArea_6"
        Me._chkArea_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkArea_6.Size = New System.Drawing.Size(36, 19)
        Me._chkArea_6.TabIndex = 37
        Me._chkArea_6.Text = "7"
        Me._chkArea_6.UseVisualStyleBackColor = False
        '
        '_chkArea_5
        '
        Me._chkArea_5.BackColor = System.Drawing.SystemColors.Control
        Me._chkArea_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkArea_5.Enabled = False
        Me._chkArea_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkArea_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkArea.SetIndex(_chkArea_5, CType(5, Short))
        Me._chkArea_5.Location = New System.Drawing.Point(329, 133)
        Me._chkArea_5.Name = "_chkArea_5"
        Me._chkArea_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkArea_5.Size = New System.Drawing.Size(36, 19)
        Me._chkArea_5.TabIndex = 36
        Me._chkArea_5.Text = "6"
        Me._chkArea_5.UseVisualStyleBackColor = False
        '
        '_chkArea_4
        '
        Me._chkArea_4.BackColor = System.Drawing.SystemColors.Control
        Me._chkArea_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkArea_4.Enabled = False
        Me._chkArea_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkArea_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkArea.SetIndex(_chkArea_4, CType(4, Short))
        Me._chkArea_4.Location = New System.Drawing.Point(293, 133)
        Me._chkArea_4.Name = "_chkArea_4"
        Me._chkArea_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkArea_4.Size = New System.Drawing.Size(36, 19)
        Me._chkArea_4.TabIndex = 35
        Me._chkArea_4.Text = "5"
        Me._chkArea_4.UseVisualStyleBackColor = False
        '
        '_chkArea_3
        '
        Me._chkArea_3.BackColor = System.Drawing.SystemColors.Control
        Me._chkArea_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkArea_3.Enabled = False
        Me._chkArea_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkArea_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkArea.SetIndex(_chkArea_3, CType(3, Short))
        Me._chkArea_3.Location = New System.Drawing.Point(257, 133)
        Me._chkArea_3.Name = "_chkArea_3"
        Me._chkArea_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkArea_3.Size = New System.Drawing.Size(36, 19)
        Me._chkArea_3.TabIndex = 34
        Me._chkArea_3.Text = "4"
        Me._chkArea_3.UseVisualStyleBackColor = False
        '
        '_chkArea_2
        '
        Me._chkArea_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkArea_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkArea_2.Enabled = False
        Me._chkArea_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkArea_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkArea.SetIndex(_chkArea_2, CType(2, Short))
        Me._chkArea_2.Location = New System.Drawing.Point(221, 133)
        Me._chkArea_2.Name = "_chkArea_2"
        Me._chkArea_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkArea_2.Size = New System.Drawing.Size(36, 19)
        Me._chkArea_2.TabIndex = 33
        Me._chkArea_2.Text = "3"
        Me._chkArea_2.UseVisualStyleBackColor = False
        '
        '_chkArea_1
        '
        Me._chkArea_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkArea_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkArea_1.Enabled = False
        Me._chkArea_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkArea_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkArea.SetIndex(_chkArea_1, CType(1, Short))
        Me._chkArea_1.Location = New System.Drawing.Point(185, 133)
        Me._chkArea_1.Name = "_chkArea_1"
        Me._chkArea_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkArea_1.Size = New System.Drawing.Size(36, 19)
        Me._chkArea_1.TabIndex = 32
        Me._chkArea_1.Text = "2"
        Me._chkArea_1.UseVisualStyleBackColor = False
        '
        '_chkArea_0
        '
        Me._chkArea_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkArea_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkArea_0.Enabled = False
        Me._chkArea_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkArea_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkArea.SetIndex(_chkArea_0, CType(0, Short))
        Me._chkArea_0.Location = New System.Drawing.Point(149, 133)
        Me._chkArea_0.Name = "_chkArea_0"
        Me._chkArea_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkArea_0.Size = New System.Drawing.Size(36, 19)
        Me._chkArea_0.TabIndex = 31
        Me._chkArea_0.Text = "1"
        Me._chkArea_0.UseVisualStyleBackColor = False
        '
        '_chkAreaSuoni_9
        '
        Me._chkAreaSuoni_9.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreaSuoni_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreaSuoni_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreaSuoni_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreaSuoni.SetIndex(_chkAreaSuoni_9, CType(9, Short))
        Me._chkAreaSuoni_9.Location = New System.Drawing.Point(161, 82)
        Me._chkAreaSuoni_9.Name = "_chkAreaSuoni_9"
        Me._chkAreaSuoni_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreaSuoni_9.Size = New System.Drawing.Size(147, 18)
        Me._chkAreaSuoni_9.TabIndex = 783
        Me._chkAreaSuoni_9.Tag = "1610"
        Me._chkAreaSuoni_9.Text = "Autoinserimento***"
        Me._chkAreaSuoni_9.UseVisualStyleBackColor = False
        '
        '_chkAreaSuoni_8
        '
        Me._chkAreaSuoni_8.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreaSuoni_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreaSuoni_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreaSuoni_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreaSuoni.SetIndex(_chkAreaSuoni_8, CType(8, Short))
        Me._chkAreaSuoni_8.Location = New System.Drawing.Point(161, 65)
        Me._chkAreaSuoni_8.Name = "_chkAreaSuoni_8"
        Me._chkAreaSuoni_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreaSuoni_8.Size = New System.Drawing.Size(147, 18)
        Me._chkAreaSuoni_8.TabIndex = 782
        Me._chkAreaSuoni_8.Tag = "1201"
        Me._chkAreaSuoni_8.Text = "Campanello***"
        Me._chkAreaSuoni_8.UseVisualStyleBackColor = False
        '
        '_chkAreaSuoni_7
        '
        Me._chkAreaSuoni_7.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreaSuoni_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreaSuoni_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreaSuoni_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreaSuoni.SetIndex(_chkAreaSuoni_7, CType(7, Short))
        Me._chkAreaSuoni_7.Location = New System.Drawing.Point(161, 48)
        Me._chkAreaSuoni_7.Name = "_chkAreaSuoni_7"
        Me._chkAreaSuoni_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreaSuoni_7.Size = New System.Drawing.Size(147, 18)
        Me._chkAreaSuoni_7.TabIndex = 644
        Me._chkAreaSuoni_7.Tag = "5072"
        Me._chkAreaSuoni_7.Text = "Ritardo Allarme***"
        Me._chkAreaSuoni_7.UseVisualStyleBackColor = False
        '
        '_chkAreaSuoni_6
        '
        Me._chkAreaSuoni_6.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreaSuoni_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreaSuoni_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreaSuoni_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreaSuoni.SetIndex(_chkAreaSuoni_6, CType(6, Short))
        Me._chkAreaSuoni_6.Location = New System.Drawing.Point(161, 31)
        Me._chkAreaSuoni_6.Name = "_chkAreaSuoni_6"
        Me._chkAreaSuoni_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreaSuoni_6.Size = New System.Drawing.Size(147, 18)
        Me._chkAreaSuoni_6.TabIndex = 643
        Me._chkAreaSuoni_6.Tag = "5071"
        Me._chkAreaSuoni_6.Text = "Tempo Ingresso Totale***"
        Me._chkAreaSuoni_6.UseVisualStyleBackColor = False
        '
        '_chkAreaSuoni_5
        '
        Me._chkAreaSuoni_5.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreaSuoni_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreaSuoni_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreaSuoni_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreaSuoni.SetIndex(_chkAreaSuoni_5, CType(5, Short))
        Me._chkAreaSuoni_5.Location = New System.Drawing.Point(161, 14)
        Me._chkAreaSuoni_5.Name = "_chkAreaSuoni_5"
        Me._chkAreaSuoni_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreaSuoni_5.Size = New System.Drawing.Size(147, 18)
        Me._chkAreaSuoni_5.TabIndex = 642
        Me._chkAreaSuoni_5.Tag = "5070"
        Me._chkAreaSuoni_5.Text = "Tempo Ingresso Sempre***"
        Me._chkAreaSuoni_5.UseVisualStyleBackColor = False
        '
        '_chkAreaSuoni_4
        '
        Me._chkAreaSuoni_4.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreaSuoni_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreaSuoni_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreaSuoni_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreaSuoni.SetIndex(_chkAreaSuoni_4, CType(4, Short))
        Me._chkAreaSuoni_4.Location = New System.Drawing.Point(11, 82)
        Me._chkAreaSuoni_4.Name = "_chkAreaSuoni_4"
        Me._chkAreaSuoni_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreaSuoni_4.Size = New System.Drawing.Size(147, 18)
        Me._chkAreaSuoni_4.TabIndex = 641
        Me._chkAreaSuoni_4.Tag = "5069"
        Me._chkAreaSuoni_4.Text = "Tempo Uscita Totale***"
        Me._chkAreaSuoni_4.UseVisualStyleBackColor = False
        '
        '_chkAreaSuoni_3
        '
        Me._chkAreaSuoni_3.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreaSuoni_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreaSuoni_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreaSuoni_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreaSuoni.SetIndex(_chkAreaSuoni_3, CType(3, Short))
        Me._chkAreaSuoni_3.Location = New System.Drawing.Point(11, 65)
        Me._chkAreaSuoni_3.Name = "_chkAreaSuoni_3"
        Me._chkAreaSuoni_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreaSuoni_3.Size = New System.Drawing.Size(147, 18)
        Me._chkAreaSuoni_3.TabIndex = 640
        Me._chkAreaSuoni_3.Tag = "5068"
        Me._chkAreaSuoni_3.Text = "Tempo Uscita Sempre***"
        Me._chkAreaSuoni_3.UseVisualStyleBackColor = False
        '
        '_chkAreaSuoni_2
        '
        Me._chkAreaSuoni_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreaSuoni_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreaSuoni_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreaSuoni_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreaSuoni.SetIndex(_chkAreaSuoni_2, CType(2, Short))
        Me._chkAreaSuoni_2.Location = New System.Drawing.Point(11, 48)
        Me._chkAreaSuoni_2.Name = "_chkAreaSuoni_2"
        Me._chkAreaSuoni_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreaSuoni_2.Size = New System.Drawing.Size(147, 18)
        Me._chkAreaSuoni_2.TabIndex = 639
        Me._chkAreaSuoni_2.Tag = "5276"
        Me._chkAreaSuoni_2.Text = "Guasto***"
        Me._chkAreaSuoni_2.UseVisualStyleBackColor = False
        '
        '_chkAreaSuoni_1
        '
        Me._chkAreaSuoni_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreaSuoni_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreaSuoni_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreaSuoni_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreaSuoni.SetIndex(_chkAreaSuoni_1, CType(1, Short))
        Me._chkAreaSuoni_1.Location = New System.Drawing.Point(11, 31)
        Me._chkAreaSuoni_1.Name = "_chkAreaSuoni_1"
        Me._chkAreaSuoni_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreaSuoni_1.Size = New System.Drawing.Size(147, 18)
        Me._chkAreaSuoni_1.TabIndex = 638
        Me._chkAreaSuoni_1.Tag = "5277"
        Me._chkAreaSuoni_1.Text = "Tamper***"
        Me._chkAreaSuoni_1.UseVisualStyleBackColor = False
        '
        '_chkAreaSuoni_0
        '
        Me._chkAreaSuoni_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreaSuoni_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreaSuoni_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreaSuoni_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreaSuoni.SetIndex(_chkAreaSuoni_0, CType(0, Short))
        Me._chkAreaSuoni_0.Location = New System.Drawing.Point(11, 14)
        Me._chkAreaSuoni_0.Name = "_chkAreaSuoni_0"
        Me._chkAreaSuoni_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreaSuoni_0.Size = New System.Drawing.Size(147, 18)
        Me._chkAreaSuoni_0.TabIndex = 637
        Me._chkAreaSuoni_0.Tag = "1240"
        Me._chkAreaSuoni_0.Text = "Allarme***"
        Me._chkAreaSuoni_0.UseVisualStyleBackColor = False
        '
        '_chkAreeInseritore_0
        '
        Me._chkAreeInseritore_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreeInseritore_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAreeInseritore_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreeInseritore_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreeInseritore_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreeInseritore.SetIndex(_chkAreeInseritore_0, CType(0, Short))
        Me._chkAreeInseritore_0.Location = New System.Drawing.Point(192, 124)
        Me._chkAreeInseritore_0.Name = "_chkAreeInseritore_0"
        Me._chkAreeInseritore_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreeInseritore_0.Size = New System.Drawing.Size(27, 17)
        Me._chkAreeInseritore_0.TabIndex = 173
        Me._chkAreeInseritore_0.Text = "1"
        Me._chkAreeInseritore_0.UseVisualStyleBackColor = False
        '
        '_chkAreeInseritore_1
        '
        Me._chkAreeInseritore_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreeInseritore_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAreeInseritore_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreeInseritore_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreeInseritore_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreeInseritore.SetIndex(_chkAreeInseritore_1, CType(1, Short))
        Me._chkAreeInseritore_1.Location = New System.Drawing.Point(225, 124)
        Me._chkAreeInseritore_1.Name = "_chkAreeInseritore_1"
        Me._chkAreeInseritore_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreeInseritore_1.Size = New System.Drawing.Size(27, 17)
        Me._chkAreeInseritore_1.TabIndex = 172
        Me._chkAreeInseritore_1.Text = "2"
        Me._chkAreeInseritore_1.UseVisualStyleBackColor = False
        '
        '_chkAreeInseritore_2
        '
        Me._chkAreeInseritore_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreeInseritore_2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAreeInseritore_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreeInseritore_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreeInseritore_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreeInseritore.SetIndex(_chkAreeInseritore_2, CType(2, Short))
        Me._chkAreeInseritore_2.Location = New System.Drawing.Point(258, 124)
        Me._chkAreeInseritore_2.Name = "_chkAreeInseritore_2"
        Me._chkAreeInseritore_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreeInseritore_2.Size = New System.Drawing.Size(27, 17)
        Me._chkAreeInseritore_2.TabIndex = 171
        Me._chkAreeInseritore_2.Text = "3"
        Me._chkAreeInseritore_2.UseVisualStyleBackColor = False
        '
        '_chkAreeInseritore_3
        '
        Me._chkAreeInseritore_3.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreeInseritore_3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAreeInseritore_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreeInseritore_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreeInseritore_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreeInseritore.SetIndex(_chkAreeInseritore_3, CType(3, Short))
        Me._chkAreeInseritore_3.Location = New System.Drawing.Point(292, 124)
        Me._chkAreeInseritore_3.Name = "_chkAreeInseritore_3"
        Me._chkAreeInseritore_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreeInseritore_3.Size = New System.Drawing.Size(27, 17)
        Me._chkAreeInseritore_3.TabIndex = 170
        Me._chkAreeInseritore_3.Text = "4"
        Me._chkAreeInseritore_3.UseVisualStyleBackColor = False
        '
        '_chkAreeInseritore_4
        '
        Me._chkAreeInseritore_4.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreeInseritore_4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAreeInseritore_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreeInseritore_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreeInseritore_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreeInseritore.SetIndex(_chkAreeInseritore_4, CType(4, Short))
        Me._chkAreeInseritore_4.Location = New System.Drawing.Point(325, 124)
        Me._chkAreeInseritore_4.Name = "_chkAreeInseritore_4"
        Me._chkAreeInseritore_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreeInseritore_4.Size = New System.Drawing.Size(27, 17)
        Me._chkAreeInseritore_4.TabIndex = 169
        Me._chkAreeInseritore_4.Text = "5"
        Me._chkAreeInseritore_4.UseVisualStyleBackColor = False
        '
        '_chkAreeInseritore_5
        '
        Me._chkAreeInseritore_5.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreeInseritore_5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAreeInseritore_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreeInseritore_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreeInseritore_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreeInseritore.SetIndex(_chkAreeInseritore_5, CType(5, Short))
        Me._chkAreeInseritore_5.Location = New System.Drawing.Point(358, 124)
        Me._chkAreeInseritore_5.Name = "_chkAreeInseritore_5"
        Me._chkAreeInseritore_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreeInseritore_5.Size = New System.Drawing.Size(27, 17)
        Me._chkAreeInseritore_5.TabIndex = 168
        Me._chkAreeInseritore_5.Text = "6"
        Me._chkAreeInseritore_5.UseVisualStyleBackColor = False
        '
        '_chkAreeInseritore_6
        '
        Me._chkAreeInseritore_6.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreeInseritore_6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAreeInseritore_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreeInseritore_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreeInseritore_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreeInseritore.SetIndex(_chkAreeInseritore_6, CType(6, Short))
        Me._chkAreeInseritore_6.Location = New System.Drawing.Point(392, 124)
        Me._chkAreeInseritore_6.Name = "_chkAreeInseritore_6"
        Me._chkAreeInseritore_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreeInseritore_6.Size = New System.Drawing.Size(27, 17)
        Me._chkAreeInseritore_6.TabIndex = 167
        Me._chkAreeInseritore_6.Text = "7"
        Me._chkAreeInseritore_6.UseVisualStyleBackColor = False
        '
        '_chkAreeInseritore_7
        '
        Me._chkAreeInseritore_7.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreeInseritore_7.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAreeInseritore_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreeInseritore_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreeInseritore_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreeInseritore.SetIndex(_chkAreeInseritore_7, CType(7, Short))
        Me._chkAreeInseritore_7.Location = New System.Drawing.Point(425, 124)
        Me._chkAreeInseritore_7.Name = "_chkAreeInseritore_7"
        Me._chkAreeInseritore_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreeInseritore_7.Size = New System.Drawing.Size(27, 17)
        Me._chkAreeInseritore_7.TabIndex = 166
        Me._chkAreeInseritore_7.Text = "8"
        Me._chkAreeInseritore_7.UseVisualStyleBackColor = False
        '
        '_chkAreeTastiera_7
        '
        Me._chkAreeTastiera_7.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreeTastiera_7.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAreeTastiera_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreeTastiera_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreeTastiera_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreeTastiera.SetIndex(_chkAreeTastiera_7, CType(7, Short))
        Me._chkAreeTastiera_7.Location = New System.Drawing.Point(398, 145)
        Me._chkAreeTastiera_7.Name = "_chkAreeTastiera_7"
        Me._chkAreeTastiera_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreeTastiera_7.Size = New System.Drawing.Size(27, 17)
        Me._chkAreeTastiera_7.TabIndex = 134
        Me._chkAreeTastiera_7.Text = "8"
        Me._chkAreeTastiera_7.UseVisualStyleBackColor = False
        '
        '_chkAreeTastiera_6
        '
        Me._chkAreeTastiera_6.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreeTastiera_6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAreeTastiera_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreeTastiera_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreeTastiera_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreeTastiera.SetIndex(_chkAreeTastiera_6, CType(6, Short))
        Me._chkAreeTastiera_6.Location = New System.Drawing.Point(365, 145)
        Me._chkAreeTastiera_6.Name = "_chkAreeTastiera_6"
        Me._chkAreeTastiera_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreeTastiera_6.Size = New System.Drawing.Size(27, 17)
        Me._chkAreeTastiera_6.TabIndex = 133
        Me._chkAreeTastiera_6.Text = "7"
        Me._chkAreeTastiera_6.UseVisualStyleBackColor = False
        '
        '_chkAreeTastiera_5
        '
        Me._chkAreeTastiera_5.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreeTastiera_5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAreeTastiera_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreeTastiera_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreeTastiera_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreeTastiera.SetIndex(_chkAreeTastiera_5, CType(5, Short))
        Me._chkAreeTastiera_5.Location = New System.Drawing.Point(331, 145)
        Me._chkAreeTastiera_5.Name = "_chkAreeTastiera_5"
        Me._chkAreeTastiera_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreeTastiera_5.Size = New System.Drawing.Size(27, 17)
        Me._chkAreeTastiera_5.TabIndex = 132
        Me._chkAreeTastiera_5.Text = "6"
        Me._chkAreeTastiera_5.UseVisualStyleBackColor = False
        '
        '_chkAreeTastiera_4
        '
        Me._chkAreeTastiera_4.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreeTastiera_4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAreeTastiera_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreeTastiera_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreeTastiera_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreeTastiera.SetIndex(_chkAreeTastiera_4, CType(4, Short))
        Me._chkAreeTastiera_4.Location = New System.Drawing.Point(298, 145)
        Me._chkAreeTastiera_4.Name = "_chkAreeTastiera_4"
        Me._chkAreeTastiera_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreeTastiera_4.Size = New System.Drawing.Size(27, 17)
        Me._chkAreeTastiera_4.TabIndex = 131
        Me._chkAreeTastiera_4.Text = "5"
        Me._chkAreeTastiera_4.UseVisualStyleBackColor = False
        '
        '_chkAreeTastiera_3
        '
        Me._chkAreeTastiera_3.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreeTastiera_3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAreeTastiera_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreeTastiera_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreeTastiera_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreeTastiera.SetIndex(_chkAreeTastiera_3, CType(3, Short))
        Me._chkAreeTastiera_3.Location = New System.Drawing.Point(265, 145)
        Me._chkAreeTastiera_3.Name = "_chkAreeTastiera_3"
        Me._chkAreeTastiera_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreeTastiera_3.Size = New System.Drawing.Size(27, 17)
        Me._chkAreeTastiera_3.TabIndex = 130
        Me._chkAreeTastiera_3.Text = "4"
        Me._chkAreeTastiera_3.UseVisualStyleBackColor = False
        '
        '_chkAreeTastiera_2
        '
        Me._chkAreeTastiera_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreeTastiera_2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAreeTastiera_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreeTastiera_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreeTastiera_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreeTastiera.SetIndex(_chkAreeTastiera_2, CType(2, Short))
        Me._chkAreeTastiera_2.Location = New System.Drawing.Point(231, 145)
        Me._chkAreeTastiera_2.Name = "_chkAreeTastiera_2"
        Me._chkAreeTastiera_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreeTastiera_2.Size = New System.Drawing.Size(27, 17)
        Me._chkAreeTastiera_2.TabIndex = 129
        Me._chkAreeTastiera_2.Text = "3"
        Me._chkAreeTastiera_2.UseVisualStyleBackColor = False
        '
        '_chkAreeTastiera_1
        '
        Me._chkAreeTastiera_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreeTastiera_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAreeTastiera_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreeTastiera_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreeTastiera_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreeTastiera.SetIndex(_chkAreeTastiera_1, CType(1, Short))
        Me._chkAreeTastiera_1.Location = New System.Drawing.Point(198, 145)
        Me._chkAreeTastiera_1.Name = "_chkAreeTastiera_1"
        Me._chkAreeTastiera_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreeTastiera_1.Size = New System.Drawing.Size(27, 17)
        Me._chkAreeTastiera_1.TabIndex = 128
        Me._chkAreeTastiera_1.Text = "2"
        Me._chkAreeTastiera_1.UseVisualStyleBackColor = False
        '
        '_chkAreeTastiera_0
        '
        Me._chkAreeTastiera_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkAreeTastiera_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkAreeTastiera_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAreeTastiera_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAreeTastiera_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAreeTastiera.SetIndex(_chkAreeTastiera_0, CType(0, Short))
        Me._chkAreeTastiera_0.Location = New System.Drawing.Point(165, 145)
        Me._chkAreeTastiera_0.Name = "_chkAreeTastiera_0"
        Me._chkAreeTastiera_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAreeTastiera_0.Size = New System.Drawing.Size(27, 17)
        Me._chkAreeTastiera_0.TabIndex = 127
        Me._chkAreeTastiera_0.Text = "1"
        Me._chkAreeTastiera_0.UseVisualStyleBackColor = False
        '
        '_chkAzioneWeek_7
        '
        Me._chkAzioneWeek_7.BackColor = System.Drawing.SystemColors.Control
        Me._chkAzioneWeek_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAzioneWeek_7.Enabled = False
        Me._chkAzioneWeek_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAzioneWeek_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAzioneWeek.SetIndex(_chkAzioneWeek_7, CType(7, Short))
        Me._chkAzioneWeek_7.Location = New System.Drawing.Point(17, 186)
        Me._chkAzioneWeek_7.Name = "_chkAzioneWeek_7"
        Me._chkAzioneWeek_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAzioneWeek_7.Size = New System.Drawing.Size(118, 20)
        Me._chkAzioneWeek_7.TabIndex = 297
        Me._chkAzioneWeek_7.Tag = "1380"
        Me._chkAzioneWeek_7.Text = "Festivi **"
        Me._chkAzioneWeek_7.UseVisualStyleBackColor = False
        '
        '_chkAzioneWeek_6
        '
        Me._chkAzioneWeek_6.BackColor = System.Drawing.SystemColors.Control
        Me._chkAzioneWeek_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAzioneWeek_6.Enabled = False
        Me._chkAzioneWeek_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAzioneWeek_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAzioneWeek.SetIndex(_chkAzioneWeek_6, CType(6, Short))
        Me._chkAzioneWeek_6.Location = New System.Drawing.Point(17, 166)
        Me._chkAzioneWeek_6.Name = "_chkAzioneWeek_6"
        Me._chkAzioneWeek_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAzioneWeek_6.Size = New System.Drawing.Size(118, 20)
        Me._chkAzioneWeek_6.TabIndex = 296
        Me._chkAzioneWeek_6.Tag = "1379"
        Me._chkAzioneWeek_6.Text = "Festivi **"
        Me._chkAzioneWeek_6.UseVisualStyleBackColor = False
        '
        '_chkAzioneWeek_5
        '
        Me._chkAzioneWeek_5.BackColor = System.Drawing.SystemColors.Control
        Me._chkAzioneWeek_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAzioneWeek_5.Enabled = False
        Me._chkAzioneWeek_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAzioneWeek_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAzioneWeek.SetIndex(_chkAzioneWeek_5, CType(5, Short))
        Me._chkAzioneWeek_5.Location = New System.Drawing.Point(17, 146)
        Me._chkAzioneWeek_5.Name = "_chkAzioneWeek_5"
        Me._chkAzioneWeek_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAzioneWeek_5.Size = New System.Drawing.Size(118, 20)
        Me._chkAzioneWeek_5.TabIndex = 295
        Me._chkAzioneWeek_5.Tag = "1378"
        Me._chkAzioneWeek_5.Text = "Festivi **"
        Me._chkAzioneWeek_5.UseVisualStyleBackColor = False
        '
        '_chkAzioneWeek_4
        '
        Me._chkAzioneWeek_4.BackColor = System.Drawing.SystemColors.Control
        Me._chkAzioneWeek_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAzioneWeek_4.Enabled = False
        Me._chkAzioneWeek_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAzioneWeek_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAzioneWeek.SetIndex(_chkAzioneWeek_4, CType(4, Short))
        Me._chkAzioneWeek_4.Location = New System.Drawing.Point(17, 126)
        Me._chkAzioneWeek_4.Name = "_chkAzioneWeek_4"
        Me._chkAzioneWeek_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAzioneWeek_4.Size = New System.Drawing.Size(118, 20)
        Me._chkAzioneWeek_4.TabIndex = 294
        Me._chkAzioneWeek_4.Tag = "1377"
        Me._chkAzioneWeek_4.Text = "Festivi **"
        Me._chkAzioneWeek_4.UseVisualStyleBackColor = False
        '
        '_chkAzioneWeek_3
        '
        Me._chkAzioneWeek_3.BackColor = System.Drawing.SystemColors.Control
        Me._chkAzioneWeek_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAzioneWeek_3.Enabled = False
        Me._chkAzioneWeek_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAzioneWeek_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAzioneWeek.SetIndex(_chkAzioneWeek_3, CType(3, Short))
        Me._chkAzioneWeek_3.Location = New System.Drawing.Point(17, 106)
        Me._chkAzioneWeek_3.Name = "_chkAzioneWeek_3"
        Me._chkAzioneWeek_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAzioneWeek_3.Size = New System.Drawing.Size(118, 20)
        Me._chkAzioneWeek_3.TabIndex = 293
        Me._chkAzioneWeek_3.Tag = "1376"
        Me._chkAzioneWeek_3.Text = "Festivi **"
        Me._chkAzioneWeek_3.UseVisualStyleBackColor = False
        '
        '_chkAzioneWeek_2
        '
        Me._chkAzioneWeek_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkAzioneWeek_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAzioneWeek_2.Enabled = False
        Me._chkAzioneWeek_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAzioneWeek_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAzioneWeek.SetIndex(_chkAzioneWeek_2, CType(2, Short))
        Me._chkAzioneWeek_2.Location = New System.Drawing.Point(17, 86)
        Me._chkAzioneWeek_2.Name = "_chkAzioneWeek_2"
        Me._chkAzioneWeek_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAzioneWeek_2.Size = New System.Drawing.Size(118, 20)
        Me._chkAzioneWeek_2.TabIndex = 292
        Me._chkAzioneWeek_2.Tag = "1375"
        Me._chkAzioneWeek_2.Text = "Festivi **"
        Me._chkAzioneWeek_2.UseVisualStyleBackColor = False
        '
        '_chkAzioneWeek_1
        '
        Me._chkAzioneWeek_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkAzioneWeek_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAzioneWeek_1.Enabled = False
        Me._chkAzioneWeek_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAzioneWeek_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAzioneWeek.SetIndex(_chkAzioneWeek_1, CType(1, Short))
        Me._chkAzioneWeek_1.Location = New System.Drawing.Point(17, 66)
        Me._chkAzioneWeek_1.Name = "_chkAzioneWeek_1"
        Me._chkAzioneWeek_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAzioneWeek_1.Size = New System.Drawing.Size(118, 20)
        Me._chkAzioneWeek_1.TabIndex = 291
        Me._chkAzioneWeek_1.Tag = "1374"
        Me._chkAzioneWeek_1.Text = "Festivi **"
        Me._chkAzioneWeek_1.UseVisualStyleBackColor = False
        '
        '_chkAzioneWeek_0
        '
        Me._chkAzioneWeek_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkAzioneWeek_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkAzioneWeek_0.Enabled = False
        Me._chkAzioneWeek_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAzioneWeek_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAzioneWeek.SetIndex(_chkAzioneWeek_0, CType(0, Short))
        Me._chkAzioneWeek_0.Location = New System.Drawing.Point(17, 46)
        Me._chkAzioneWeek_0.Name = "_chkAzioneWeek_0"
        Me._chkAzioneWeek_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkAzioneWeek_0.Size = New System.Drawing.Size(118, 20)
        Me._chkAzioneWeek_0.TabIndex = 277
        Me._chkAzioneWeek_0.Tag = "1373"
        Me._chkAzioneWeek_0.Text = "Festivi **"
        Me._chkAzioneWeek_0.UseVisualStyleBackColor = False
        '
        '_chkBZTastiera_4
        '
        Me._chkBZTastiera_4.BackColor = System.Drawing.SystemColors.Control
        Me._chkBZTastiera_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkBZTastiera_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkBZTastiera_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBZTastiera.SetIndex(_chkBZTastiera_4, CType(4, Short))
        Me._chkBZTastiera_4.Location = New System.Drawing.Point(7, 120)
        Me._chkBZTastiera_4.Name = "_chkBZTastiera_4"
        Me._chkBZTastiera_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkBZTastiera_4.Size = New System.Drawing.Size(120, 15)
        Me._chkBZTastiera_4.TabIndex = 158
        Me._chkBZTastiera_4.Tag = "1096"
        Me._chkBZTastiera_4.Text = "Campanello **"
        Me._chkBZTastiera_4.UseVisualStyleBackColor = False
        '
        '_chkBZTastiera_3
        '
        Me._chkBZTastiera_3.BackColor = System.Drawing.SystemColors.Control
        Me._chkBZTastiera_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkBZTastiera_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkBZTastiera_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBZTastiera.SetIndex(_chkBZTastiera_3, CType(3, Short))
        Me._chkBZTastiera_3.Location = New System.Drawing.Point(7, 97)
        Me._chkBZTastiera_3.Name = "_chkBZTastiera_3"
        Me._chkBZTastiera_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkBZTastiera_3.Size = New System.Drawing.Size(120, 15)
        Me._chkBZTastiera_3.TabIndex = 157
        Me._chkBZTastiera_3.Tag = "1240"
        Me._chkBZTastiera_3.Text = "Allarme **"
        Me._chkBZTastiera_3.UseVisualStyleBackColor = False
        '
        '_chkBZTastiera_2
        '
        Me._chkBZTastiera_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkBZTastiera_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkBZTastiera_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkBZTastiera_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBZTastiera.SetIndex(_chkBZTastiera_2, CType(2, Short))
        Me._chkBZTastiera_2.Location = New System.Drawing.Point(7, 74)
        Me._chkBZTastiera_2.Name = "_chkBZTastiera_2"
        Me._chkBZTastiera_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkBZTastiera_2.Size = New System.Drawing.Size(120, 15)
        Me._chkBZTastiera_2.TabIndex = 156
        Me._chkBZTastiera_2.Tag = "1206"
        Me._chkBZTastiera_2.Text = "Tempo d'uscita **"
        Me._chkBZTastiera_2.UseVisualStyleBackColor = False
        '
        '_chkBZTastiera_1
        '
        Me._chkBZTastiera_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkBZTastiera_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkBZTastiera_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkBZTastiera_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBZTastiera.SetIndex(_chkBZTastiera_1, CType(1, Short))
        Me._chkBZTastiera_1.Location = New System.Drawing.Point(7, 51)
        Me._chkBZTastiera_1.Name = "_chkBZTastiera_1"
        Me._chkBZTastiera_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkBZTastiera_1.Size = New System.Drawing.Size(120, 15)
        Me._chkBZTastiera_1.TabIndex = 155
        Me._chkBZTastiera_1.Tag = "1205"
        Me._chkBZTastiera_1.Text = "Tempo d'ingresso **"
        Me._chkBZTastiera_1.UseVisualStyleBackColor = False
        '
        '_chkBZTastiera_0
        '
        Me._chkBZTastiera_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkBZTastiera_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkBZTastiera_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkBZTastiera_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBZTastiera.SetIndex(_chkBZTastiera_0, CType(0, Short))
        Me._chkBZTastiera_0.Location = New System.Drawing.Point(7, 28)
        Me._chkBZTastiera_0.Name = "_chkBZTastiera_0"
        Me._chkBZTastiera_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkBZTastiera_0.Size = New System.Drawing.Size(120, 15)
        Me._chkBZTastiera_0.TabIndex = 154
        Me._chkBZTastiera_0.Tag = "1239"
        Me._chkBZTastiera_0.Text = "Tasti **"
        Me._chkBZTastiera_0.UseVisualStyleBackColor = False
        '
        '_chkCanaleTele_1
        '
        Me._chkCanaleTele_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkCanaleTele_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkCanaleTele_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkCanaleTele_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCanaleTele.SetIndex(_chkCanaleTele_1, CType(1, Short))
        Me._chkCanaleTele_1.Location = New System.Drawing.Point(12, 41)
        Me._chkCanaleTele_1.Name = "_chkCanaleTele_1"
        Me._chkCanaleTele_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkCanaleTele_1.Size = New System.Drawing.Size(352, 21)
        Me._chkCanaleTele_1.TabIndex = 609
        Me._chkCanaleTele_1.Tag = "1777"
        Me._chkCanaleTele_1.Text = "Attiva Riconoscimento Chiamante su linea GSM"
        Me._chkCanaleTele_1.UseVisualStyleBackColor = False
        '
        '_chkCanaleTele_0
        '
        Me._chkCanaleTele_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkCanaleTele_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkCanaleTele_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkCanaleTele_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCanaleTele.SetIndex(_chkCanaleTele_0, CType(0, Short))
        Me._chkCanaleTele_0.Location = New System.Drawing.Point(12, 19)
        Me._chkCanaleTele_0.Name = "_chkCanaleTele_0"
        Me._chkCanaleTele_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkCanaleTele_0.Size = New System.Drawing.Size(352, 25)
        Me._chkCanaleTele_0.TabIndex = 608
        Me._chkCanaleTele_0.Tag = "1776"
        Me._chkCanaleTele_0.Text = "Attiva Riconoscimento Chiamante su linea PSTN"
        Me._chkCanaleTele_0.UseVisualStyleBackColor = False
        '
        '_chkCanaliAd_7
        '
        Me._chkCanaliAd_7.BackColor = System.Drawing.SystemColors.Control
        Me._chkCanaliAd_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkCanaliAd_7.Enabled = False
        Me._chkCanaliAd_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkCanaliAd_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCanaliAd.SetIndex(_chkCanaliAd_7, CType(7, Short))
        Me._chkCanaliAd_7.Location = New System.Drawing.Point(383, 14)
        Me._chkCanaliAd_7.Name = "_chkCanaliAd_7"
        Me._chkCanaliAd_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkCanaliAd_7.Size = New System.Drawing.Size(27, 20)
        Me._chkCanaliAd_7.TabIndex = 337
        Me._chkCanaliAd_7.Text = "8"
        Me._chkCanaliAd_7.UseVisualStyleBackColor = False
        Me._chkCanaliAd_7.Visible = False
        '
        '_chkCanaliAd_6
        '
        Me._chkCanaliAd_6.BackColor = System.Drawing.SystemColors.Control
        Me._chkCanaliAd_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkCanaliAd_6.Enabled = False
        Me._chkCanaliAd_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkCanaliAd_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCanaliAd.SetIndex(_chkCanaliAd_6, CType(6, Short))
        Me._chkCanaliAd_6.Location = New System.Drawing.Point(350, 14)
        Me._chkCanaliAd_6.Name = "_chkCanaliAd_6"
        Me._chkCanaliAd_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkCanaliAd_6.Size = New System.Drawing.Size(27, 20)
        Me._chkCanaliAd_6.TabIndex = 336
        Me._chkCanaliAd_6.Text = "7"
        Me._chkCanaliAd_6.UseVisualStyleBackColor = False
        Me._chkCanaliAd_6.Visible = False
        '
        '_chkCanaliAd_5
        '
        Me._chkCanaliAd_5.BackColor = System.Drawing.SystemColors.Control
        Me._chkCanaliAd_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkCanaliAd_5.Enabled = False
        Me._chkCanaliAd_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkCanaliAd_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCanaliAd.SetIndex(_chkCanaliAd_5, CType(5, Short))
        Me._chkCanaliAd_5.Location = New System.Drawing.Point(316, 14)
        Me._chkCanaliAd_5.Name = "_chkCanaliAd_5"
        Me._chkCanaliAd_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkCanaliAd_5.Size = New System.Drawing.Size(27, 20)
        Me._chkCanaliAd_5.TabIndex = 335
        Me._chkCanaliAd_5.Text = "6"
        Me._chkCanaliAd_5.UseVisualStyleBackColor = False
        Me._chkCanaliAd_5.Visible = False
        '
        '_chkCanaliAd_4
        '
        Me._chkCanaliAd_4.BackColor = System.Drawing.SystemColors.Control
        Me._chkCanaliAd_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkCanaliAd_4.Enabled = False
        Me._chkCanaliAd_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkCanaliAd_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCanaliAd.SetIndex(_chkCanaliAd_4, CType(4, Short))
        Me._chkCanaliAd_4.Location = New System.Drawing.Point(283, 14)
        Me._chkCanaliAd_4.Name = "_chkCanaliAd_4"
        Me._chkCanaliAd_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkCanaliAd_4.Size = New System.Drawing.Size(27, 20)
        Me._chkCanaliAd_4.TabIndex = 334
        Me._chkCanaliAd_4.Text = "5"
        Me._chkCanaliAd_4.UseVisualStyleBackColor = False
        Me._chkCanaliAd_4.Visible = False
        '
        '_chkCanaliAd_3
        '
        Me._chkCanaliAd_3.BackColor = System.Drawing.SystemColors.Control
        Me._chkCanaliAd_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkCanaliAd_3.Enabled = False
        Me._chkCanaliAd_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkCanaliAd_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCanaliAd.SetIndex(_chkCanaliAd_3, CType(3, Short))
        Me._chkCanaliAd_3.Location = New System.Drawing.Point(250, 14)
        Me._chkCanaliAd_3.Name = "_chkCanaliAd_3"
        Me._chkCanaliAd_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkCanaliAd_3.Size = New System.Drawing.Size(27, 20)
        Me._chkCanaliAd_3.TabIndex = 333
        Me._chkCanaliAd_3.Text = "4"
        Me._chkCanaliAd_3.UseVisualStyleBackColor = False
        Me._chkCanaliAd_3.Visible = False
        '
        '_chkCanaliAd_2
        '
        Me._chkCanaliAd_2.BackColor = System.Drawing.SystemColors.Control
End Sub
#End Region 
End Class
