''' <summary>
''' Exercises Main's startup downloads, satellite mode, window placement, Canadian regions, failed
''' and repeated downloads, and minimising. Each test seeds My.Settings, and RunMain runs its script
''' once the first refresh has titled the window, then closes Main. Downloads are checked as the
''' ordered request lines the proxy logged. Settings are read back from the file with Reload, either
''' inside the script or after RunMain returns, and Runner's Dispose then puts them back.
''' </summary>
Public Class MainWindowTests
    Inherits Runner

    <Fact>
    Public Sub StartShowsPanelsFromSettingsAndNamesNextQuarterHour()
        My.Settings.SkyClk = "AtrChltPA"
        My.Settings.SatRegion = "NE"
        My.Settings.Satellite = "Visible"
        My.Settings.MyCity = "Jim Thorpe"
        My.Settings.MyState = "pa"
        Dim Started As Date = Now

        RunMain(Sub(Window)
                    ' Startup asks for five images in this order: sky clock, satellite loop, jet
                    ' stream, lightning, then the Sun/Moon sticker. Region NE appears as ne, and
                    ' the space in MyCity as an underscore.
                    Assert.Equal({"GET http://www.cleardarksky.com/csk/getcsk.php?id=AtrChltPA",
                                  "GET http://weather.unisys.com/satellite/sat_vis_ne_loop.gif",
                                  "GET http://www.intellicast.com/WxImages/JetStream/conus.jpg",
                                  "GET http://images.intellicast.com/WxImages/Lightning/usa.jpg",
                                  "GET http://banners.wunderground.com/weathersticker/sunandmoon/language/www/US/pa/Jim_Thorpe.gif"}, AskedFor())
                    For Each Panel As PictureBox In {Window.SkyClk, Window.SatMap, Window.JetStream, Window.Lightning, My.Forms.SunAndMoon.SunMoon}
                        Assert.True(Panel.Visible, Panel.Name)
                        Assert.NotNull(Panel.Image)
                    Next

                    ' The title ends with the time in the current culture's f pattern; started at
                    ' 10:07, it should name 10:15, a whole quarter hour within 15 minutes of the
                    ' start.
                    Dim NextUpdate As Date = Date.ParseExact(Window.Text.Substring("Weather Ninja - Next Update ".Length), "f", Nothing)
                    Assert.Equal(0, NextUpdate.Minute Mod 15)
                    Assert.InRange(NextUpdate, Started, Started.AddMinutes(15))
                End Sub)
    End Sub

    <Fact>
    Public Sub SatelliteModeSwitchesByMenuAndMapAndIsRestoredAtNextStart()
        My.Settings.SatRegion = "SW"
        My.Settings.Satellite = "Visible"

        RunMain(Sub(Window)
                    ' The item's text names the mode now in use, so switching from Visible makes
                    ' it read Infrared.
                    Window.IRToolStripMenuItem.PerformClick()
                    Assert.Equal("Infrared", Window.IRToolStripMenuItem.Text)
                    ' PictureBox has no PerformClick and OnClick is protected, so reflection
                    ' raises the map's click, which switches the mode back.
                    GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Window.SatMap, {EventArgs.Empty})
                    Assert.Equal("Visible", Window.IRToolStripMenuItem.Text)
                    Window.IRToolStripMenuItem.PerformClick()
                    ' After the five startup requests, each switch downloads the loop once: ir,
                    ' vis, ir.
                    Assert.Equal({"GET http://weather.unisys.com/satellite/sat_ir_sw_loop.gif",
                                  "GET http://weather.unisys.com/satellite/sat_vis_sw_loop.gif",
                                  "GET http://weather.unisys.com/satellite/sat_ir_sw_loop.gif"}, AskedFor().Skip(5))
                    Assert.NotNull(Window.SatMap.Image)
                End Sub)

        ' Reload drops the in-memory values, so the next start sees only what was written to the
        ' file.
        My.Settings.Reload()
        RunMain(Sub(Window)
                    Assert.Equal("Infrared", Window.IRToolStripMenuItem.Text)
                    ' The second startup request is the satellite loop, now in infrared.
                    Assert.Equal("GET http://weather.unisys.com/satellite/sat_ir_sw_loop.gif", AskedFor()(1))
                End Sub)
    End Sub

    <Fact>
    Public Sub ClosingSavesThePlacesSizesAndVisibilityOfTheWindowsAndTheSatelliteMode()
        My.Settings.Satellite = "Visible"
        My.Settings.SunAndMoonVisible = True
        My.Settings.ForecastVisible = True
        Dim Sizes() As Integer = Nothing

        RunMain(Sub(Window)
                    Window.Location = New Point(40, 30)
                    My.Forms.Forecast.Location = New Point(300, 200)
                    My.Forms.SunAndMoon.Location = New Point(600, 100)
                    My.Forms.SunAndMoon.Hide()
                    Window.IRToolStripMenuItem.PerformClick()
                    ' Captured inside the script because the windows are closed and dropped once
                    ' RunMain returns.
                    Sizes = {Window.Width, Window.Height, My.Forms.Forecast.Width, My.Forms.Forecast.Height, My.Forms.SunAndMoon.Width, My.Forms.SunAndMoon.Height}
                End Sub)

        My.Settings.Reload()
        With My.Settings
            Assert.Equal({40, 30, 300, 200, 600, 100}, { .WxNinjaX, .WxNinjaY, .ForecastX, .ForecastY, .SunAndMoonX, .SunAndMoonY})
            Assert.Equal(Sizes, { .WxNinjaW, .WxNinjaH, .ForecastW, .ForecastH, .SunAndMoonW, .SunAndMoonH})
            Assert.True(.ForecastVisible)
            ' Sun/Moon was hidden before closing, so its visibility saves as False while
            ' Forecast's stays True.
            Assert.False(.SunAndMoonVisible)
            Assert.Equal("Infrared", .Satellite)
        End With
    End Sub

    <Theory>
    <InlineData("ECAN")>
    <InlineData("WCAN")>
    Public Sub CanadianRegionsTakeTheCanadianJetStreamAndTheMetricSticker(ByVal Region As String)
        My.Settings.SatRegion = Region
        My.Settings.MyCity = "71508"

        RunMain(Sub(Window)
                    ' Past the sky clock and satellite loop, a Canadian region swaps the jet
                    ' stream map but keeps the same lightning map, and the sticker takes the
                    ' metric path with MyCity as its station.
                    Assert.Equal({"GET http://www.intellicast.com/WxImages/JetStream/canada.jpg",
                                  "GET http://images.intellicast.com/WxImages/Lightning/usa.jpg",
                                  "GET http://banners.wunderground.com/weathersticker/sunandmoon_metric/language/www/global/stations/71508.gif"}, AskedFor().Skip(2))
                End Sub)
    End Sub

    <Fact>
    Public Sub FailedDownloadsEmptyThePanelsAndHideOnlyTheSkyClockAndSatelliteMap()
        ' Binding to port 0 takes a free port; stopping at once leaves nothing listening there, so
        ' the downloads are refused.
        Dim Closed As New Sockets.TcpListener(IPAddress.Loopback, 0)
        Closed.Start()
        Dim ClosedPort As Integer = DirectCast(Closed.LocalEndpoint, IPEndPoint).Port
        Closed.Stop()

        RunMain(Sub(Window)
                    ' Every panel reloads, now with no server that answers.
                    ReloadThrough(Window, ClosedPort)

                    For Each Panel As PictureBox In {Window.SkyClk, Window.SatMap, Window.JetStream, Window.Lightning}
                        Assert.Null(Panel.Image)
                    Next
                    ' Only the sky clock and satellite map hide when their download fails; the jet
                    ' stream and lightning panels stay visible with no image.
                    Assert.False(Window.SkyClk.Visible)
                    Assert.False(Window.SatMap.Visible)
                    Assert.True(Window.JetStream.Visible)
                    Assert.True(Window.Lightning.Visible)
                End Sub)
    End Sub

    <Fact>
    Public Sub EachDownloadGivesBackItsConnectionForTheNext()
        ' Web servers keep a connection open for further requests, and two connections at most go
        ' to one server, so the third reload finds none free unless each download gave its own back.
        Dim Server As New Sockets.TcpListener(IPAddress.Loopback, 0)
        Server.Start()
        ' Each accepted connection gets its own background thread, so several can stay open at
        ' once and none keeps the test process alive.
        Dim Accept As New Threading.Thread(Sub()
                                               Do
                                                   Dim Answer As New Threading.Thread(AddressOf AnswerWithASmallImage)
                                                   Answer.IsBackground = True
                                                   Answer.Start(Server.AcceptTcpClient())
                                               Loop
                                           End Sub)
        Accept.IsBackground = True
        Accept.Start()

        RunMain(Sub(Window)
                    ' Three reloads of five downloads each all go to the same server.
                    For Reload As Integer = 1 To 3
                        ReloadThrough(Window, DirectCast(Server.LocalEndpoint, IPEndPoint).Port)
                    Next

                    For Each Panel As PictureBox In {Window.SkyClk, Window.SatMap, Window.JetStream, Window.Lightning, My.Forms.SunAndMoon.SunMoon}
                        Assert.NotNull(Panel.Image)
                    Next
                End Sub)
    End Sub

    ''' <summary>
    ''' Answers each request on the connection with the same small image, which arrives whole with
    ''' its headers, and keeps the connection open for the next.
    ''' </summary>
    Private Shared Sub AnswerWithASmallImage(ByVal Connection As Object)
        Dim Picture As New MemoryStream()
        Using Small As New Bitmap(8, 8)
            Small.Save(Picture, Imaging.ImageFormat.Png)
        End Using
        ' Built once: headers with the PNG's length and no Connection: close, so the client may
        ' keep the connection for its next request.
        Dim Answer() As Byte = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: " & Picture.Length & vbCrLf & vbCrLf).Concat(Picture.ToArray()).ToArray()
        Try
            Using Client As Sockets.TcpClient = DirectCast(Connection, Sockets.TcpClient), Stream As Stream = Client.GetStream(), Reader As New StreamReader(Stream)
                ' A Nothing line means the client closed the connection, which ends this answerer.
                Do While Reader.ReadLine() IsNot Nothing
                    ' Skips headers up to the blank line; in VB a Nothing string also equals an
                    ' empty one, so an end of stream stops this loop too.
                    Do While Reader.ReadLine() <> ""
                    Loop
                    Stream.Write(Answer, 0, Answer.Length)
                Loop
            End Using
        Catch ex As IOException
        End Try
    End Sub

    <Fact>
    Public Sub SavedPlacesPastTheScreenOrNegativeAreResetToTheCornerAndSaved()
        ' X 100000 lies past the right edge, Y 100000 past the bottom, and -5 is negative; each
        ' case sends its window to 0,0 and saves both coordinates.
        My.Settings.WxNinjaX = 100000
        My.Settings.ForecastY = 100000
        My.Settings.SunAndMoonX = -5

        RunMain(Sub(Window)
                    Assert.Equal({Point.Empty, Point.Empty, Point.Empty}, {Window.Location, My.Forms.Forecast.Location, My.Forms.SunAndMoon.Location})
                    ' Read from the file while Main is still open, so the resets must reach the
                    ' file before Main closes.
                    My.Settings.Reload()
                    With My.Settings
                        Assert.Equal({0, 0, 0, 0, 0, 0}, { .WxNinjaX, .WxNinjaY, .ForecastX, .ForecastY, .SunAndMoonX, .SunAndMoonY})
                    End With
                End Sub)
    End Sub

    <Fact>
    Public Sub MinimisingHidesTheCompanionWindowsAndRestoringShowsThemAsSaved()
        My.Settings.SunAndMoonVisible = True
        My.Settings.ForecastVisible = True

        RunMain(Sub(Window)
                    Window.WindowState = FormWindowState.Minimized
                    ' The window manager applies the state in its own time, so events are pumped
                    ' until it shows.
                    PumpUntil(Function() Window.WindowState = FormWindowState.Minimized)
                    Assert.False(My.Forms.SunAndMoon.Visible)
                    Assert.False(My.Forms.Forecast.Visible)

                    ' Changed in memory only; restoring consults it, so Sun/Moon stays hidden
                    ' while Forecast returns.
                    My.Settings.SunAndMoonVisible = False
                    Window.WindowState = FormWindowState.Normal
                    PumpUntil(Function() Window.WindowState = FormWindowState.Normal)
                    Assert.False(My.Forms.SunAndMoon.Visible)
                    Assert.True(My.Forms.Forecast.Visible)

                    ' Closed while minimised, the saved choices stay.
                    Window.WindowState = FormWindowState.Minimized
                    PumpUntil(Function() Window.WindowState = FormWindowState.Minimized)
                End Sub)
        ' Hiding on minimise writes no False, so the file keeps ForecastVisible True, along with
        ' the False set for Sun/Moon.
        My.Settings.Reload()
        Assert.False(My.Settings.SunAndMoonVisible)
        Assert.True(My.Settings.ForecastVisible)
    End Sub

End Class
