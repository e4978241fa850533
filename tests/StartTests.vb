Public Class StartTests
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
                    Assert.Equal({"GET http://www.cleardarksky.com/csk/getcsk.php?id=AtrChltPA",
                                  "GET http://weather.unisys.com/satellite/sat_vis_ne_loop.gif",
                                  "GET http://www.intellicast.com/WxImages/JetStream/conus.jpg",
                                  "GET http://images.intellicast.com/WxImages/Lightning/usa.jpg",
                                  "GET http://banners.wunderground.com/weathersticker/sunandmoon/language/www/US/pa/Jim_Thorpe.gif"}, AskedFor())
                    For Each Panel As PictureBox In {Window.SkyClk, Window.SatMap, Window.JetStream, Window.Lightning, My.Forms.SunAndMoon.SunMoon}
                        Assert.True(Panel.Visible, Panel.Name)
                        Assert.NotNull(Panel.Image)
                    Next

                    Dim NextUpdate As Date = Date.ParseExact(Window.Text.Substring("Weather Ninja - Next Update ".Length), "f", Nothing)
                    Assert.Equal(0, NextUpdate.Minute Mod 15)
                    Assert.InRange(NextUpdate, Started, Started.AddMinutes(15))
                End Sub)
    End Sub

End Class
