''' <summary>
''' Image list window: one row per listed file, which Form1's Image list button fills.
''' </summary>
Public Class Form3

    Private Sub Form3_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'clear the open flag and keep the place for the next opening
        Form1.Form3Box1.Text = ""
        Form1.Form3LBox1.Text = Me.Left
        Form1.Form3TBox1.Text = Me.Top
        Form1.Form3WBox1.Text = Me.Width
        Form1.Form3HBox1.Text = Me.Height
    End Sub
End Class
