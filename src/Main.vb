' Runs a weather window that downloads sky-clock, satellite, jet-stream, lightning and sun/moon
' images and points a forecast browser at a location taken from the user settings. The Load
' handler does not return while the app runs: ShowWx restores the saved geometry, shows a splash,
' then loops, calling RefreshDisplay and pumping messages with DoEvents until the next quarter
' hour. The loop stops only when the closing handler saves the settings and clears IsRunning. The
' SunAndMoon and Forecast forms follow the saved visibility flags and this window's minimised
' state. The satellite menu item's text doubles as the stored choice between the visible and
' infrared loops.
Imports System.Drawing.Point
Imports System.IO
Imports System.Security.Permissions
Imports System.Net

Public Class Main

    Public Shared Event ApplicationExit As EventHandler
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Control stays in ShowWx until the window closes, because ShowWx runs the refresh loop
        ' itself.
        ShowWx()

    End Sub

    ''' <summary>
    ''' Only the major and minor parts are kept, so version 2.1.x shows as "2.1".
    ''' </summary>
    Private Version As String = My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString
    ''' <summary>
    ''' RefreshDisplay reassigns this to the next quarter hour, and the wait loop in ShowWx polls
    ''' against it.
    ''' </summary>
    Private NextUpdate As Date = Now

    ''' <summary>
    ''' Cleared by FormIsClosing, which ends both loops in ShowWx.
    ''' </summary>
    Private IsRunning As Boolean = True
    Private Sub ShowWx()

        SunAndMoon.Hide()
        Forecast.Hide()

        ' Resets the saved position to the origin if it lies past the right or bottom edge of the
        ' screen that GetBounds picks for that point, or is negative, so the window cannot open
        ' out of reach.
        If My.MySettings.Default.WxNinjaX > Screen.GetBounds(New Point(My.MySettings.Default.WxNinjaX, My.MySettings.Default.WxNinjaY)).X + Screen.GetBounds(New Point(My.MySettings.Default.WxNinjaX, My.MySettings.Default.WxNinjaY)).Width Or My.MySettings.Default.WxNinjaY > Screen.GetBounds(New Point(My.MySettings.Default.WxNinjaX, My.MySettings.Default.WxNinjaY)).Y + Screen.GetBounds(New Point(My.MySettings.Default.WxNinjaX, My.MySettings.Default.WxNinjaY)).Height Or My.MySettings.Default.WxNinjaX < 0 Or My.MySettings.Default.WxNinjaY < 0 Then
            My.MySettings.Default.WxNinjaX = 0
            My.MySettings.Default.WxNinjaY = 0
            My.MySettings.Default.Save()
        End If

        ' Width and height are taken as saved; only the position is checked above.
        Me.DesktopBounds = New Rectangle(My.MySettings.Default.WxNinjaX, My.MySettings.Default.WxNinjaY, My.MySettings.Default.WxNinjaW, My.MySettings.Default.WxNinjaH)

        SplashScreen.Version.Text = "Version " & Version
        SplashScreen.Compliments.Visible = True
        SplashScreen.BelveLix.Visible = True
        SplashScreen.Visit.Visible = True
        SplashScreen.Products.Visible = True
        SplashScreen.LoadingLabel.Visible = True

        SplashScreen.Show()
        SplashScreen.Refresh()

        IRToolStripMenuItem.Text = My.Settings.Satellite

        ' Blocks this thread for four seconds while the splash stays on screen, since no messages
        ' are pumped until the loop below.
        Threading.Thread.Sleep(4000)
        SplashScreen.Dispose()

        ' Under Mono the window is only mapped once Load returns, which this Load does not do
        ' while the app runs; hiding and showing it again maps it now.
        Me.Hide()
        Me.Show()

        ' Setting and clearing TopMost raises the window above others without leaving it pinned on
        ' top.
        TopMost = True
        TopMost = False

        ' Each pass refreshes every image, then waits until NextUpdate; DoEvents inside the wait
        ' keeps menus, clicks and the closing event running on this thread.
        Do While IsRunning

            RefreshDisplay()

            Do While Now < NextUpdate And IsRunning

                ' Sleeping 100 ms between DoEvents calls limits polling to about ten checks a
                ' second.
                Threading.Thread.Sleep(100)
                My.Application.DoEvents()

            Loop

        Loop

        ' Under Mono, Show goes on once Load returns and reaches for the handle again when the
        ' window is not in its normal state, which fails once it was closed while minimised.
        Me.WindowState = FormWindowState.Normal

    End Sub

    Private Sub RefreshDisplay()

        ' The title stays "Loading....." while the downloads run, because they block this thread.
        Me.Text = "Loading....."

        SkyClk.Visible = False
        SatMap.Visible = False
        JetStream.Visible = False
        Lightning.Visible = False
        SunAndMoon.SunMoon.Visible = False
        Forecast.WebForeCast.Visible = False

        ' A minimised window keeps its companion forms hidden; they come back through
        ' Main_StateChange on restore.
        If Me.WindowState <> FormWindowState.Minimized Then
            Me.Show()
            If My.Settings.SunAndMoonVisible Then
                SunAndMoon.Show()
            Else
                SunAndMoon.Hide()
            End If
            If My.Settings.ForecastVisible Then
                Forecast.Show()
            Else
                Forecast.Hide()
            End If
        End If

        LoadSkyClock()

        ' Only the exact texts "Visible" or "Infrared" load a satellite loop; any other text
        ' leaves SatMap hidden.
        If IRToolStripMenuItem.Text = "Visible" Then
            LoadVisSat()
        End If


        If IRToolStripMenuItem.Text = "Infrared" Then
            LoadIrSat()
        End If
        LoadJetStream()

        LoadLightning()

        LoadSunMoon()

        LoadForecast()

        ' Rounds up to the next quarter hour and drops the seconds: at 10:07 it gives 10:00 plus
        ' 7+15-7 = 15 minutes, i.e. 10:15; at exactly 10:15 it gives 10:30; at 10:59 it adds
        ' 59+15-14 = 60 minutes, giving 11:00.
        NextUpdate = Today.AddHours(Now.Hour).AddMinutes(Now.Minute + 15 - Now.Minute Mod 15)

        Me.Text = "Weather Ninja - Next Update " & NextUpdate.ToString("f")

    End Sub

    ''' <summary>
    ''' Handles SizeChanged, which also fires on minimise and restore; a maximised window matches
    ''' neither branch, so the companions are left as they are.
    ''' </summary>
    Private Sub Main_StateChange(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles Me.SizeChanged

        If Me.WindowState = FormWindowState.Minimized Then
            ' Each Show or Hide has its own Try, so an exception from one form does not stop
            ' handling of the other; the exceptions are discarded.
            Try
                SunAndMoon.Hide()
            Catch ex As Exception
            End Try
            Try
                Forecast.Hide()
            Catch ex As Exception
            End Try

        End If
        If Me.WindowState = FormWindowState.Normal Then
            Try
                If My.Settings.SunAndMoonVisible Then
                    SunAndMoon.Show()
                Else
                    SunAndMoon.Hide()
                End If
            Catch ex As Exception
            End Try
            Try
                If My.Settings.ForecastVisible Then
                    Forecast.Show()
                Else
                    Forecast.Hide()
                End If
            Catch ex As Exception
            End Try
            ' Same raise-without-pinning toggle as in ShowWx, applied to each window in turn so
            ' all three come to the front.
            Me.TopMost = True
            Me.TopMost = False

            SunAndMoon.TopMost = True
            SunAndMoon.TopMost = False


            Forecast.TopMost = True
            Forecast.TopMost = False

        End If

    End Sub

    ''' <summary>
    ''' Copies a download into memory, so its response can be closed and its connection used again.
    ''' An image made from the copy may go on reading it: GDI+ reads an animated GIF's frames for
    ''' the life of the image.
    ''' </summary>
    Private Shared Function InMemory(ByVal Download As Stream) As Stream
        ' CopyTo reads the download to its end, so the whole body is held in memory before the
        ' response closes.
        Dim Copy As New MemoryStream()
        Download.CopyTo(Copy)
        ' Rewinds the copy so Image.FromStream reads from the first byte instead of the end.
        Copy.Position = 0
        Return Copy
    End Function

    Private Sub LoadSkyClock()

        ' Kept hidden during the download; it is shown again only if the image decoded without an
        ' exception.
        SkyClk.Visible = False

        Try
            ' Set weblink to cleardarksky
            Dim WebLink As String = "http://www.cleardarksky.com/csk/getcsk.php?id=" & My.Settings.SkyClk

            ' Create objects used for the image download
            Dim WebReq As HttpWebRequest = _
              DirectCast(HttpWebRequest.Create(WebLink), HttpWebRequest)

            ' 15000 ms bounds the wait for the response; this thread and the whole window are
            ' blocked meanwhile.
            WebReq.Timeout = 15000

            ' Disposing the response at the end of the Using is possible because the image reads
            ' from the in-memory copy.
            Using WebResp As HttpWebResponse = DirectCast(WebReq.GetResponse(), HttpWebResponse)

                Dim str As Stream = InMemory(WebResp.GetResponseStream())

                'Display the image
                SkyClk.Image = Image.FromStream(str)
            End Using

            SkyClk.Visible = True
        Catch ex As Exception
            ' On any failure the old image is dropped and the box stays hidden.
            SkyClk.Image = Nothing
        End Try
    End Sub

    ' Get regional visible satellite loop from Unisys
    Private Sub LoadVisSat()

        SatMap.Visible = False

        ' The region is lowercased for the file name, e.g. "ECAN" gives sat_vis_ecan_loop.gif,
        ' while other loaders compare it in its stored upper case.
        Dim WebLink As String = "http://weather.unisys.com/satellite/sat_vis_" & My.Settings.SatRegion.ToLower & "_loop.gif"
        Dim WebReq As HttpWebRequest = _
          DirectCast(HttpWebRequest.Create(WebLink), HttpWebRequest)

        WebReq.Timeout = 15000

        Try
            Using WebResp As HttpWebResponse = DirectCast(WebReq.GetResponse(), HttpWebResponse)

                Dim str As Stream = InMemory(WebResp.GetResponseStream())

                ' Display the image
                SatMap.Image = Image.FromStream(str)
            End Using

            ' As in LoadSkyClock, the box reappears only after a successful decode.
            SatMap.Visible = True
        Catch ex As Exception
            SatMap.Image = Nothing
        End Try

    End Sub

    ' Get regional infrared loop from Unisys
    Private Sub LoadIrSat()

        SatMap.Visible = False


        ' Same as LoadVisSat except for the sat_ir_ file prefix.
        Dim WebLink As String = "http://weather.unisys.com/satellite/sat_ir_" & My.Settings.SatRegion.ToLower & "_loop.gif"
        Dim WebReq As HttpWebRequest = _
          DirectCast(HttpWebRequest.Create(WebLink), HttpWebRequest)

        WebReq.Timeout = 15000

        Try
            Using WebResp As HttpWebResponse = DirectCast(WebReq.GetResponse(), HttpWebResponse)

                Dim str As Stream = InMemory(WebResp.GetResponseStream())

                'Display the image
                SatMap.Image = Image.FromStream(str)
            End Using

            SatMap.Visible = True
        Catch ex As Exception
            SatMap.Image = Nothing
        End Try

    End Sub

    Private Sub LoadJetStream()

        JetStream.Visible = False

        ' The two Canadian regions get the Canada map; every other region gets the continental US
        ' map.
        If My.Settings.SatRegion = "ECAN" Or My.Settings.SatRegion = "WCAN" Then

            Try
                ' Get the JetStream map from Intellicast

                Dim WebLink As String = "http://www.intellicast.com/WxImages/JetStream/canada.jpg"

                Dim WebReq As HttpWebRequest = _
                  DirectCast(HttpWebRequest.Create(WebLink), HttpWebRequest)

                WebReq.Timeout = 15000

                Using WebResp As HttpWebResponse = DirectCast(WebReq.GetResponse(), HttpWebResponse)

                    Dim str As Stream = InMemory(WebResp.GetResponseStream())

                    'Display the image
                    JetStream.Image = Image.FromStream(str)
                End Using

            Catch ex As Exception
                JetStream.Image = Nothing
            End Try

        Else

            Try
                ' Get the JetStream map from Intellicast

                Dim WebLink As String = "http://www.intellicast.com/WxImages/JetStream/conus.jpg"

                Dim WebReq As HttpWebRequest = _
                  DirectCast(HttpWebRequest.Create(WebLink), HttpWebRequest)

                WebReq.Timeout = 15000

                Using WebResp As HttpWebResponse = DirectCast(WebReq.GetResponse(), HttpWebResponse)

                    Dim str As Stream = InMemory(WebResp.GetResponseStream())


                    'Display the image
                    JetStream.Image = Image.FromStream(str)
                End Using

            Catch ex As Exception
                JetStream.Image = Nothing
            End Try

        End If

        ' Shown even when the download failed, so a failure leaves an empty, visible box rather
        ' than a hidden one.
        JetStream.Visible = True

    End Sub

    Private Sub LoadLightning()

        Lightning.Visible = False

        Try

            ' Get the current Lightning map from Intellicast
            Dim WebLink As String = "http://images.intellicast.com/WxImages/Lightning/usa.jpg"
            Dim WebReq As HttpWebRequest = _
              DirectCast(HttpWebRequest.Create(WebLink), HttpWebRequest)

            WebReq.Timeout = 15000

            Using WebResp As HttpWebResponse = DirectCast(WebReq.GetResponse(), HttpWebResponse)

                Dim str As Stream = InMemory(WebResp.GetResponseStream())

                'Display the image
                Lightning.Image = Image.FromStream(str)
            End Using

        Catch ex As Exception
            Lightning.Image = Nothing
        End Try

        ' Like the jet stream, the lightning box is made visible whether or not an image loaded.
        Lightning.Visible = True

    End Sub

    Private Sub LoadSunMoon()

        SunAndMoon.SunMoon.Visible = False

        ' Get the current SunMoon map from WeatherUnderground

        If My.Settings.SatRegion = "ECAN" Or My.Settings.SatRegion = "WCAN" Then
            Try
                Dim WebLink As String
                WebLink = "http://banners.wunderground.com/weathersticker/sunandmoon_metric/language/www/global/stations/" & My.Settings.MyCity & ".gif"
                Dim WebReq As HttpWebRequest = _
                    DirectCast(HttpWebRequest.Create(WebLink), HttpWebRequest)

                WebReq.Timeout = 15000

                Using WebResp As HttpWebResponse = _
                  DirectCast(WebReq.GetResponse(), HttpWebResponse)

                    Dim str As Stream = InMemory(WebResp.GetResponseStream())


                    ' Display the image
                    SunAndMoon.SunMoon.Image = Image.FromStream(str)
                End Using

            Catch ex As Exception
                SunAndMoon.SunMoon.Image = Nothing
            End Try


        Else

            ' Each pass of this loop turns one space into an underscore. The Mid statement writes
            ' into x in place. A city with no spaces skips the loop.
            Dim x As String = My.Settings.MyCity

            ' For example, "New York" becomes "New_York" after one pass.
            Do While InStr(x, " ") > 0
                Mid(x, InStr(x, " "), 1) = "_"
            Loop

            Try
                ' The state setting is inserted as stored, with no change to case or spaces.
                Dim WebLink As String = "http://banners.wunderground.com/weathersticker/sunandmoon/language/www/US/" & My.Settings.MyState & "/" & x & ".gif"

                Dim WebReq As HttpWebRequest = _
                  DirectCast(HttpWebRequest.Create(WebLink), HttpWebRequest)

                WebReq.Timeout = 15000

                Using WebResp As HttpWebResponse = _
                  DirectCast(WebReq.GetResponse(), HttpWebResponse)

                    Dim str As Stream = InMemory(WebResp.GetResponseStream())


                    'Display the image
                    SunAndMoon.SunMoon.Image = Image.FromStream(str)
                End Using

            Catch ex As Exception
                SunAndMoon.SunMoon.Image = Nothing
            End Try

        End If

        ' Made visible on success and failure alike, as in LoadJetStream.
        SunAndMoon.SunMoon.Visible = True

    End Sub

    Private Sub LoadForecast()

        Forecast.WebForeCast.Visible = False
        If My.Settings.SatRegion = "ECAN" Or My.Settings.SatRegion = "WCAN" Then
            Dim x As String = My.Settings.MyZipCode
            ' Each pass swaps the first remaining space for "%20"; a postal code such as "K1A 0B1"
            ' becomes "K1A%200B1". The loop ends because the replacement removes a space.
            Do While InStr(x, " ") > 0
                x = Mid(x, 1, InStr(x, " ") - 1) & "%20" & Mid(x, InStr(x, " ") + 1)
            Loop

            ' Canadian forecasts are looked up by postal code, and this Navigate call is outside
            ' any Try.
            Forecast.WebForeCast.Navigate("http://www.accuweather.com/canada-forecast.asp?partner=accuweather&traveler=0&postalcode=" & x)

        Else


            ' Outside Canada the city name is used instead, with spaces encoded the same way and
            ' the state added as a separate query value.
            Dim x As String = My.Settings.MyCity
            Do While InStr(x, " ") > 0
                x = Mid(x, 1, InStr(x, " ") - 1) & "%20" & Mid(x, InStr(x, " ") + 1)
            Loop

            Try
                Forecast.WebForeCast.Navigate("http://forecast.weather.gov/MapClick.php?CityName=" & x & "&state=" & My.Settings.MyState)
            Catch ex As Exception

            End Try
        End If


        ' Navigate only starts loading, so the browser becomes visible before the page has
        ' arrived.
        Forecast.WebForeCast.Visible = True

    End Sub

    ''' <summary>
    ''' The menu text names the loop now on screen, so a click loads the other one and then updates
    ''' the text to match it.
    ''' </summary>
    Private Sub IRToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IRToolStripMenuItem.Click

        If IRToolStripMenuItem.Text = "Visible" Then
            ' Clearing the image first means a failed download leaves SatMap empty rather than
            ' still showing the previous loop.
            SatMap.Image = Nothing

            LoadIrSat()

            IRToolStripMenuItem.Text = "Infrared"
        Else
            SatMap.Image = Nothing

            LoadVisSat()

            IRToolStripMenuItem.Text = "Visible"
        End If

    End Sub

    ''' <summary>
    ''' Clicking the map itself toggles exactly like the menu item, and both keep the menu text in
    ''' step.
    ''' </summary>
    Private Sub SatMap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SatMap.Click

        If IRToolStripMenuItem.Text = "Visible" Then
            SatMap.Image = Nothing

            LoadIrSat()

            IRToolStripMenuItem.Text = "Infrared"
        Else
            SatMap.Image = Nothing

            LoadVisSat()

            IRToolStripMenuItem.Text = "Visible"
        End If

    End Sub

    Private Sub SunMoonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SunMoonToolStripMenuItem.Click

        ' The flag is flipped and saved at once, so the choice survives even if the app ends
        ' without FormIsClosing.
        My.Settings.SunAndMoonVisible = Not My.Settings.SunAndMoonVisible

        My.Settings.Save()

        If My.Settings.SunAndMoonVisible Then
            SunAndMoon.Show()
        Else
            SunAndMoon.Hide()
        End If


    End Sub

    Private Sub ForecastToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ForecastToolStripMenuItem.Click

        ' Flips the form's own visibility and then the saved flag; the Show or Hide below decides
        ' the final state from the flag.
        Forecast.Visible = Not Forecast.Visible
        My.Settings.ForecastVisible = Not My.Settings.ForecastVisible
        My.Settings.Save()

        If My.Settings.ForecastVisible Then
            Forecast.Show()
        Else
            Forecast.Hide()
        End If

    End Sub

    Private Sub CustomizeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CustomizeToolStripMenuItem.Click

        ' Only an OK result triggers a refresh, which also moves NextUpdate to the next quarter
        ' hour.
        If Customize.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' Runs a full reload right away, so changed locations take effect without waiting for
            ' the timer.
            RefreshDisplay()

        End If


    End Sub

    Private Sub BelveLixToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BelveLixToolStripMenuItem.Click

        ' Opens the link through the shell, which passes it to the default browser.
        Process.Start("http://www.belvelix.com")

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click

        ' The version text is set before each showing of the About dialog.
        About.Version.Text = "Version " & Version
        About.ShowDialog()

    End Sub

    Public Sub FormIsClosing(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Me.FormClosing

        ' Location and size are saved whatever the window state, and ShowWx checks the position
        ' again at the next start.
        My.Settings.WxNinjaX = Me.Location.X
        My.Settings.WxNinjaY = Me.Location.Y
        My.Settings.WxNinjaW = Me.Width
        My.Settings.WxNinjaH = Me.Height

        ' Minimising hides the companions, so their Visible values are trusted only when the
        ' window is not minimised; otherwise the saved flags are kept.
        If Me.WindowState <> FormWindowState.Minimized Then
            My.Settings.ForecastVisible = Forecast.Visible
        End If
        My.Settings.ForecastX = Forecast.Location.X
        My.Settings.ForecastY = Forecast.Location.Y
        My.Settings.ForecastW = Forecast.Width
        My.Settings.ForecastH = Forecast.Height

        If Me.WindowState <> FormWindowState.Minimized Then
            My.Settings.SunAndMoonVisible = SunAndMoon.Visible
        End If
        My.Settings.SunAndMoonX = SunAndMoon.Location.X
        My.Settings.SunAndMoonY = SunAndMoon.Location.Y
        My.Settings.SunAndMoonW = SunAndMoon.Width
        My.Settings.SunAndMoonH = SunAndMoon.Height

        ' Stores the current menu text, which ShowWx puts back on the menu item at the next start
        ' to pick the satellite view.
        My.Settings.Satellite = IRToolStripMenuItem.Text

        My.Settings.Save()

        ' Lets the loops in ShowWx end, so the Load handler can return after this event.
        IsRunning = False

    End Sub

End Class
