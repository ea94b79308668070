''' <summary>
''' File > Open, the sample images and the Image list window (Form3).
''' </summary>
Public Class ImageListTests

    <Fact>
    Public Sub OpenListsAFileOnceAndCancelAddsNothing()
        NewHome()
        Run(Sub()
                Dim f = OpenForm1()
                Dim path = MakeImage("a.png", Imaging.ImageFormat.Png)
                ' ChooseFile answers the Open dialog; the full path goes into ListView1's second
                ' column, and the file name goes into ComboBox2 after the placeholder at index 0.
                ChooseFile(Sub() f.OpenToolStripMenuItem.PerformClick(), path)
                Assert.Equal(path, f.ListView1.Items(0).SubItems(1).Text)
                Assert.Equal("a.png", f.ComboBox2.Items(1))
                ' Opening the same path again from the toolbar is refused with a message, and a
                ' Nothing path cancels the dialog, so the list keeps one row and the combo keeps
                ' two entries.
                Assert.Equal("The selected file is already listed",
                             Message(Sub() ChooseFile(Sub() f.OpenToolStripButton.PerformClick(), path)))
                ChooseFile(Sub() f.OpenToolStripButton.PerformClick(), Nothing)
                Assert.Equal(1, f.ListView1.Items.Count)
                Assert.Equal(2, f.ComboBox2.Items.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub ChoosingASampleImageShowsItsSizeAndFormat()
        NewHome()
        Run(Sub()
                Dim f = OpenForm1()
                Ready(f, MakeImage("a.png", Imaging.ImageFormat.Png))
                ' The label shows the chosen image's size and format; the second image is 200 x
                ' 100 so the test can see the label follow each new choice rather than keep
                ' MakeImage's default size.
                Assert.Equal("Dimensions: 400 x 300 px  Format: PNG", f.Label4.Text)
                Ready(f, MakeImage("b.jpg", Imaging.ImageFormat.Jpeg, 200, 100))
                Assert.Equal("Dimensions: 200 x 100 px  Format: JPEG", f.Label4.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ImageListShowsTheFilesBlocksOpenAndReopensWhereLeft()
        NewHome()
        Run(Sub()
                Dim f = OpenForm1()
                Dim a = MakeImage("a.png", Imaging.ImageFormat.Png)
                ChooseFile(Sub() f.OpenToolStripMenuItem.PerformClick(), a)
                ChooseFile(Sub() f.OpenToolStripMenuItem.PerformClick(), MakeImage("b.bmp", Imaging.ImageFormat.Bmp))
                Pump()
                ' ListButton1 fills Form3's ListView3 with one row per listed file, with the name
                ' first and the full path in the second column.
                f.ListButton1.PerformClick()
                Dim list = Forms.Form3.ListView3
                Assert.Equal(2, list.Items.Count)
                Assert.Equal("a.png", list.Items(0).Text)
                Assert.Equal(a, list.Items(0).SubItems(1).Text)
                Assert.Equal("b.bmp", list.Items(1).Text)
                ' Open is refused while the Image list is open; after it closes, Form3_FormClosing
                ' has kept its place, so the next opening returns to (60, 420) and also shows the
                ' third file.
                Assert.Equal("Please close the Image list", Message(Sub() f.OpenToolStripMenuItem.PerformClick()))
                Forms.Form3.Location = New Point(60, 420)
                Forms.Form3.Close()
                ChooseFile(Sub() f.OpenToolStripMenuItem.PerformClick(), MakeImage("c.png", Imaging.ImageFormat.Png))
                Assert.Equal(3, f.ListView1.Items.Count)
                f.ListButton1.PerformClick()
                Assert.Equal(New Point(60, 420), Forms.Form3.Location)
                Assert.Equal(3, Forms.Form3.ListView3.Items.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub ImageListIsRefusedWhileTheCanvasIsOpen()
        NewHome()
        Run(Sub()
                Dim f = OpenForm1()
                ShowCanvas(f, MakeImage("a.png", Imaging.ImageFormat.Png))
                ' The canvas and the Image list are kept apart: while Form2 is open, the list
                ' button only shows a message.
                Assert.Equal("Please close the Canvas window", Message(Sub() f.ListButton1.PerformClick()))
            End Sub)
    End Sub
End Class
