' Reads lang\<name>.lng under the startup folder into Langue, line n at index n; the array holds
' 151 entries, so a longer file raises an error.
Option Explicit On

Imports System.IO

Module language
    Dim directory As String = Application.StartupPath + "\lang\"
    Public Langue() As String

    Public Sub LoadLangue(ByVal langueName As String)
        Dim filename As String = directory + langueName + ".lng"


        ReDim Langue(150)
        Dim reader As StreamReader = File.OpenText(filename)
        Dim c As Integer = 0
        While reader.EndOfStream = False
            Langue(c) = reader.ReadLine()
            c = c + 1
        End While
        reader.Close()

    End Sub

End Module
