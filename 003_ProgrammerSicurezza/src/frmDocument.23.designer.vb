Partial Class frmDocument
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart20()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDocument))
        Me.TabPage1.Size = New System.Drawing.Size(785, 490)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Impianto"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Controls.Add(Me._picDocument_1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(785, 490)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Area/Centrale"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Controls.Add(Me._picDocument_2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(785, 490)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Partizione"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.Controls.Add(Me._picDocument_3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(785, 490)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Linea"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.Controls.Add(Me._picDocument_4)
        Me.TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(785, 490)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "ModIn"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.AutoScroll = True
        Me.TabPage6.Controls.Add(Me._picDocument_5)
        Me.TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(785, 490)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Uscita"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.AutoScroll = True
        Me.TabPage7.Controls.Add(Me._picDocument_6)
        Me.TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(785, 490)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Tastiera"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.AutoScroll = True
        Me.TabPage8.Controls.Add(Me._picDocument_7)
        Me.TabPage8.Location = New System.Drawing.Point(4, 24)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(785, 490)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Inseritore"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.AutoScroll = True
        Me.TabPage9.Controls.Add(Me._picDocument_8)
        Me.TabPage9.Location = New System.Drawing.Point(4, 24)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(785, 490)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "ModOut"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'TabPage10
        '
        Me.TabPage10.AutoScroll = True
        Me.TabPage10.Controls.Add(Me._picDocument_9)
        Me.TabPage10.Location = New System.Drawing.Point(4, 24)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(785, 490)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "Utente"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'TabPage11
        '
        Me.TabPage11.AutoScroll = True
        Me.TabPage11.Controls.Add(Me._picDocument_10)
        Me.TabPage11.Location = New System.Drawing.Point(4, 24)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(785, 490)
        Me.TabPage11.TabIndex = 10
        Me.TabPage11.Text = "Vuoto"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'TabPage12
        '
        Me.TabPage12.AutoScroll = True
        Me.TabPage12.Controls.Add(Me._picDocument_11)
        Me.TabPage12.Location = New System.Drawing.Point(4, 24)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(785, 490)
        Me.TabPage12.TabIndex = 11
        Me.TabPage12.Text = "PartArea"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'TabPage13
        '
        Me.TabPage13.AutoScroll = True
        Me.TabPage13.Controls.Add(Me._picDocument_12)
        Me.TabPage13.Location = New System.Drawing.Point(4, 23)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(785, 491)
        Me.TabPage13.TabIndex = 12
        Me.TabPage13.Text = "AscoltoAmb"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'TabPage14
        '
        Me.TabPage14.AutoScroll = True
        Me.TabPage14.Controls.Add(Me._picDocument_13)
        Me.TabPage14.Location = New System.Drawing.Point(4, 24)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage14.Size = New System.Drawing.Size(785, 490)
        Me.TabPage14.TabIndex = 13
        Me.TabPage14.Text = "ProgOrCentrale"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'TabPage15
        '
        Me.TabPage15.AutoScroll = True
        Me.TabPage15.Controls.Add(Me._picDocument_14)
        Me.TabPage15.Location = New System.Drawing.Point(4, 23)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage15.Size = New System.Drawing.Size(785, 491)
        Me.TabPage15.TabIndex = 14
        Me.TabPage15.Text = "Azione"
        Me.TabPage15.UseVisualStyleBackColor = True
        '
        'TabPage16
        '
        Me.TabPage16.AutoScroll = True
        Me.TabPage16.Controls.Add(Me._picDocument_15)
        Me.TabPage16.Location = New System.Drawing.Point(4, 23)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage16.Size = New System.Drawing.Size(785, 491)
        Me.TabPage16.TabIndex = 15
        Me.TabPage16.Text = "ProgOrArea"
        Me.TabPage16.UseVisualStyleBackColor = True
        '
        'TabPage17
        '
        Me.TabPage17.AutoScroll = True
        Me.TabPage17.Controls.Add(Me._picDocument_16)
        Me.TabPage17.Location = New System.Drawing.Point(4, 23)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage17.Size = New System.Drawing.Size(785, 491)
        Me.TabPage17.TabIndex = 16
        Me.TabPage17.Text = "Rubrica"
        Me.TabPage17.UseVisualStyleBackColor = True
        '
        'TabPage18
        '
        Me.TabPage18.AutoScroll = True
        Me.TabPage18.Controls.Add(Me._picDocument_17)
        Me.TabPage18.Location = New System.Drawing.Point(4, 23)
        Me.TabPage18.Name = "TabPage18"
        Me.TabPage18.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage18.Size = New System.Drawing.Size(785, 491)
        Me.TabPage18.TabIndex = 17
        Me.TabPage18.Text = "Canale"
        Me.TabPage18.UseVisualStyleBackColor = True
        '
        'TabPage19
        '
        Me.TabPage19.AutoScroll = True
        Me.TabPage19.Controls.Add(Me._picDocument_18)
        Me.TabPage19.Location = New System.Drawing.Point(4, 23)
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage19.Size = New System.Drawing.Size(785, 491)
        Me.TabPage19.TabIndex = 18
        Me.TabPage19.Text = "Dialler"
        Me.TabPage19.UseVisualStyleBackColor = True
        '
        'TabPage20
        '
        Me.TabPage20.AutoScroll = True
        Me.TabPage20.Controls.Add(Me._picDocument_19)
        Me.TabPage20.Location = New System.Drawing.Point(4, 23)
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage20.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage20.Size = New System.Drawing.Size(785, 491)
        Me.TabPage20.TabIndex = 19
        Me.TabPage20.Text = "Combinatore"
        Me.TabPage20.UseVisualStyleBackColor = True
        '
        'TabPage21
        '
        Me.TabPage21.AutoScroll = True
        Me.TabPage21.Controls.Add(Me._picDocument_20)
        Me.TabPage21.Location = New System.Drawing.Point(4, 23)
        Me.TabPage21.Name = "TabPage21"
        Me.TabPage21.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage21.Size = New System.Drawing.Size(785, 491)
        Me.TabPage21.TabIndex = 20
        Me.TabPage21.Text = "TastieraCentrale"
        Me.TabPage21.UseVisualStyleBackColor = True
        '
        'TabPage34
        '
        Me.TabPage34.Controls.Add(Me._picDocument_22)
        Me.TabPage34.Location = New System.Drawing.Point(4, 23)
        Me.TabPage34.Name = "TabPage34"
        Me.TabPage34.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage34.Size = New System.Drawing.Size(785, 491)
        Me.TabPage34.TabIndex = 22
        Me.TabPage34.Text = "IFR_BUS"
        Me.TabPage34.UseVisualStyleBackColor = True
        '
        'TabPage35
        '
        Me.TabPage35.Controls.Add(Me._picDocument_23)
        Me.TabPage35.Location = New System.Drawing.Point(4, 23)
        Me.TabPage35.Name = "TabPage35"
        Me.TabPage35.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage35.Size = New System.Drawing.Size(785, 491)
        Me.TabPage35.TabIndex = 23
        Me.TabPage35.Text = "IFR_Sensori"
        Me.TabPage35.UseVisualStyleBackColor = True
        '
        'TabPage36
        '
        Me.TabPage36.Controls.Add(Me._picDocument_24)
        Me.TabPage36.Location = New System.Drawing.Point(4, 23)
        Me.TabPage36.Name = "TabPage36"
        Me.TabPage36.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage36.Size = New System.Drawing.Size(785, 491)
        Me.TabPage36.TabIndex = 24
        Me.TabPage36.Text = "IFR_Uscite"
        Me.TabPage36.UseVisualStyleBackColor = True
        '
        'TabPage37
        '
        Me.TabPage37.Controls.Add(Me._picDocument_25)
        Me.TabPage37.Location = New System.Drawing.Point(4, 23)
        Me.TabPage37.Name = "TabPage37"
        Me.TabPage37.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage37.Size = New System.Drawing.Size(785, 491)
        Me.TabPage37.TabIndex = 25
        Me.TabPage37.Text = "IFR_Telecomandi"
        Me.TabPage37.UseVisualStyleBackColor = True
        '
        'TabPage38
        '
        Me.TabPage38.Controls.Add(Me._picDocument_26)
        Me.TabPage38.Location = New System.Drawing.Point(4, 23)
        Me.TabPage38.Name = "TabPage38"
        Me.TabPage38.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage38.Size = New System.Drawing.Size(785, 491)
        Me.TabPage38.TabIndex = 26
        Me.TabPage38.Text = "IFR_DettagliSensori"
        Me.TabPage38.UseVisualStyleBackColor = True
        '
        'TabPage39
        '
        Me.TabPage39.Controls.Add(Me._picDocument_27)
        Me.TabPage39.Location = New System.Drawing.Point(4, 23)
        Me.TabPage39.Name = "TabPage39"
        Me.TabPage39.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage39.Size = New System.Drawing.Size(785, 491)
        Me.TabPage39.TabIndex = 27
        Me.TabPage39.Text = "IFR_DettagliUscite"
        Me.TabPage39.UseVisualStyleBackColor = True
        '
        'TabPage40
        '
        Me.TabPage40.Controls.Add(Me._picDocument_28)
        Me.TabPage40.Location = New System.Drawing.Point(4, 23)
        Me.TabPage40.Name = "TabPage40"
        Me.TabPage40.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage40.Size = New System.Drawing.Size(785, 491)
        Me.TabPage40.TabIndex = 28
        Me.TabPage40.Text = "IFR_DettagliTelecomandi"
        Me.TabPage40.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Controls.Add(Me.lsvwDocument)
        Me.Panel1.Location = New System.Drawing.Point(5, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(784, 139)
        Me.Panel1.TabIndex = 11
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox1.Location = New System.Drawing.Point(13, 148)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox1.Size = New System.Drawing.Size(307, 20)
        Me.CheckBox1.TabIndex = 760
        Me.CheckBox1.Tag = "5097"
        Me.CheckBox1.Text = "Sincronizza ora*"
        Me.CheckBox1.UseVisualStyleBackColor = False
        Me.CheckBox1.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox2.Location = New System.Drawing.Point(13, 125)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox2.Size = New System.Drawing.Size(307, 20)
        Me.CheckBox2.TabIndex = 429
        Me.CheckBox2.Tag = "1425"
        Me.CheckBox2.Text = "Check1"
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'CheckBox3
        '
        Me.CheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox3.Enabled = False
        Me.CheckBox3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox3.Location = New System.Drawing.Point(13, 148)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox3.Size = New System.Drawing.Size(307, 20)
        Me.CheckBox3.TabIndex = 428
        Me.CheckBox3.Tag = "1426"
        Me.CheckBox3.Text = "Check1"
        Me.CheckBox3.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(13, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(307, 13)
        Me.Label2.TabIndex = 256
        Me.Label2.Tag = "1353"
        Me.Label2.Text = "Label1"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(13, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(307, 13)
        Me.Label3.TabIndex = 255
        Me.Label3.Tag = "1352"
        Me.Label3.Text = "Label1"
        '
        'AxDTPicker1
        '
        Me.AxDTPicker1.Location = New System.Drawing.Point(14, 40)
        Me.AxDTPicker1.Name = "AxDTPicker1"
        Me.AxDTPicker1.Size = New System.Drawing.Size(306, 20)
        Me.AxDTPicker1.TabIndex = 258
        '
        'AxDTPicker2
        '
        Me.AxDTPicker2.Location = New System.Drawing.Point(14, 87)
        Me.AxDTPicker2.Name = "AxDTPicker2"
        Me.AxDTPicker2.Size = New System.Drawing.Size(306, 20)
        Me.AxDTPicker2.TabIndex = 259
        '
        'TabPage23
        '
        Me.TabPage23.Location = New System.Drawing.Point(0, 0)
        Me.TabPage23.Name = "TabPage23"
        Me.TabPage23.Size = New System.Drawing.Size(200, 100)
        Me.TabPage23.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'frmDocument
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1130, 700)
        Me.Controls.Add(Me.MainSplitContainer)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(100, 100)
        Me.Name = "frmDocument"
        Me.Padding = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "1050"
        Me.Text = "frmDocument"
        CType(Me.CheckPar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbCanaleVocabolario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ListPart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkArea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAreaSuoni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAreeInseritore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAreeTastiera, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAzioneWeek, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkBZTastiera, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCanaleTele, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCanaliAd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEscluso, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOptArea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOptDialler, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOptTelefono, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOptTelegest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOpzioniLinea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkParOpz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkTastieraSuoni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkUtentiAbiSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkoptUtente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkoptcentrale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkoptlineachiave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbAzioneSuperTasto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCmdSuperTasto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbHms, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbOptDialler, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbOptTelegest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdAddFesta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdAggEvento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdAggiorna, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdCanaliConn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdLineeAssociate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdModifica, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdUtentePartizioni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdUtenteUscita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.frAUtente, System.ComponentModel.ISupportInitialize).EndInit()
        Me._frAUtente_2.ResumeLayout(False)
        Me._frAUtente_2.PerformLayout()
        Me._frAUtente_0.ResumeLayout(False)
        Me._frAUtente_0.PerformLayout()
        Me.TableLayoutPanelUtente.ResumeLayout(False)
        Me.TableLayoutPanelUtente.PerformLayout()
        Me._fraAttUser_1.ResumeLayout(False)
        Me._fraAttUser_0.ResumeLayout(False)
        CType(Me.fraAttUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fraAzioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fraAzioni_1.ResumeLayout(False)
        Me._fraAzioni_0.ResumeLayout(False)
        CType(Me.fraCanaliConn, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fraCanaliConn_1.ResumeLayout(False)
        Me._fraCanaliConn_0.ResumeLayout(False)
        CType(Me.fraOptArea, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fraOptArea_4.ResumeLayout(False)
        Me._fraOptArea_2.ResumeLayout(False)
        Me._fraOptArea_2.PerformLayout()
        CType(Me._UpDownArea_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._UpDownArea_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._UpDownArea_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._UpDownArea_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fraOptArea_0.ResumeLayout(False)
        Me._fraOptArea_0.PerformLayout()
        Me._fraOptArea_1.ResumeLayout(False)
        Me._fraOptArea_1.PerformLayout()
        CType(Me.UpDownFineTempoUscita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownTempoAnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._UpDownArea_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._UpDownArea_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._UpDownArea_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._UpDownArea_3, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fraOptArea_3.ResumeLayout(False)
        Me._fraOptArea_3.PerformLayout()
        Me._fraOptArea_5.ResumeLayout(False)
        Me._fraOptArea_5.PerformLayout()
        CType(Me.fraOptDialler, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fraOptDialler_3.ResumeLayout(False)
        Me._fraOptDialler_3.PerformLayout()
        Me._fraOptDialler_2.ResumeLayout(False)
        Me._fraOptDialler_1.ResumeLayout(False)
        Me._fraOptDialler_1.PerformLayout()
        Me._fraOptDialler_0.ResumeLayout(False)
        CType(Me.fraOpzioniTastiera, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fraOpzioniTastiera_4.ResumeLayout(False)
        Me._fraOpzioniTastiera_2.ResumeLayout(False)
        Me._fraUscita_7.ResumeLayout(False)
        Me._fraUscita_7.PerformLayout()
        CType(Me._UpDownUscita_2, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fraOpzioniTastiera_3.ResumeLayout(False)
        Me._fraOpzioniTastiera_1.ResumeLayout(False)
        Me._fraOpzioniTastiera_0.ResumeLayout(False)
        Me._fraUscita_5.ResumeLayout(False)
        Me._fraUscita_6.ResumeLayout(False)
        CType(Me.fraParCanale, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fraParCanale_3.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me._frmCanaleTele_0.ResumeLayout(False)
        Me._frmCanaleTele_1.ResumeLayout(False)
        CType(Me._TabNumeri3, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fraParCanale_2.ResumeLayout(False)
        Me._fraParCanale_2.PerformLayout()
        Me._frmCanaleSMS_2.ResumeLayout(False)
        CType(Me._TabNumeri2, System.ComponentModel.ISupportInitialize).EndInit()
        Me._frmCanaleSMS_1.ResumeLayout(False)
        Me._frmCanaleSMS_1.PerformLayout()
        Me._frmCanaleSMS_0.ResumeLayout(False)
        Me._fraParCanale_1.ResumeLayout(False)
        Me._fraParCanale_1.PerformLayout()
        Me.fraTrvwEvCanale.ResumeLayout(False)
        Me.trvwEventiCentraleVocalContainer.ResumeLayout(False)
        Me.fraCanaleMsgVocale.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        CType(Me._TabNumeri1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._UpDnCanale_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._UpDnCanale_5, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fraParCanale_0.ResumeLayout(False)
        Me._fraParCanale_0.PerformLayout()
        Me.fraTrvwEvCanaleAD.ResumeLayout(False)
        Me.fraEventCodeMng.ResumeLayout(False)
        Me.fraEventCodeMng.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        CType(Me._tabNumeri0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraCodRapporto.ResumeLayout(False)
        Me.fraCodRapporto.PerformLayout()
        CType(Me.fraUscita, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fraUscita_10.ResumeLayout(False)
        Me._fraUscita_10.PerformLayout()
        Me._fraUscita_9.ResumeLayout(False)
        Me._fraUscita_9.PerformLayout()
        Me._fraUscita_4.ResumeLayout(False)
        CType(Me._UpDownUscita_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fraUscita_3.ResumeLayout(False)
        CType(Me._UpDownUscita_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fraUscita_2.ResumeLayout(False)
        Me._fraUscita_1.ResumeLayout(False)
        Me._fraUscita_0.ResumeLayout(False)
        Me._fraUscita_8.ResumeLayout(False)
        Me._fraUscita_8.PerformLayout()
        CType(Me._UpDownUscita_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fralinea, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fralinea_3.ResumeLayout(False)
        CType(Me._UpDownNumMax_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._UpDownNumMax_2, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fralinea_2.ResumeLayout(False)
        Me._fralinea_1.ResumeLayout(False)
        Me._fralinea_1.PerformLayout()
        Me.fraTempiLinea.ResumeLayout(False)
        Me.fraTempiLinea.PerformLayout()
        CType(Me._UpDownLinea_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._UpDownLinea_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._UpDownLinea_3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraTipoComando.ResumeLayout(False)
        CType(Me._UpDownNumMax_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fralinea_0.ResumeLayout(False)
        Me._fralinea_0.PerformLayout()
        CType(Me.frmCanaleSMS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.frmCanaleTele, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblArea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAzione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAzioneSuperTasto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAzioneTipo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCanaleVocabolo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCliente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblConnessione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCreditoSIM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDialler, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFineTempoUscita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblInseritore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLinea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLineeAssociate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMPE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblModAscolto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblModulOUT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblModuloIN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblModuloOUT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblNumMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOptDialler, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOptTelegest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPartArea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPartizione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblProgOr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblRitAtt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTSF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTastiera, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTempoAllarme, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTempoAnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTimeLinea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblUscita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblUtenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblcanale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstCanaliConn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstLineeAssociate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstUtentePartizioni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstUtenteUscita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optAreeModAudio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optAttUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optAzioni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optBilanciamento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optDisattUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optMPE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optNUscite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optNlinee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optOpzioniLinea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optRLLCD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optRLLED, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optRLTastiera, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optRLTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optSensibilità, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optSicurezzaLed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optSicurezzaUscita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optStatoLed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optStatoUscita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optTipoAzione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optTipoCanale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optTipoComando, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optTipoUtente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDocument, System.ComponentModel.ISupportInitialize).EndInit()
        Me._picDocument_20.ResumeLayout(False)
        Me.fraOptSuoniTastiera.ResumeLayout(False)
        Me._picDocument_19.ResumeLayout(False)
        Me.grpCom.ResumeLayout(False)
        Me.grpCom.PerformLayout()
        Me.frmMPE.ResumeLayout(False)
        Me._picDocument_1.ResumeLayout(False)
        Me.TabControlAreaCentrale.ResumeLayout(False)
        Me.TabPage25.ResumeLayout(False)
        Me.grpArea.ResumeLayout(False)
        Me.grpArea.PerformLayout()
        Me.TabPage26.ResumeLayout(False)
        Me.grpCen.ResumeLayout(False)
        Me.fraSF.ResumeLayout(False)
        CType(Me._UpDownTSF_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._UpDownTSF_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraCodiceImp.ResumeLayout(False)
        Me.fraCodiceImp.PerformLayout()
        Me._picDocument_16.ResumeLayout(False)
        Me.grpRub.ResumeLayout(False)
        Me.grpRub.PerformLayout()
        Me._picDocument_5.ResumeLayout(False)
        Me.grpOut.ResumeLayout(False)
        Me.grpOut.PerformLayout()
        Me.fraEventi.ResumeLayout(False)
        Me._picDocument_6.ResumeLayout(False)
        Me.grpTast.ResumeLayout(False)
        Me.grpTast.PerformLayout()
        Me.fraTastiFunzione.ResumeLayout(False)
        Me.fraTastiFunzione.PerformLayout()
        Me.fraTastiLed.ResumeLayout(False)
        Me.FraEventiLed.ResumeLayout(False)
        CType(Me.UpDownTastiera, System.ComponentModel.ISupportInitialize).EndInit()
        Me._picDocument_4.ResumeLayout(False)
        Me.grpMod.ResumeLayout(False)
        Me.grpMod.PerformLayout()
        CType(Me.grdModuloIN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraNLinee.ResumeLayout(False)
        Me._picDocument_8.ResumeLayout(False)
        Me.grpModOut.ResumeLayout(False)
        Me.grpModOut.PerformLayout()
        CType(Me.grdModuloOUT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraNUscite.ResumeLayout(False)
        Me._picDocument_2.ResumeLayout(False)
        Me.grpPart.ResumeLayout(False)
        Me.grpPart.PerformLayout()
        Me.frmParOpz.ResumeLayout(False)
        Me._picDocument_3.ResumeLayout(False)
        Me.grpLin.ResumeLayout(False)
        Me.fraSensibilità.ResumeLayout(False)
        Me.fraSensibilità.PerformLayout()
        CType(Me._UpDownLinea_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._UpDownLinea_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._UpDownLinea_5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraBilanciamento.ResumeLayout(False)
        Me.Picture1.ResumeLayout(False)
        Me._picDocument_18.ResumeLayout(False)
        Me.grpdial.ResumeLayout(False)
        Me.grpdial.PerformLayout()
        Me._picDocument_9.ResumeLayout(False)
        Me.grpUt.ResumeLayout(False)
        Me.grpUt.PerformLayout()
        Me.tabControlUtente.ResumeLayout(False)
        Me.TabPage22.ResumeLayout(False)
        Me.TabPage32.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage33.ResumeLayout(False)
        Me.fraTipoUtente.ResumeLayout(False)
        Me.fraCodiceUtente.ResumeLayout(False)
        Me.fraCodiceUtente.PerformLayout()
        Me._picDocument_11.ResumeLayout(False)
        Me.grpParea.ResumeLayout(False)
        Me.grpParea.PerformLayout()
        Me._picDocument_17.ResumeLayout(False)
        Me.grpCan.ResumeLayout(False)
        Me.grpCan.PerformLayout()
        Me.TabControlChannelType.ResumeLayout(False)
        Me.TabPage28.ResumeLayout(False)
        Me.TabPage27.ResumeLayout(False)
        Me.TabPage29.ResumeLayout(False)
        Me.TabPage30.ResumeLayout(False)
        Me.fraTipoCanale.ResumeLayout(False)
        Me._picDocument_14.ResumeLayout(False)
        Me.grpAz.ResumeLayout(False)
        Me.grpAz.PerformLayout()
        Me._picDocument_15.ResumeLayout(False)
        CType(Me.grdAzioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me._picDocument_13.ResumeLayout(False)
        Me.fraProgOr.ResumeLayout(False)
        Me.grpProgOrCentrale.ResumeLayout(False)
        CType(Me.grdFeste, System.ComponentModel.ISupportInitialize).EndInit()
        Me._picDocument_7.ResumeLayout(False)
        Me.grpIns.ResumeLayout(False)
        Me.grpIns.PerformLayout()
        Me._picDocument_12.ResumeLayout(False)
        Me.grpAscAmb.ResumeLayout(False)
        Me.grpAscAmb.PerformLayout()
        Me._picDocument_0.ResumeLayout(False)
        Me._picDocument_0.PerformLayout()
        Me.groupInfo.ResumeLayout(False)
        Me.groupInfo.PerformLayout()
        Me.TabPage31.ResumeLayout(False)
        Me._picDocument_21.ResumeLayout(False)
        Me.grpLan.ResumeLayout(False)
        Me.infoLan.ResumeLayout(False)
        Me.infoLan.PerformLayout()
        Me.fraPorts.ResumeLayout(False)
        Me.fraPorts.PerformLayout()
        Me.fraNetSett.ResumeLayout(False)
        Me.fraNetSett.PerformLayout()
        Me._picDocument_22.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me._picDocument_23.ResumeLayout(False)
        Me._picDocument_23.PerformLayout()
        CType(Me.ListaSensoriWL, System.ComponentModel.ISupportInitialize).EndInit()
        Me._picDocument_24.ResumeLayout(False)
        Me._picDocument_24.PerformLayout()
        CType(Me.ListaUsciteWL, System.ComponentModel.ISupportInitialize).EndInit()
        Me._picDocument_25.ResumeLayout(False)
        Me._picDocument_25.PerformLayout()
        CType(Me.ListaTelecomandiWL, System.ComponentModel.ISupportInitialize).EndInit()
        Me._picDocument_26.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.IFR_Sen_grp_Filtro.ResumeLayout(False)
        Me.IFR_Sen_grp_Filtro.PerformLayout()
        Me._picDocument_27.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me._picDocument_28.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.CustomTabControl1.ResumeLayout(False)
        Me.TabPage24.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.trvwEvUscita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtArea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAzione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCanale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtConnessione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDialler, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInseritore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLinea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMPE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtModAscolto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNumMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOptTelegest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPartizione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRitAtt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTSF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTastiera, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTempoAllarme, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUscita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUtenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtcliente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainSplitContainer.Panel1.ResumeLayout(False)
        Me.MainSplitContainer.Panel2.ResumeLayout(False)
        Me.MainSplitContainer.ResumeLayout(False)
        Me.TabControlTrees.ResumeLayout(False)
        Me.TabPageCentale.ResumeLayout(False)
        Me.TabPageHardware.ResumeLayout(False)
        Me.SplitContainerContent.Panel1.ResumeLayout(False)
        Me.SplitContainerContent.Panel2.ResumeLayout(False)
        Me.SplitContainerContent.ResumeLayout(False)
        Me.TabControlDocuments.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage13.ResumeLayout(False)
        Me.TabPage14.ResumeLayout(False)
        Me.TabPage15.ResumeLayout(False)
        Me.TabPage16.ResumeLayout(False)
        Me.TabPage17.ResumeLayout(False)
        Me.TabPage18.ResumeLayout(False)
        Me.TabPage19.ResumeLayout(False)
        Me.TabPage20.ResumeLayout(False)
        Me.TabPage21.ResumeLayout(False)
        Me.TabPage34.ResumeLayout(False)
        Me.TabPage35.ResumeLayout(False)
        Me.TabPage36.ResumeLayout(False)
        Me.TabPage37.ResumeLayout(False)
        Me.TabPage38.ResumeLayout(False)
        Me.TabPage39.ResumeLayout(False)
        Me.TabPage40.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.lblInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblNet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DipSwitch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDnCanale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownArea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownLinea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownNumMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownTSF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownUscita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownUtentePartizioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
