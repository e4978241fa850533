''' <summary>
''' Runs the program's own forms as the program joins them, with the weather image stand-in as the
''' web, and keeps My.Settings as each test found it.
''' </summary>
Public MustInherit Class Runner
    Implements IDisposable

    ''' <summary>The addresses the stand-in answered, one line each.</summary>
    Friend Shared ReadOnly Asked As New StringWriter()
    Friend Shared ReadOnly Images As New WeatherImageServers.ImageProxy(0, Asked)

    Private ReadOnly Kept As New Dictionary(Of String, Object)

    Protected Sub New()
        For Each Setting As SettingsProperty In My.Settings.Properties
            Kept(Setting.Name) = My.Settings(Setting.Name)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Setting In Kept
            My.Settings(Setting.Key) = Setting.Value
        Next
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Shows Main as the program does, its downloads going through the stand-in. Main's Load
    ''' pumps the messages until the window closes, so Show returns only then; Script runs from a
    ''' timer once the first refresh has set the title, and then closes Main. The windows are
    ''' dropped afterwards, so the next run starts as the program does.
    ''' </summary>
    Friend Shared Sub RunMain(ByVal Script As Action(Of Main))
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", Images.Port)
        Asked.GetStringBuilder().Clear()
        Failure = Nothing
        Dim Window As Main = My.Forms.Main
        WhenShown(Window, Function()
                              If Not Window.Text.StartsWith("Weather Ninja - Next Update") Then Return False
                              Script(Window)
                              Window.Close()
                              Return True
                          End Function)
        Try
            Window.Show()
        Finally
            My.Forms.SunAndMoon = Nothing
            My.Forms.Forecast = Nothing
            My.Forms.Customize = Nothing
            My.Forms.About = Nothing
        End Try
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    Private Shared Failure As Exception

    ''' <summary>
    ''' Polls from a timer until Step, run while Form is visible, answers True; this drives a modal
    ''' dialog that blocks its caller. A failing Step closes Form, and RunMain reports the failure.
    ''' </summary>
    Friend Shared Sub WhenShown(ByVal Form As Form, ByVal [Step] As Func(Of Boolean))
        Dim Poll As New Timer With {.Interval = 100}
        AddHandler Poll.Tick, Sub()
                                  If Not Form.Visible Then Return
                                  Poll.Stop()
                                  Try
                                      If Not [Step]() Then
                                          Poll.Start()
                                          Return
                                      End If
                                  Catch ex As Exception
                                      If Failure Is Nothing Then Failure = ex
                                      Form.Close()
                                  End Try
                                  Poll.Dispose()
                              End Sub
        Poll.Start()
    End Sub

    ''' <summary>Sends the downloads to Port and reloads every panel with Customize's OK.</summary>
    Friend Shared Sub ReloadThrough(ByVal Window As Main, ByVal Port As Integer)
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", Port)
        WhenShown(My.Forms.Customize, Function()
                                          My.Forms.Customize.OK_Button.PerformClick()
                                          Return True
                                      End Function)
        Window.CustomizeToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Handles window events until Done answers True, for at most five seconds: the window
    ''' manager minimises and restores a window in its own time.
    ''' </summary>
    Friend Shared Sub PumpUntil(ByVal Done As Func(Of Boolean))
        Dim Deadline As Date = Now.AddSeconds(5)
        Do Until Done() OrElse Now > Deadline
            Threading.Thread.Sleep(50)
            Application.DoEvents()
        Loop
    End Sub

    ''' <summary>The addresses asked for since the last run started.</summary>
    Friend Shared Function AskedFor() As String()
        Return Asked.ToString().Split(New String() {Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
    End Function

End Class
