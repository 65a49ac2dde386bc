Module Configs

    Public Dir_Path As String          'capture folder, ending with a path separator
    Public Prefix_fn As String         'file name prefix, e.g. Scrn
    Public Subfix_fn As String         'jpg, bmp, gif, tif or png
    Public Area As Integer             '1 = Current Window, 2 = Full Screen, 3 = Rectangular Area
    Public hotfsModifiers As Integer   'RegisterHotKey's fsModifiers: Alt 1, Ctrl 2, Shift 4
    Public hotVkey As Integer          'virtual-key code of T, G, O or U
    Public hotfsModifiers_reg As Integer 'the hotkey now registered
    Public hotVkey_reg As Integer
    Public Scr_num As Integer          'the capture counter
    Public Startup_path As String      'the program's folder, ending with a path separator

    Const MOD_ALT As Integer = 1
    Const MOD_CONTROL As Integer = 2
    Const MOD_SHIFT As Integer = 4

    ''' <summary>
    ''' On a first start (no config.ini yet) sets the defaults and writes them to config.ini.
    ''' </summary>
    Sub load_default_if_needed()
        get_Startup_path()
        If File.Exists(Startup_path & "config.ini") Then Exit Sub
        Dir_Path = Startup_path
        Prefix_fn = "Scrn"
        Subfix_fn = "jpg"
        Area = 2
        hotfsModifiers = MOD_CONTROL
        hotVkey = AscW("U")
        set_Config(Startup_path & "config.ini")
    End Sub

    Sub get_Startup_path()
        Startup_path = Standardize_path(My.Application.Info.DirectoryPath)
    End Sub

    Sub get_Config(ByVal File_name As String)
        If Not File.Exists(File_name) Then Exit Sub
        For Each Line As String In File.ReadAllLines(File_name)
            Dim Pos As Integer = InStr(Line, "=")
            If Pos = 0 Then Continue For
            Dim Value As String = Mid(Line, Pos + 1)
            Select Case Left(Line, Pos - 1)
                Case "Dir_Path" : Dir_Path = Value
                Case "Prefix_fn" : Prefix_fn = Value
                Case "Subfix_fn" : Subfix_fn = Value
                Case "Area" : Area = CInt(Value)
                Case "hotfsModifiers" : hotfsModifiers = CInt(Value)
                Case "hotVkey" : hotVkey = CInt(Value)
            End Select
        Next
    End Sub

    Sub set_Config(ByVal File_name As String)
        File.WriteAllLines(File_name, New String() { _
            "Dir_Path=" & Dir_Path, _
            "Prefix_fn=" & Prefix_fn, _
            "Subfix_fn=" & Subfix_fn, _
            "Area=" & Area, _
            "hotfsModifiers=" & hotfsModifiers, _
            "hotVkey=" & hotVkey})
    End Sub

    ''' <summary>
    ''' Sets the check boxes from fsModifiers and returns them as text, e.g. "Ctrl+".
    ''' </summary>
    Function map_Modifier_to_Visual(ByVal fsModifiers As Integer, ByRef Alt As Boolean, ByRef Ctrl As Boolean, ByRef Shift As Boolean) As String
        Alt = (fsModifiers And MOD_ALT) <> 0
        Ctrl = (fsModifiers And MOD_CONTROL) <> 0
        Shift = (fsModifiers And MOD_SHIFT) <> 0
        map_Modifier_to_Visual = IIf(Alt, "Alt+", "") & IIf(Ctrl, "Ctrl+", "") & IIf(Shift, "Shift+", "")
    End Function

    Sub map_Visual_to_Modifier(ByRef fsModifiers As Integer, ByVal Alt As Boolean, ByVal Ctrl As Boolean, ByVal Shift As Boolean)
        fsModifiers = IIf(Alt, MOD_ALT, 0) Or IIf(Ctrl, MOD_CONTROL, 0) Or IIf(Shift, MOD_SHIFT, 0)
    End Sub

    Sub map_vkey_to_Visual(ByVal Vkey As Integer, ByRef Key_txt As String)
        Key_txt = ChrW(Vkey)
    End Sub

    Sub map_Visual_to_vkey(ByRef Vkey As Integer, ByVal Key_txt As String)
        Vkey = AscW(Key_txt)
    End Sub

    ''' <summary>
    ''' The texts are the items of Main.Subfix_fn_lst.
    ''' </summary>
    Function map_Format_to_Visual(ByVal Format As String) As String
        Select Case Format
            Case "bmp" : Return "Windows Bitmap (*.bmp)"
            Case "gif" : Return "GIF Image (*.gif)"
            Case "png" : Return "PNG Image (*.png)"
            Case "tif" : Return "TIFF Image (*.tif)"
            Case Else : Return "JPEG Image (*.jpg)"
        End Select
    End Function

    Function map_Visual_to_Format(ByVal Format_txt As String) As String
        Return Mid(Format_txt, InStr(Format_txt, "(*.") + 3, 3)
    End Function

    Function isFilename(ByVal Name As String) As Boolean
        Return Name.IndexOfAny("\/:*?""<>|".ToCharArray()) < 0
    End Function

    Function Standardize_path(ByVal Path_str As String) As String
        If Not Path_str.EndsWith(Path.DirectorySeparatorChar) Then Path_str &= Path.DirectorySeparatorChar
        Return Path_str
    End Function

    ''' <summary>
    ''' Folder, prefix, the next number and the extension; Scr_num is advanced past numbers whose
    ''' file already exists, so no capture overwrites an earlier one.
    ''' </summary>
    Function makeup_Filename(ByRef Scr_num As Integer, ByVal Dir_Path As String, ByVal Prefix_fn As String, ByVal Subfix_fn As String) As String
        Do
            Scr_num += 1
            makeup_Filename = Dir_Path & Prefix_fn & Scr_num & "." & Subfix_fn
        Loop While File.Exists(makeup_Filename)
    End Function

End Module
