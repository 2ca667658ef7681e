' Shared helpers for the recorder's forms. The module declares Win32 calls for window placement,
' trims a path to its folder, and opens a file or folder with the default program. It also checks
' that the codec names stored in settings are offered by the capture control. The codec checks
' read the shared settings object and the AxVideo control on the main form, so they depend on that
' control's compressor lists being filled.
Imports FreeScreenVideo.main
Module functions
    Public Declare Function GetAsyncKeyState Lib "user32.dll" (ByVal vKey As Long) As Integer

    Public Declare Function SetWindowPos Lib "user32" (ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As Integer) As Boolean
    Public Const SWP_NOSIZE As Short = &H1
    Public Const SWP_NOMOVE As Short = &H2
    Public Const HWND_TOPMOST As Short = -1
    Public Const HWND_NOTOPMOST As Short = -2

    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As Long, ByVal wMsg As Long, ByVal wParam As Long, ByVal lParam As Long) As Long

    Private Declare Function ReleaseCapture Lib "user32" () As Long
    Private Const WM_NCLBUTTONDOWN = &HA1
    Private Const HTCAPTION = 2
    Dim truc() As String
    Public init_chemin As String

    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As Object, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Long, ByVal lpFileName As String) As Long
    Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As Object, ByVal lpString As Object, ByVal lpFileName As String) As Long

    Private TheName As String


    Private Declare Function GetDesktopWindow Lib "user32" () As Long
    Private Const SW_HIDE = 0
    Private Const SW_MAXIMIZE = 3
    Private Const SW_MINIMIZE = 6
    Private Const SW_RESTORE = 9
    Private Const SW_SHOW = 5
    Private Const SW_SHOWDEFAULT = 10
    Private Const SW_SHOWMAXIMIZED = 3
    Private Const SW_SHOWMINIMIZED = 2
    Private Const SW_SHOWMINNOACTIVE = 7
    Private Const SW_SHOWNA = 8
    Private Const SW_SHOWNOACTIVATE = 4
    Private Const SW_SHOWNORMAL = 1

    Private Declare Function InitCommonControls Lib "comctl32.dll" () As Long

    Private Declare Function CopyFile Lib "kernel32" Alias "CopyFileA" (ByVal lpExistingFileName As String, ByVal lpNewFileName As String, ByVal bFailIfExists As Long) As Long

    Public Sub RendreFormPasTjsVisible(ByVal MonForm)
        ' Xor of the two flags gives 3, the same as Or because their bits differ. Position and
        ' size are therefore ignored, so the zeros are skipped, and only the Z-order changes: the
        ' form leaves the always-on-top band.
        SetWindowPos(MonForm.Handle, HWND_NOTOPMOST, 0, 0, 0, 0, SWP_NOMOVE Xor SWP_NOSIZE)

    End Sub
    Public Sub RendreFormTjsVisible(ByVal MonForm)
    End Sub
    ''' <summary>
    ''' Returns the folder part of a path without its trailing backslash, by scanning back from the
    ''' end for the last Chr(92). For "C:\a\b.exe" the scan stops at position 5 and Left keeps 4
    ''' characters, giving "C:\a". The path must contain a backslash; otherwise i ends at 0, Left is
    ''' asked for -1 characters and raises an error.
    ''' </summary>
    Public Function modifchemin(fullPath As String)
        Dim i As Integer
        i = Len(fullPath)
        While i >= 1
            If Mid(fullPath, i, 1) = Chr(92) Then Exit While
            i = i - 1
        End While
        modifchemin = Microsoft.VisualBasic.Left(fullPath, i - 1)
    End Function

    ''' <summary>
    ''' Opens a file, a folder or an address with the desktop's default program: on Unix through
    ''' the desktop's opener, xdg-open, elsewhere through the shell.
    ''' </summary>
    Public Sub OpenWithDefaultProgram(ByVal target As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' Quoting keeps a path with spaces as one argument, and with UseShellExecute off,
            ' xdg-open is started directly as a program.
            Process.Start(New ProcessStartInfo("xdg-open", """" & target & """") With {.UseShellExecute = False})
        Else
            Process.Start(target)
        End If
    End Sub

    ''' <summary>
    ''' Returns a boxed True when settings.AviVideoCodec equals the name of any compressor the
    ''' capture control lists, and False otherwise, including when the list is empty. The loop does
    ''' not stop at a match, so every index is checked.
    ''' </summary>
    Function checkVideoCodecExists() As Object

        checkVideoCodecExists = False
        Dim i As Integer
        For i = 0 To main.AxVideo.VideoCompressors.Count - 1
            If settings.AviVideoCodec = main.AxVideo.VideoCompressors.FindVideoCompressorName(i) Then checkVideoCodecExists = True

        Next
    End Function
    ''' <summary>
    ''' Same check against settings.AviAudioCodec and the audio compressor list.
    ''' </summary>
    Function checkAudioCodecExists() As Object
        checkAudioCodecExists = False
        Dim i As Integer
        For i = 0 To main.AxVideo.AudioCompressors.Count - 1
            If settings.AviAudioCodec = main.AxVideo.AudioCompressors.FindAudioCompressorName(i) Then checkAudioCodecExists = True
        Next
    End Function
End Module
