''' <summary>
''' Drives the set-up dialog from the toolbar's set-up icon: the password check, registering with
''' bad and good keys, unregistering, and saving sound outputs. Each test begins with Room, which
''' sets the registration on the service and clears Messages, so Messages holds only that test's
''' boxes. Steps are queued in the order the dialogs appear, and Play fails on any step left over.
''' </summary>
Public Class SetupTests
    ' Clicks the toolbar's set-up icon and answers the dialogs it opens.
    Private Shared Sub OpenSetup(ByVal bar As frmPooQSingle, ByVal ParamArray steps() As [Step])
        Play(Sub() Click(bar, "PictureBox2"), steps)
    End Sub

    Private Shared Function Register(ByVal code As String, ByVal key As String) As [Step]
        Return Setup(Sub(f)
                         f.Controls("txtMotelCode").Text = code
                         f.Controls("txtRoomNumber").Text = "301"
                         f.Controls("txtMotelKey").Text = key
                         Click(f, "btnRegister")
                     End Sub)
    End Function

    <Fact>
    Public Sub WrongConfigPasswordChangesNothing()
        Room("1001")
        Dim bar As frmPooQSingle = Toolbar()
        ' 0000 is the password only for an unregistered room; registered room 1001 takes 1234
        ' here, so the dialog closes with the mismatch message.
        OpenSetup(bar, Code("0000"), Ok())
        Assert.Equal("설정 비밀번호가 일치하지 않습니다.", Messages.Single())
        Assert.False(PellaTra_Library.bCloseandRestart)
        Assert.True(bar.Visible)
        bar.Close()
    End Sub

    <Fact>
    Public Sub RegisteringChecksKeyAndRoomLimitThenRestartsInstalled()
        Room(Nothing)
        Dim bar As frmPooQSingle = Toolbar()
        ' Motel 1003 allows 0 rooms, so the limit message comes first, then the wrong-key message.
        ' The dialog stays open after each failure, so each next Register step finds it. Only the
        ' third try registers and closes it.
        OpenSetup(bar, Code("0000"), Register("1003", "KEY-1003"), Ok(), Register("1001", "KEY-9999"), Ok(),
                  Register("1001", "KEY-1001"), Ok())
        Assert.Equal({"설치 대수0 대가 초과되었습니다. 1588-0000으로 문의 후 재설치 하시기 바랍니다.",
                      "모텔 인증키 오류입니다.", "단말기가 등록되었습니다. 예제TV를 다시 시작합니다."}, Messages)
        Assert.True(PellaTra_Library.bCloseandRestart)
        Assert.False(bar.Visible)

        ' Reading the status back from the service shows that the registration was stored, not
        ' only reported.
        PellaTra_Library.ReadConfirmStatus()
        Assert.True(PellaTra_Library.bInstalled)
        Assert.Equal("301", PellaTra_Library.strRoom_Number)
        Assert.Equal("행복모텔", PellaTra_Library.strMotel_Name)
    End Sub

    <Fact>
    Public Sub UnregisteringRestartsUninstalledAndFailsForAnUnknownRoom()
        Room("1001")
        Dim bar As frmPooQSingle = Toolbar()
        OpenSetup(bar, Code("1234"), Setup(Sub(f) Click(f, "btnUnregister")))
        Assert.True(PellaTra_Library.bCloseandRestart)
        Assert.False(bar.Visible)
        PellaTra_Library.ReadConfirmStatus()
        Assert.False(PellaTra_Library.bInstalled)

        ' The earlier success left the flag set; clearing it here means the next check sees only
        ' what the failed call did.
        PellaTra_Library.bCloseandRestart = False
        bar = Toolbar()
        ' The room is now unknown, so 0000 opens set-up and the service refuses the removal. The
        ' library shows its failure message and clears the flag, and the dialog stays open until
        ' the last step closes it.
        OpenSetup(bar, Code("0000"), Setup(Sub(f) Click(f, "btnUnregister")), Ok(), Setup(Sub(f) f.Close()))
        Assert.StartsWith("정상적으로 제거가 되지 않았습니다.", Messages.Single())
        Assert.False(PellaTra_Library.bCloseandRestart)
        Assert.True(bar.Visible)
        bar.Close()
    End Sub

    <Fact>
    Public Sub SavedOutputsComeBackFromTheServiceAndShowInTheLists()
        Room("1001")
        Dim bar As frmPooQSingle = Toolbar()
        OpenSetup(bar, Code("1234"), Setup(Sub(f)
                                                CType(f.Controls("cboTV"), ComboBox).SelectedIndex = 1
                                                CType(f.Controls("cboPC"), ComboBox).SelectedIndex = 2
                                                CType(f.Controls("cboAutoSound"), ComboBox).SelectedIndex = 0
                                                Click(f, "btnSave")
                                            End Sub), Ok(), Setup(Sub(f) f.Close()))
        Assert.Equal("원격 저장 되었습니다!", Messages.Single())

        PellaTra_Library.ReadConfirmStatus()
        ' The values come back through ReadConfirmStatus from the service, so they show what was
        ' stored remotely, not what the dialog wrote locally.
        Assert.Equal({Device(1), Device(2), "YES"}, {PellaTra_Library.deviceForTV, PellaTra_Library.deviceForPC, PellaTra_Library.strAutoSound})
        Dim shown As String() = Nothing
        OpenSetup(bar, Code("1234"), Setup(Sub(f)
                                                shown = {f.Controls("cboTV").Text, f.Controls("cboPC").Text, f.Controls("cboAutoSound").Text}
                                                f.Close()
                                            End Sub))
        Assert.Equal({Device(1), Device(2), "YES"}, shown)
        bar.Close()
    End Sub
End Class
