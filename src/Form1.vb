''' <summary>
''' Main window of an image watermarking tool: it keeps a list of chosen image files, lets the user
''' pick font, size, opacity and colour, and shows the watermark in a separate canvas window before
''' saving the marked image as JPEG. Opened files are added to ListView1 and, in parallel, to
''' ComboBox2 after a placeholder item at index 0, so ComboBox2 index n maps to ListView1 item n-1.
''' MarkButton1 turns the control values into the shared myFont, myBrush, mySize and myOpacity
''' fields, and SetButton1 or set1 loads the selected file into myPic for the canvas. Hidden text
''' boxes such as Form2Box1 and Form3Box1 hold "1" while a companion window is open and gate what
''' other handlers may do. Timers poll the controls to enable menu items and buttons, and the window
''' position and size are written back to the settings XML as the user moves or resizes the form.
''' </summary>
Public Class Form1
    'Global variables
    Public CompanyFolder As String = "BelteZo"
    ''' <summary>
    ''' Name of the subfolder created inside CompanyFolder.
    ''' </summary>
    Public AppFolder As String = "MarQ"

    ''' <summary>
    ''' Used as the window caption and as the program name in error messages.
    ''' </summary>
    Public AppTitle As String = "MarQ"
    Public AppVersion As String = "1.0.1"
    Public AppCopyright As String = "2011 © BelteZo"
    Public AppDescription As String = "MarQ is a simple Windows application that can be used to watermark images with text."
    'Path for application's XML file
    Public settingsxml As String

    ''' <summary>
    ''' Set to zero at load; the blinking label is driven by blinkStep instead.
    ''' </summary>
    Private blink1 As Boolean
    ''' <summary>
    ''' Bitmap currently shown on the canvas; it is replaced on each selection, and SaveButton1
    ''' draws the watermark directly into it.
    ''' </summary>
    Private myPic As System.Drawing.Image
    ''' <summary>
    ''' Full path of the file behind myPic, passed to the export window.
    ''' </summary>
    Private myPath As String
    Private myName As String
    ''' <summary>
    ''' Watermark text copied from TextBox1 by MarkButton1.
    ''' </summary>
    Public myText As String
    ''' <summary>
    ''' Font built by MarkButton1 from the font and size combo boxes, or Arial 48 when building
    ''' fails.
    ''' </summary>
    Public myFont As System.Drawing.Font
    ''' <summary>
    ''' Solid brush whose alpha comes from OpacityBox1 and whose colour comes from cPictureBox1.
    ''' </summary>
    Public myBrush As System.Drawing.Brush
    Public myColor As System.Drawing.Color
    ''' <summary>
    ''' Font size; taken from ToolStripComboBox2 when IsInteger accepts its text, otherwise 20, or
    ''' 48 on the error fallback.
    ''' </summary>
    Public mySize As Integer
    ''' <summary>
    ''' Percentage from ToolStripComboBox3, or 100 when that text is not accepted by IsInteger.
    ''' </summary>
    Public myOpacity As Double

    ''' <summary>
    ''' Startup: ends the program when the clock falls outside the allowed window, makes sure the
    ''' settings folders and file exist, restores the window position, fills the font list and sets
    ''' every combo box to its first entry.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'check expired trial version
        Dim ExpiryDate As New Date(1980, 1, 1, 0, 0, 0)
        ' The elapsed seconds since a fixed reference date in the code are compared with two
        ' constants; End stops the process at once, without raising FormClosing.
        Dim eTime As Date = Date.Now
        Dim dTime As TimeSpan = eTime.Subtract(ExpiryDate)
        ' TotalSeconds is a Double, so assigning it to ULong rounds it to a whole number of
        ' seconds.
        Dim SBC As ULong = dTime.TotalSeconds
        ' The program continues only when the count lies in the half-open range from the lower
        ' constant up to, but not including, the upper one.
        If SBC >= 1012605480 Then
            End
        ElseIf SBC < 1004743080 Then
            End
        End If

        'check if application's folder in ApplicationData exists
        Dim FixForOSTypes As String
        ' The folders are built in order, parent first and then the application subfolder, each
        ' only when missing.
        Dim FixForOSTypes2 As String
        ' GetFullPath normalises the joined ApplicationData path before the existence check.
        FixForOSTypes = System.IO.Path.GetFullPath(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\" & CompanyFolder)
        If Not System.IO.Directory.Exists(FixForOSTypes) Then My.Computer.FileSystem.CreateDirectory(FixForOSTypes)
        FixForOSTypes2 = System.IO.Path.GetFullPath(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\" & CompanyFolder & "\" & AppFolder)
        If Not System.IO.Directory.Exists(FixForOSTypes2) Then My.Computer.FileSystem.CreateDirectory(FixForOSTypes2)

        'check if application's settings file exists
        B01_Settings.CreateSettings()
        'set window title
        Me.Text = AppTitle
        ' CreateSettings runs first, then ReadSettings loads the stored values, of which set0a and
        ' set0b give the saved left and top position.
        B02_Read.ReadSettings()
        ' The form is placed at the saved left and top coordinates.
        Me.Left = B02_Read.set0a
        Me.Top = B02_Read.set0b

        'installed font on computer
        ToolStripComboBox1.Items.Add("- Watermark font -")
        ' Index 0 of the font list is a placeholder, so each real font sits at its family's
        ' position plus one.
        Dim Family As System.Drawing.FontFamily
        Dim MyFonts As New System.Drawing.Text.InstalledFontCollection
        ' Each installed font family is added by name in the order InstalledFontCollection returns
        ' them.
        For Each Family In MyFonts.Families
            ToolStripComboBox1.Items.Add(Family.Name)
        Next Family
        'combobox indices
        ToolStripComboBox1.SelectedIndex = 0
        ' Starting at index 0 puts the size, opacity and colour lists on their first entries; the
        ' ToolStripComboBox3 change handler copies that first entry into OpacityBox1.
        ToolStripComboBox2.SelectedIndex = 0
        ToolStripComboBox3.SelectedIndex = 0
        ToolStripComboBox4.SelectedIndex = 0

        ' Colour index 0 sets the colour swatch to black through ComboBox1_SelectedIndexChanged.
        ComboBox1.SelectedIndex = 0
        ' This placeholder keeps index 0 of ComboBox2 from matching any file, which is why other
        ' handlers subtract one when indexing ListView1.
        ComboBox2.Items.Add("- Sample images ")
        ComboBox2.SelectedIndex = 0

        'set sample image listview columns widths
        ListView1.AutoResizeColumn(0, ColumnHeaderAutoResizeStyle.HeaderSize)

        'initial textbox
        If B02_Read.set002 = "" Or B02_Read.set002 = "0" Then
            ' An empty or "0" stored value stands for no saved text, so a default greeting is
            ' used.
            TextBox1.Text = "Hello, world!"
        Else
            TextBox1.Text = B02_Read.set002
        End If

        'for blink effect
        blink1 = 0

    End Sub

    ''' <summary>
    ''' Saves the final width and height after a resize by rewriting the WinWidth and WinHeight
    ''' elements under the Data root of the settings file.
    ''' </summary>
    Private Sub Form1_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        'save window size
        Dim xml As New Xml.XmlDocument
        ' A missing file shows a message; any other failure, including a missing element that
        ' leaves a node Nothing, is swallowed and nothing is saved.
        Try
            'Load XML document
            xml.Load(settingsxml)
            'Select elements
            Dim widthNode As Xml.XmlNode = xml.SelectSingleNode("Data/WinWidth")
            Dim heightNode As Xml.XmlNode = xml.SelectSingleNode("Data/WinHeight")
            'Save forms' data
            widthNode.InnerText = Me.Width
            heightNode.InnerText = Me.Height
            'Save XML file
            xml.Save(settingsxml)
        Catch ex As System.IO.FileNotFoundException
            MsgBox("Application has encountered an error in reading its file")
        Catch ex As Exception
        Finally


        End Try
    End Sub
    ''' <summary>
    ''' Saves the position on every move by reloading the settings file, updating WinLeft and WinTop
    ''' and saving it again.
    ''' </summary>
    Private Sub Form1_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        'save window position
        Dim xml As New Xml.XmlDocument
        ' As with resizing, only FileNotFoundException is reported; other errors leave the file
        ' unchanged without notice.
        Try
            'Load XML document
            xml.Load(settingsxml)
            'Select elements
            Dim leftNode As Xml.XmlNode = xml.SelectSingleNode("Data/WinLeft")
            Dim topNode As Xml.XmlNode = xml.SelectSingleNode("Data/WinTop")
            'Save forms' data
            leftNode.InnerText = Me.Left
            topNode.InnerText = Me.Top
            'Save XML file
            xml.Save(settingsxml)
        Catch ex As System.IO.FileNotFoundException
            MsgBox("Application has encountered an error in reading its file")
        Catch ex As Exception
        Finally


        End Try

    End Sub
    ''' <summary>
    ''' Quits the application through the menu.
    ''' </summary>
    Private Sub QuitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitToolStripMenuItem.Click
        Application.Exit()

    End Sub
    ''' <summary>
    ''' The four web menu items share one rule: when the stored set001 value is "1" the page opens
    ''' straight away in the default handler, otherwise the user must confirm with Yes first.
    ''' </summary>
    Private Sub MyAppsWebsiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyAppsWebsiteToolStripMenuItem.Click
        'redirect to app developer webpage
        'ie security zone
        If B02_Read.set001 = "1" Then
            Process.Start("http://www.marq-site.example/quicktime/eng/marq.php")
        Else
            If MessageBox.Show("Access developer's web site?", "prompt", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                Process.Start("http://www.marq-site.example/quicktime/eng/marq.php")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same confirm-or-open rule as the other web links, for the user guide page.
    ''' </summary>
    Private Sub UsersGuideToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsersGuideToolStripMenuItem.Click
        'redirect to app user guide webpage
        'ie security zone
        If B02_Read.set001 = "1" Then
            Process.Start("http://www.marq-site.example/quicktime/eng/marq/usersguide.php")
        Else
            If MessageBox.Show("Access developer's web site?", "prompt", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                Process.Start("http://www.marq-site.example/quicktime/eng/marq/usersguide.php")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same confirm-or-open rule, for the history section of the main page.
    ''' </summary>
    Private Sub VersionHistoryToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VersionHistoryToolStripMenuItem.Click
        'redirect to app version history webpage
        'ie security zone
        If B02_Read.set001 = "1" Then
            Process.Start("http://www.marq-site.example/quicktime/eng/marq.php#history")
        Else
            If MessageBox.Show("Access developer's web site?", "prompt", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                Process.Start("http://www.marq-site.example/quicktime/eng/marq.php#history")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same confirm-or-open rule, for the support page.
    ''' </summary>
    Private Sub SupportToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SupportToolStripMenuItem.Click
        'redirect to app support webpage
        'ie security zone
        If B02_Read.set001 = "1" Then
            Process.Start("http://support.marq-site.example/?p=2289")
        Else
            If MessageBox.Show("Access developer's web site?", "prompt", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                Process.Start("http://support.marq-site.example/?p=2289")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the preferences window only after the settings file has loaded, so an unreadable file
    ''' shows an error and leaves the window closed.
    ''' </summary>
    Private Sub PreferencesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreferencesToolStripMenuItem.Click
        'bring up application's settings window
        Try
            Dim xml As New Xml.XmlDocument
            xml.Load(settingsxml)
            Preferences1.Show()
            ' With no remembered position, the window is aligned to this form's top and centred
            ' across it; for example Left 100 with Width 800 and a 400-wide window gives 100 + 200
            ' = 300.
            If FormPLBox1.Text = "" Or FormPTBox1.Text = "" Then
                Preferences1.Top = Me.Top
                If Me.Width >= Preferences1.Width Then
                    Preferences1.Left = Me.Left + (Me.Width - Preferences1.Width) / 2
                Else
                    ' When the preferences window is wider, it hangs out evenly on both sides;
                    ' Left 100 with Width 300 and a 400-wide window gives 100 - 50 = 50.
                    Preferences1.Left = Me.Left - (Preferences1.Width - Me.Width) / 2
                End If
            Else
                ' The remembered coordinates are stored as text and converted implicitly, so
                ' non-numeric text throws and lands in the generic catch.
                Preferences1.Left = FormPLBox1.Text
                Preferences1.Top = FormPTBox1.Text
            End If

            ' Marks the preferences window as open so the export command knows to close it.
            FormPBox1.Text = "1"

        Catch ex As System.IO.FileNotFoundException
            MsgBox("An error has occurred reading application's file")
        Catch ex As Exception
            MsgBox("An error has occurred reading application's file")
        Finally
        End Try
    End Sub

    Private Sub AboutMyAppToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMyAppToolStripMenuItem.Click
        'display application about info
        Startup1.ShowDialog()

    End Sub
    ''' <summary>
    ''' The edit commands act on whichever control has focus; RichTextBox and TextBox are separate
    ''' classes, so at most one of the two checks matches.
    ''' </summary>
    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        If TypeOf ActiveControl Is RichTextBox Then _
            DirectCast(ActiveControl, RichTextBox).Cut()

        If TypeOf ActiveControl Is TextBox Then _
            DirectCast(ActiveControl, TextBox).Cut()

    End Sub
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        If TypeOf ActiveControl Is RichTextBox Then _
            DirectCast(ActiveControl, RichTextBox).Copy()

        If TypeOf ActiveControl Is TextBox Then _
            DirectCast(ActiveControl, TextBox).Copy()

    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        If TypeOf ActiveControl Is RichTextBox Then _
            DirectCast(ActiveControl, RichTextBox).Paste()

        If TypeOf ActiveControl Is TextBox Then _
            DirectCast(ActiveControl, TextBox).Paste()

    End Sub
    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        If TypeOf ActiveControl Is RichTextBox Then _
            DirectCast(ActiveControl, RichTextBox).SelectAll()

        If TypeOf ActiveControl Is TextBox Then _
            DirectCast(ActiveControl, TextBox).SelectAll()

    End Sub
    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        If TypeOf ActiveControl Is RichTextBox Then _
            DirectCast(ActiveControl, RichTextBox).Undo()

        If TypeOf ActiveControl Is TextBox Then _
            DirectCast(ActiveControl, TextBox).Undo()

    End Sub
    ''' <summary>
    ''' Only a RichTextBox offers Redo, so a TextBox is not handled here.
    ''' </summary>
    Private Sub RedoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TypeOf ActiveControl Is RichTextBox Then _
            DirectCast(ActiveControl, RichTextBox).Redo()

    End Sub

    ''' <summary>
    ''' Polls focus to enable the edit menu: every item is enabled for a TextBox, with Undo
    ''' following its CanUndo, and every other control, a RichTextBox included, turns them all off.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Enable / disable  various  options in Edit Menu
        If TypeOf ActiveControl Is TextBox Then
            If DirectCast(ActiveControl, TextBox).CanUndo = True Then _
                UndoToolStripMenuItem.Enabled = True Else _
                                    UndoToolStripMenuItem.Enabled = False
            CopyToolStripMenuItem.Enabled = True
            CutToolStripMenuItem.Enabled = True
            PasteToolStripMenuItem.Enabled = True
            SelectAllToolStripMenuItem.Enabled = True

        Else
            CopyToolStripMenuItem.Enabled = False
            CutToolStripMenuItem.Enabled = False
            PasteToolStripMenuItem.Enabled = False
            SelectAllToolStripMenuItem.Enabled = False
            UndoToolStripMenuItem.Enabled = False

        End If

    End Sub
    ''' <summary>
    ''' Opens a colour picker and puts the chosen colour on the swatch; cancelling leaves the old
    ''' colour.
    ''' </summary>
    Private Sub cSelectButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'make a cPictureBox work like a button by clicking on it,
        Dim cColorDialog As New ColorDialog
        If cColorDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            cPictureBox1.BackColor = cColorDialog.Color

        End If
    End Sub

    ''' <summary>
    ''' Maps the colour list position to the swatch colour that MarkButton1 later reads: index 1
    ''' opens a custom picker, index 0 and 2 both give black, and indices 3 to 60 are fixed named
    ''' colours, for example 12 gives Cyan.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        'set backcolor and task to the pictureboxbutton
        If ComboBox1.SelectedIndex = 0 Then
            cPictureBox1.BackColor = Color.Black

        ElseIf ComboBox1.SelectedIndex = 1 Then
            Dim cColorDialog As New ColorDialog
            If cColorDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                cPictureBox1.BackColor = cColorDialog.Color

            End If
        ElseIf (ComboBox1.SelectedIndex = 2) Then
            cPictureBox1.BackColor = Color.Black
        ElseIf (ComboBox1.SelectedIndex = 3) Then
            cPictureBox1.BackColor = Color.White
        ElseIf (ComboBox1.SelectedIndex = 4) Then
            cPictureBox1.BackColor = Color.Aqua
        ElseIf (ComboBox1.SelectedIndex = 5) Then
            cPictureBox1.BackColor = Color.Azure
        ElseIf (ComboBox1.SelectedIndex = 6) Then
            cPictureBox1.BackColor = Color.Beige
        ElseIf (ComboBox1.SelectedIndex = 7) Then
            cPictureBox1.BackColor = Color.Blue
        ElseIf (ComboBox1.SelectedIndex = 8) Then
            cPictureBox1.BackColor = Color.Brown
        ElseIf (ComboBox1.SelectedIndex = 9) Then
            cPictureBox1.BackColor = Color.Chocolate
        ElseIf (ComboBox1.SelectedIndex = 10) Then
            cPictureBox1.BackColor = Color.Coral
        ElseIf (ComboBox1.SelectedIndex = 11) Then
            cPictureBox1.BackColor = Color.Crimson
        ElseIf (ComboBox1.SelectedIndex = 12) Then
            cPictureBox1.BackColor = Color.Cyan
        ElseIf (ComboBox1.SelectedIndex = 13) Then
            cPictureBox1.BackColor = Color.DarkBlue
        ElseIf (ComboBox1.SelectedIndex = 14) Then
            cPictureBox1.BackColor = Color.DarkCyan
        ElseIf (ComboBox1.SelectedIndex = 15) Then
            cPictureBox1.BackColor = Color.DarkGray
        ElseIf (ComboBox1.SelectedIndex = 16) Then
            cPictureBox1.BackColor = Color.DarkGreen
        ElseIf (ComboBox1.SelectedIndex = 17) Then
            cPictureBox1.BackColor = Color.DarkMagenta
        ElseIf (ComboBox1.SelectedIndex = 18) Then
            cPictureBox1.BackColor = Color.DarkOliveGreen
        ElseIf (ComboBox1.SelectedIndex = 19) Then
            cPictureBox1.BackColor = Color.DarkOrange
        ElseIf (ComboBox1.SelectedIndex = 20) Then
            cPictureBox1.BackColor = Color.DarkRed
        ElseIf (ComboBox1.SelectedIndex = 21) Then
            cPictureBox1.BackColor = Color.DarkTurquoise
        ElseIf (ComboBox1.SelectedIndex = 22) Then
            cPictureBox1.BackColor = Color.DimGray
        ElseIf (ComboBox1.SelectedIndex = 23) Then
            cPictureBox1.BackColor = Color.Firebrick
        ElseIf (ComboBox1.SelectedIndex = 24) Then
            cPictureBox1.BackColor = Color.ForestGreen
        ElseIf (ComboBox1.SelectedIndex = 25) Then
            cPictureBox1.BackColor = Color.Gainsboro
        ElseIf (ComboBox1.SelectedIndex = 26) Then
            cPictureBox1.BackColor = Color.Gold
        ElseIf (ComboBox1.SelectedIndex = 27) Then
            cPictureBox1.BackColor = Color.GreenYellow
        ElseIf (ComboBox1.SelectedIndex = 28) Then
            cPictureBox1.BackColor = Color.HotPink
        ElseIf (ComboBox1.SelectedIndex = 29) Then
            cPictureBox1.BackColor = Color.Indigo
        ElseIf (ComboBox1.SelectedIndex = 30) Then
            cPictureBox1.BackColor = Color.Khaki
        ElseIf (ComboBox1.SelectedIndex = 31) Then
            cPictureBox1.BackColor = Color.Lavender
        ElseIf (ComboBox1.SelectedIndex = 32) Then
            cPictureBox1.BackColor = Color.LightBlue
        ElseIf (ComboBox1.SelectedIndex = 33) Then
            cPictureBox1.BackColor = Color.LightCoral
        ElseIf (ComboBox1.SelectedIndex = 34) Then
            cPictureBox1.BackColor = Color.LightCyan
        ElseIf (ComboBox1.SelectedIndex = 35) Then
            cPictureBox1.BackColor = Color.LightGray
        ElseIf (ComboBox1.SelectedIndex = 36) Then
            cPictureBox1.BackColor = Color.LightGreen
        ElseIf (ComboBox1.SelectedIndex = 37) Then
            cPictureBox1.BackColor = Color.LightPink
        ElseIf (ComboBox1.SelectedIndex = 38) Then
            cPictureBox1.BackColor = Color.LightSkyBlue
        ElseIf (ComboBox1.SelectedIndex = 39) Then
            cPictureBox1.BackColor = Color.LightYellow
        ElseIf (ComboBox1.SelectedIndex = 40) Then
            cPictureBox1.BackColor = Color.Lime
        ElseIf (ComboBox1.SelectedIndex = 41) Then
            cPictureBox1.BackColor = Color.Magenta
        ElseIf (ComboBox1.SelectedIndex = 42) Then
            cPictureBox1.BackColor = Color.Maroon
        ElseIf (ComboBox1.SelectedIndex = 43) Then
            cPictureBox1.BackColor = Color.MintCream
        ElseIf (ComboBox1.SelectedIndex = 44) Then
            cPictureBox1.BackColor = Color.Navy
        ElseIf (ComboBox1.SelectedIndex = 45) Then
            cPictureBox1.BackColor = Color.Olive
        ElseIf (ComboBox1.SelectedIndex = 46) Then
            cPictureBox1.BackColor = Color.Orange
        ElseIf (ComboBox1.SelectedIndex = 47) Then
            cPictureBox1.BackColor = Color.Orchid
        ElseIf (ComboBox1.SelectedIndex = 48) Then
            cPictureBox1.BackColor = Color.Pink
        ElseIf (ComboBox1.SelectedIndex = 49) Then
            cPictureBox1.BackColor = Color.Plum
        ElseIf (ComboBox1.SelectedIndex = 50) Then
            cPictureBox1.BackColor = Color.Purple
        ElseIf (ComboBox1.SelectedIndex = 51) Then
            cPictureBox1.BackColor = Color.Red
        ElseIf (ComboBox1.SelectedIndex = 52) Then
            cPictureBox1.BackColor = Color.RosyBrown
        ElseIf (ComboBox1.SelectedIndex = 53) Then
            cPictureBox1.BackColor = Color.Salmon
        ElseIf (ComboBox1.SelectedIndex = 54) Then
            cPictureBox1.BackColor = Color.Silver
        ElseIf (ComboBox1.SelectedIndex = 55) Then
            cPictureBox1.BackColor = Color.SkyBlue
        ElseIf (ComboBox1.SelectedIndex = 56) Then
            cPictureBox1.BackColor = Color.Tan
        ElseIf (ComboBox1.SelectedIndex = 57) Then
            cPictureBox1.BackColor = Color.Turquoise
        ElseIf (ComboBox1.SelectedIndex = 58) Then
            cPictureBox1.BackColor = Color.Wheat
        ElseIf (ComboBox1.SelectedIndex = 59) Then
            cPictureBox1.BackColor = Color.Yellow
        ElseIf (ComboBox1.SelectedIndex = 60) Then
            cPictureBox1.BackColor = Color.YellowGreen
        End If
        ' When the canvas is open and the inputs are valid, the watermark is rebuilt at once so
        ' the canvas follows the new colour.
        If Form2Box1.Text = "1" And SetButton1.Enabled = True Then
            SetButton1.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Polls the lists: the list button needs at least one real image beyond the placeholder, and
    ''' the image selector needs at least one listed file.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        'list button enable
        If ComboBox2.Items.Count >= 2 Then
            ListButton1.Enabled = True
        Else
            ListButton1.Enabled = False
        End If
        'combobox enable
        If ListView1.Items.Count >= 1 Then
            ComboBox2.Enabled = True
        Else
            ComboBox2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Adds one image file to the list while the image-list window is closed; the same logic is
    ''' repeated in OpenToolStripMenuItem_Click.
    ''' </summary>
    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click
        If Form3Box1.Text = "1" Then
            MsgBox("Please close the Image list")
            Exit Sub
        End If
        ' added to open  supported  image files
        Dim OpenFileDialog1 As New OpenFileDialog
        ' ListView1 column 0 holds the file name and column 1 the full path, which is the key used
        ' for duplicate checks.
        Dim strName, strFileName, strPath As String
        Dim cResult, i As Integer
        OpenFileDialog1.Filter = "Image Files (bmp, jpg, png, tif)|*.bmp;*.jpg; *.jpeg; *.png; *.tif; *.tiff"
        Dim Client_Path As String = B02_Read.set004

        ' Starts in the stored folder from set004 when it exists, otherwise on the desktop.
        If Not System.IO.Directory.Exists(Client_Path) Then
            OpenFileDialog1.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop)
        Else
            OpenFileDialog1.InitialDirectory = Client_Path
        End If

        ' The dialog result is not checked; on cancel FileName is empty and GetFullPath throws
        ' ArgumentException, which the last catch swallows, so nothing is added.
        OpenFileDialog1.ShowDialog()
        Try
            cResult = 0
            strName = System.IO.Path.GetFileName(OpenFileDialog1.FileName)
            strPath = System.IO.Path.GetFullPath(OpenFileDialog1.FileName)
            If ListView1.Items.Count >= 1 Then
                ' Counts listed entries whose path matches exactly; the comparison is
                ' case-sensitive, so the same file typed with other casing counts as new.
                For i = 0 To ListView1.Items.Count - 1
                    strFileName = ListView1.Items(i).SubItems(1).Text
                    If (strFileName = strPath) = True Then
                        cResult = cResult + 1
                    End If

                Next
            End If
            If cResult = 0 Then
                ' The ListView row and the ComboBox2 entry are added together to keep ComboBox2
                ' index n pointing at ListView1 item n-1.
                ListView1.Items.Add(strName)
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(strPath)
                ComboBox2.Items.Add(strName)
            Else
                MsgBox("The selected file is already listed")

            End If


        Catch File_missing As System.IO.FileNotFoundException
            MsgBox(AppTitle & " " & "cannot locate the selected file.")
        Catch File_failed As System.IO.FileLoadException
            MsgBox(AppTitle & " " & "cannot load the selected file.")
        Catch general_exception As Exception
            'no action
        End Try

    End Sub

    ''' <summary>
    ''' Shows the size and file format of the chosen image in Label4 and enables SetButton1; the
    ''' placeholder at index 0 clears the label and disables the button.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        If ComboBox2.SelectedIndex = 0 Then
            SetButton1.Enabled = False
            Label4.Text() = ""

        Else

            Dim sampleimageO As System.Drawing.Image
            Dim strPath As String
            Try
                ' Subtracting one skips the placeholder; for example ComboBox2 index 3 reads
                ' ListView1 item 2.
                strPath = System.IO.Path.GetFullPath(ListView1.Items(ComboBox2.SelectedIndex - 1).SubItems(1).Text)
                sampleimageO = New System.Drawing.Bitmap(strPath)

                ' A 640 by 480 PNG, for example, ends up as "Dimensions: 640 x 480 px  Format:
                ' PNG".
                Label4.Text() = "Dimensions: " & sampleimageO.Width & " x " & sampleimageO.Height() & " px"
                '   RawFormat
                If sampleimageO.RawFormat.Equals(System.Drawing.Imaging.ImageFormat.Bmp) Then
                    Label4.Text() = Label4.Text() + "  Format: BMP"

                ElseIf sampleimageO.RawFormat.Equals(System.Drawing.Imaging.ImageFormat.Jpeg) Then
                    Label4.Text() = Label4.Text() + "  Format: JPEG"

                ElseIf sampleimageO.RawFormat.Equals(System.Drawing.Imaging.ImageFormat.Png) Then
                    Label4.Text() = Label4.Text() + "  Format: PNG"

                ElseIf sampleimageO.RawFormat.Equals(System.Drawing.Imaging.ImageFormat.Tiff) Then
                    Label4.Text() = Label4.Text() + "  Format: Tiff"

                ElseIf sampleimageO.RawFormat.Equals(System.Drawing.Imaging.ImageFormat.Exif) Then
                    Label4.Text() = Label4.Text() + "  Format: Exif"
                ElseIf sampleimageO.RawFormat.Equals(System.Drawing.Imaging.ImageFormat.Gif) Then
                    Label4.Text() = Label4.Text() + "  Format: GIF"
                ElseIf sampleimageO.RawFormat.Equals(System.Drawing.Imaging.ImageFormat.Wmf) Then
                    Label4.Text() = Label4.Text() + "  Format: WMF"
                ElseIf sampleimageO.RawFormat.Equals(System.Drawing.Imaging.ImageFormat.Emf) Then
                    Label4.Text() = Label4.Text() + "  Format: EMF"
                Else
                    Label4.Text() = Label4.Text() + " Format: Unknown"

                End If
                ' The bitmap is only needed for its metadata and is released at once.
                sampleimageO.Dispose()

                ' Reached only when the image loaded; any failure leaves SetButton1 as it was.
                SetButton1.Enabled = True
            Catch general_exception As Exception
                'no action
            End Try


        End If
    End Sub


    ''' <summary>
    ''' Builds the watermark settings, then shows the selected image on the canvas, opening and
    ''' placing the canvas window first when it is not already open.
    ''' </summary>
    Private Sub SetButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetButton1.Click
        MarkButton1.PerformClick()
        ' Form2Box1 is "1" while the canvas is open; otherwise the window is shown and placed
        ' before the image is loaded.
        If Form2Box1.Text <> "1" Then
            Try
                Form2.Show()
                ' Without a remembered position the canvas sits under this form, aligned to its
                ' left edge, with a 5 pixel gap.
                If Form2LBox1.Text = "" Or Form2TBox1.Text = "" Then
                    Form2.Left = Me.Left
                    Form2.Top = Me.Top + Me.Height + 5
                Else
                    Form2.Left = Form2LBox1.Text
                    Form2.Top = Form2TBox1.Text

                End If
                ' A stored width or height restores both; the text is converted implicitly, so an
                ' empty partner value throws and the catch reports it.
                If Form2WBox1.Text <> "" Or Form2HBox1.Text <> "" Then
                    Form2.Width = Form2WBox1.Text
                    Form2.Height = Form2HBox1.Text
                End If
                Form2Box1.Text = "1"

                myName = System.IO.Path.GetFileName(ListView1.Items(ComboBox2.SelectedIndex - 1).SubItems(0).Text)
                myPath = System.IO.Path.GetFullPath(ListView1.Items(ComboBox2.SelectedIndex - 1).SubItems(1).Text)
                ' The new bitmap is assigned to the picture box before the old one is disposed, so
                ' the box never holds a disposed image.
                Dim oldPic As Image = myPic
                myPic = New Bitmap(myPath)
                Form2.PictureBox2.Image = myPic
                If oldPic IsNot Nothing Then oldPic.Dispose()
                'Set title bar 
                Form2.Text = "Canvas: " & myName
            Catch general_exception As Exception
                MsgBox("The selected image cannot be found")
            End Try
        Else
            Try
                myName = System.IO.Path.GetFileName(ListView1.Items(ComboBox2.SelectedIndex - 1).SubItems(0).Text)
                myPath = System.IO.Path.GetFullPath(ListView1.Items(ComboBox2.SelectedIndex - 1).SubItems(1).Text)
                Dim oldPic As Image = myPic
                myPic = New Bitmap(myPath)
                Form2.PictureBox2.Image = myPic
                If oldPic IsNot Nothing Then oldPic.Dispose()
                Form2.Text = "Canvas: " & myName
            Catch general_exception As Exception
                MsgBox("The selected image cannot be found")
            End Try


        End If

    End Sub

    ''' <summary>
    ''' Opens the image-list window filled with every listed file and its associated icon; it
    ''' refuses while the canvas window is open.
    ''' </summary>
    Private Sub ListButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListButton1.Click
        If Form2Box1.Text = "1" Then
            MsgBox("Please close the Canvas window")
            Exit Sub
        End If
        Dim strPath As String
        If Form3Box1.Text <> "1" Then
            Form3.Show()
            Form3Box1.Text = "1"


            ' Without a remembered position the list opens to the right of this form with a 10
            ' pixel gap; the stored size is only restored together with a stored position.
            If Form3LBox1.Text = "" Or Form3TBox1.Text = "" Then
                Form3.Left = Me.Left + Me.Width + 10
                Form3.Top = Me.Top
            Else
                Form3.Left = Form3LBox1.Text
                Form3.Top = Form3TBox1.Text
                If Form3WBox1.Text <> "" Or Form3HBox1.Text <> "" Then
                    Form3.Width = Form3WBox1.Text
                    Form3.Height = Form3HBox1.Text
                End If
            End If

            ' A file whose icon cannot be read is skipped on its own, so the other files are still
            ' listed.
            For i = 0 To ListView1.Items.Count - 1
                Try
                    strPath = ListView1.Items(i).SubItems(1).Text

                    Form3.ImageList3.Images.Add(System.Drawing.Icon.ExtractAssociatedIcon(strPath))
                    ' Each item uses the index of the icon just added, keeping items and icons
                    ' aligned even when earlier files were skipped.
                    Form3.ListView3.Items.Add(System.IO.Path.GetFileName(strPath), Form3.ImageList3.Images.Count - 1)
                    Form3.ListView3.Items(Form3.ListView3.Items.Count - 1).SubItems.Add(strPath)
                Catch general_exception As Exception
                    'no  action
                End Try

            Next i
        End If

    End Sub

    ''' <summary>
    ''' Converts the current control values into myText, myColor, myBrush, mySize, myFont and
    ''' myOpacity; any failure switches to a black Arial 48 fallback with 100 percent opacity.
    ''' </summary>
    Private Sub MarkButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarkButton1.Click
        myText = TextBox1.Text

        Try
            myColor = cPictureBox1.BackColor

            ' The opacity number is used as the alpha channel as it stands, so a value of 50 gives
            ' alpha 50 out of 255; non-numeric text throws and triggers the fallback.
            myBrush = New SolidBrush(System.Drawing.Color.FromArgb(Math.Floor(CInt(OpacityBox1.Text)), myColor))

            If IsInteger(ToolStripComboBox2.Text) Then           'enhancement from cint
                mySize = ToolStripComboBox2.Text       'convert text to integer

            Else
                mySize = 20

            End If
            'font type
            If ToolStripComboBox1.SelectedIndex = 0 Then
                ' The placeholder entry uses a fixed font at the default point unit, while real
                ' fonts use GraphicsUnit.World, so the same number can draw at different sizes.
                myFont = New Font("Microsoft Sans Serif", mySize)

            Else
                myFont = New Font(ToolStripComboBox1.Text, mySize, FontStyle.Regular, GraphicsUnit.World)
            End If
            If IsInteger(ToolStripComboBox3.Text) Then           'enhancement from cint
                myOpacity = CInt(ToolStripComboBox3.Text)      'convert text to integer
            Else
                myOpacity = 100

            End If
        Catch general_exception As Exception
            MsgBox("An error has occured with given watermark settings.  " & AppTitle & " will instead use default settings")
            myBrush = Brushes.Black
            mySize = 48
            myFont = New Font("Arial", 48, FontStyle.Regular)
            myOpacity = 100
        End Try

    End Sub

    ''' <summary>
    ''' Draws the watermark text into myPic at the coordinates from EndXBox1 and EndYBox1 and saves
    ''' it as JPEG; the drawing changes the shared bitmap itself.
    ''' </summary>
    Private Sub SaveButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton1.Click
        Using sfd As New SaveFileDialog
            sfd.Filter = "Image files (*.jpg)|*.jpg"
            If sfd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim g As Graphics = Graphics.FromImage(myPic)
                g.DrawString(TextBox1.Text, myFont, myBrush, CInt(EndXBox1.Text), CInt(EndYBox1.Text))
                g.Dispose()
                myPic.Save(sfd.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Polls the inputs: Chk1 needs a real image selected, Chk2 a font index of 2 or more, Chk3 a
    ''' size accepted by IsInteger, and Chk4 an opacity from 1 to 100.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Dim Chk1, Chk2, Chk3, Chk4 As Integer
        If ComboBox2.Items.Count >= 2 Then
            If ComboBox2.SelectedIndex >= 1 Then
                Chk1 = 1
            Else
                Chk1 = 0
            End If
        Else
            Chk1 = 0
        End If

        If ToolStripComboBox1.SelectedIndex >= 2 Then
            Chk2 = 1
        Else
            Chk2 = 0
        End If


        If IsInteger(ToolStripComboBox2.Text) Then
            Chk3 = 1
        Else
            Chk3 = 0
        End If


        If IsInteger(OpacityBox1.Text) Then
            ' For example "0" or "150" fails this range and disables SetButton1.
            If CInt(OpacityBox1.Text) > 0 And CInt(OpacityBox1.Text) <= 100 Then
                Chk4 = 1
            Else
                Chk4 = 0
            End If
        Else
            Chk4 = 0
        End If
        If Chk1 = 1 And Chk2 = 1 And Chk3 = 1 And Chk4 = 1 Then
            SetButton1.Enabled = True
        Else
            SetButton1.Enabled = False
        End If
        ' Export and top-left placement also need the canvas to be open.
        If Chk1 = 1 And Chk2 = 1 And Chk3 = 1 And Chk4 = 1 And SetButton1.Enabled = True And Form2Box1.Text = "1" Then
            ExportToolStripMenuItem.Enabled = True
            SetTopLeftToolStripMenuItem.Enabled = True

        Else

            ExportToolStripMenuItem.Enabled = False
            SetTopLeftToolStripMenuItem.Enabled = False
        End If
        ' When only the image choice is missing, Timer4 makes Label3 blink to prompt for one; in
        ' every other case the label returns to DodgerBlue.
        If Chk1 = 0 And Chk2 = 1 And Chk3 = 1 And Chk4 = 1 Then
            Timer4.Enabled = True
        Else
            Timer4.Enabled = False
            Label3.ForeColor = Color.DodgerBlue
        End If
    End Sub

    ''' <summary>
    ''' The font, size, opacity and checkbox handlers refresh the open canvas live, only when
    ''' SetButton1 is enabled.
    ''' </summary>
    Private Sub ToolStripComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboBox1.SelectedIndexChanged
        If Form2Box1.Text = "1" And SetButton1.Enabled = True Then
            SetButton1.PerformClick()
        End If
    End Sub

    Private Sub ToolStripComboBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboBox2.TextChanged
        If Form2Box1.Text = "1" And SetButton1.Enabled = True Then
            SetButton1.PerformClick()
        End If
    End Sub

    Private Sub ToolStripComboBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboBox3.TextChanged
        ' Strips the percent sign so a choice such as "50%" becomes "50" in OpacityBox1, the box
        ' MarkButton1 and Timer3 read.
        OpacityBox1.Text() = Replace(ToolStripComboBox3.Text(), "%", "")
        If Form2Box1.Text = "1" And SetButton1.Enabled = True Then
            SetButton1.PerformClick()
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If Form2Box1.Text = "1" And SetButton1.Enabled = True Then
            SetButton1.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Applies a preset by index: font 17, size 16, opacity 20 and colour 12, which is Cyan; each
    ''' change raises its own handler and so may refresh the canvas.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ToolStripComboBox1.SelectedIndex = 17 'font type
        ToolStripComboBox2.SelectedIndex = 16 'size
        ToolStripComboBox3.SelectedIndex = 20 'opacity
        ComboBox1.SelectedIndex = 12 'color

    End Sub

    ''' <summary>
    ''' Menu twin of OpenToolStripButton_Click with the same duplicate check, cancel behaviour and
    ''' parallel updates of ListView1 and ComboBox2.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        If Form3Box1.Text = "1" Then
            MsgBox("Please close the Image list")
            Exit Sub
        End If
        ' added to open  supported  image files
        Dim OpenFileDialog1 As New OpenFileDialog
        Dim strName, strFileName, strPath As String
        Dim cResult, i As Integer
        OpenFileDialog1.Filter = "Image Files (bmp, jpg, png, tif)|*.bmp;*.jpg; *.jpeg; *.png; *.tif; *.tiff"
        Dim Client_Path As String = B02_Read.set004

        If Not System.IO.Directory.Exists(Client_Path) Then
            OpenFileDialog1.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop)
        Else
            OpenFileDialog1.InitialDirectory = Client_Path
        End If

        OpenFileDialog1.ShowDialog()
        Try
            cResult = 0
            strName = System.IO.Path.GetFileName(OpenFileDialog1.FileName)
            strPath = System.IO.Path.GetFullPath(OpenFileDialog1.FileName)
            If ListView1.Items.Count >= 1 Then
                For i = 0 To ListView1.Items.Count - 1
                    strFileName = ListView1.Items(i).SubItems(1).Text
                    If (strFileName = strPath) = True Then
                        cResult = cResult + 1
                    End If

                Next
            End If
            If cResult = 0 Then
                ListView1.Items.Add(strName)
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(strPath)
                ComboBox2.Items.Add(strName)
            Else
                MsgBox("The selected file is already listed")

            End If


        Catch File_missing As System.IO.FileNotFoundException
            MsgBox(AppTitle & " " & "cannot locate the selected file.")
        Catch File_failed As System.IO.FileLoadException
            MsgBox(AppTitle & " " & "cannot load the selected file.")
        Catch general_exception As Exception
            'no action
        End Try
    End Sub
    ''' <summary>
    ''' Public version of SetButton1_Click; unlike the button it closes the canvas window when the
    ''' image cannot be loaded.
    ''' </summary>
    Public Sub set1()
        MarkButton1.PerformClick()
        If Form2Box1.Text <> "1" Then
            Try


                Form2.Show()
                If Form2LBox1.Text = "" Or Form2TBox1.Text = "" Then
                    Form2.Left = Me.Left
                    Form2.Top = Me.Top + Me.Height + 5
                Else
                    Form2.Left = Form2LBox1.Text
                    Form2.Top = Form2TBox1.Text

                End If
                If Form2WBox1.Text <> "" Or Form2HBox1.Text <> "" Then
                    Form2.Width = Form2WBox1.Text
                    Form2.Height = Form2HBox1.Text
                End If
                Form2Box1.Text = "1"

                ' Uses the same placeholder offset, so ComboBox2 must be on a real image before
                ' this is called.
                myName = System.IO.Path.GetFileName(ListView1.Items(ComboBox2.SelectedIndex - 1).SubItems(0).Text)
                myPath = System.IO.Path.GetFullPath(ListView1.Items(ComboBox2.SelectedIndex - 1).SubItems(1).Text)
                Dim oldPic As Image = myPic
                myPic = New Bitmap(myPath)
                Form2.PictureBox2.Image = myPic
                If oldPic IsNot Nothing Then oldPic.Dispose()
                'Set title bar 
                Form2.Text = "Canvas: " & myName
            Catch general_exception As Exception
                MsgBox("The selected image cannot be found")
                Form2.Close()

            End Try
        Else
            Try
                myName = System.IO.Path.GetFileName(ListView1.Items(ComboBox2.SelectedIndex - 1).SubItems(0).Text)
                myPath = System.IO.Path.GetFullPath(ListView1.Items(ComboBox2.SelectedIndex - 1).SubItems(1).Text)
                Dim oldPic As Image = myPic
                myPic = New Bitmap(myPath)
                Form2.PictureBox2.Image = myPic
                If oldPic IsNot Nothing Then oldPic.Dispose()
                Form2.Text = "Canvas: " & myName
            Catch general_exception As Exception
                MsgBox("The selected image cannot be found")
                Form2.Close()
            End Try


        End If


    End Sub
    ''' <summary>
    ''' Sets the PositionBox1 flag to "1" and rebuilds the canvas through SetButton1.
    ''' </summary>
    Private Sub SetTopLeftToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetTopLeftToolStripMenuItem.Click
        PositionBox1.Text = "1"
        SetButton1.PerformClick()
    End Sub

    ''' <summary>
    ''' Closes the preferences window when its flag says it is open, then shows the export window
    ''' with the current image path, top-aligned and centred the same way as preferences.
    ''' </summary>
    Private Sub ExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem.Click
        If FormPBox1.Text = "1" Then
            Preferences1.Close()
        End If
        Form4.Show()
        Form4.Top = Me.Top
        Form4.PathBox1.Text = myPath
        If Me.Width >= Form4.Width Then
            Form4.Left = Me.Left + (Me.Width - Form4.Width) / 2
        Else
            Form4.Left = Me.Left - (Form4.Width - Me.Width) / 2
        End If

        Form4Box1.Text = "1"


    End Sub
    ''' <summary>
    ''' Phase counter for the Label3 blink; it only holds 1 or 2 after the first tick.
    ''' </summary>
    Private blinkStep As Integer
    ''' <summary>
    ''' Alternates Label3 between Silver and DodgerBlue on each tick: the counter goes 1, 2, then
    ''' wraps from 3 back to 1.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        blinkStep = blinkStep + 1
        If blinkStep > 2 Then
            blinkStep = 1
        End If
        Select Case blinkStep
            Case 1
                Label3.ForeColor = Color.Silver

            Case 2
                Label3.ForeColor = Color.DodgerBlue

        End Select


    End Sub

End Class
