' Finds where the configuration lives and wraps the Windows private-profile API to read, write,
' delete and list entries of that INI file. getDefaultIniPath has to run first: it stores the file
' path in the module field Fichier, which every other INI routine passes to the API, and it also
' fills defaultLocation and pathToSave. It prefers a FreeScreenToVideo folder under the user's
' roaming application data and falls back to the program folder. SectionsINI turns the API's
' NUL-separated name buffer into an ArrayList.
Imports System.Text
Imports System.Runtime.InteropServices

Module ini

    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    Const SW_HIDE As Short = 0
    Const SW_SHOWNORMAL As Short = 1
    Const SW_SHOWMINIMIZE As Short = 2
    Const SW_SHOWMAXIMIZE As Short = 3
    Const SW_SHOWNOACTIVE As Short = 4
    Private Declare Function GetDesktopWindow Lib "user32" () As Long
    Private Declare Function GetPrivateProfileString Lib _
      "kernel32" Alias "GetPrivateProfileStringA" _
      (ByVal lpApplicationName As String, _
      ByVal lpKeyName As String, ByVal lpDefault As String, _
      ByVal lpReturnedString As System.Text. _
      StringBuilder, ByVal nSize As Integer, _
      ByVal lpFileName As String) As Integer
    Private Declare Function WritePrivateProfileString Lib _
      "kernel32" Alias "WritePrivateProfileStringA" _
      (ByVal lpApplicationName As String, ByVal lpKeyName _
      As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpString As String, _
      ByVal lpFileName As String) As Long

    Private Declare Function GetPrivateProfileSectionNames Lib "kernel32.dll" _
      Alias "GetPrivateProfileSectionNamesA" _
      (ByVal lpszReturnBuffer As Byte(), _
      ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' INI file used by the read, write, delete and section routines; it is Nothing until
    ''' getDefaultIniPath sets it.
    ''' </summary>
    Dim Fichier As String
    Public defaultLocation As String
    Public pathToSave As String
    ''' <summary>
    ''' Buffer size handed to the API for reads; longer values or section lists are cut to fit.
    ''' </summary>
    Const MAX_ENTRY = 32768

    Public Function getDefaultIniPath() As String
        ' Any failing step, such as a MkDir that cannot create its folder, is skipped and the
        ' function goes on, returning the path built so far.
        On Error Resume Next

        getDefaultIniPath = ""
        Dim currentUserProfilePath As String
        currentUserProfilePath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)

        ' A missing trailing backslash is added so the names below join cleanly; for example,
        ' ...\Roaming becomes ...\Roaming\FreeScreenToVideo\Config.ini.
        If currentUserProfilePath.Substring(currentUserProfilePath.Length - 1, 1) <> "\" Then
            currentUserProfilePath = currentUserProfilePath & "\"
        End If

        If FolderExists(currentUserProfilePath) Then
            defaultLocation = currentUserProfilePath
            defaultLocation = defaultLocation & "FreeScreenToVideo\"
            ' FreeScreenToVideo is created before Profileswmv because MkDir makes only the last
            ' folder of a path.
            If Not FolderExists(defaultLocation) Then MkDir(defaultLocation)
            defaultLocation = defaultLocation & "Profileswmv\"
            If Not FolderExists(defaultLocation) Then MkDir(defaultLocation)
            currentUserProfilePath = currentUserProfilePath & "FreeScreenToVideo\"
            pathToSave = currentUserProfilePath
            If Not FolderExists(currentUserProfilePath) Then MkDir(currentUserProfilePath)
            getDefaultIniPath = currentUserProfilePath & "Config.ini"
        Else
            ' In this fallback branch the Profileswmv folder is named but not created;
            ' defaultLocation and pathToSave both end with a backslash.
            defaultLocation = Application.StartupPath
            If defaultLocation.Substring(defaultLocation.Length - 1, 1) <> "\" Then defaultLocation = defaultLocation & "\"
            defaultLocation = defaultLocation & "Profileswmv\"
            getDefaultIniPath = Application.StartupPath & "\Config.ini"
            pathToSave = Application.StartupPath
            If pathToSave.Substring(pathToSave.Length - 1, 1) <> "\" Then pathToSave = pathToSave & "\"
        End If

        ' The path is kept in Fichier so later calls need only a section and a key.
        Fichier = getDefaultIniPath
        Return getDefaultIniPath


    End Function

    Public Function FolderExists(ByVal FolderPath As String) As Boolean
        Dim fo As New System.IO.DirectoryInfo(FolderPath)
        Return fo.Exists
    End Function

    Public Function FileExist(ByVal Fichier As String) As Boolean
        On Error Resume Next
        Dim fil As Long
        fil = FileLen(Fichier)
        ' FileLen raises an error for a missing or unreadable file; under Resume Next that only
        ' sets Err.Number, and a positive number gives False.
        FileExist = Err.Number <= 0
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Returns the value of key Variable in section Entete, or "" when the key or section is
    ''' missing (the default passed to the API) or the call throws. The count of copied characters
    ''' is not used, because the StringBuilder already ends where the API's text ends.
    ''' </summary>
    Public Function LireINI(ByVal Entete As String, ByVal Variable As String) As String


        Dim returnedValue As String = ""
        Try
            'Une variable pour compter le nombre total de caractères lus dans le fichier
            Dim numberOfCharactersCopied As Integer

            Dim returnedStringBuilder As New _
              System.Text.StringBuilder(MAX_ENTRY)

            numberOfCharactersCopied = GetPrivateProfileString _
              (Entete, Variable, "", returnedStringBuilder, _
              MAX_ENTRY, Fichier)

            returnedValue = returnedStringBuilder.ToString
        Catch
            returnedValue = ""
        End Try
        Return returnedValue
    End Function

    ''' <summary>
    ''' Returns the API's result boxed as Object, nonzero when the write succeeded; the API creates
    ''' the file, section or key when it does not exist.
    ''' </summary>
    Public Function EcrireINI(ByVal Entete As String, ByVal Variable As String, ByVal Valeur As String)
        EcrireINI = WritePrivateProfileString(Entete, Variable, Valeur, Fichier)
    End Function


    Public Function SupprimeINI(ByVal Entete As String, Optional ByVal Variable As String = Nothing)

        'Au cas où la clé à supprimer serait nulle:
        'supprimer l'en-tête
        'nécessite le passage d'une chaine contenant rien

        Dim Netchaine As String = Nothing
        ' Nothing reaches the API as a null pointer, which makes it delete rather than write a
        ' value.
        SupprimeINI = WritePrivateProfileString(Entete, Variable, Netchaine, Fichier)
    End Function


    ''' <summary>
    ''' Returns the INI file's section names in file order; the list is empty when the API throws or
    ''' reports no names. The byte array has MAX_ENTRY + 1 elements, one more than the size passed
    ''' in.
    ''' </summary>
    Public Function SectionsINI() As ArrayList

        Dim i As Integer
        Dim tableau As New ArrayList

        'Octet dans lequel on récupère les sections
        Dim Sections(MAX_ENTRY) As Byte
        i = 0
        Dim retourSections As Integer
        'fonction qui nous retourne les headers dans le tableau d’octets
        Try
            retourSections = GetPrivateProfileSectionNames _
              (Sections, MAX_ENTRY, Fichier)

        Catch
            Return tableau
        End Try
        Dim s As System.Text.ASCIIEncoding

        s = New System.Text.ASCIIEncoding
        Dim contenu As String

        If retourSections > 0 Then
            ' The whole buffer, trailing zero bytes included, is decoded as ASCII, so bytes above
            ' 127 become question marks. The loop below stops at the first pair of NULs and never
            ' reads the padding.
            contenu = s.GetString(Sections)

            retourSections = 0
            ' Starting i at -1 makes the first search begin at index 0. For "A\0BC\0\0": a NUL is
            ' found at 1 with a gap of 2, so "A" is added; the next NUL at 4 has a gap of 3, so
            ' "BC" is added; the NUL at 5 has a gap of 1, which stops the loop.
            i = -1
            While retourSections <> -1
                retourSections = contenu.IndexOf(Chr(0), i + 1)
                ' Windows ends each name with a NUL and ends the list with an extra NUL. Two NULs
                ' side by side therefore mark the end. A name is taken without its NUL.
                If retourSections - i = 1 OrElse retourSections = -1 Then

                    Exit While
                Else
                    Try
                        tableau.Add(contenu.Substring _
                          (i + 1, (retourSections - i - 1)))
                    Catch
                    End Try

                End If

                i = retourSections
            End While

        End If

        Return tableau
    End Function

End Module
