<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the windows on a thread of their own (so My.Forms starts anew), opens Form1 behind its
''' trial check, and answers modal windows as a user would.
''' </summary>
Module Ui
    Public Folder As String

    'The program's default instances, as its windows reach each other.
    Friend ReadOnly Property Forms As MarkQ.My.MyProject.MyForms
        Get
            Return MarkQ.My.MyProject.Forms
        End Get
    End Property

    'A new, empty ApplicationData (Mono follows XDG_CONFIG_HOME) and folder for pictures; HOME too,
    'where Mono's file dialog keeps the names it was given.
    Public Sub NewHome()
        Folder = IO.Path.Combine(IO.Path.GetTempPath(), "markq-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(Folder)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", IO.Path.Combine(Folder, "config"))
        Environment.SetEnvironmentVariable("HOME", Folder)
    End Sub

    Public Sub Run(body As Action)
        Dim err As Exception = Nothing
        Dim th As New Thread(Sub()
                                 Try
                                     body()
                                 Catch ex As Exception
                                     err = ex
                                 End Try
                                 For Each w In Application.OpenForms.Cast(Of Form)().Where(Function(x) Not x.InvokeRequired).Reverse().ToList()
                                     w.Close()
                                 Next
                             End Sub)
        th.SetApartmentState(ApartmentState.STA)
        th.Start()
        Assert.True(th.Join(60000), "the windows did not finish")
        If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    'The default Form1 with Form1_Load detached, then the steps Form1_Load takes after the check.
    Public Function OpenForm1() As Form1
        Dim f As Form1 = Forms.Form1
        RemoveHandler f.Load, DirectCast([Delegate].CreateDelegate(GetType(EventHandler), f,
            GetType(Form1).GetMethod("Form1_Load", BindingFlags.NonPublic Or BindingFlags.Instance)), EventHandler)
        f.Show()
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & f.CompanyFolder & "\" & f.AppFolder)
        B01_Settings.CreateSettings()
        f.Text = f.AppTitle
        B02_Read.ReadSettings()
        f.Left = B02_Read.set0a
        f.Top = B02_Read.set0b
        f.ToolStripComboBox1.Items.Add("- Watermark font -")
        For Each family In New Text.InstalledFontCollection().Families
            f.ToolStripComboBox1.Items.Add(family.Name)
        Next
        f.ToolStripComboBox1.SelectedIndex = 0
        f.ToolStripComboBox2.SelectedIndex = 0
        f.ToolStripComboBox3.SelectedIndex = 0
        f.ToolStripComboBox4.SelectedIndex = 0
        f.ComboBox1.SelectedIndex = 0
        f.ComboBox2.Items.Add("- Sample images ")
        f.ComboBox2.SelectedIndex = 0
        f.ListView1.AutoResizeColumn(0, ColumnHeaderAutoResizeStyle.HeaderSize)
        If B02_Read.set002 = "" Or B02_Read.set002 = "0" Then
            f.TextBox1.Text = "Hello, world!"
        Else
            f.TextBox1.Text = B02_Read.set002
        End If
        Return f
    End Function

    'Lets the timers tick and the windows paint.
    Public Sub Pump(Optional ms As Integer = 700)
        Dim until = Date.Now.AddMilliseconds(ms)
        Do While Date.Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    'Runs answer on the first modal window, a message box or not, that action shows.
    Public Function Modal(action As Action, answer As Action(Of Form), Optional isMessage As Boolean = False) As String
        Dim text As String = Nothing
        Dim t As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each w In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal And Not x.InvokeRequired).ToList()
                                   'Mono's message box keeps its text in this field
                                   Dim field = w.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                   If (field IsNot Nothing) <> isMessage Then Continue For
                                   t.Stop()
                                   If isMessage Then text = field.GetValue(w)
                                   answer(w)
                                   Exit Sub
                               Next
                           End Sub
        t.Start()
        action()
        t.Dispose()
        Return text
    End Function

    'The text of the message box that action shows, closed at once.
    Public Function Message(action As Action) As String
        Return Modal(action, Sub(w) w.Close(), True)
    End Function

    'Types a path into a file dialog and accepts it; Nothing cancels.
    Public Sub ChooseFile(action As Action, path As String)
        Modal(action, Sub(w)
                          If path Is Nothing Then
                              w.CancelButton.PerformClick()
                          Else
                              Dim box = Controls(w).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                              box.Text = path
                              w.AcceptButton.PerformClick()
                          End If
                      End Sub)
    End Sub

    Public Function Controls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Controls(x)))
    End Function

    Public Function MakeImage(name As String, format As Imaging.ImageFormat, Optional width As Integer = 400, Optional height As Integer = 300) As String
        Dim path = IO.Path.Combine(Folder, name)
        Using b As New Bitmap(width, height)
            Using g = Graphics.FromImage(b)
                g.Clear(Color.White)
            End Using
            b.Save(path, format)
        End Using
        Return path
    End Function

    'File > Open with the dialog answered, then the image chosen with a font, size and opacity.
    Public Sub Ready(f As Form1, path As String)
        ChooseFile(Sub() f.OpenToolStripMenuItem.PerformClick(), path)
        f.ComboBox2.SelectedIndex = f.ComboBox2.Items.Count - 1
        f.ToolStripComboBox1.SelectedIndex = 2
        f.ToolStripComboBox2.Text = "72"
        f.ToolStripComboBox3.Text = "100%"
        Pump()
    End Sub

    'Ready, then Set, which opens the canvas.
    Public Sub ShowCanvas(f As Form1, path As String)
        Ready(f, path)
        f.SetButton1.PerformClick()
        Pump()
    End Sub

    Public Function Snapshot(c As Control) As Bitmap
        Dim b As New Bitmap(c.Width, c.Height)
        c.DrawToBitmap(b, New Rectangle(0, 0, c.Width, c.Height))
        Return b
    End Function
End Module
