<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPellaTra_Setup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblMotelCode = New System.Windows.Forms.Label()
        Me.txtMotelCode = New System.Windows.Forms.TextBox()
        Me.lblRoomNumber = New System.Windows.Forms.Label()
        Me.txtRoomNumber = New System.Windows.Forms.TextBox()
        Me.lblMotelKey = New System.Windows.Forms.Label()
        Me.txtMotelKey = New System.Windows.Forms.TextBox()
        Me.btnRegister = New System.Windows.Forms.Button()
        Me.btnUnregister = New System.Windows.Forms.Button()
        Me.lblTV = New System.Windows.Forms.Label()
        Me.cboTV = New System.Windows.Forms.ComboBox()
        Me.lblPC = New System.Windows.Forms.Label()
        Me.cboPC = New System.Windows.Forms.ComboBox()
        Me.lblAutoSound = New System.Windows.Forms.Label()
        Me.cboAutoSound = New System.Windows.Forms.ComboBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblMotelCode
        '
        Me.lblMotelCode.Location = New System.Drawing.Point(20, 20)
        Me.lblMotelCode.Name = "lblMotelCode"
        Me.lblMotelCode.Size = New System.Drawing.Size(90, 20)
        Me.lblMotelCode.TabIndex = 0
        Me.lblMotelCode.Text = "모텔 코드"
        '
        'txtMotelCode
        '
        Me.txtMotelCode.Location = New System.Drawing.Point(120, 17)
        Me.txtMotelCode.Name = "txtMotelCode"
        Me.txtMotelCode.Size = New System.Drawing.Size(150, 21)
        Me.txtMotelCode.TabIndex = 1
        '
        'lblRoomNumber
        '
        Me.lblRoomNumber.Location = New System.Drawing.Point(20, 50)
        Me.lblRoomNumber.Name = "lblRoomNumber"
        Me.lblRoomNumber.Size = New System.Drawing.Size(90, 20)
        Me.lblRoomNumber.TabIndex = 2
        Me.lblRoomNumber.Text = "객실 번호"
        '
        'txtRoomNumber
        '
        Me.txtRoomNumber.Location = New System.Drawing.Point(120, 47)
        Me.txtRoomNumber.Name = "txtRoomNumber"
        Me.txtRoomNumber.Size = New System.Drawing.Size(150, 21)
        Me.txtRoomNumber.TabIndex = 3
        '
        'lblMotelKey
        '
        Me.lblMotelKey.Location = New System.Drawing.Point(20, 80)
        Me.lblMotelKey.Name = "lblMotelKey"
        Me.lblMotelKey.Size = New System.Drawing.Size(90, 20)
        Me.lblMotelKey.TabIndex = 4
        Me.lblMotelKey.Text = "모텔 인증키"
        '
        'txtMotelKey
        '
        Me.txtMotelKey.Location = New System.Drawing.Point(120, 77)
        Me.txtMotelKey.Name = "txtMotelKey"
        Me.txtMotelKey.Size = New System.Drawing.Size(150, 21)
        Me.txtMotelKey.TabIndex = 5
        '
        'btnRegister
        '
        Me.btnRegister.Location = New System.Drawing.Point(290, 15)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(110, 40)
        Me.btnRegister.TabIndex = 6
        Me.btnRegister.Text = "단말기 등록"
        Me.btnRegister.UseVisualStyleBackColor = True
        '
        'btnUnregister
        '
        Me.btnUnregister.Location = New System.Drawing.Point(290, 60)
        Me.btnUnregister.Name = "btnUnregister"
        Me.btnUnregister.Size = New System.Drawing.Size(110, 40)
        Me.btnUnregister.TabIndex = 7
        Me.btnUnregister.Text = "단말기 제거"
        Me.btnUnregister.UseVisualStyleBackColor = True
        '
        'lblTV
        '
        Me.lblTV.Location = New System.Drawing.Point(20, 130)
        Me.lblTV.Name = "lblTV"
        Me.lblTV.Size = New System.Drawing.Size(90, 20)
        Me.lblTV.TabIndex = 8
        Me.lblTV.Text = "TV 출력"
        '
        'cboTV
        '
        Me.cboTV.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTV.Location = New System.Drawing.Point(120, 127)
        Me.cboTV.Name = "cboTV"
        Me.cboTV.Size = New System.Drawing.Size(280, 21)
        Me.cboTV.TabIndex = 9
        '
        'lblPC
        '
        Me.lblPC.Location = New System.Drawing.Point(20, 160)
        Me.lblPC.Name = "lblPC"
        Me.lblPC.Size = New System.Drawing.Size(90, 20)
        Me.lblPC.TabIndex = 10
        Me.lblPC.Text = "PC 출력"
        '
        'cboPC
        '
        Me.cboPC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPC.Location = New System.Drawing.Point(120, 157)
        Me.cboPC.Name = "cboPC"
        Me.cboPC.Size = New System.Drawing.Size(280, 21)
        Me.cboPC.TabIndex = 11
        '
        'lblAutoSound
        '
        Me.lblAutoSound.Location = New System.Drawing.Point(20, 190)
        Me.lblAutoSound.Name = "lblAutoSound"
        Me.lblAutoSound.Size = New System.Drawing.Size(90, 20)
        Me.lblAutoSound.TabIndex = 12
        Me.lblAutoSound.Text = "자동 전환"
        '
        'cboAutoSound
        '
        Me.cboAutoSound.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAutoSound.Items.AddRange(New Object() {"YES", "NO"})
        Me.cboAutoSound.Location = New System.Drawing.Point(120, 187)
        Me.cboAutoSound.Name = "cboAutoSound"
        Me.cboAutoSound.Size = New System.Drawing.Size(80, 21)
        Me.cboAutoSound.TabIndex = 13
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(290, 230)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(110, 40)
        Me.btnSave.TabIndex = 14
        Me.btnSave.Text = "저장"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'frmPellaTra_Setup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 290)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.cboAutoSound)
        Me.Controls.Add(Me.lblAutoSound)
        Me.Controls.Add(Me.cboPC)
        Me.Controls.Add(Me.lblPC)
        Me.Controls.Add(Me.cboTV)
        Me.Controls.Add(Me.lblTV)
        Me.Controls.Add(Me.btnUnregister)
        Me.Controls.Add(Me.btnRegister)
        Me.Controls.Add(Me.txtMotelKey)
        Me.Controls.Add(Me.lblMotelKey)
        Me.Controls.Add(Me.txtRoomNumber)
        Me.Controls.Add(Me.lblRoomNumber)
        Me.Controls.Add(Me.txtMotelCode)
        Me.Controls.Add(Me.lblMotelCode)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPellaTra_Setup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "예제TV 설정"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMotelCode As System.Windows.Forms.Label
    Friend WithEvents txtMotelCode As System.Windows.Forms.TextBox
    Friend WithEvents lblRoomNumber As System.Windows.Forms.Label
    Friend WithEvents txtRoomNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblMotelKey As System.Windows.Forms.Label
    Friend WithEvents txtMotelKey As System.Windows.Forms.TextBox
    Friend WithEvents btnRegister As System.Windows.Forms.Button
    Friend WithEvents btnUnregister As System.Windows.Forms.Button
    Friend WithEvents lblTV As System.Windows.Forms.Label
    Friend WithEvents cboTV As System.Windows.Forms.ComboBox
    Friend WithEvents lblPC As System.Windows.Forms.Label
    Friend WithEvents cboPC As System.Windows.Forms.ComboBox
    Friend WithEvents lblAutoSound As System.Windows.Forms.Label
    Friend WithEvents cboAutoSound As System.Windows.Forms.ComboBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
End Class
