' Form that hides the login form once it first appears, and sizes four panels as fractions of the
' first screen's bounds.
Partial Public Class Home
    Inherits System.Windows.Forms.Form

    Private Sub Home_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Hiding here rather than earlier keeps the login form on screen until this form is
        ' displayed.
        My.Forms.login.Visible = False
    End Sub

    Private Sub adjustscreen()
        Dim screens() As Screen = Screen.AllScreens
        Dim screenHeight As Integer

        screenHeight = screens(0).Bounds.Height
        Dim screenWidth As Integer = screens(0).Bounds.Width

        Panel1.Height = 0
        ' CInt rounds, so a 1080-pixel-high screen gives 17.28, which becomes 17.
        Panel2.Height = CInt(screenHeight * 0.016)
        ' On a 1920-pixel-wide screen this gives 15.36, which becomes 15, and Panel4 matches it.
        Panel3.Width = CInt(screenWidth * 0.008)
        Panel4.Width = CInt(screenWidth * 0.008)

        Me.BackColor = Color.FromArgb(255, 204, 1)

    End Sub
End Class
