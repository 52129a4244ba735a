''' <summary>
''' Passes the site name and URL text to AddFavorite when the add button is clicked.
''' </summary>
Public Class Form1

    Private Sub AddFavoriteButton_Click(sender As Object, e As EventArgs) Handles AddFavoriteButton.Click
        AddFavorite(SiteNameTextBox.Text, URLTextBox.Text)
    End Sub
End Class
