Partial Class WordsEditingControl
    Inherits cellBaseControl


    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'WordsEditingControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Name = "WordsEditingControl"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
