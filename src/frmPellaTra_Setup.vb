''' <summary>
''' Gates the set-up dialog behind the set-up password the library holds, then lets the user
''' register or unregister this PC's room with the service and choose the TV and PC sound outputs.
''' Load fills both output lists from one device enumeration and restores the saved choices from
''' library fields. Save writes those fields back and sends them to the service. Register and
''' Unregister end with Close, and the restart flag the library leaves set makes the main loop run a
''' fresh toolbar.
''' </summary>
Public Class frmPellaTra_Setup
    Private Sub frmPellaTra_Setup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The set-up password is asked each time the dialog opens. Anything but Yes closes it with
        ' nothing changed.
        Dim fpw As New frmPassword(PellaTra_Library.strConfig_Pass)
        fpw.setTxtColorandText(System.Drawing.Color.Blue, "설정 비밀번호를 입력하세요")
        Dim response As DialogResult = fpw.ShowDialog()
        fpw.Dispose()
        ' The response was read before Dispose, so this check still holds after the password form
        ' is gone.
        If response <> Windows.Forms.DialogResult.Yes Then
            MsgBox("설정 비밀번호가 일치하지 않습니다.", , "예제TV 설정")
            Close()
            Exit Sub
        End If

        txtMotelCode.Text = PellaTra_Library.strMotel_Code
        txtRoomNumber.Text = PellaTra_Library.strRoom_Number
        txtMotelKey.Text = ""
        cboTV.Items.Clear()
        cboPC.Items.Clear()
        ' Both lists get the same names in the same order, so an index picks the same output in
        ' either list; with no devices the loop does not run and both lists stay empty.
        For i As Integer = 0 To PellaTra_Library.GetNumberOfAudioDevice() - 1
            Dim name As New Text.StringBuilder(256)
            PellaTra_Library.GetAudioDeviceName(i, name)
            cboTV.Items.Add(name.ToString)
            cboPC.Items.Add(name.ToString)
        Next
        cboTV.SelectedItem = PellaTra_Library.deviceForTV
        cboPC.SelectedItem = PellaTra_Library.deviceForPC
        cboAutoSound.SelectedIndex = PellaTra_Library.indexAutoSetSound
    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        ' On success the library has set bCloseandRestart, so the toolbar starts again, installed.
        If PellaTra_Library.MotelRegister(txtMotelCode.Text, txtRoomNumber.Text, txtMotelKey.Text) Then
            MsgBox("단말기가 등록되었습니다. 예제TV를 다시 시작합니다.", , "예제TV 설정")
            Close()
        End If
    End Sub

    Private Sub btnUnregister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnregister.Click
        ' On failure the library gives its message and clears the flag again.
        PellaTra_Library.bCloseandRestart = True
        If PellaTra_Library.MotelUnregister() Then
            Close()
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        PellaTra_Library.deviceForTV = cboTV.Text
        PellaTra_Library.deviceForPC = cboPC.Text
        PellaTra_Library.strAutoSound = cboAutoSound.Text
        PellaTra_Library.indexAutoSetSound = cboAutoSound.SelectedIndex
        ' Auto-switching is on only for the first entry; no selection gives index -1, which turns
        ' it off and is stored as -1.
        PellaTra_Library.bAutoSetSound = (cboAutoSound.SelectedIndex = 0)
        PellaTra_Library.SaveSound(True, PellaTra_Library.strMotel_Code)
    End Sub
End Class
