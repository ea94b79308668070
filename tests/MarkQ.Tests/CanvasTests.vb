''' <summary>
''' Set, the canvas window (Form2) and File > Export (Form4).
''' </summary>
Public Class CanvasTests

    <Fact>
    Public Sub SetShowsTheImageOrReportsItMissing()
        ' NewHome gives each test an empty ApplicationData and picture folder, so no settings or
        ' images from an earlier test can reach this one.
        NewHome()
        Run(Sub()
                Dim f = OpenForm1()
                ShowCanvas(f, MakeImage("a.png", Imaging.ImageFormat.Png))
                Assert.Equal("Canvas: a.png", Forms.Form2.Text)
                ' MakeImage makes 400 x 300 images by default, so a picture box of exactly that
                ' size shows that the canvas uses the image's own pixel size.
                Assert.Equal(New Size(400, 300), Forms.Form2.PictureBox2.Size)
                Dim gone = MakeImage("gone.png", Imaging.ImageFormat.Png)
                ' The image is listed and chosen while it still exists and only then deleted, so
                ' Set gets past Open and reaches its own file check.
                Ready(f, gone)
                IO.File.Delete(gone)
                Assert.Equal("The selected image cannot be found", Message(Sub() f.SetButton1.PerformClick()))
            End Sub)
    End Sub

    <Fact>
    Public Sub ColourIsPaintedAndABadOpacityFallsBack()
        NewHome()
        Run(Sub()
                Dim f = OpenForm1()
                Ready(f, MakeImage("a.png", Imaging.ImageFormat.Png))
                ' The entry at index 51 is expected to colour the cPictureBox1 swatch red; the
                ' snapshot's 100 x 60 top left corner, where the watermark starts at (0, 0), is
                ' then searched for any reddish pixel on the white image.
                f.ComboBox1.SelectedIndex = 51
                Assert.Equal(Color.Red, f.cPictureBox1.BackColor)
                f.SetButton1.PerformClick()
                Pump()
                Dim shot = Snapshot(Forms.Form2.PictureBox2)
                Assert.Contains(Enumerable.Range(0, 100).SelectMany(Function(x) Enumerable.Range(0, 60).Select(Function(y) shot.GetPixel(x, y))),
                                Function(c) c.R > 200 And c.G < 200 And c.B < 200)
                ' Setting the opacity to "abc" shows the error box during the assignment itself;
                ' afterwards the size is expected to be 48 rather than the 72 Ready chose, and the
                ' brush black.
                Assert.StartsWith("An error has occured with given watermark settings.", Message(Sub() f.ToolStripComboBox3.Text = "abc"))
                Assert.Equal(48, f.mySize)
                Assert.Same(Brushes.Black, f.myBrush)
            End Sub)
    End Sub

    <Fact>
    Public Sub MousePlacesTheWatermarkTopLeftResetsItAndGridDraws()
        NewHome()
        Run(Sub()
                Dim f = OpenForm1()
                ShowCanvas(f, MakeImage("a.png", Imaging.ImageFormat.Png))
                Dim pb = Forms.Form2.PictureBox2
                ' OnMouseDown is protected, so it is called through reflection to give the handler
                ' a left-button press at (30, 40) without a real mouse.
                GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(pb, {New MouseEventArgs(MouseButtons.Left, 1, 30, 40, 0)})
                Assert.Equal("30", f.EndXBox1.Text)
                Assert.Equal("40", f.EndYBox1.Text)
                ' The menu item is expected to set PositionBox1 to "1"; the next paint of Form2
                ' then resets X, Y and the flag to "0", and Pump lets that paint run.
                f.SetTopLeftToolStripMenuItem.PerformClick()
                Pump()
                Assert.Equal("0", f.EndXBox1.Text)
                Assert.Equal("0", f.EndYBox1.Text)
                Assert.Equal("0", f.PositionBox1.Text)
                ' (100, 250) is on the x = 100 grid line and away from the watermark, so it stays
                ' white until CheckBox1 turns on the 50 px grid and the repaint draws gray there.
                Assert.Equal(Color.White.ToArgb(), Snapshot(pb).GetPixel(100, 250).ToArgb())
                f.CheckBox1.Checked = True
                Pump()
                Assert.NotEqual(Color.White.ToArgb(), Snapshot(pb).GetPixel(100, 250).ToArgb())
            End Sub)
    End Sub

    <Fact>
    Public Sub SetReopensTheCanvasWhereItWasLeft()
        NewHome()
        Run(Sub()
                Dim f = OpenForm1()
                ShowCanvas(f, MakeImage("a.png", Imaging.ImageFormat.Png))
                ' Form2_FormClosing keeps left, top, width and height in Form1's boxes and empties
                ' Form2Box1; the next Set is expected to place the window there and set the flag
                ' back to "1".
                Forms.Form2.Location = New Point(50, 400)
                Forms.Form2.Close()
                Assert.Equal("", f.Form2Box1.Text)
                f.SetButton1.PerformClick()
                Pump()
                Assert.Equal(New Point(50, 400), Forms.Form2.Location)
                Assert.Equal("1", f.Form2Box1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExportSavesTheWatermarkedJpeg()
        NewHome()
        Run(Sub()
                Dim f = OpenForm1()
                Dim path = MakeImage("a.png", Imaging.ImageFormat.Png)
                ShowCanvas(f, path)
                ' Preferences is opened first so the test can show that Export closes it, which
                ' empties FormPBox1.
                f.PreferencesToolStripMenuItem.PerformClick()
                f.ExportToolStripMenuItem.PerformClick()
                Assert.Equal("", f.FormPBox1.Text)
                Assert.Equal(path, Forms.Form4.PathBox1.Text)
                Dim saved = IO.Path.Combine(Folder, "out.jpg")
                ' Form4's button clicks Form1's hidden Save, and ChooseFile answers the save
                ' dialog with out.jpg.
                ChooseFile(Sub() Forms.Form4.SaveButton4.PerformClick(), saved)
                Using b As New Bitmap(saved)
                    Assert.Equal(Imaging.ImageFormat.Jpeg, b.RawFormat)
                    Assert.Contains(Enumerable.Range(0, 100).SelectMany(Function(x) Enumerable.Range(0, 60).Select(Function(y) b.GetPixel(x, y))),
                                    Function(c) c.R < 200)
                    ' The watermark corner must hold a darker pixel, while the far corner at (380,
                    ' 280) stays close to the white background, even with JPEG loss.
                    Assert.True(b.GetPixel(380, 280).R > 245)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub Set1ClosesTheCanvasWhenTheImageIsGone()
        NewHome()
        Run(Sub()
                Dim f = OpenForm1()
                Dim path = MakeImage("a.png", Imaging.ImageFormat.Png)
                Ready(f, path)
                ' set1 is called directly instead of through the button; once the file is deleted
                ' it must show the message and close the canvas, which empties Form2Box1 through
                ' Form2_FormClosing.
                f.set1()
                Pump()
                Assert.Equal("Canvas: a.png", Forms.Form2.Text)
                IO.File.Delete(path)
                Assert.Equal("The selected image cannot be found", Message(Sub() f.set1()))
                Assert.Equal("", f.Form2Box1.Text)
            End Sub)
    End Sub
End Class
