' Wraps the user32 hotkey calls so a form can claim a system-wide key combination under an integer
' id and later release it by the same form handle and id. Windows then reports each press to that
' form as a WM_HOTKEY message.
Imports System.Runtime.InteropServices

Public Module KeyHook

    <DllImport("user32.dll", EntryPoint:="RegisterHotKey", SetLastError:=True, CharSet:=CharSet.Auto)> _
        Private Function RegisterHotKey(ByVal hwnd As IntPtr, _
                        ByVal id As Integer, _
                        ByVal fsModifiers As Integer, _
                        ByVal vk As Integer) As Integer
    End Function

    <DllImport("user32.dll", EntryPoint:="UnregisterHotKey", SetLastError:=True, CharSet:=CharSet.Auto)> _
    Private Function UnregisterHotKey(ByVal hwnd As IntPtr, _
                        ByVal id As Integer) As Integer
    End Function

    ''' <summary>
    ''' Flags are separate bits, so they combine with Or, for example Alt Or Control gives 3.
    ''' </summary>
    Public Enum KeyModifier As Integer
        None = &H0
        Alt = &H1
        Control = &H2
        Shift = &H4
        Winkey = &H8
    End Enum


    Public xKeys As KeyModifier
    Public Const WM_HOTKEY As Integer = &H312

    Public Function regHotkey(ByRef sourceForm As Form, _
                              ByVal Id As Integer, _
                              ByVal triggerKey As String, _
                              ByVal modifier As KeyModifier) As Long

        ' Asc of the upper-cased first character serves as the key code, so "a" becomes 65.
        Return RegisterHotKey(sourceForm.Handle, Id, modifier, Asc(triggerKey.ToUpper))

    End Function

    ''' <summary>
    ''' Releases only the registration with this form handle and id.
    ''' </summary>
    Public Sub unregHotkeys(ByRef sourceForm As Form, ByVal Id As Integer)
        UnregisterHotKey(sourceForm.Handle, Id)
    End Sub

    Public Sub handleHotKeyEvent(ByVal hotkeyID As IntPtr)
        MsgBox("The hotkey was pressed")
    End Sub

End Module
