''' <summary>
''' Checks that Save writes settings still at their defaults: each value is replaced by a fresh
''' unset one, saved, then read back from the file.
''' </summary>
Public Class SettingsTests
    Inherits Runner

    <Fact>
    Public Sub ASaveKeepsTheSettingsThatStillHoldTheirDefaults()
        ' As at a first start, every value comes from its default.
        For Each Setting As SettingsProperty In My.Settings.Properties
            ' Removing the value and adding a new one leaves nothing stored, so the default
            ' applies.
            My.Settings.PropertyValues.Remove(Setting.Name)
            My.Settings.PropertyValues.Add(New SettingsPropertyValue(Setting))
        Next
        My.Settings.Save()

        My.Settings.Reload()
        With My.Settings
            Assert.Equal({"Albrightsville", "pa", "18210", "NE", "AtrChltPA", "Visible"}, { .MyCity, .MyState, .MyZipCode, .SatRegion, .SkyClk, .Satellite})
            ' The default main window sits at 0,0, sized 1046 by 754.
            Assert.Equal({0, 0, 1046, 754}, { .WxNinjaX, .WxNinjaY, .WxNinjaW, .WxNinjaH})
            Assert.True(.ForecastVisible)
        End With
    End Sub

End Class
