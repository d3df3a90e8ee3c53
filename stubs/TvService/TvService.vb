' Stand-in for the TV service's web API (API_1301 to API_1305 on every host the toolbar names),
' which can't be had here. The toolbar reaches it as its HTTP proxy on the port TVSERVICE_PORT.
' Motels come from motels.txt: its first line is the set-up password of a room not registered,
' then a line a motel: code, key, name, room limit, config password, ctv_check, adult code
' (111111: none), stream address, preroll address or none. Registrations (MAC to motel, room and
' sound settings) are kept in memory.
Module TvService
    Class Room
        Public Code, Number, Sound1, Sound2 As String
        Public TvSound As String = "NO"
    End Class

    ReadOnly motels As New Dictionary(Of String, String())
    ReadOnly rooms As New Dictionary(Of String, Room)
    Dim unregisteredPass As String

    Sub Main()
        Dim lines As String() = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "motels.txt"))
        unregisteredPass = lines(0)
        For Each line As String In lines.Skip(1)
            Dim fields As String() = line.Split(ControlChars.Tab)
            motels(fields(0)) = fields
        Next

        Dim listener As New HttpListener
        listener.Prefixes.Add("http://*:" & Environment.GetEnvironmentVariable("TVSERVICE_PORT") & "/")
        listener.Start()
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Answer(context.Request, context.Response.Headers)
            Catch ex As Exception
                context.Response.StatusCode = 400
            End Try
            context.Response.Close()
        Loop
    End Sub

    Sub Answer(ByVal request As HttpListenerRequest, ByVal headers As WebHeaderCollection)
        Dim form As Specialized.NameValueCollection = HttpUtility.ParseQueryString(
            If(request.HttpMethod = "POST", New StreamReader(request.InputStream).ReadToEnd(), request.Url.Query))
        Dim mac As String = If(form("mac_address"), form("mac"))
        Dim room As Room = Nothing
        Dim motel As String() = Nothing
        Select Case Path.GetFileName(request.Url.AbsolutePath)
            Case "API_1302.php"
                headers("wanipo") = request.RemoteEndPoint.Address.ToString()
                If rooms.TryGetValue(mac, room) Then
                    motel = motels(room.Code)
                    headers("Register") = "OK"
                    headers("confirm") = "Y"
                    headers("ctv_check") = motel(5)
                    headers("sound1") = room.Sound1
                    headers("sound2") = room.Sound2
                    headers("tv_sound") = room.TvSound
                    headers("code") = room.Code
                    headers("name") = motel(2)
                    headers("room") = room.Number
                    headers("tv_check") = "Y"
                    headers("config_pass") = motel(4)
                    headers("ctv_adult_pass") = motel(6)
                Else
                    headers("Register") = "NO"
                    headers("confirm") = "M"
                    headers("config_pass") = unregisteredPass
                End If
            Case "API_1301.php"
                If Not motels.TryGetValue(form("motel_code"), motel) OrElse motel(1) <> form("motel_key") Then
                    headers("result") = "Ret{E}"
                ElseIf rooms.Where(Function(r) r.Value.Code = motel(0) AndAlso r.Key <> mac).Count() >= CInt(motel(3)) Then
                    headers("result") = "Ret{N}"
                    headers("room_limit") = motel(3)
                Else
                    rooms(mac) = New Room With {.Code = motel(0), .Number = form("room_number")}
                    headers("result") = "Ret{Y}"
                End If
            Case "API_1305.php"
                headers("result") = If(rooms.Remove(mac), "@GOOD", "@FAIL")
            Case "API_1304.php"
                If rooms.TryGetValue(mac, room) AndAlso room.Code = form("code") Then
                    room.Sound1 = form("sound1")
                    room.Sound2 = form("sound2")
                    room.TvSound = form("sound3")
                    headers("result") = "@GOOD"
                Else
                    headers("result") = "@FAIL"
                End If
            Case "API_1303.php"
                If motels.TryGetValue(form("code"), motel) Then
                    headers("auth") = motel(7)
                    headers("preroll") = If(motel(8) = "none", "", motel(8))
                End If
        End Select
    End Sub
End Module
