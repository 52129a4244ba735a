''' <summary>
''' Drives Form1 end to end: each test gets a fresh temporary directory from NewHome, points HOME at
''' it, fills both text boxes, clicks the add button, then checks the files under that directory.
''' </summary>
Public Class AddFavoriteTests

    Private Shared Function NewHome() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Function

    Private Shared Sub AddThroughForm(home As String, name As String, url As String)
        ' HOME is process-wide, and the tests expect shortcuts under its Favorites folder.
        Environment.SetEnvironmentVariable("HOME", home)
        Using form As New 乐听网络语音浏览器.Form1()
            form.Controls("SiteNameTextBox").Text = name
            form.Controls("URLTextBox").Text = url
            ' PerformClick raises Click only when the button can be selected, which needs the form
            ' shown.
            form.Show()
            DirectCast(form.Controls("AddFavoriteButton"), Button).PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub ClickWritesAndReplacesShortcut()
        Dim home = NewHome()
        Dim shortcut = Path.Combine(home, "Favorites", "site.URL")
        AddThroughForm(home, "site", "http://a.example/")
        Assert.Equal({"[InternetShortcut]", "URL=http://a.example/"}, File.ReadAllLines(shortcut))
        ' Adding the same name again must overwrite the shortcut, leaving only the new URL.
        AddThroughForm(home, "site", "http://b.example/")
        Assert.Equal({"[InternetShortcut]", "URL=http://b.example/"}, File.ReadAllLines(shortcut))
        AddThroughForm(home, "AC/DC", "http://a.example/")
        Assert.True(File.Exists(Path.Combine(home, "Favorites", "AC_DC.URL")))
    End Sub

    <Fact>
    Public Sub NameLeadingOutsideFavoritesWritesNothing()
        Dim home = NewHome()
        AddThroughForm(home, "..\outside", "http://a.example/")
        ' Searching for files anywhere under home catches a write inside or outside Favorites.
        Assert.Empty(Directory.GetFiles(home, "*", SearchOption.AllDirectories))
    End Sub
End Class
