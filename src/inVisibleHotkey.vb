''' <summary>
''' Never shown: its window handle receives WM_HOTKEY for the registered hotkey.
''' </summary>
Public Class inVisibleHotkey
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reading Handle creates the window if needed, so this never-shown form can still receive
    ''' WM_HOTKEY.
    ''' </summary>
    Private Declare Function RegisterHotKey Lib "user32" (ByVal hWnd As IntPtr, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Integer
    Private Declare Function UnregisterHotKey Lib "user32" (ByVal hWnd As IntPtr, ByVal id As Integer) As Integer

    Const WM_HOTKEY As Integer = &H312
    Const HOTKEY_ID As Integer = 1

    Sub Hotkey_Load()
        ' Registers under the one fixed id and records the pair in the _reg fields as the hotkey
        ' now registered.
        RegisterHotKey(Handle, HOTKEY_ID, hotfsModifiers, hotVkey)
        hotfsModifiers_reg = hotfsModifiers
        hotVkey_reg = hotVkey
    End Sub

    Sub hotkey_unload()
        UnregisterHotKey(Handle, HOTKEY_ID)
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Only WM_HOTKEY starts a capture; every message still reaches MyBase.WndProc.
        If m.Msg = WM_HOTKEY Then Main.HotKey_Press()
        MyBase.WndProc(m)
    End Sub

End Class
