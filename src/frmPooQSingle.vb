Imports System.Runtime.InteropServices
Imports System.Text
Imports Microsoft.Win32

Public Class frmPooQSingle
    ''' <summary>
    ''' Used only in Load, to make the launcher's main window a child of this form's window.
    ''' </summary>
    <DllImport("user32", _
    SetLastError:=True,      _
    CharSet:=CharSet.Auto)> _
    Public Shared Function SetParent(ByVal hWndChild _
        As IntPtr, ByVal hWndNewParent As IntPtr) As IntPtr
    End Function
    <DllImportAttribute("kernel32", _
    CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Shared Function GetProcessId _
         (ByVal process As IntPtr) As Integer
    End Function
    ''' <summary>
    ''' Process started in Load; only its MainWindowHandle is read, for SetParent.
    ''' </summary>
    Dim PooQ_Process As Process
    ''' <summary>
    ''' Holds at most one player form: each launch disposes the previous one before creating a new
    ''' one.
    ''' </summary>
    Dim vlcForm As Form4
    ''' <summary>
    ''' Re-entry guard for LocationChanged. It is set only at the end of dockUnderPooQLauncher, so
    ''' the moves made while docking do not trigger another dock.
    ''' </summary>
    Dim bDockedFinished As Boolean = False
    ''' <summary>
    ''' Pins the form to a fixed size and position: 420 wide, 306 from the top, flush with the right
    ''' side of the primary working area, with fixed icon and button offsets.
    ''' </summary>
    Private Sub dockUnderPooQLauncher()
        Dim w As Integer = Screen.PrimaryScreen.WorkingArea.Width

        ' Measured before the border is removed. For example, Width 436 and ClientSize.Width 420
        ' give border 8.
        Dim border As Integer = (Me.Width - Me.ClientSize.Width) / 2

        Me.Width = 420
        Me.Top = 306
        ' With w = 1920, width 420 and border 8, Left is 1920 - 420 + 16 = 1516.
        Me.Left = w - Me.Width + 2 * border
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.PictureBox2.Left = 103
        Me.picSpeaker.Left = 152
        Me.PictureBox3.Left = 206

        Me.btnCTV.Width = 70

        ' The same library call is repeated in Activated, Shown and Leave, so the form's handle
        ' passes through it after each of those events.
        PellaTra_Library.SetWindowBottom(Me.Handle)
        ' Set last, so that the LocationChanged events raised by the Top and Left assignments
        ' above return without docking again.
        bDockedFinished = True
    End Sub
    ''' <summary>
    ''' Reads the unnamed default value of Chrome's App Paths registry key. Any failure, including a
    ''' missing key whose Nothing result makes GetValue throw, returns "", which Button1_Click
    ''' treats as "not found".
    ''' </summary>
    Private Function GetChromePath() As String
        Dim key As RegistryKey
        Dim regval As String
        Try
            key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\chrome.exe")
            regval = key.GetValue("").ToString
            key.Close()
        Catch ex As Exception
            regval = ""
        End Try

        Return regval
    End Function


    Private Sub frmPooQSingle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs in this order: start the launcher, reparent its window, dock, then read volume
        ' and status flags before choosing the images.
        Dim psi As New ProcessStartInfo("c:\POOQ\POOQLauncher.exe")
        PooQ_Process = Process.Start(psi)
        SetParent(PooQ_Process.MainWindowHandle, Me.Handle)
        dockUnderPooQLauncher()
        PellaTra_Library.GetAudioVolume()
        PellaTra_Library.ReadConfirmStatus()
        ' bInstalled selects between two icon sets. When it is False, the CTV button stays hidden
        ' whatever bAdultCheck says.
        If PellaTra_Library.bInstalled Then
            If PellaTra_Library.bAdultCheck Then
                btnCTV.Visible = True
            Else
                btnCTV.Visible = False
            End If
            PictureBox2.Image = CType(My.Resources.Resources.ResourceManager.GetObject("setup"), Image)
            picSpeaker.Image = CType(My.Resources.Resources.ResourceManager.GetObject("sound"), Image)
            PictureBox3.Image = CType(My.Resources.Resources.ResourceManager.GetObject("VuMeter"), Image)
        Else
            PictureBox2.Image = CType(My.Resources.Resources.ResourceManager.GetObject("setup1"), Image)
            btnCTV.Visible = False
            picSpeaker.Image = CType(My.Resources.Resources.ResourceManager.GetObject("sound1"), Image)
            PictureBox3.Image = CType(My.Resources.Resources.ResourceManager.GetObject("vuMeter1"), Image)
        End If

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Process.Start("http://www.vendor-home.example")
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' Modal. If the setup dialog sets bCloseandRestart, closing this form runs FormClosing,
        ' which ends the launcher process.
        frmPellaTra_Setup.ShowDialog()
        If PellaTra_Library.bCloseandRestart Then
            Close()
        End If
    End Sub

    Private Sub TrackBar1_ChangeUICues(ByVal sender As System.Object, ByVal e As System.Windows.Forms.UICuesEventArgs)
        Dim vol As Integer = PellaTra_Library.GetAudioVolume()
        PellaTra_Library.SetAudioVolume(vol)
    End Sub

    Private Sub TrackBar1_Scroll_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub picSpeaker_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picSpeaker.MouseHover
        ToolTipforSpeaker.Show("소리가 안들릴때 출력장치 변경 ", picSpeaker)
    End Sub
    ''' <summary>
    ''' Late-bound COM automation: the Height, Width, navigate2 and Visible members are resolved
    ''' only at run time, so a wrong member name fails only when the code runs.
    ''' </summary>
    Sub IE(ByVal dUrl As String)

        Dim ieApp As Object = CreateObject("InternetExplorer.Application")

        ieApp.Height = 450
        ieApp.Width = 800
        ieApp.navigate2(dUrl)

        ieApp.Visible = True

    End Sub

    Private Sub picSpeaker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picSpeaker.Click
        ' Opens the Sound control panel applet, where the output device can be changed.
        Dim psi As New ProcessStartInfo("c:\windows\system32\control.exe", "mmsys.cpl")
        Process.Start(psi)
    End Sub
    ''' <summary>
    ''' Asks the server, using the motel code, for the stream address and preroll. Both are read
    ''' from response headers, not from the body, and are passed to a new Form4.
    ''' </summary>
    Private Sub LaunchMediaPlayer()
        Dim request As Net.HttpWebRequest
        Dim response As Net.HttpWebResponse
        Dim dic As New Dictionary(Of String, String)
        Dim i As Integer
        Dim preroll As String
        Try
            request = Net.HttpWebRequest.Create("http://api.vendor-tv.example/API/php/API_1303.php?code=" + PellaTra_Library.strMotel_Code + "&app=7")
            response = request.GetResponse()

            For i = 0 To response.Headers.Count - 1
                dic.Add(response.Headers.Keys(i), response.Headers(i))
            Next
            response.Close()
            ' Both headers must be present. A missing one throws KeyNotFoundException here, and no
            ' player is created.
            PellaTra_Library.launchUrl = dic("auth")
            preroll = dic("preroll")

            ' Ensures a fresh player for each launch. The If that follows is therefore always
            ' entered.
            If Not vlcForm Is Nothing Then
                vlcForm.Dispose()
                vlcForm = Nothing
            End If
            If vlcForm Is Nothing Then
                vlcForm = New Form4(PellaTra_Library.launchUrl, preroll)
                ' Closing the player clears bVlcRunning and switches audio back to the PC device,
                ' through the same routine the error path uses.
                AddHandler vlcForm.FormClosed, AddressOf ShutdownMediaPlayer

            End If
            ' The audio switch happens before bVlcRunning is set. If Show throws, the catch sees
            ' the flag and restores the PC device.
            If PellaTra_Library.bAutoSetSound Then
                Dim name As New StringBuilder(200)
                name.Append(PellaTra_Library.deviceForTV)
                PellaTra_Library.SetDefaultAudioByName(name)
            End If
            PellaTra_Library.bVlcRunning = True
            vlcForm.Show()
        Catch ex As Exception
            ' After a failed request or player, a switch to the TV output is undone and the flag cleared.
            If PellaTra_Library.bVlcRunning Then
                ShutdownMediaPlayer()
            End If
            MsgBox("CTV 성인방송을 시작하지 못했습니다. 문제가 계속되면 1588-0000으로 문의 바랍니다.", , "CTV 성인방송")
        End Try

    End Sub
    ''' <summary>
    ''' Shared by the player's FormClosed handler and LaunchMediaPlayer's error path. It clears the
    ''' running flag first, then restores deviceForPC if automatic switching is on.
    ''' </summary>
    Private Sub ShutdownMediaPlayer()

        PellaTra_Library.bVlcRunning = False
        If PellaTra_Library.bAutoSetSound Then
            Dim name As New StringBuilder(200)
            name.Append(PellaTra_Library.deviceForPC)
            PellaTra_Library.SetDefaultAudioByName(name)
        End If

    End Sub

    Private Sub frmPooQSingle_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        PellaTra_Library.SetWindowBottom(Me.Handle)

    End Sub

    Private Sub frmPooQSingle_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        PellaTra_Library.SetWindowBottom(Me.Handle)
    End Sub


    Private Sub frmPooQSingle_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        PellaTra_Library.SetWindowBottom(Me.Handle)
    End Sub

    Private Sub frmPooQSingle_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Ends the launcher by process name, so its window does not outlive the form that hosts
        ' it.
        PellaTra_Library.killProcess("POOQLauncher")
    End Sub

    Private Sub frmPooQSingle_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

    End Sub


    Private Sub btnCTV_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    ''' <summary>
    ''' bVlcRunning stops a second launch while a player is open.
    ''' </summary>
    Private Sub btnCTV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCTV.Click
        If PellaTra_Library.bVlcRunning Then
            Exit Sub
        End If
        If PellaTra_Library.bAdultPass Then

            ' The dialog receives the expected code. A result of Yes means the entered code
            ' matched; any other result shows the mismatch message and aborts.
            Dim fpw As New frmPassword(PellaTra_Library.strCTV_adult_Pass)
            fpw.setTxtColorandText(System.Drawing.Color.Red, "성인인증코드를 입력하세요")
            Dim response As DialogResult = fpw.ShowDialog()
            fpw.Dispose()

            If response <> Windows.Forms.DialogResult.Yes Then
                MsgBox("성인인증코드가 일치하지 않습니다.", , "CTV 성인방송")
                Exit Sub
            End If
        End If
        LaunchMediaPlayer()

    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

        ' Packs two screen coordinates into one number: Y in the upper 16 bits and X in the lower.
        ' For example, Top 306 and Height 60 with Left 1516 and picSpeaker.Left 152 give 366*65536
        ' + 1668 = 23987844, which is passed after -f.
        Dim anchor As Int64 = (Me.Top + Me.Height) * 65536 + (Me.Left + Me.picSpeaker.Left)
        Dim psi As New ProcessStartInfo("c:\windows\system32\sndvol.exe", " -f " + anchor.ToString)
        Process.Start(psi)
    End Sub


    ''' <summary>
    ''' Shows a message box whenever the MaximumSize property changes.
    ''' </summary>
    Private Sub frmPooQSingle_MaximumSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MaximumSizeChanged
        MsgBox("maxSize is changed")
    End Sub

    ''' <summary>
    ''' Any move snaps the form back. The flag is cleared before docking, so the LocationChanged
    ''' events caused by docking do nothing, and docking sets the flag again when it finishes.
    ''' </summary>
    Private Sub frmPooQSingle_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        If bDockedFinished Then
            bDockedFinished = False
            dockUnderPooQLauncher()
        End If

    End Sub


    Private Sub PictureBox3_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseHover
        ToolTipforSpeaker.Show("소리 크기 조정 ", PictureBox3)

    End Sub


    Private Sub PictureBox2_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox2.MouseHover
        ToolTipforSpeaker.Show("설정 ", PictureBox2)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Opens the page as a Chrome app window when Chrome's path is found, and otherwise through
        ' the default handler for the URL.
        Dim adultUrl As String = "http://premium.vendor-vod.example/?ref=new_widget"
        Dim chromePath As String = GetChromePath()

        If chromePath = "" Then
            Process.Start(adultUrl)
        Else
            Dim psi As New ProcessStartInfo(chromePath, "--app=" + adultUrl)
            Process.Start(psi)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the button at 70 wide. Setting Width here raises SizeChanged again, but the size is
    ''' then unchanged, so it stops.
    ''' </summary>
    Private Sub btnCTV_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCTV.SizeChanged
        btnCTV.Width = 70
    End Sub


    Private Sub Button1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Resize
        Button1.Width = 70
    End Sub

    ''' <summary>
    ''' Keeps the button at Left 281. The nested LocationChanged event this raises finds the value
    ''' already set and does not move it again.
    ''' </summary>
    Private Sub btnCTV_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCTV.LocationChanged
        btnCTV.Left = 281
    End Sub
End Class
