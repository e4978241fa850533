''' <summary>
''' Runs the stand-in for the weather image servers: WeatherImageServers.exe PORT. Weather Ninja
''' reaches it when http_proxy is http://127.0.0.1:PORT. It serves until it is ended.
''' </summary>
Module Program

    Sub Main(ByVal Args() As String)
        Dim Proxy As New ImageProxy(CInt(Args(0)), Console.Out)
        Console.WriteLine("Weather image stand-in listening on 127.0.0.1:" & Proxy.Port)
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Module
