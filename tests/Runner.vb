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
    ''' Shows Main as the program does, its downloads going through Proxy (the stand-in when none
    ''' is given). Main's Load pumps the messages until the window closes, so Show returns only
    ''' then; Script runs from a timer once the first refresh has set the title, and then closes
    ''' Main. The windows are dropped afterwards, so the next run starts as the program does.
    ''' </summary>
    Friend Shared Sub RunMain(ByVal Script As Action(Of Main), Optional ByVal Proxy As IWebProxy = Nothing)
        WebRequest.DefaultWebProxy = If(Proxy, New WebProxy("127.0.0.1", Images.Port))
        Asked.GetStringBuilder().Clear()
        Dim Failure As Exception = Nothing
        Dim Window As Main = My.Forms.Main
        WhenShown(Window, Function()
                              If Not Window.Text.StartsWith("Weather Ninja - Next Update") Then Return False
                              Try
                                  Script(Window)
                              Catch ex As Exception
                                  Failure = ex
                              End Try
                              Window.Close()
                              Return True
                          End Function)
        Window.Show()
        My.Forms.SunAndMoon = Nothing
        My.Forms.Forecast = Nothing
        My.Forms.Customize = Nothing
        My.Forms.About = Nothing
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    ''' <summary>
    ''' Polls from a timer until Step, run while Form is visible, answers True. Drives a modal
    ''' dialog that blocks the caller.
    ''' </summary>
    Friend Shared Sub WhenShown(ByVal Form As Form, ByVal [Step] As Func(Of Boolean))
        Dim Poll As New Timer With {.Interval = 100}
        AddHandler Poll.Tick, Sub()
                                  If Form.Visible Then
                                      Poll.Stop()
                                      If [Step]() Then Poll.Dispose() Else Poll.Start()
                                  End If
                              End Sub
        Poll.Start()
    End Sub

    ''' <summary>The addresses asked for since the last run started.</summary>
    Friend Shared Function AskedFor() As String()
        Return Asked.ToString().Split(New String() {Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
    End Function

End Class
