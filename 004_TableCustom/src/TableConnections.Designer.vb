<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TableConnections
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panelTable = New System.Windows.Forms.Panel()
        Me.txtboxCell = New System.Windows.Forms.TextBox()
        Me.cmbboxCell = New System.Windows.Forms.ComboBox()
        Me.UserControl11 = New cellCheck.checkCell()
        Me.panelTable.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelTable
        '
        Me.panelTable.AutoScroll = True
        Me.panelTable.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.panelTable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelTable.Controls.Add(Me.UserControl11)
        Me.panelTable.Controls.Add(Me.txtboxCell)
        Me.panelTable.Controls.Add(Me.cmbboxCell)
        Me.panelTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelTable.Location = New System.Drawing.Point(0, 0)
        Me.panelTable.Name = "panelTable"
        Me.panelTable.Size = New System.Drawing.Size(537, 291)
        Me.panelTable.TabIndex = 0
        '
        'txtboxCell
        '
        Me.txtboxCell.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtboxCell.Location = New System.Drawing.Point(141, 25)
        Me.txtboxCell.Name = "txtboxCell"
        Me.txtboxCell.Size = New System.Drawing.Size(68, 20)
        Me.txtboxCell.TabIndex = 1
        Me.txtboxCell.Visible = False
        '
        'cmbboxCell
        '
        Me.cmbboxCell.FormattingEnabled = True
        Me.cmbboxCell.Location = New System.Drawing.Point(141, 51)
        Me.cmbboxCell.Name = "cmbboxCell"
        Me.cmbboxCell.Size = New System.Drawing.Size(68, 21)
        Me.cmbboxCell.TabIndex = 0
        Me.cmbboxCell.Visible = False
        '
        'UserControl11
        '
        Me.UserControl11.Location = New System.Drawing.Point(121, 99)
        Me.UserControl11.Name = "UserControl11"
        Me.UserControl11.Size = New System.Drawing.Size(154, 33)
        Me.UserControl11.TabIndex = 2
        Me.UserControl11.value = False
        Me.UserControl11.Visible = False
        '
        'TableConnections
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.panelTable)
        Me.Name = "TableConnections"
        Me.Size = New System.Drawing.Size(537, 291)
        Me.panelTable.ResumeLayout(False)
        Me.panelTable.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panelTable As System.Windows.Forms.Panel
    Friend WithEvents txtboxCell As System.Windows.Forms.TextBox
    Friend WithEvents cmbboxCell As System.Windows.Forms.ComboBox
    Friend WithEvents UserControl11 As cellCheck.checkCell

End Class
