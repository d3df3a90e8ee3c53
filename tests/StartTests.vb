<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    ' Whether the launcher runs, once it has had up to 5 seconds to reach the expected state.
    Private Shared Function LauncherRuns(ByVal expected As Boolean) As Boolean
        ' Comparing with expected twice makes a timeout return the opposite of expected, so
        ' Assert.True(LauncherRuns(True)) fails if the launcher never starts and
        ' Assert.False(LauncherRuns(False)) fails if it never stops.
        Return Eventually(Function() (Process.GetProcessesByName("POOQLauncher").Length > 0) = expected) = expected
    End Function

    ' The blank placeholder icons differ in colour, which tells the installed set from the "1" set.
    Private Shared Sub AssertIcons(ByVal bar As frmPooQSingle, ByVal setup As String)
        Dim resources As New Resources.ResourceManager("PooQOnly.Resources", GetType(frmPooQSingle).Assembly)
        ' The expected colour is read from the named resource in the toolbar's own assembly, so
        ' the check follows whatever images that resource holds.
        Dim expected As Color = CType(resources.GetObject(setup), Bitmap).GetPixel(0, 0)
        Assert.Equal(expected, CType(CType(bar.Controls("PictureBox2"), PictureBox).Image, Bitmap).GetPixel(0, 0))
    End Sub

    <Fact>
    Public Sub UnknownRoomDocksBesideTheLauncherAndClosingEndsIt()
        Room(Nothing)
        Dim bar As frmPooQSingle = Toolbar()
        Assert.True(LauncherRuns(True))
        Dim docked As New Point(Screen.PrimaryScreen.WorkingArea.Width - 420, 306)
        Assert.Equal(docked, bar.Location)
        ' Moving the bar away has it back at the dock point by the time of the next check.
        bar.Location = New Point(100, 100)
        Assert.Equal(docked, bar.Location)
        AssertIcons(bar, "setup1")
        ' An unregistered room offers no CTV button, while a room whose motel has CTV shows it.
        Assert.False(bar.Controls("btnCTV").Visible)

        bar.Close()
        Assert.False(LauncherRuns(False))
    End Sub

    <Fact>
    Public Sub RegisteredRoomWithCtvShowsTheInstalledIconsAndCtv()
        Room("1001")
        Dim bar As frmPooQSingle = Toolbar()
        AssertIcons(bar, "setup")
        Assert.True(bar.Controls("btnCTV").Visible)
        bar.Close()
    End Sub
End Class
