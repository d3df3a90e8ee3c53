''' <summary>
''' Checks that the speaker, volume-meter, logo and premium controls start the expected external
''' programs, going by the lines those programs write to the host log. Each test deletes the log
''' first, so only its own clicks can satisfy Logged. The premium button is run both with and
''' without the browser's App Paths key.
''' </summary>
Public Class ButtonTests
    Private Shared ReadOnly hostLog As String = Environment.GetEnvironmentVariable("HOST_LOG")
    Private Const appPaths As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\chrome.exe"
    Private Const page As String = "http://premium.vendor-vod.example/?ref=new_widget"

    ' Whether a host-program stand-in has logged the line within 5 seconds.
    Private Shared Function Logged(ByVal line As String) As Boolean
        Return Eventually(Function() IO.File.Exists(hostLog) AndAlso IO.File.ReadAllLines(hostLog).Contains(line))
    End Function

    <Fact>
    Public Sub SpeakerAndVuMeterStartTheirPrograms()
        IO.File.Delete(hostLog)
        Dim bar As frmPooQSingle = Toolbar()
        Click(bar, "picSpeaker")
        Assert.True(Logged("control.exe mmsys.cpl"))
        Click(bar, "PictureBox3")
        ' The argument puts the bar's bottom edge in the upper 16 bits and the speaker icon's
        ' screen left in the lower; with Top 306, Height 40, Left 1500 and icon Left 200 it is
        ' 346*65536+1700 = 22677156.
        Assert.True(Logged("sndvol.exe -f " & ((bar.Top + bar.Height) * 65536 + bar.Left + bar.Controls("picSpeaker").Left)))
        bar.Close()
    End Sub

    <Fact>
    Public Sub PremiumOpensChromeWhereItIsRegistered()
        IO.File.Delete(hostLog)
        Dim bar As frmPooQSingle = Toolbar()
        Registry.LocalMachine.CreateSubKey(appPaths).SetValue("", IO.Path.Combine(IO.Path.GetDirectoryName(hostLog), "bin", "chrome.exe"))
        Click(bar, "Button1")
        Assert.True(Logged("chrome.exe --app=" & page))
        Registry.LocalMachine.DeleteSubKeyTree(appPaths)
        bar.Close()
    End Sub

    <Fact>
    Public Sub LogoAndPremiumWithoutChromeOpenTheDefaultBrowser()
        IO.File.Delete(hostLog)
        ' Passing False lets the delete succeed when the key is absent, so the default-browser
        ' path is taken whatever an earlier test left.
        Registry.LocalMachine.DeleteSubKeyTree(appPaths, False)
        Dim bar As frmPooQSingle = Toolbar()
        Click(bar, "PictureBox1")
        Assert.True(Logged("xdg-open http://www.vendor-home.example"))
        Click(bar, "Button1")
        Assert.True(Logged("xdg-open " & page))
        Assert.True(bar.Visible)
        bar.Close()
    End Sub
End Class
