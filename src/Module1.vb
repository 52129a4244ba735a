''' <summary>
''' Creates an Internet shortcut (.URL) file for a site in the current user's Favorites folder.
''' AddFavorite asks the shell for the folder as an item ID list, turns that into a path, then
''' writes a two-line [InternetShortcut] file named after the site. The ID list is freed once the
''' path is read, whether or not writing succeeds. Any exception is swallowed by the empty Catch, so
''' callers get no sign of failure.
''' </summary>
Module Module1

    Public Enum SpecialShellFolderIDs
        CSIDL_DESKTOP = 0
        CSIDL_INTERNET = 1&
        CSIDL_PROGRAMS = 2&
        CSIDL_CONTROLS = 3&
        CSIDL_PRINTERS = 4&
        CSIDL_PERSONAL = 5&
        CSIDL_FAVORITES = 6&
        CSIDL_STARTUP = 7&
        CSIDL_RECENT = 8&
        CSIDL_SENDTO = 9&
        CSIDL_BITBUCKET = 10&
        CSIDL_STARTMENU = 11&
        CSIDL_DESKTOPDIRECTORY = 16&
        CSIDL_DRIVES = 17&
        CSIDL_NETWORK = 18&
        CSIDL_NETHOOD = 19&
        CSIDL_FONTS = 20&
        CSIDL_TEMPLATES = 21&
        CSIDL_COMMON_STARTMENU = 22&
        CSIDL_COMMON_PROGRAMS = 23&
        CSIDL_COMMON_STARTUP = 24&
        CSIDL_COMMON_DESKTOPDIRECTORY = 25&
        CSIDL_APPDATA = 26&
        CSIDL_PRINTHOOD = 27&
        CSIDL_ALTSTARTUP = 29&
        CSIDL_COMMON_ALTSTARTUP = 30&
        CSIDL_COMMON_FAVORITES = 31&
        CSIDL_INTERNET_CACHE = 32&
        CSIDL_COOKIES = 33&
        CSIDL_HISTORY = 34&
    End Enum
    Private Declare Function SHGetSpecialFolderLocation Lib "shell32.dll" (ByVal hwndOwner As Integer, ByVal nFolder As SpecialShellFolderIDs, ByRef pidl As Integer) As Integer
    Private Declare Function SHGetPathFromIDList Lib "shell32.dll" Alias "SHGetPathFromIDListA" (ByVal pidl As Integer, ByVal pszPath As String) As Integer
    Private Declare Sub CoTaskMemFree Lib "ole32.dll" (ByVal pv As Integer)

    Public Sub AddFavorite(ByRef SiteName As String, ByRef URL As String)
        Err.Clear()
        Try
            Dim fileNum As Integer = FreeFile()
            Dim pidl As Integer
            ' The ANSI call fills this 255-character buffer and ends the path with a null
            ' character, which the next steps cut off.
            Dim sPath As String = Space(255)
            If SHGetSpecialFolderLocation(0, SpecialShellFolderIDs.CSIDL_FAVORITES, pidl) = 0 Then
                If pidl <> 0 Then
                    Try
                        If SHGetPathFromIDList(pidl, sPath) Then
                            If InStr(1, sPath, vbNullChar) Then sPath = Mid(sPath, 1, InStr(1, sPath, vbNullChar) - 1)
                            ' The trailing backslash makes baseDir end in a separator, so the
                            ' prefix test below cannot match a sibling folder such as
                            ' "Favorites2".
                            If Right(sPath, 1) <> "\" Then sPath = sPath & "\"
                            Dim baseDir As String = System.IO.Path.GetFullPath(sPath)
                            ' Characters a file name cannot hold become "_"; "\" stays the folder separator.
                            Dim fileName As String = SiteName
                            For Each c As Char In System.IO.Path.GetInvalidFileNameChars()
                                If c <> "\"c Then fileName = fileName.Replace(c, "_"c)
                            Next
                            sPath = System.IO.Path.GetFullPath(sPath & fileName & ".URL")
                            ' A name such as "..\x" resolves outside Favorites and fails this
                            ' test, so nothing is written. A name such as "News\x" targets a
                            ' subfolder, and if that folder does not exist, FileOpen throws and
                            ' the error is swallowed.
                            If sPath.StartsWith(baseDir, StringComparison.OrdinalIgnoreCase) Then
                                ' Output mode replaces any existing shortcut with the same name.
                                FileOpen(fileNum, sPath, OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
                                Try
                                    PrintLine(fileNum, "[InternetShortcut]")
                                    PrintLine(fileNum, "URL=" & URL)
                                Finally
                                    FileClose(fileNum)
                                End Try
                            End If
                        End If
                    Finally
                        ' Runs even when path lookup or writing fails, releasing the ID list the
                        ' shell allocated.
                        CoTaskMemFree(pidl)
                    End Try
                End If
            End If
        Catch
        End Try
    End Sub
End Module
