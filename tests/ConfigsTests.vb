''' <summary>
''' The rules the jobs rest on: the mappings between settings and controls, config.ini, file names.
''' </summary>
<TestFixture>
Public Class ConfigsTests

    <Test>
    Public Sub Hotkey_maps_to_the_controls_and_back()
        ' Tries all eight combinations of the three bits. For example, Mods 5 is Alt 1 plus Shift
        ' 4: Alt and Shift are set, Ctrl is clear, and the text is "Alt+Shift+" because the order
        ' is always Alt, Ctrl, Shift.
        For Mods = 0 To 7
            Dim Alt, Ctrl, Shift As Boolean
            Dim Text = map_Modifier_to_Visual(Mods, Alt, Ctrl, Shift)
            Dim Back As Integer
            map_Visual_to_Modifier(Back, Alt, Ctrl, Shift)
            Assert.That(Back, [Is].EqualTo(Mods))
            If Mods = 5 Then Assert.That(Text, [Is].EqualTo("Alt+Shift+"))
        Next
        ' ChrW(AscW(Key)) gives back the same letter; for "U", AscW gives 85, the default hotVkey.
        For Each Key In {"T", "G", "O", "U"}
            Dim Vkey As Integer, Key_txt As String = ""
            map_Visual_to_vkey(Vkey, Key)
            map_vkey_to_Visual(Vkey, Key_txt)
            Assert.That(Key_txt, [Is].EqualTo(Key))
        Next
    End Sub

    <Test>
    Public Sub Format_maps_to_the_list_and_back()
        ' Each list item must survive the round trip: map_Visual_to_Format takes the three
        ' characters after "(*.", and map_Format_to_Visual must give back the same item text.
        Using f As New Main
            Dim Exts As New List(Of String)
            For Each Item As String In f.Subfix_fn_lst.Items
                Exts.Add(map_Visual_to_Format(Item))
                Assert.That(map_Format_to_Visual(Exts.Last), [Is].EqualTo(Item))
            Next
            Assert.That(Exts, [Is].EqualTo(New String() {"jpg", "bmp", "gif", "png", "tif"}))
        End Using
    End Sub

    <Test>
    Public Sub Config_file_is_read_back_and_a_missing_one_leaves_the_values()
        ' Kept saves the shared settings before the test changes them, so the Finally block can
        ' read them back for the tests that follow.
        Dim Kept = Path.GetTempFileName(), Tried = Path.GetTempFileName()
        set_Config(Kept)
        Try
            ' hotVkey 84 is AscW("T"), and hotfsModifiers 5 is Alt plus Shift.
            Dir_Path = "/tmp/caps/" : Prefix_fn = "Pic" : Subfix_fn = "gif" : Area = 3 : hotfsModifiers = 5 : hotVkey = 84
            set_Config(Tried)
            Dir_Path = "" : Prefix_fn = "" : Subfix_fn = "" : Area = 0 : hotfsModifiers = 0 : hotVkey = 0
            get_Config(Tried)
            ' get_Config returns at once on a missing file, so the values just read from Tried
            ' stay.
            get_Config(Tried & ".missing")
            Assert.That(New Object() {Dir_Path, Prefix_fn, Subfix_fn, Area, hotfsModifiers, hotVkey},
                        [Is].EqualTo(New Object() {"/tmp/caps/", "Pic", "gif", 3, 5, 84}))
        Finally
            get_Config(Kept)
            File.Delete(Kept)
            File.Delete(Tried)
        End Try
    End Sub

    <Test>
    Public Sub Filename_skips_numbers_whose_file_exists()
        Dim Dir = Standardize_path(Path.Combine(Path.GetTempPath(), "capnames"))
        Directory.CreateDirectory(Dir)
        ' Pre1 and Pre2 exist, so from n = 0 the loop tries 1 and 2 and stops at 3, leaving n at 3
        ' through ByRef.
        File.WriteAllText(Dir & "Pre1.png", "")
        File.WriteAllText(Dir & "Pre2.png", "")
        Dim n = 0
        Assert.That(makeup_Filename(n, Dir, "Pre", "png"), [Is].EqualTo(Dir & "Pre3.png"))
        Assert.That(n, [Is].EqualTo(3))
        Directory.Delete(Dir, True)
    End Sub

    <Test>
    Public Sub Prefix_and_folder_rules()
        Assert.That(isFilename("Scrn_1"), [Is].True)
        ' Each of the nine forbidden characters is refused; the message argument names the one
        ' that failed.
        For Each c In "\/:*?""<>|"
            Assert.That(isFilename("a" & c & "b"), [Is].False, c)
        Next
        Dim Sep = Path.DirectorySeparatorChar
        ' The separator is appended only when missing, so a second call leaves the path unchanged.
        Assert.That(Standardize_path("caps"), [Is].EqualTo("caps" & Sep))
        Assert.That(Standardize_path("caps" & Sep), [Is].EqualTo("caps" & Sep))
    End Sub

End Class
