<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PathBox1 = New System.Windows.Forms.TextBox()
        Me.SaveButton4 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Image:"
        '
        'PathBox1
        '
        Me.PathBox1.Location = New System.Drawing.Point(12, 35)
        Me.PathBox1.Name = "PathBox1"
        Me.PathBox1.ReadOnly = True
        Me.PathBox1.Size = New System.Drawing.Size(360, 20)
        Me.PathBox1.TabIndex = 1
        Me.PathBox1.TabStop = False
        '
        'SaveButton4
        '
        Me.SaveButton4.Location = New System.Drawing.Point(282, 65)
        Me.SaveButton4.Name = "SaveButton4"
        Me.SaveButton4.Size = New System.Drawing.Size(90, 23)
        Me.SaveButton4.TabIndex = 0
        Me.SaveButton4.Text = "Save as JPEG"
        Me.SaveButton4.UseVisualStyleBackColor = True
        '
        'Form4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(385, 100)
        Me.Controls.Add(Me.SaveButton4)
        Me.Controls.Add(Me.PathBox1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form4"
        Me.ShowInTaskbar = False
        Me.Text = "Export"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PathBox1 As System.Windows.Forms.TextBox
    Friend WithEvents SaveButton4 As System.Windows.Forms.Button
End Class
