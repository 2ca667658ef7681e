Imports System.Runtime.InteropServices

''' <summary>
''' Global low-level mouse hook: every press, release, move and wheel turn anywhere on the screen
''' is raised through OnMouseActivity. Clicks is 1 for a press, 2 for a double click, 0 for a
''' release and 3 for the wheel (with Delta); a move has no button.
''' </summary>
Public Class UserActivityHook
    ''' <summary>
    ''' Matches the low-level mouse hook callback: nCode, the message id in wParam, and a pointer to
    ''' an MSLLHOOKSTRUCT in lParam.
    ''' </summary>
    Private Delegate Function HookProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

    Private Declare Function SetWindowsHookEx Lib "user32" Alias "SetWindowsHookExA" (ByVal idHook As Integer, ByVal lpfn As HookProc, ByVal hMod As IntPtr, ByVal dwThreadId As Integer) As IntPtr
    Private Declare Function CallNextHookEx Lib "user32" (ByVal hhk As IntPtr, ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    Private Declare Function UnhookWindowsHookEx Lib "user32" (ByVal hhk As IntPtr) As Boolean

    ''' <summary>
    ''' Field order must match the Win32 layout, point first, because PtrToStructure copies the
    ''' fields by position.
    ''' </summary>
    Private Structure MSLLHOOKSTRUCT
        Dim X As Integer
        Dim Y As Integer
        Dim mouseData As Integer
        Dim flags As Integer
        Dim time As Integer
        Dim dwExtraInfo As IntPtr
    End Structure

    Private Const WH_MOUSE_LL As Integer = 14
    Private Const WM_LBUTTONDOWN As Integer = &H201
    Private Const WM_LBUTTONUP As Integer = &H202
    Private Const WM_LBUTTONDBLCLK As Integer = &H203
    Private Const WM_RBUTTONDOWN As Integer = &H204
    Private Const WM_RBUTTONUP As Integer = &H205
    Private Const WM_RBUTTONDBLCLK As Integer = &H206
    Private Const WM_MBUTTONDOWN As Integer = &H207
    Private Const WM_MBUTTONUP As Integer = &H208
    Private Const WM_MBUTTONDBLCLK As Integer = &H209
    Private Const WM_MOUSEWHEEL As Integer = &H20A

    ''' <summary>
    ''' A plain delegate field rather than an event, so assigning it replaces any earlier handler;
    ''' while it is Nothing the hook passes input on without raising anything.
    ''' </summary>
    Public OnMouseActivity As MouseEventHandler

    ''' <summary>
    ''' Zero means no hook is installed; Start and Stop test it, so repeated calls do nothing.
    ''' </summary>
    Private hMouseHook As IntPtr = IntPtr.Zero
    ' Kept in a field so the delegate lives as long as the hook.
    Private MouseHookProcedure As HookProc

    Public Sub Start()
        If hMouseHook = IntPtr.Zero Then
            MouseHookProcedure = New HookProc(AddressOf MouseHookProc)
            ' Thread id 0 hooks mouse input for the whole desktop. On failure zero is returned, so
            ' hMouseHook stays zero and a later Start tries again.
            hMouseHook = SetWindowsHookEx(WH_MOUSE_LL, MouseHookProcedure, Marshal.GetHINSTANCE(GetType(UserActivityHook).Module), 0)
        End If
    End Sub

    Public Sub [Stop]()
        If hMouseHook <> IntPtr.Zero Then
            UnhookWindowsHookEx(hMouseHook)
            hMouseHook = IntPtr.Zero
        End If
    End Sub

    Private Function MouseHookProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
        ' A negative nCode must go straight to CallNextHookEx without processing, as the hook
        ' rules require.
        If nCode >= 0 AndAlso OnMouseActivity IsNot Nothing Then
            Dim hookStruct As MSLLHOOKSTRUCT = CType(Marshal.PtrToStructure(lParam, GetType(MSLLHOOKSTRUCT)), MSLLHOOKSTRUCT)
            Dim button As MouseButtons = MouseButtons.None
            Dim clicks As Integer = 0
            Dim delta As Integer = 0
            ' Messages not listed here, such as moves and extra buttons, keep button None and
            ' clicks 0.
            Select Case wParam.ToInt32
                Case WM_LBUTTONDOWN, WM_LBUTTONUP, WM_LBUTTONDBLCLK
                    button = MouseButtons.Left
                Case WM_RBUTTONDOWN, WM_RBUTTONUP, WM_RBUTTONDBLCLK
                    button = MouseButtons.Right
                Case WM_MBUTTONDOWN, WM_MBUTTONUP, WM_MBUTTONDBLCLK, WM_MOUSEWHEEL
                    button = MouseButtons.Middle
            End Select
            Select Case wParam.ToInt32
                Case WM_LBUTTONDOWN, WM_RBUTTONDOWN, WM_MBUTTONDOWN
                    clicks = 1
                Case WM_LBUTTONDBLCLK, WM_RBUTTONDBLCLK, WM_MBUTTONDBLCLK
                    clicks = 2
                ' For example a mouseData of &HFF880000 shifts arithmetically to -120, one notch
                ' toward the user, while &H00780000 gives 120.
                Case WM_MOUSEWHEEL
                    clicks = 3
                    ' The wheel's distance is the high word of mouseData, signed.
                    delta = hookStruct.mouseData >> 16
            End Select
            ' X and Y are screen coordinates, not relative to any form.
            OnMouseActivity(Me, New MouseEventArgs(button, clicks, hookStruct.X, hookStruct.Y, delta))
        End If
        ' Every message is passed on, so the hook observes input but never blocks it.
        Return CallNextHookEx(hMouseHook, nCode, wParam, lParam)
    End Function
End Class
