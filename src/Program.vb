Module Program
    ' Runs the toolbar, and a new one each time the set-up dialog has asked for a close and restart.
    Sub Main()
        Do
            PellaTra_Library.bCloseandRestart = False
            Application.Run(New frmPooQSingle)
        Loop While PellaTra_Library.bCloseandRestart
    End Sub
End Module
