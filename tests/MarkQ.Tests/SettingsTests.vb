''' <summary>
''' The settings file (B01_Settings, B02_Read) and the Set gate that IsInteger serves.
''' </summary>
Public Class SettingsTests

    <Fact>
    Public Sub FirstStartWritesDefaultsAndStartText()
        NewHome()
        Run(Sub()
                Dim f = OpenForm1()
                Dim xml As New Xml.XmlDocument
                xml.Load(f.settingsxml)
                ' CreateSettings writes set001 and set002 as "0", and a set002 of "0" makes the
                ' start text fall back to "Hello, world!".
                Assert.Equal("0", xml.SelectSingleNode("Data/set001").InnerText)
                Assert.Equal("Hello, world!", f.TextBox1.Text)
                ' The file is edited between the two runs, so the second start shows that it reads
                ' set002 from the file.
                xml.SelectSingleNode("Data/set002").InnerText = "Sample"
                xml.Save(f.settingsxml)
            End Sub)
        Run(Sub() Assert.Equal("Sample", OpenForm1().TextBox1.Text))
    End Sub

    <Fact>
    Public Sub MovingTheWindowIsWhereTheNextStartOpens()
        NewHome()
        Run(Sub()
                Dim f = OpenForm1()
                f.Left = 321
                f.Top = 234
                ' ReadSettings reads only the file, so the new Left and Top must already be saved
                ' there after the window moves, and the next start opens at that point.
                B02_Read.ReadSettings()
                Assert.Equal("321", B02_Read.set0a)
                Assert.Equal("234", B02_Read.set0b)
            End Sub)
        Run(Sub()
                Dim f = OpenForm1()
                Assert.Equal(New Point(321, 234), f.Location)
            End Sub)
    End Sub

    <Fact>
    Public Sub SetNeedsAWholeSizeAndAnOpacityFrom1To100()
        NewHome()
        Run(Sub()
                Dim f = OpenForm1()
                Ready(f, MakeImage("a.png", Imaging.ImageFormat.Png))
                ' With the size 72 from Ready, "50%" enables Set; a size that is not a whole
                ' number, or an opacity of "0%" outside 1 to 100, disables it.
                f.ToolStripComboBox3.Text = "50%"
                Pump()
                Assert.True(f.SetButton1.Enabled)
                f.ToolStripComboBox2.Text = "abc"
                Pump()
                Assert.False(f.SetButton1.Enabled)
                f.ToolStripComboBox2.Text = "72"
                f.ToolStripComboBox3.Text = "0%"
                Pump()
                Assert.False(f.SetButton1.Enabled)
            End Sub)
    End Sub
End Class
