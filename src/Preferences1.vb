''' <summary>
''' Preferences window: shows and saves the preferences that B02_Read reads from the settings file.
''' </summary>
Public Class Preferences1

    Private Sub Preferences1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckBox1.Checked = (B02_Read.set001 = "1")
        TextBox1.Text = B02_Read.set002
        TextBox2.Text = B02_Read.set004
    End Sub

    Private Sub SaveButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton1.Click
        'save preferences
        Dim xml As New Xml.XmlDocument
        Try
            xml.Load(Form1.settingsxml)
            If CheckBox1.Checked = True Then
                xml.SelectSingleNode("Data/set001").InnerText = "1"
            Else
                xml.SelectSingleNode("Data/set001").InnerText = "0"
            End If
            xml.SelectSingleNode("Data/set002").InnerText = TextBox1.Text
            xml.SelectSingleNode("Data/set004").InnerText = TextBox2.Text
            xml.Save(Form1.settingsxml)
            'the Help menu and the Open dialog use the new values from now on
            B02_Read.ReadSettings()
        Catch ex As Exception
            MsgBox("Application has encountered an error in reading its file")
        End Try
    End Sub

    Private Sub Preferences1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'clear the open flag and keep the place for the next opening
        Form1.FormPBox1.Text = ""
        Form1.FormPLBox1.Text = Me.Left
        Form1.FormPTBox1.Text = Me.Top
    End Sub
End Class
