' Writes Internet Shortcut (.url) files that point at a URL, placed either on the desktop or in
' both Favorites and the Start Menu.
Imports System.IO

Public Class quickLink
    Public Sub CreateDesk(ByVal Title As String, ByVal URL As String)
        Dim SpecialFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        CreateShortcutFile(Title, URL, SpecialFolder)
    End Sub
    Public Sub CreateNoDesk(ByVal Title As String, ByVal URL As String)
        Dim SpecialFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.Favorites)
        CreateShortcutFile(Title, URL, SpecialFolder)
        SpecialFolder = Environment.GetFolderPath(Environment.SpecialFolder.StartMenu)
        CreateShortcutFile(Title, URL, SpecialFolder)
    End Sub
    Public Sub CreateShortcutFile(ByVal Title As String, ByVal URL As String, ByVal SpecialFolder As String)
        ' VB does not escape backslashes, so this inserts two of them; CreateText overwrites any
        ' existing shortcut with the same title.
        Dim sw As StreamWriter = File.CreateText(SpecialFolder & "\\" & Title & ".url")
        sw.WriteLine("[InternetShortcut]")
        sw.WriteLine("URL=" & URL)
        sw.Close()
    End Sub
End Class
