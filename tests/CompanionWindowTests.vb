Public Class CompanionWindowTests
    Inherits Runner

    <Fact>
    Public Sub SunMoonMenuTogglesTheWindowAndSavesTheChoiceAtOnce()
        MenuTogglesAndSaves(Function(Window) Window.SunMoonToolStripMenuItem, Function() My.Forms.SunAndMoon, "SunAndMoonVisible")
    End Sub

    <Fact>
    Public Sub ForecastMenuTogglesTheWindowAndSavesTheChoice()
        MenuTogglesAndSaves(Function(Window) Window.ForecastToolStripMenuItem, Function() My.Forms.Forecast, "ForecastVisible")
    End Sub

    ''' <summary>
    ''' Clicks the menu item twice from a shown window: it hides, then shows the window again, and
    ''' each time the saved setting, read back from the file, follows.
    ''' </summary>
    Private Shared Sub MenuTogglesAndSaves(ByVal Item As Func(Of Main, ToolStripItem), ByVal Companion As Func(Of Form), ByVal Setting As String)
        My.Settings(Setting) = True

        RunMain(Sub(Window)
                    For Each Shown As Boolean In {False, True}
                        Item(Window).PerformClick()
                        Assert.Equal(Shown, Companion().Visible)
                        My.Settings.Reload()
                        Assert.Equal(Shown, My.Settings(Setting))
                    Next
                End Sub)
    End Sub

End Class
