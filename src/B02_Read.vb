''' <summary>
''' Reads the application's XML settings file into the values the windows use.
''' </summary>
Module B02_Read
    'window position
    Public set0a As String
    Public set0b As String
    '"1" opens the Help menu's web pages without asking
    Public set001 As String
    'watermark text at start; "" or "0" gives the default text
    Public set002 As String
    'folder the Open dialog starts in
    Public set004 As String

    Public Sub ReadSettings()
        Dim xml As New Xml.XmlDocument
        xml.Load(Form1.settingsxml)
        set0a = xml.SelectSingleNode("Data/WinLeft").InnerText
        set0b = xml.SelectSingleNode("Data/WinTop").InnerText
        set001 = xml.SelectSingleNode("Data/set001").InnerText
        set002 = xml.SelectSingleNode("Data/set002").InnerText
        set004 = xml.SelectSingleNode("Data/set004").InnerText
    End Sub

    'True for a whole number such as "72"
    Public Function IsInteger(ByVal text As String) As Boolean
        Dim number As Integer
        Return Integer.TryParse(text, number)
    End Function
End Module
