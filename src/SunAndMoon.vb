Public Class SunAndMoon

    Private Sub SunAndMoon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The screen is picked from the main window's saved position.
        Dim MyLocation As New Point(My.Settings.WxNinjaX, My.Settings.WxNinjaY)
        Dim MyBounds As Rectangle = Screen.GetBounds(MyLocation)

        ' A Sun/Moon window past that screen's right or bottom edge, or at a negative position,
        ' goes back to 0,0.
        If My.Settings.SunAndMoonX > (MyBounds.X + MyBounds.Width) Or My.Settings.SunAndMoonY > (MyBounds.Y + MyBounds.Height) Or My.Settings.SunAndMoonX < (0) Or My.Settings.SunAndMoonY < (0) Then
            My.Settings.SunAndMoonX = 0
            My.Settings.SunAndMoonY = 0
            My.Settings.Save()
        End If

        Me.DesktopBounds = New Rectangle(My.Settings.SunAndMoonX, My.Settings.SunAndMoonY, My.Settings.SunAndMoonW, My.Settings.SunAndMoonH)

    End Sub

End Class
