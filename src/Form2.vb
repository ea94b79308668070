''' <summary>
''' Canvas window: shows the chosen image at its own pixel size, with the watermark painted over it
''' at the point that Form1's Save draws it.
''' </summary>
Public Class Form2

    Private Sub PictureBox2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox2.Paint
        If PictureBox2.Image Is Nothing Then Exit Sub
        'Watermark > Set Watermark at Top Left
        If Form1.PositionBox1.Text = "1" Then
            Form1.EndXBox1.Text = "0"
            Form1.EndYBox1.Text = "0"
            Form1.PositionBox1.Text = "0"
        End If
        'grid every 50 px
        If Form1.CheckBox1.Checked = True Then
            For x = 0 To PictureBox2.Image.Width Step 50
                e.Graphics.DrawLine(Pens.Gray, x, 0, x, PictureBox2.Image.Height)
            Next
            For y = 0 To PictureBox2.Image.Height Step 50
                e.Graphics.DrawLine(Pens.Gray, 0, y, PictureBox2.Image.Width, y)
            Next
        End If
        e.Graphics.DrawString(Form1.myText, Form1.myFont, Form1.myBrush, CInt(Form1.EndXBox1.Text), CInt(Form1.EndYBox1.Text))
    End Sub

    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown, PictureBox2.MouseMove
        'place the watermark's top left where the picture is clicked or dragged to
        If e.Button = MouseButtons.Left Then
            Form1.EndXBox1.Text = e.X
            Form1.EndYBox1.Text = e.Y
            PictureBox2.Invalidate()
        End If
    End Sub

    Private Sub Form2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'clear the open flag and keep the place for the next Set
        Form1.Form2Box1.Text = ""
        Form1.Form2LBox1.Text = Me.Left
        Form1.Form2TBox1.Text = Me.Top
        Form1.Form2WBox1.Text = Me.Width
        Form1.Form2HBox1.Text = Me.Height
    End Sub
End Class
