''' <summary>
''' Modal password check: the constructor stores the expected password, and the button sets
''' DialogResult to Yes only on an exact match; setTxtColorandText restyles the prompt label.
''' </summary>
Public Class frmPassword
    Dim szPasswd As String
    Public Sub New(ByVal passwd As String)
        InitializeComponent()
        szPasswd = passwd
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (txtPasswd.Text = szPasswd) Then
            Me.DialogResult = Windows.Forms.DialogResult.Yes
        End If
    End Sub

    Public Sub setTxtColorandText(ByVal col As System.Drawing.Color, ByVal txt As String)
        Me.lblPassword.ForeColor = col
        Me.lblPassword.Text = txt
    End Sub

End Class
