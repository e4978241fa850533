''' <summary>
''' Lets the user view and edit the five stored location settings: the text boxes are filled from
''' My.Settings when the form loads and copied back and saved when OK is clicked. Cancel closes the
''' form without writing anything, so My.Settings is the only state the buttons share. Each button
''' sets DialogResult before closing, which tells a caller that opened the form modally which choice
''' was made. A menu item shows help text about valid values.
''' </summary>
Public Class Customize

    Private Sub Customize_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The boxes are refilled from settings on every load, so edits left by a cancelled session
        ' never reappear.
        MyCity.Text = My.Settings.MyCity
        MyState.Text = My.Settings.MyState
        MyZipCode.Text = My.Settings.MyZipCode
        MyRegion.Text = My.Settings.SatRegion
        MySkyClock.Text = My.Settings.SkyClk

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Nothing is validated, so empty or malformed text, such as an unknown region code, is
        ' stored exactly as typed.
        My.Settings.MyCity = MyCity.Text
        My.Settings.MyState = MyState.Text
        My.Settings.MyZipCode = MyZipCode.Text
        My.Settings.SatRegion = MyRegion.Text
        My.Settings.SkyClk = MySkyClock.Text
        ' Save persists the values to the user configuration so they survive a restart; without it
        ' the changes last only for the current session.
        My.Settings.Save()

        ' DialogResult lets a caller using ShowDialog tell OK apart from Cancel.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        ' My.Settings is left untouched here, so any edits in the boxes are discarded.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click

        ' The text is declared as Object starting from an empty string, so each + is late-bound;
        ' because every operand is a string, it concatenates.
        Dim HelpText As Object = ""
        HelpText = HelpText + "CITY & STATE loads the National Weather Service forecast "
        HelpText = HelpText + "and the Sun/Moon graphic. It  must be recognized by both "
        HelpText = HelpText + "the National Weather Service and Weather Underground. "
        HelpText = HelpText + "If either window is not displayed then try a different (nearby) city/state" + vbCrLf + vbCrLf

        HelpText = HelpText + "ZIP CODE must be a valid United States or Canadian ZIP code (Canadians: include the space, e.g. ""N5V 1A1"")" + vbCrLf + vbCrLf

        ' These are the codes expected in the region box. The form never checks them.
        HelpText = HelpText + "REGION abbreviations are:" + vbCrLf + vbCrLf
        HelpText = HelpText + vbTab + "North East region = NE" + vbCrLf
        HelpText = HelpText + vbTab + "Atlantic region = AT" + vbCrLf
        HelpText = HelpText + vbTab + "South East region = SE" + vbCrLf
        HelpText = HelpText + vbTab + "Mid West region = MW" + vbCrLf
        HelpText = HelpText + vbTab + "Central Plains region = CP" + vbCrLf
        HelpText = HelpText + vbTab + "Southern Plains region = SP" + vbCrLf
        HelpText = HelpText + vbTab + "North West region = NW" + vbCrLf
        HelpText = HelpText + vbTab + "South West region = SW" + vbCrLf
        HelpText = HelpText + vbTab + "Eastern Canada region = ECAN" + vbCrLf
        HelpText = HelpText + vbTab + "Western Canada region = WCAN" + vbCrLf + vbCrLf

        HelpText = HelpText + "Clear Sky Chart can be found by:" + vbCrLf + vbCrLf
        HelpText = HelpText + vbTab + "- Going to www.cleardarksky.com" + vbCrLf
        HelpText = HelpText + vbTab + "- Navigating to your desired Sky Clock" + vbCrLf
        HelpText = HelpText + vbTab + "- Right click on the SkyClock graph & select ""Properties""" + vbCrLf
        HelpText = HelpText + vbTab + "- Clear Sky Chart is the first property string up to ""csk.gif""" + vbCrLf
        HelpText = HelpText + vbTab + "- The Clear Sky Chart in ""AtrChltPAcsk.gif?c=2455213"" is ""AtrChltPA""" + vbCrLf + vbCrLf

        HelpText = HelpText + "Canadians: Set the parameters as follows:" + vbCrLf + vbCrLf
        HelpText = HelpText + vbTab + "- Go to www.wunderground.com/Stickers" + vbCrLf
        HelpText = HelpText + vbTab + "- Enter your City & Province, hit return" + vbCrLf
        HelpText = HelpText + vbTab + "- Click on ""Classic Stickers""" + vbCrLf
        HelpText = HelpText + vbTab + "- Scroll down, find ""sunandmoon (256 x 150)"" sticker and click on it" + vbCrLf
        HelpText = HelpText + vbTab + "- In the HTML text, find the numeric value just preceeding "".GIF""" + vbCrLf
        HelpText = HelpText + vbTab + "- Set CITY to this numeric value" + vbCrLf
        HelpText = HelpText + vbTab + "- Set STATE to your Province abbreviation" + vbCrLf + vbCrLf

        ' The message box shows only the default OK button, with a fixed title.
        MsgBox(HelpText, , "Weather Ninja Help")

    End Sub

End Class
