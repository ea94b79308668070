''' <summary>
''' Creates the application's XML settings file, with its defaults, when it does not exist yet.
''' </summary>
Module B01_Settings
    Public Sub CreateSettings()
        'path for application's XML file, in the folder that Form1_Load creates
        Form1.settingsxml = System.IO.Path.GetFullPath(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\" & Form1.CompanyFolder & "\" & Form1.AppFolder & "\" & "Settings.xml")
        If Not System.IO.File.Exists(Form1.settingsxml) Then
            Dim xml As New Xml.XmlDocument
            xml.LoadXml("<Data><WinLeft>100</WinLeft><WinTop>100</WinTop><WinWidth>700</WinWidth><WinHeight>214</WinHeight>" &
                        "<set001>0</set001><set002>0</set002><set004></set004></Data>")
            xml.Save(Form1.settingsxml)
        End If
    End Sub
End Module
