''' <summary>
''' About box: Form1's title, version, copyright and description.
''' </summary>
Public Class Startup1

    Private Sub Startup1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & Form1.AppTitle
        TitleLabel1.Text = Form1.AppTitle
        VersionLabel1.Text = "Version " & Form1.AppVersion
        CopyrightLabel1.Text = Form1.AppCopyright
        DescriptionLabel1.Text = Form1.AppDescription
    End Sub
End Class
