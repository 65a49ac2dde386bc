Public Class ScreenCapture

    Private Declare Function GetForegroundWindow Lib "user32" () As IntPtr
    Private Declare Function GetWindowRect Lib "user32" (ByVal hWnd As IntPtr, ByRef lpRect As RECT) As Integer

    Private Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    ''' <summary>
    ''' The part of the screen that Area 3 (Rectangular Area) captures; set by inVisibleCapWin.
    ''' </summary>
    Public Rect_area As Rectangle

    ''' <summary>
    ''' Captures the area chosen by Area, saves it as Filename in Format and puts it on the clipboard.
    ''' </summary>
    Public Sub CaptureScreenToFile(ByVal Filename As String, ByVal Format As ImageFormat)
        Dim Img As Bitmap = CaptureScreen(Area_bounds())
        Img.Save(Filename, Format)
        Clipboard.SetImage(Img)
    End Sub

    Public Function CaptureScreen(ByVal Bounds As Rectangle) As Bitmap
        CaptureScreen = New Bitmap(Bounds.Width, Bounds.Height)
        Using g As Graphics = Graphics.FromImage(CaptureScreen)
            g.CopyFromScreen(Bounds.Location, Point.Empty, Bounds.Size)
        End Using
    End Function

    Function Area_bounds() As Rectangle
        Select Case Area
            Case 1 '1 = Current Window: the window that has the focus
                Dim r As RECT
                GetWindowRect(GetForegroundWindow(), r)
                Return Rectangle.FromLTRB(r.Left, r.Top, r.Right, r.Bottom)
            Case 3
                Return Rect_area
            Case Else
                Return Screen.PrimaryScreen.Bounds
        End Select
    End Function

End Class
