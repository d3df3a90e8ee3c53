' Stand-in for VLC's player control (AxVLCPlugin2), a renderer that does not run here. It plays
' nothing: it shows in its area the address it plays and what is queued after it, and prints
' each address it starts.
Namespace AxAXVLC
    Public Class AxVLCPlugin2
        Inherits Control

        Public ReadOnly playlist As New VlcPlaylist(Me)

        Public Class VlcPlaylist
            Private ReadOnly player As AxVLCPlugin2
            Private ReadOnly items As New List(Of String)

            Friend Sub New(ByVal owner As AxVLCPlugin2)
                player = owner
            End Sub

            Public Function add(ByVal mrl As String) As Integer
                items.Add(mrl)
                Return items.Count - 1
            End Function

            Public Sub play()
                Console.WriteLine("VLC plays " & items(0))
                player.Text = "Playing: " & items(0) & vbLf & "Next: " & String.Join(", ", items.Skip(1))
            End Sub

            Public Sub [stop]()
                Console.WriteLine("VLC stopped")
                player.Text = "Stopped"
            End Sub
        End Class

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.DrawString(Text, Font, Brushes.White, 10, 10)
        End Sub
    End Class
End Namespace
