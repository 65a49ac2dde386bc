' Holds the settings window of a screen-capture tool and starts captures from its button or from a
' global hotkey. Settings live in shared variables that are read from config.ini at startup,
' copied into the controls by Show_parameters_on_screen, copied back by
' Read_parameters_from_screen and written out by Save_config. The Save button is enabled by any
' edit and disabled again whenever values are shown or read. Captures of areas 1 and 2 go straight
' to sc, while area 3 is handed to inVisibleCapWin to pick a rectangle.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D


Public Class Main

    ''' <summary>
    ''' Shared capture object that Cap_screen uses to write the screen image to a file in the chosen
    ''' format.
    ''' </summary>
    Public Shared sc As New ScreenCapture


    ''' <summary>
    ''' Presses PrintScreen, reads the bitmap that lands on the clipboard and saves it as PNG,
    ''' whatever extension theFile has. It returns True whenever no exception occurs, including when
    ''' the clipboard held no bitmap and no file was written.
    ''' </summary>
    Public Function SaveScreen(ByVal theFile As String) As Boolean 'Saves an image of the screen
        Try

            SendKeys.Send("{PRTSC}")
            ' Lets the queued keystroke be processed before the clipboard is read.
            System.Windows.Forms.Application.DoEvents()

            Dim iData As IDataObject

            iData = Clipboard.GetDataObject()

            If iData.GetDataPresent(GetType(System.Drawing.Bitmap)) Then

                Dim iBitmap As Bitmap

                iBitmap = CType(iData.GetData(GetType(System.Drawing.Bitmap)), System.Drawing.Bitmap)

                iBitmap.Save(theFile, System.Drawing.Imaging.ImageFormat.Png)
                iBitmap.Dispose()

            End If

            Clipboard.SetDataObject(0)
            SaveScreen = True

        Catch ex As Exception

            SaveScreen = False

        End Try
    End Function

    ''' <summary>
    ''' Reloads the controls from the stored settings each time the form is activated, so edits that
    ''' were not saved are replaced.
    ''' </summary>
    Private Sub Main_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Show_parameters_on_screen()
    End Sub

    ''' <summary>
    ''' The order matters: defaults are created before the config is read, and the hotkey is
    ''' registered only after hotVkey and hotfsModifiers have their loaded values.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        load_default_if_needed()
        Load_config()
        Show_parameters_on_screen()
        inVisibleHotkey.Hotkey_Load()

    End Sub

    ''' <summary>
    ''' Copies the stored settings into the controls and builds the hotkey tip from the modifier
    ''' text returned by map_Modifier_to_Visual followed by the key list's text. Any exception is
    ''' shown in a message box instead of being raised.
    ''' </summary>
    Sub Show_parameters_on_screen()
        Dim Hotkey_str As String
        Try
            Save_btn.Enabled = False
            Dir_path_txt.Text = Dir_Path
            Prefix_fn_txt.Text = Prefix_fn

            Hotkey_str = map_Modifier_to_Visual(hotfsModifiers, Alt_chk.Checked, Ctrl_chk.Checked, Shift_chk.Checked)
            map_vkey_to_Visual(hotVkey, hotVkey_lst.Text)
            Hotkey_str &= hotVkey_lst.Text
            Hotkey_tip.Text = "Press " & Hotkey_str & " to Capture"
            Subfix_fn_lst.Text = map_Format_to_Visual(Subfix_fn)
            ' Picks the radio button by a name built from Area, so Area = 2 checks Area_rad_2 in
            ' Area_tab. A value with no matching control yields Nothing, and the resulting
            ' exception goes to the Catch below.
            CType(Area_tab.Controls("Area_rad_" & Area), RadioButton).Checked = True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "What is wrong")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the name of the first text box with an invalid value, or "" when both are valid.
    ''' Whitespace-only text counts as empty, and the prefix must also pass isFilename.
    ''' Save_btn_Click uses the returned name to find and select the control.
    ''' </summary>
    Function Check_empty_fields() As String
        If Trim(Dir_path_txt.Text) = "" Then
            Return "Dir_path_txt"
        ElseIf Trim(Prefix_fn_txt.Text) = "" Or isFilename(Prefix_fn_txt.Text) = False Then
            Return "Prefix_fn_txt"
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Does the reverse of Show_parameters_on_screen: it trims the text fields, and the
    ''' map_Visual_to_* calls write the hotkey values into hotfsModifiers and hotVkey.
    ''' </summary>
    Sub Read_parameters_from_screen()

        Save_btn.Enabled = False
        Dir_Path = Trim(Dir_path_txt.Text)
        Prefix_fn = Trim(Prefix_fn_txt.Text)
        map_Visual_to_Modifier(hotfsModifiers, Alt_chk.Checked, Ctrl_chk.Checked, Shift_chk.Checked)
        map_Visual_to_vkey(hotVkey, hotVkey_lst.Text)
        Subfix_fn = map_Visual_to_Format(Subfix_fn_lst.Text)
        Area = map_Visual_to_Area()

    End Sub

    ''' <summary>
    ''' Returns 1, 2 or 3 for the checked area radio button, matching the number used in the
    ''' Area_rad_ control names.
    ''' </summary>
    Function map_Visual_to_Area() As Integer
        If Area_rad_1.Checked Then
            Return 1
        ElseIf Area_rad_2.Checked Then
            Return 2
        ElseIf Area_rad_3.Checked Then
            Return 3
        Else
            Stop
        End If
    End Function

    ''' <summary>
    ''' get_Startup_path must run first, because the config path is Startup_path with config.ini
    ''' appended directly.
    ''' </summary>
    Sub Load_config()
        get_Startup_path()
        get_Config(Startup_path & "config.ini")
    End Sub

    Sub Save_config()
        set_Config(Startup_path & "config.ini")
    End Sub

    ''' <summary>
    ''' Maps the extension text to an ImageFormat. Any value other than the five listed matches no
    ''' case, so nothing is captured. The Subfix_fn parameter hides the shared field of the same
    ''' name.
    ''' </summary>
    Sub Cap_screen(ByVal Filename As String, ByVal Subfix_fn As String)
        Select Case Subfix_fn
            Case "jpg"
                sc.CaptureScreenToFile(Filename, ImageFormat.Jpeg)

            Case "gif"
                sc.CaptureScreenToFile(Filename, ImageFormat.Gif)

            Case "bmp"
                sc.CaptureScreenToFile(Filename, ImageFormat.Bmp)

            Case "tif"
                sc.CaptureScreenToFile(Filename, ImageFormat.Tiff)

            Case "png"
                sc.CaptureScreenToFile(Filename, ImageFormat.Png)
        End Select


    End Sub

    ''' <summary>
    ''' Handles the global hotkey. Area 3 starts a rectangle selection with PrepareCap(True).
    ''' Otherwise the file name is built from Scr_num, the folder, the prefix and the extension, and
    ''' the capture runs at once without minimizing the form.
    ''' </summary>
    Sub HotKey_Press()
        If Area = 3 Then '3 = Rectangular area 
            inVisibleCapWin.PrepareCap(True)
        Else
            Dim Filename = makeup_Filename(Scr_num, Dir_Path, Prefix_fn, Subfix_fn)
            Cap_screen(Filename, Subfix_fn)


        End If

    End Sub

    ''' <summary>
    ''' Minimizes the form before capturing so it is out of the way. The rectangle path passes False
    ''' where the hotkey path passes True.
    ''' </summary>
    Private Sub Cap_Now_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cap_Now_btn.Click
        WindowState = FormWindowState.Minimized
        If Area = 3 Then '3 = Rectangular area 
            inVisibleCapWin.PrepareCap(False)
        Else
            Dim Filename = makeup_Filename(Scr_num, Dir_Path, Prefix_fn, Subfix_fn)
            Cap_screen(Filename, Subfix_fn)
            ' Brings the form back later through Timer1 instead of restoring it right after the
            ' capture.
            waitForCapFinished()

        End If


    End Sub

    ''' <summary>
    ''' Timer1_Tick restores the window and switches the timer off, so the form reappears one timer
    ''' interval later.
    ''' </summary>
    Sub waitForCapFinished()
        Timer1.Enabled = True

    End Sub

    Private Sub Dir_path_txt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dir_path_txt.TextChanged
        Save_btn.Enabled = True
    End Sub

    Private Sub Dir_path_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dir_path_btn.Click
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The chosen folder is passed through Standardize_path before display, and setting the
            ' text enables the Save button through TextChanged.
            Dim DirPath As String = Standardize_path(FolderBrowserDialog1.SelectedPath)
            Me.Dir_path_txt.Text = DirPath

        End If
    End Sub

    Private Sub Prefix_fn_txt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Prefix_fn_txt.TextChanged
        Save_btn.Enabled = True
    End Sub


    ''' <summary>
    ''' A failed check shows a message and selects the offending control by name inside
    ''' Destination_tab. A passing check stores and saves the settings and minimizes the form.
    ''' </summary>
    Private Sub Save_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save_btn.Click
        Dim r As String = Check_empty_fields()
        If r <> "" Then
            MsgBox("This value is not acceptable!")
            Destination_tab.Controls(r).Select()
        Else
            Read_parameters_from_screen() 'read default values
            Save_config()

            ' Re-registers the hotkey only when the new key or modifiers differ from the
            ' registered ones in hotVkey_reg and hotfsModifiers_reg, unloading the old one first.
            If hotVkey_reg <> hotVkey Or hotfsModifiers_reg <> hotfsModifiers Then 'if hotkey changed
                inVisibleHotkey.hotkey_unload()
                inVisibleHotkey.Hotkey_Load()
            End If

            WindowState = FormWindowState.Minimized
        End If

    End Sub

    Private Sub Cancel_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_btn.Click
        WindowState = FormWindowState.Minimized
        ' Puts the stored values back into the controls, throwing away unsaved edits.
        Show_parameters_on_screen() 'set the screen with old defaults

    End Sub

    Private Sub Alt_chk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Alt_chk.CheckedChanged
        Save_btn.Enabled = True
    End Sub

    Private Sub Ctrl_chk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ctrl_chk.CheckedChanged
        Save_btn.Enabled = True
    End Sub

    Private Sub Shift_chk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Shift_chk.CheckedChanged
        Save_btn.Enabled = True
    End Sub

    Private Sub hotVkey_lst_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hotVkey_lst.SelectedIndexChanged
        Save_btn.Enabled = True
    End Sub

    Private Sub Hide_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Hide_btn.Click
        WindowState = FormWindowState.Minimized
    End Sub


    Private Sub Exit_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Exit_btn.Click
        ' Closes the form only when the user answers Yes.
        If MsgBox("Am I supposed to leave?", MsgBoxStyle.YesNo, "Shall I say bye?") = MsgBoxResult.Yes Then Close()
    End Sub

    Private Sub Subfix_fn_lst_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Subfix_fn_lst.SelectedIndexChanged
        Save_btn.Enabled = True
    End Sub


    Private Sub Area_rad_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Area_rad_1.CheckedChanged
        Save_btn.Enabled = True
    End Sub

    Private Sub Area_rad_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Area_rad_2.CheckedChanged
        Save_btn.Enabled = True
    End Sub

    Private Sub Area_rad_3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Area_rad_3.CheckedChanged
        Save_btn.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs once per capture started by the button: it restores the form and then disables the
    ''' timer.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        WindowState = FormWindowState.Normal
        Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' Fills the about text whenever the tab is entered or the mouse moves over it.
    ''' </summary>
    Private Sub Tababout_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tababout.Enter, Tababout.MouseEnter
        Label6.Text = "This computer program is copyleft (not copyright) protected and all rights and what is left are reserved to Dr. Jane Roe (jane.roe@university.example). Unauthorized reproduction or distribution of this program, or any portion of it, will be a civilized way of spreading knowledge to people, in general, and to needy, as well. You may donate, however, if you are in line with this direction."
    End Sub

    ''' <summary>
    ''' Fills the general help text when its tab is entered or hovered, with lines separated by
    ''' carriage returns.
    ''' </summary>
    Private Sub TabHelp_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabHelp.Enter, TabHelp.MouseEnter
        RichTextBox1.Text = "All what you need to do is:" & ControlChars.Cr & _
                            "1. Decide on the area size (from the Area Size tab); see also, Help2 for rectangular area selection." & ControlChars.Cr & _
                            "2. Press Save Configs button; this button is activated whenever ther is a change in default settings.  " & ControlChars.Cr & _
                            "3. Press either Capture (Snatch) It! green button or press the HotKey (i.e. Ctrl+U). " & ControlChars.Cr & _
                            "Furthermore, the captured screen will be saved to the destination folder that you have chosen in Folder Location tab prefixed with Scrn, for example." & ControlChars.Cr & _
                            "Finally, you may paste the latest captured screen from your P.C.'s clipboard; simply open, for example, a WinWord document and right click your mouse and then choose paste." & ControlChars.Cr & _
                            "You may hide the main screen of this program, simply by clicking Hide Me button, yet it will work as far as capturing the selected screen is concerned."
    End Sub

    ''' <summary>
    ''' Fills the rectangle-selection help text when its tab is entered or hovered.
    ''' </summary>
    Private Sub Tab2Help_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPHelp2.Enter, TabPHelp2.MouseEnter
        RichTextBox2.Text = "If you have chosen a rectangular area for the screen to be captured, then here is how you decide on the dimensions of such an area: " & ControlChars.Cr & _
                            "1. Move your cursor to the point where you want to start. This starting point represents the top, left corner of the screen to be captured." & ControlChars.Cr & _
                            "2. Click or press the left mouse and keep it in pressed (drag) mode. " & ControlChars.Cr & _
                            "3. Move your mouse (cursor) while in drag (left-mouse pressed) mode to any where on the shown screen or active window." & ControlChars.Cr & _
                            "4. Release the pressed left-mouse at the final point. This final point represents the bottom, right corner of the rectangular screen to be captured. " & ControlChars.Cr & _
                            "You may hide the main screen of this program, simply by clicking Hide Me button, yet it will work as far as capturing the selected screen is concerned."

    End Sub


End Class
