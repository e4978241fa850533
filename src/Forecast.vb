''' <summary>
''' Restores the forecast window's saved position and size on load. The position is reset to the
''' origin when it falls outside the display that holds the main window's saved location.
''' </summary>
Public Class Forecast

    Private Sub Forecast_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim MyLocation As New Point(My.Settings.WxNinjaX, My.Settings.WxNinjaY)
        Dim MyBounds As Rectangle = Screen.GetBounds(MyLocation)

        ' Only X and Y are tested, and width and height go in unchecked. For example, with a
        ' display 1920 wide at X 0, a saved X of 2500 resets the position to 0,0.
        If My.Settings.ForecastX > (MyBounds.X + MyBounds.Width) Or My.Settings.ForecastY > (MyBounds.Y + MyBounds.Height) Or My.Settings.ForecastX < (0) Or My.Settings.ForecastY < (0) Then
            My.Settings.ForecastX = 0
            My.Settings.ForecastY = 0
            My.Settings.Save()
        End If

        Me.DesktopBounds = New Rectangle(My.Settings.ForecastX, My.Settings.ForecastY, My.Settings.ForecastW, My.Settings.ForecastH)

    End Sub

End Class
