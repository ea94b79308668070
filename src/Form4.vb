''' <summary>
''' Export window: saves the chosen image with its watermark through Form1's hidden Save button.
''' </summary>
Public Class Form4

    Private Sub SaveButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton4.Click
        Form1.SaveButton1.PerformClick()
    End Sub

    Private Sub Form4_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'clear the open flag that Export sets
        Form1.Form4Box1.Text = ""
    End Sub
End Class
