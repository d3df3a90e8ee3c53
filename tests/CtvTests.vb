''' <summary>
''' Drives the CTV button for registered rooms and checks the adult-code prompt, the player window
''' with its queued addresses, and the switching of the default sound output. CtvToolbar stores the
''' outputs and the auto-switch setting with the service before the toolbar starts, so the toolbar
''' reads them as saved. A second press while a player is open reuses that player, and closing the
''' player puts the PC output back.
''' </summary>
Public Class CtvTests
    ' Registers room 301 at the motel with the TV on output 1, the PC on output 0 and the
    ' auto-switch given, makes the PC output the default and shows the toolbar.
    Private Shared Function CtvToolbar(ByVal code As String, ByVal autoSound As String) As frmPooQSingle
        Room(code)
        PellaTra_Library.deviceForTV = Device(1)
        PellaTra_Library.deviceForPC = Device(0)
        PellaTra_Library.strAutoSound = autoSound
        PellaTra_Library.SaveSound(False, code)
        ' Making the PC output the default first means that any switch to the TV output shows in
        ' DefaultOutput.
        PellaTra_Library.SetDefaultAudioByName(New Text.StringBuilder(Device(0)))
        Return Toolbar()
    End Function

    Private Shared Function DefaultOutput() As String
        Dim name As New Text.StringBuilder(256)
        PellaTra_Library.GetDefaultAudioByName(name)
        Return name.ToString
    End Function

    Private Shared Function Players() As List(Of Form4)
        Return Application.OpenForms.OfType(Of Form4)().ToList()
    End Function

    <Fact>
    Public Sub AdultCodeOpensThePlayerOnTheTvOutputUntilItCloses()
        Dim bar As frmPooQSingle = CtvToolbar("1001", "YES")
        Play(Sub() Click(bar, "btnCTV"), Code("0000"), Ok())
        Assert.Equal("성인인증코드가 일치하지 않습니다.", Messages.Single())
        Assert.Empty(Players())

        ' These tests expect 4321 as motel 1001's adult code; the preroll is queued first, so it
        ' plays and the stream is listed as Next.
        Play(Sub() Click(bar, "btnCTV"), Code("4321"))
        Dim player As Form4 = Players().Single()
        Assert.Equal("Playing: http://ad.vendor-tv.example/preroll/1001.mp4" & vbLf & "Next: rtmp://live.vendor-tv.example/ctv/1001",
                     player.Controls(0).Text)
        Assert.Equal(Device(1), DefaultOutput())
        Play(Sub() Click(bar, "btnCTV"))
        ' A press while a player is open asks for no code and opens no second player.
        Assert.Same(player, Players().Single())

        player.Close()
        Assert.Equal(Device(0), DefaultOutput())
        Play(Sub() Click(bar, "btnCTV"), Code("4321"))
        Assert.NotSame(player, Players().Single())
        Players().Single().Close()
        bar.Close()
    End Sub

    <Fact>
    Public Sub NoCodeIsAskedFor111111AndNoAutoSwitchKeepsTheOutput()
        ' Motel 1002's adult code is 111111, so no code is asked; it has no preroll either, so
        ' Next is empty.
        Dim bar As frmPooQSingle = CtvToolbar("1002", "NO")
        Play(Sub() Click(bar, "btnCTV"))
        Dim player As Form4 = Players().Single()
        Assert.Equal("Playing: rtmp://live.vendor-tv.example/ctv/1002" & vbLf & "Next: ", player.Controls(0).Text)
        Assert.Equal(Device(0), DefaultOutput())
        player.Close()
        bar.Close()
    End Sub

    ' With the service out of reach, CTV says so and starts nothing, and no call to the service
    ' throws, which would end the toolbar.
    <Fact>
    Public Sub UnreachableServiceFailsEachCallWithoutEndingTheToolbar()
        Dim bar As frmPooQSingle = CtvToolbar("1002", "YES")
        Dim proxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        ' Every request now goes through a proxy on local port 9, where nothing is expected to
        ' answer, so each service call fails at the connection.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9")
        Try
            Play(Sub() Click(bar, "btnCTV"), Ok())
            PellaTra_Library.ReadConfirmStatus()
            Assert.False(PellaTra_Library.SaveSound(False, "1002"))
            Assert.False(PellaTra_Library.MotelRegister("1002", "301", "KEY-1002"))
            Assert.False(PellaTra_Library.MotelUnregister())
        Finally
            Net.WebRequest.DefaultWebProxy = proxy
        End Try
        Assert.StartsWith("CTV 성인방송을 시작하지 못했습니다.", Messages.Single())
        Assert.Empty(Players())
        Assert.False(PellaTra_Library.bVlcRunning)
        bar.Close()
    End Sub
End Class
