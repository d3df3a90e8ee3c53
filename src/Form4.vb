Public Class Form4
    Public Sub New(ByVal url As String, ByVal preroll As String)
        InitializeComponent()
        ' The preroll, when the service gave one, plays before the stream.
        If preroll <> "" Then
            AxVLCPlugin21.playlist.add(preroll)
        End If
        AxVLCPlugin21.playlist.add(url)
        AxVLCPlugin21.playlist.play()
    End Sub

    Private Sub Form4_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        AxVLCPlugin21.playlist.stop()
    End Sub
End Class
