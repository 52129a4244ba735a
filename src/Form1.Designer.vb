<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SiteNameTextBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.URLTextBox = New System.Windows.Forms.TextBox()
        Me.AddFavoriteButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "名称"
        '
        'SiteNameTextBox
        '
        Me.SiteNameTextBox.Location = New System.Drawing.Point(60, 12)
        Me.SiteNameTextBox.Name = "SiteNameTextBox"
        Me.SiteNameTextBox.Size = New System.Drawing.Size(300, 21)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "网址"
        '
        'URLTextBox
        '
        Me.URLTextBox.Location = New System.Drawing.Point(60, 39)
        Me.URLTextBox.Name = "URLTextBox"
        Me.URLTextBox.Size = New System.Drawing.Size(300, 21)
        '
        'AddFavoriteButton
        '
        Me.AddFavoriteButton.AutoSize = True
        Me.AddFavoriteButton.Location = New System.Drawing.Point(60, 66)
        Me.AddFavoriteButton.Name = "AddFavoriteButton"
        Me.AddFavoriteButton.Text = "添加到收藏夹"
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(374, 101)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SiteNameTextBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.URLTextBox)
        Me.Controls.Add(Me.AddFavoriteButton)
        Me.Name = "Form1"
        Me.Text = "乐听网络语音浏览器"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SiteNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents URLTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AddFavoriteButton As System.Windows.Forms.Button
End Class
