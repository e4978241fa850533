''' <summary>
''' Drives Main's Customize and About dialogs through Runner. Settings are seeded before RunMain,
''' and WhenShown queues a timer step that acts inside the modal dialog once it is visible, so the
''' menu click that opens the dialog returns only after that step has closed it. Results are read
''' back from the settings file, from the request lines the image proxy logged, and from the
''' assembly's version.
''' </summary>
Public Class DialogTests
    Inherits Runner

    <Fact>
    Public Sub CustomizeShowsTheSettingsOkStoresWhatWasTypedAndReloadsCancelStoresNothing()
        My.Settings.MyCity = "Albrightsville"
        My.Settings.MyState = "pa"
        My.Settings.MyZipCode = "18210"
        My.Settings.SatRegion = "NE"
        My.Settings.SkyClk = "AtrChltPA"
        My.Settings.Satellite = "Visible"

        RunMain(Sub(Window)
                    Dim Dialog As Customize = My.Forms.Customize
                    WhenShown(Dialog, Function()
                                          ' Each box opens with its saved value; Satellite has no
                                          ' box here and shows up only later, in the satellite
                                          ' address.
                                          Assert.Equal({"Albrightsville", "pa", "18210", "NE", "AtrChltPA"}, {Dialog.MyCity.Text, Dialog.MyState.Text, Dialog.MyZipCode.Text, Dialog.MyRegion.Text, Dialog.MySkyClock.Text})
                                          Dialog.MyCity.Text = "Lake Harmony"
                                          Dialog.MyState.Text = "PA"
                                          Dialog.MyZipCode.Text = "18624"
                                          Dialog.MyRegion.Text = "pr"
                                          Dialog.MySkyClock.Text = "BgBsnPA"
                                          Dialog.OK_Button.PerformClick()
                                          Return True
                                      End Function)
                    Window.CustomizeToolStripMenuItem.PerformClick()

                    My.Settings.Reload()
                    Assert.Equal({"Lake Harmony", "PA", "18624", "pr", "BgBsnPA"}, {My.Settings.MyCity, My.Settings.MyState, My.Settings.MyZipCode, My.Settings.SatRegion, My.Settings.SkyClk})
                    ' The first five logged requests are the startup downloads. OK then reloads:
                    ' first the sky clock named by the new SkyClk, then the satellite loop built
                    ' from Satellite Visible and the typed region pr.
                    Assert.Equal({"GET http://www.cleardarksky.com/csk/getcsk.php?id=BgBsnPA",
                                  "GET http://weather.unisys.com/satellite/sat_vis_pr_loop.gif"}, AskedFor().Skip(5).Take(2))

                    WhenShown(Dialog, Function()
                                          Dialog.MyCity.Text = "Elsewhere"
                                          Dialog.Cancel_Button.PerformClick()
                                          Return True
                                      End Function)
                    Window.CustomizeToolStripMenuItem.PerformClick()
                    Assert.Equal("Lake Harmony", My.Settings.MyCity)
                    ' Five startup requests plus five from OK's reload make 10; Cancel adds none
                    ' and leaves MyCity as OK saved it.
                    Assert.Equal(10, AskedFor().Length)
                End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramsMajorAndMinorVersion()
        RunMain(Sub(Window)
                    Dim Box As About = My.Forms.About
                    Dim Shown As String = Nothing
                    WhenShown(Box, Function()
                                       ' Read inside the step, since the box is already closed
                                       ' when PerformClick returns.
                                       Shown = Box.Version.Text
                                       Box.Close()
                                       Return True
                                   End Function)
                    Window.AboutToolStripMenuItem.PerformClick()

                    Dim Version As Version = GetType(Main).Assembly.GetName().Version
                    Assert.Equal("Version " & Version.Major & "." & Version.Minor, Shown)
                End Sub)
    End Sub

End Class
