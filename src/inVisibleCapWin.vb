''' <summary>
''' Shows a picture of the screen over the whole screen; the area dragged with the left mouse
''' button, from its top-left to its bottom-right corner, is captured.
''' </summary>
Public Class inVisibleCapWin
    Inherits System.Windows.Forms.Form

    Dim By_hotkey As Boolean
    Dim Start_pt As Point

    Sub PrepareCap(ByVal By_hotkey As Boolean)
        Me.By_hotkey = By_hotkey
        FormBorderStyle = Windows.Forms.FormBorderStyle.None
        StartPosition = FormStartPosition.Manual
        Bounds = Screen.PrimaryScreen.Bounds
        TopMost = True
        ShowInTaskbar = False
        Cursor = Cursors.Cross
        BackgroundImage = Main.sc.CaptureScreen(Bounds)
        Show()
        Activate()
    End Sub

    Private Sub inVisibleCapWin_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDown
        Start_pt = PointToScreen(e.Location)
    End Sub

    Private Sub inVisibleCapWin_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseUp
        Dim End_pt As Point = PointToScreen(e.Location)
        If End_pt <> Start_pt Then
            ' The overlay shows the screen as it was, so the area is captured while it is shown.
            Main.sc.Rect_area = Rectangle.FromLTRB(Start_pt.X, Start_pt.Y, End_pt.X, End_pt.Y)
            Main.Cap_screen(makeup_Filename(Scr_num, Dir_Path, Prefix_fn, Subfix_fn), Subfix_fn)
        End If
        Hide()
        If Not By_hotkey Then Main.waitForCapFinished()
    End Sub

End Class
