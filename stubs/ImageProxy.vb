''' <summary>
''' Stand-in for the weather image servers that Weather Ninja downloads from (the Clear Sky clock,
''' the satellite loops, the jet stream and lightning maps, the Sun/Moon sticker), which no machine
''' here reaches. It is an HTTP proxy on 127.0.0.1: each GET sent through it is answered with a
''' PNG drawn from the address asked for, and one line a request is written to its log.
''' </summary>
Public Class ImageProxy

    Private ReadOnly Listener As TcpListener
    Private ReadOnly Log As TextWriter

    ''' <summary>
    ''' Listens on 127.0.0.1 at Port (0 takes a free one) and answers on a background thread.
    ''' </summary>
    Public Sub New(ByVal Port As Integer, ByVal Log As TextWriter)
        Me.Log = Log
        Listener = New TcpListener(IPAddress.Loopback, Port)
        Listener.Start()
        Dim Worker As New Thread(AddressOf Serve)
        Worker.IsBackground = True
        Worker.Start()
    End Sub

    Public ReadOnly Property Port() As Integer
        Get
            Return DirectCast(Listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    ''' <summary>
    ''' Answers one connection at a time. A proxy's request line names the whole address, for
    ''' example "GET http://host/path?query HTTP/1.1".
    ''' </summary>
    Private Sub Serve()
        Do
            Try
                Using Client As TcpClient = Listener.AcceptTcpClient(), Stream As NetworkStream = Client.GetStream()
                    Dim Reader As New StreamReader(Stream, Encoding.ASCII)
                    Dim Request() As String = (Reader.ReadLine() & "").Split(" "c)
                    Do While Reader.ReadLine() <> ""
                    Loop

                    Dim Address As Uri = Nothing
                    Dim Body() As Byte = {}
                    Dim Status As String = "400 Bad Request"
                    If Request.Length = 3 AndAlso Request(0) = "GET" AndAlso Uri.TryCreate(Request(1), UriKind.Absolute, Address) Then
                        Body = Draw(Address)
                        Status = "200 OK"
                        ' Written before the answer, so the log holds the request once the image has arrived.
                        Log.WriteLine("GET " & Request(1))
                    End If

                    Dim Head() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 " & Status & vbCrLf & "Content-Type: image/png" & vbCrLf & "Content-Length: " & Body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                    Stream.Write(Head, 0, Head.Length)
                    Stream.Write(Body, 0, Body.Length)
                End Using
            Catch ex As IOException
                ' The client went away; the next one is served.
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' Draws the host, each part of the path and each part of the query, one to a line, on a colour
    ''' taken from the whole address.
    ''' </summary>
    Private Shared Function Draw(ByVal Address As Uri) As Byte()
        Dim Lines As New List(Of String)
        Lines.Add(Address.Host)
        Lines.AddRange(Address.AbsolutePath.Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries))
        Lines.AddRange(Address.Query.TrimStart("?"c).Split(New Char() {"&"c}, StringSplitOptions.RemoveEmptyEntries))

        Using Picture As New Bitmap(400, 240), Canvas As Graphics = Graphics.FromImage(Picture), Stream As New MemoryStream()
            Canvas.Clear(Color.FromArgb(&HFF000000 Or (Address.AbsoluteUri.GetHashCode() And &H5F5F5F)))
            Dim Height As Single = 220.0! / Lines.Count
            Using Type As New Font(FontFamily.GenericSansSerif, Math.Min(20.0!, Height * 0.6!), GraphicsUnit.Pixel)
                For Line As Integer = 0 To Lines.Count - 1
                    Canvas.DrawString(Uri.UnescapeDataString(Lines(Line)), Type, Brushes.White, 10, 10 + Height * Line)
                Next
            End Using
            Picture.Save(Stream, ImageFormat.Png)
            Return Stream.ToArray()
        End Using
    End Function

End Class
