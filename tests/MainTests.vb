<Assembly: Apartment(Threading.ApartmentState.STA)>

''' <summary>
''' The program's jobs, through its default Main form, on the X display the tests run on.
''' </summary>
<TestFixture>
Public Class MainTests

    ''' <summary>
    ''' The assembly's folder, ending with a separator; the first-start test expects config.ini and
    ''' the Scrn captures here.
    ''' </summary>
    Shared ReadOnly Folder As String = Path.GetDirectoryName(GetType(Main).Assembly.Location) & Path.DirectorySeparatorChar

    Shared ReadOnly Property App As Main
        Get
            ' The My.Forms default instance, the same form the program reaches as Main, so the
            ' tests act on the program's own state.
            Return JPG_capture.My.MyProject.Forms.Main
        End Get
    End Property

    Shared ReadOnly Property Overlay As inVisibleCapWin
        Get
            Return JPG_capture.My.MyProject.Forms.inVisibleCapWin
        End Get
    End Property

    <OneTimeSetUp>
    Public Sub First_start()
        ' Removing earlier captures and config.ini makes this a first start, so the form writes
        ' the defaults; Pump then lets it finish showing.
        For Each f In Directory.GetFiles(Folder, "Scrn*")
            File.Delete(f)
        Next
        File.Delete(Folder & "config.ini")
        App.Show()
        Pump(500)
    End Sub

    Shared Sub Pump(ByVal ms As Integer)
        ' Keeps messages flowing while it waits, since the forms, timers and hotkey messages all
        ' run on this STA thread; a plain Sleep would stall them.
        Dim sw = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While sw.ElapsedMilliseconds < ms
    End Sub

    Shared Function Wait_for(ByVal Done As Func(Of Boolean)) As Boolean
        ' Polls Done every 50 ms with messages pumped and gives up after 5 seconds, returning
        ' False so the Assert fails instead of hanging.
        Dim sw = Stopwatch.StartNew()
        Do Until Done()
            If sw.ElapsedMilliseconds > 5000 Then Return False
            Pump(50)
        Loop
        Return True
    End Function

    Shared Sub Xdotool(ByVal Args As String)
        ' Sends real X input through the xdotool program and waits for it to exit before the test
        ' goes on.
        Process.Start("xdotool", Args).WaitForExit()
    End Sub

    ''' <summary>Answers the next message box from a timer that runs inside its modal loop; returns the titles seen.</summary>
    Shared Function Answer_next_dialog(ByVal Answer As DialogResult) As List(Of String)
        Dim Seen As New List(Of String)
        ' The timer starts before the call that shows the dialog, and its ticks run inside the
        ' dialog's modal loop. It closes the first modal form by setting DialogResult and records
        ' its title, so Seen fills only after the dialog appears.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.Modal Then
                                       t.Stop()
                                       Seen.Add(f.Text)
                                       f.DialogResult = Answer
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Return Seen
    End Function

    Shared Function Iconic() As Boolean
        ' Asks xprop for the WM_STATE of the window titled Screen Snap_Shoot; the state Iconic
        ' means it is minimised.
        Dim xprop = Process.Start(New ProcessStartInfo("xprop", "-name ""Screen Snap_Shoot"" WM_STATE") With {
                                  .UseShellExecute = False, .RedirectStandardOutput = True})
        Return xprop.StandardOutput.ReadToEnd().Contains("Iconic")
    End Function

    Shared Sub Save_settings(ByVal Area_num As Integer, ByVal Format_txt As String)
        ' Goes through the controls and Save_btn, so the settings are stored the same way a user's
        ' would be.
        App.Subfix_fn_lst.Text = Format_txt
        CType(App.Area_tab.Controls("Area_rad_" & Area_num), RadioButton).Checked = True
        App.Save_btn.PerformClick()
    End Sub

    Shared Function Last_capture() As String
        ' Rebuilds the latest capture's name from the shared Scr_num and Subfix_fn, assuming the
        ' Scrn prefix and the Folder folder.
        Return Folder & "Scrn" & Scr_num & "." & Subfix_fn
    End Function

    Shared Function Saved_image(ByVal File_name As String, ByVal Format As ImageFormat) As Size
        ' Checks the file's real encoding, not only its extension; Using releases the file so
        ' later tests can delete it.
        Using img = Image.FromFile(File_name)
            Assert.That(img.RawFormat, [Is].EqualTo(Format), File_name)
            Return img.Size
        End Using
    End Function

    <Test, Order(1)>
    Public Sub First_start_writes_the_defaults_and_shows_the_hotkey()
        ' hotfsModifiers 2 is Ctrl and hotVkey 85 is AscW("U"), the defaults written by
        ' load_default_if_needed.
        Assert.That(File.ReadAllLines(Folder & "config.ini"), [Is].EqualTo(New String() {
            "Dir_Path=" & Folder, "Prefix_fn=Scrn", "Subfix_fn=jpg", "Area=2", "hotfsModifiers=2", "hotVkey=85"}))
        Assert.That(App.Hotkey_tip.Text, [Is].EqualTo("Press Ctrl+U to Capture"))
        Assert.That(App.Area_rad_2.Checked And App.Ctrl_chk.Checked And Not App.Alt_chk.Checked)
    End Sub

    <Test, Order(2)>
    Public Sub Capture_button_saves_the_next_full_screen_jpeg_and_copies_it()
        Save_settings(2, "JPEG Image (*.jpg)")
        ' Clearing first means ContainsImage proves that this capture filled the clipboard.
        Clipboard.Clear()
        App.Cap_Now_btn.PerformClick()
        Dim First = Last_capture()
        Assert.That(Saved_image(First, ImageFormat.Jpeg), [Is].EqualTo(Screen.PrimaryScreen.Bounds.Size))
        Assert.That(Clipboard.ContainsImage())

        App.Cap_Now_btn.PerformClick()
        ' The second click must take a new number, so the first file is kept.
        Assert.That(Last_capture(), [Is].Not.EqualTo(First))
        Assert.That(File.Exists(Last_capture()) And File.Exists(First))
        ' Waits out the delayed restore that follows a button capture, as the minimise test shows,
        ' before the next test starts.
        Pump(2500)
    End Sub

    <Test, Order(3)>
    Public Sub Each_picture_format_is_saved_in_that_format()
        ' Keyed by the extension that each list item maps to; HotKey_Press captures at once in
        ' full-screen mode.
        Dim Formats As New Dictionary(Of String, ImageFormat) From {
            {"jpg", ImageFormat.Jpeg}, {"bmp", ImageFormat.Bmp}, {"gif", ImageFormat.Gif}, {"png", ImageFormat.Png}, {"tif", ImageFormat.Tiff}}
        For Each Item As String In App.Subfix_fn_lst.Items
            Save_settings(2, Item)
            App.HotKey_Press()
            Assert.That(Last_capture(), Does.EndWith("." & Subfix_fn))
            Saved_image(Last_capture(), Formats(Subfix_fn))
        Next
        Save_settings(2, "JPEG Image (*.jpg)")
    End Sub

    <Test, Order(4)>
    Public Sub Hotkey_captures_and_a_saved_hotkey_replaces_it()
        Save_settings(2, "JPEG Image (*.jpg)")
        Dim n = Scr_num
        ' Real key presses, so the capture comes as WM_HOTKEY; Wait_for needs the counter to move
        ' by exactly one and the file to exist.
        Xdotool("key ctrl+u")
        Assert.That(Wait_for(Function() Scr_num = n + 1 AndAlso File.Exists(Last_capture())))

        ' Alt 1 plus Shift 4 gives 5, and T gives 84; after saving, the old Ctrl+U must no longer
        ' capture.
        App.Alt_chk.Checked = True
        App.Ctrl_chk.Checked = False
        App.Shift_chk.Checked = True
        App.hotVkey_lst.Text = "T"
        App.Save_btn.PerformClick()
        Try
            Assert.That(File.ReadAllText(Folder & "config.ini"), Does.Contain("hotfsModifiers=5").And.Contain("hotVkey=84"))
            Xdotool("key ctrl+u")
            Pump(500)
            ' After half a second with messages pumped, the counter must still be n + 1.
            Assert.That(Scr_num, [Is].EqualTo(n + 1))
            Xdotool("key alt+shift+t")
            Assert.That(Wait_for(Function() Scr_num = n + 2 AndAlso File.Exists(Last_capture())))
        Finally
            ' Puts Ctrl+U back even on failure, so later tests and config.ini keep the default
            ' hotkey.
            App.Alt_chk.Checked = False
            App.Ctrl_chk.Checked = True
            App.Shift_chk.Checked = False
            App.hotVkey_lst.Text = "U"
            App.Save_btn.PerformClick()
        End Try
    End Sub

    <Test, Order(5)>
    Public Sub Rectangular_area_is_the_dragged_rectangle()
        Save_settings(3, "PNG Image (*.png)")
        Dim n = Scr_num
        App.Cap_Now_btn.PerformClick()
        Assert.That(Wait_for(Function() Overlay.Visible))
        Pump(500)
        ' The overlay covers the primary screen from 0,0, so dragging from (100,100) to (300,250)
        ' gives FromLTRB a 200 by 150 rectangle.
        Xdotool("mousemove 100 100 mousedown 1 mousemove 200 200 mousemove 300 250 mouseup 1")
        Assert.That(Wait_for(Function() Scr_num = n + 1 AndAlso Not Overlay.Visible))
        Assert.That(Saved_image(Last_capture(), ImageFormat.Png), [Is].EqualTo(New Size(200, 150)))

        ' A click without a drag saves nothing and closes the overlay.
        App.HotKey_Press()
        Assert.That(Wait_for(Function() Overlay.Visible))
        Pump(500)
        ' A click has equal down and up points, so MouseUp only hides the overlay and Scr_num
        ' stays at n + 1.
        Xdotool("mousemove 400 300 click 1")
        Assert.That(Wait_for(Function() Not Overlay.Visible))
        Assert.That(Scr_num, [Is].EqualTo(n + 1))
        Pump(2500)
        Save_settings(2, "JPEG Image (*.jpg)")
    End Sub

    <Test, Order(6)>
    Public Sub Current_window_is_the_focused_window_with_its_border()
        ' xlogo asks for a 200 by 150 window; the expected 202 by 152 is that size plus one border
        ' pixel on each side, which GetWindowRect includes.
        Save_settings(1, "PNG Image (*.png)")
        Dim xlogo = Process.Start("xlogo", "-geometry 200x150+100+50")
        Try
            ' Both --sync flags wait until the window exists and holds focus, so
            ' GetForegroundWindow returns it.
            Xdotool("search --sync --class xlogo windowfocus --sync")
            App.HotKey_Press()
            Assert.That(Saved_image(Last_capture(), ImageFormat.Png), [Is].EqualTo(New Size(202, 152)))
        Finally
            xlogo.Kill()
            Save_settings(2, "JPEG Image (*.jpg)")
        End Try
    End Sub

    <Test, Order(7)>
    Public Sub Settings_are_saved_after_a_change_and_a_bad_prefix_is_refused()
        App.Show_parameters_on_screen()
        ' Right after the saved values are shown, Save is disabled until a field differs.
        Assert.That(App.Save_btn.Enabled, [Is].False)
        App.Prefix_fn_txt.Text = "Shot"
        Assert.That(App.Save_btn.Enabled, [Is].True)
        App.Save_btn.PerformClick()
        Assert.That(File.ReadAllText(Folder & "config.ini"), Does.Contain("Prefix_fn=Shot"))

        For Each Bad In {"", "a?b"}
            ' An empty prefix and one with ? must each raise exactly one message box and leave
            ' config.ini unchanged.
            App.Prefix_fn_txt.Text = Bad
            Dim Seen = Answer_next_dialog(DialogResult.OK)
            App.Save_btn.PerformClick()
            Assert.That(Seen.Count, [Is].EqualTo(1), Bad)
            Assert.That(File.ReadAllText(Folder & "config.ini"), Does.Contain("Prefix_fn=Shot"))
        Next

        ' The folder, as "..." sets it, is where the captures go.
        Dim Dir = Standardize_path(Path.Combine(Path.GetTempPath(), "capdir"))
        ' Standardize_path matters because makeup_Filename joins folder and prefix with no
        ' separator.
        Directory.CreateDirectory(Dir)
        App.Dir_path_txt.Text = Dir
        App.Prefix_fn_txt.Text = "Scrn"
        App.Save_btn.PerformClick()
        App.HotKey_Press()
        ' Scr_num carries on from earlier tests, so the expected name uses its current value.
        Assert.That(File.Exists(Dir & "Scrn" & Scr_num & ".jpg"))
        Directory.Delete(Dir, True)
        ' Restores the default folder so later tests find their captures in Folder.
        App.Dir_path_txt.Text = Folder
        App.Save_btn.PerformClick()
    End Sub

    <Test, Order(8)>
    Public Sub About_and_help_tabs_show_their_texts()
        Dim Tabs As New Dictionary(Of TabPage, Control) From {
            {App.Tababout, App.Label6}, {App.TabHelp, App.RichTextBox1}, {App.TabPHelp2, App.RichTextBox2}}
        For Each Page In Tabs.Keys
            ' Each tab is chosen by a real click at the centre of its header; the test then waits
            ' until that page's control shows text.
            Dim r = App.Tabctrl.GetTabRect(App.Tabctrl.TabPages.IndexOf(Page))
            Dim Header = App.Tabctrl.PointToScreen(New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2))
            Dim Inside = App.Tabctrl.PointToScreen(New Point(App.Tabctrl.Width \ 2, App.Tabctrl.Height \ 2))
            Xdotool(String.Format("mousemove {0} {1} click 1", Header.X, Header.Y))
            Pump(300)
            Xdotool(String.Format("mousemove {0} {1}", Inside.X, Inside.Y))
            Assert.That(Wait_for(Function() Tabs(Page).Text <> ""), Page.Text)
        Next
        Assert.That(App.Label6.Text, Does.Contain("copyleft"))
        Assert.That(App.RichTextBox1.Text, Does.Contain("Ctrl+U"))
        Assert.That(App.RichTextBox2.Text, Does.Contain("rectangular area"))
    End Sub

    ''' <summary>Minimising needs a window manager; openbox serves for this test alone.</summary>
    <Test, Order(9)>
    Public Sub Cancel_Hide_and_a_capture_minimise_and_the_capture_restores()
        ' Minimising needs a window manager; Finally kills it so later tests run without one.
        Dim wm = Process.Start("openbox")
        ' Returns the form to Normal and waits until xprop no longer reports it minimised, so each
        ' step starts from a shown window.
        Dim Restore = Sub()
                          Pump(500)
                          App.WindowState = FormWindowState.Normal
                          Assert.That(Wait_for(Function() Not Iconic()))
                      End Sub
        Try
            Restore()
            App.Prefix_fn_txt.Text = "Other"
            ' Cancel must put back the saved prefix Scrn and minimise the form.
            App.Cancel_btn.PerformClick()
            Assert.That(App.Prefix_fn_txt.Text, [Is].EqualTo("Scrn"))
            Assert.That(Wait_for(Function() Iconic()), "Cancel")

            Restore()
            App.Hide_btn.PerformClick()
            Assert.That(Wait_for(Function() Iconic()), "Hide")

            Restore()
            App.Cap_Now_btn.PerformClick()
            ' A button capture minimises the form, which is still minimised a second later and is
            ' then restored within Wait_for's five seconds.
            Assert.That(Wait_for(Function() Iconic()), "Capture")
            Pump(1000)
            Assert.That(Iconic())
            Assert.That(Wait_for(Function() Not Iconic()), "restored")
        Finally
            wm.Kill()
            Pump(500)
        End Try
    End Sub

    ''' <summary>
    ''' Runs last because the Yes answer closes the form.
    ''' </summary>
    <Test, Order(100)>
    Public Sub Exit_closes_only_on_yes()
        ' No keeps the form open; exactly one dialog, the exit prompt, must appear.
        Dim Seen = Answer_next_dialog(DialogResult.No)
        App.Exit_btn.PerformClick()
        Assert.That(Seen, [Is].EqualTo(New String() {"Shall I say bye?"}))
        Assert.That(App.Visible, [Is].True)

        ' Keeps the reference, because after disposal the default-instance property could return a
        ' new form.
        Dim Form = App
        Answer_next_dialog(DialogResult.Yes)
        Form.Exit_btn.PerformClick()
        Assert.That(Form.IsDisposed, [Is].True)
    End Sub

End Class
