''' <summary>
''' Help > Preferences (Preferences1), Help > About (Startup1) and the Edit menu.
''' </summary>
Public Class PreferencesTests

    <Fact>
    Public Sub PreferencesAreSavedUsedAndReopenWhereLeft()
        NewHome()
        Run(Sub()
                Dim f = OpenForm1()
                f.PreferencesToolStripMenuItem.PerformClick()
                Dim p = Forms.Preferences1
                ' Opening Preferences sets FormPBox1 to "1", the flag that
                ' Preferences1_FormClosing clears.
                Assert.Equal("1", f.FormPBox1.Text)
                p.CheckBox1.Checked = True
                p.TextBox1.Text = "Marked"
                p.TextBox2.Text = Folder
                ' SaveButton1 writes the check box as "1" and both texts into the XML file and
                ' then calls ReadSettings, so the file and B02_Read's fields must hold the same
                ' three values.
                p.SaveButton1.PerformClick()
                Dim xml As New Xml.XmlDocument
                xml.Load(f.settingsxml)
                Assert.Equal({"1", "Marked", Folder}, {"set001", "set002", "set004"}.Select(Function(n) xml.SelectSingleNode("Data/" & n).InnerText))
                Assert.Equal({"1", "Marked", Folder}, {B02_Read.set001, B02_Read.set002, B02_Read.set004})
                ' Closing keeps only Left and Top, so the test checks the location and not the
                ' size.
                p.Location = New Point(70, 80)
                p.Close()
                Assert.Equal("", f.FormPBox1.Text)
                f.PreferencesToolStripMenuItem.PerformClick()
                Assert.Equal(New Point(70, 80), Forms.Preferences1.Location)
            End Sub)
        ' A second Run starts a new thread with fresh default forms; set002 is now "Marked", which
        ' is neither "" nor "0", so the start text comes from the file.
        Run(Sub() Assert.Equal("Marked", OpenForm1().TextBox1.Text))
    End Sub

    <Fact>
    Public Sub AboutShowsTheAppTextsAndClosesWithItsButton()
        NewHome()
        Run(Sub()
                Dim f = OpenForm1()
                Dim shown As String = Nothing
                ' The About box is modal, so Modal handles it from a timer: it joins the text of
                ' every label and clicks the box's only button, which must leave it hidden.
                Modal(Sub() f.AboutMyAppToolStripMenuItem.PerformClick(),
                      Sub(w)
                          shown = String.Join("|", Controls(w).OfType(Of Label)().Select(Function(l) l.Text))
                          Controls(w).OfType(Of Button)().Single().PerformClick()
                      End Sub)
                For Each expected In {f.AppTitle, f.AppVersion, f.AppCopyright, f.AppDescription}
                    Assert.Contains(expected, shown)
                Next
                Assert.False(Forms.Startup1.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub EditMenuActsOnTheFocusedTextBox()
        NewHome()
        Run(Sub()
                Dim f = OpenForm1()
                ' Cut is expected to be disabled while a combo box has focus and enabled on a text
                ' box; each pump lets the menu state update.
                f.ActiveControl = f.ComboBox1
                Pump()
                Assert.False(f.CutToolStripMenuItem.Enabled)
                f.ActiveControl = f.TextBox1
                Pump()
                Assert.True(f.CutToolStripMenuItem.Enabled)
                f.SelectAllToolStripMenuItem.PerformClick()
                Assert.Equal("Hello, world!", f.TextBox1.SelectedText)
                f.CutToolStripMenuItem.PerformClick()
                Assert.Equal("", f.TextBox1.Text)
                Pump()
                ' Undo after Cut brings back the default start text; then Copy and Paste carry
                ' "Copied" through the clipboard into the emptied box.
                f.UndoToolStripMenuItem.PerformClick()
                Assert.Equal("Hello, world!", f.TextBox1.Text)
                f.TextBox1.Text = "Copied"
                f.SelectAllToolStripMenuItem.PerformClick()
                f.CopyToolStripMenuItem.PerformClick()
                f.TextBox1.Text = ""
                f.PasteToolStripMenuItem.PerformClick()
                Assert.Equal("Copied", f.TextBox1.Text)
            End Sub)
    End Sub
End Class
