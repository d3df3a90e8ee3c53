' Plays the user's part: clicks, and the modal dialogs that the toolbar opens, which a timer
' answers while the code under test waits in their loop.
Module Ui
    Class [Step]
        Public Fits As Func(Of Form, Boolean)
        Public Act As Action(Of Form)
    End Class

    ' The texts of the message boxes closed by Ok, in order.
    Public ReadOnly Messages As New List(Of String)

    ' Runs act while the steps, in turn, act on the newest open form that fits them. A dialog that
    ' no step answers within 10 seconds is closed and fails the test.
    Sub Play(ByVal act As Action, ByVal ParamArray steps() As [Step])
        Dim pending As New Queue(Of [Step])(steps)
        Dim idle As Integer = 0
        Dim stuck As Boolean = False
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim forms As List(Of Form) = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).Reverse().ToList()
                Dim fit As Form = forms.FirstOrDefault(Function(f) pending.Count > 0 AndAlso pending.Peek().Fits(f))
                If fit IsNot Nothing Then
                    ' Mono fires no tick while one runs, so the step runs after it, from the loop.
                    idle = 0
                    Dim [step] As [Step] = pending.Dequeue()
                    fit.BeginInvoke(New MethodInvoker(Sub() [step].Act(fit)))
                ElseIf forms.Count > 0 AndAlso forms(0).Modal Then
                    idle += 1
                    If idle > 50 Then
                        stuck = True
                        forms(0).Close()
                    End If
                End If
            End Sub
        timer.Start()
        act()
        timer.Dispose()
        Assert.False(stuck, "a dialog was left unanswered")
        Assert.Empty(pending)
    End Sub

    ' Types the code into the password form and confirms it.
    Function Code(ByVal text As String) As [Step]
        Return New [Step] With {
            .Fits = Function(f) TypeOf f Is frmPassword,
            .Act = Sub(f)
                       f.Controls("txtPasswd").Text = text
                       Click(f, "Button1")
                   End Sub}
    End Function

    ' Closes a message box, keeping its text.
    Function Ok() As [Step]
        Return New [Step] With {
            .Fits = Function(f) f.GetType().Name = "MessageBoxForm",
            .Act = Sub(f)
                       Messages.Add(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                       f.Close()
                   End Sub}
    End Function

    ' Acts on the set-up dialog.
    Function Setup(ByVal act As Action(Of Form)) As [Step]
        Return New [Step] With {.Fits = Function(f) TypeOf f Is frmPellaTra_Setup, .Act = act}
    End Function

    ' Clicks a control of the form as the user does.
    Sub Click(ByVal form As Form, ByVal name As String)
        Dim control As Control = form.Controls.Find(name, True)(0)
        If TypeOf control Is Button Then
            CType(control, Button).PerformClick()
        Else
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
        End If
    End Sub

    ' Shows a toolbar: it starts the launcher and reads the room's status from the service.
    Function Toolbar() As frmPooQSingle
        Dim bar As New frmPooQSingle
        bar.Show()
        Return bar
    End Function

    ' Registers this PC's room 301 at the motel through the library, or leaves it unregistered.
    Sub Room(ByVal code As String)
        PellaTra_Library.ReadConfirmStatus()
        If PellaTra_Library.bInstalled Then
            PellaTra_Library.MotelUnregister()
        End If
        If code IsNot Nothing Then
            PellaTra_Library.MotelRegister(code, "301", "KEY-" & code)
        End If
        PellaTra_Library.bCloseandRestart = False
        Messages.Clear()
    End Sub

    ' The name of the AudioDevice output at index.
    Function Device(ByVal index As Integer) As String
        Dim name As New Text.StringBuilder(256)
        PellaTra_Library.GetAudioDeviceName(index, name)
        Return name.ToString
    End Function

    ' Whether the condition holds within 5 seconds.
    Function Eventually(ByVal condition As Func(Of Boolean)) As Boolean
        For i As Integer = 1 To 25
            If condition() Then Return True
            Threading.Thread.Sleep(200)
        Next
        Return False
    End Function
End Module
