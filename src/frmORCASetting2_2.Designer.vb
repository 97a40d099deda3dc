<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmORCASetting2_2
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.lblIPAddress = New System.Windows.Forms.Label
    Me.txtIPAddress = New System.Windows.Forms.TextBox
    Me.lblPort = New System.Windows.Forms.Label
    Me.txtPort = New System.Windows.Forms.TextBox
    Me.lblDBName = New System.Windows.Forms.Label
    Me.txtDBName = New System.Windows.Forms.TextBox
    Me.lblUser = New System.Windows.Forms.Label
    Me.txtUser = New System.Windows.Forms.TextBox
    Me.lblPassword = New System.Windows.Forms.Label
    Me.txtPassword = New System.Windows.Forms.TextBox
    Me.cmdOK = New System.Windows.Forms.Button
    Me.cmdCancel = New System.Windows.Forms.Button
    Me.SuspendLayout()
    '
    'lblIPAddress
    '
    Me.lblIPAddress.Location = New System.Drawing.Point(12, 18)
    Me.lblIPAddress.Name = "lblIPAddress"
    Me.lblIPAddress.Size = New System.Drawing.Size(110, 20)
    Me.lblIPAddress.TabIndex = 0
    Me.lblIPAddress.Text = "IPアドレス"
    '
    'txtIPAddress
    '
    Me.txtIPAddress.Location = New System.Drawing.Point(125, 15)
    Me.txtIPAddress.Name = "txtIPAddress"
    Me.txtIPAddress.Size = New System.Drawing.Size(190, 22)
    Me.txtIPAddress.TabIndex = 1
    '
    'lblPort
    '
    Me.lblPort.Location = New System.Drawing.Point(12, 50)
    Me.lblPort.Name = "lblPort"
    Me.lblPort.Size = New System.Drawing.Size(110, 20)
    Me.lblPort.TabIndex = 2
    Me.lblPort.Text = "ポート"
    '
    'txtPort
    '
    Me.txtPort.Location = New System.Drawing.Point(125, 47)
    Me.txtPort.Name = "txtPort"
    Me.txtPort.Size = New System.Drawing.Size(190, 22)
    Me.txtPort.TabIndex = 3
    '
    'lblDBName
    '
    Me.lblDBName.Location = New System.Drawing.Point(12, 82)
    Me.lblDBName.Name = "lblDBName"
    Me.lblDBName.Size = New System.Drawing.Size(110, 20)
    Me.lblDBName.TabIndex = 4
    Me.lblDBName.Text = "データベース"
    '
    'txtDBName
    '
    Me.txtDBName.Location = New System.Drawing.Point(125, 79)
    Me.txtDBName.Name = "txtDBName"
    Me.txtDBName.Size = New System.Drawing.Size(190, 22)
    Me.txtDBName.TabIndex = 5
    '
    'lblUser
    '
    Me.lblUser.Location = New System.Drawing.Point(12, 114)
    Me.lblUser.Name = "lblUser"
    Me.lblUser.Size = New System.Drawing.Size(110, 20)
    Me.lblUser.TabIndex = 6
    Me.lblUser.Text = "ユーザー"
    '
    'txtUser
    '
    Me.txtUser.Location = New System.Drawing.Point(125, 111)
    Me.txtUser.Name = "txtUser"
    Me.txtUser.Size = New System.Drawing.Size(190, 22)
    Me.txtUser.TabIndex = 7
    '
    'lblPassword
    '
    Me.lblPassword.Location = New System.Drawing.Point(12, 146)
    Me.lblPassword.Name = "lblPassword"
    Me.lblPassword.Size = New System.Drawing.Size(110, 20)
    Me.lblPassword.TabIndex = 8
    Me.lblPassword.Text = "パスワード"
    '
    'txtPassword
    '
    Me.txtPassword.Location = New System.Drawing.Point(125, 143)
    Me.txtPassword.Name = "txtPassword"
    Me.txtPassword.Size = New System.Drawing.Size(190, 22)
    Me.txtPassword.TabIndex = 9
    Me.txtPassword.UseSystemPasswordChar = True
    '
    'cmdOK
    '
    Me.cmdOK.Location = New System.Drawing.Point(125, 180)
    Me.cmdOK.Name = "cmdOK"
    Me.cmdOK.Size = New System.Drawing.Size(90, 30)
    Me.cmdOK.TabIndex = 10
    Me.cmdOK.Text = "OK"
    '
    'cmdCancel
    '
    Me.cmdCancel.Location = New System.Drawing.Point(225, 180)
    Me.cmdCancel.Name = "cmdCancel"
    Me.cmdCancel.Size = New System.Drawing.Size(90, 30)
    Me.cmdCancel.TabIndex = 11
    Me.cmdCancel.Text = "キャンセル"
    '
    'frmORCASetting2_2
    '
    Me.AcceptButton = Me.cmdOK
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.cmdCancel
    Me.ClientSize = New System.Drawing.Size(330, 222)
    Me.Controls.Add(Me.lblIPAddress)
    Me.Controls.Add(Me.txtIPAddress)
    Me.Controls.Add(Me.lblPort)
    Me.Controls.Add(Me.txtPort)
    Me.Controls.Add(Me.lblDBName)
    Me.Controls.Add(Me.txtDBName)
    Me.Controls.Add(Me.lblUser)
    Me.Controls.Add(Me.txtUser)
    Me.Controls.Add(Me.lblPassword)
    Me.Controls.Add(Me.txtPassword)
    Me.Controls.Add(Me.cmdOK)
    Me.Controls.Add(Me.cmdCancel)
    Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmORCASetting2_2"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "ORCA設定"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents lblIPAddress As System.Windows.Forms.Label
  Friend WithEvents txtIPAddress As System.Windows.Forms.TextBox
  Friend WithEvents lblPort As System.Windows.Forms.Label
  Friend WithEvents txtPort As System.Windows.Forms.TextBox
  Friend WithEvents lblDBName As System.Windows.Forms.Label
  Friend WithEvents txtDBName As System.Windows.Forms.TextBox
  Friend WithEvents lblUser As System.Windows.Forms.Label
  Friend WithEvents txtUser As System.Windows.Forms.TextBox
  Friend WithEvents lblPassword As System.Windows.Forms.Label
  Friend WithEvents txtPassword As System.Windows.Forms.TextBox
  Friend WithEvents cmdOK As System.Windows.Forms.Button
  Friend WithEvents cmdCancel As System.Windows.Forms.Button

End Class
