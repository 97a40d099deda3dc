<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKaniPass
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
    Me.lblMessage = New System.Windows.Forms.Label
    Me.cmdTrial = New System.Windows.Forms.Button
    Me.cmdEnd = New System.Windows.Forms.Button
    Me.lnkMember = New System.Windows.Forms.LinkLabel
    Me.Label1 = New System.Windows.Forms.Label
    Me.txtPass = New System.Windows.Forms.TextBox
    Me.cmdRegister = New System.Windows.Forms.Button
    Me.SuspendLayout()
    '
    'lblMessage
    '
    Me.lblMessage.Location = New System.Drawing.Point(12, 15)
    Me.lblMessage.Name = "lblMessage"
    Me.lblMessage.Size = New System.Drawing.Size(300, 20)
    Me.lblMessage.TabIndex = 0
    '
    'cmdTrial
    '
    Me.cmdTrial.Location = New System.Drawing.Point(12, 45)
    Me.cmdTrial.Name = "cmdTrial"
    Me.cmdTrial.Size = New System.Drawing.Size(140, 35)
    Me.cmdTrial.TabIndex = 1
    Me.cmdTrial.Text = "試用する(&T)"
    '
    'cmdEnd
    '
    Me.cmdEnd.Location = New System.Drawing.Point(172, 45)
    Me.cmdEnd.Name = "cmdEnd"
    Me.cmdEnd.Size = New System.Drawing.Size(140, 35)
    Me.cmdEnd.TabIndex = 2
    Me.cmdEnd.Text = "終了(&X)"
    '
    'lnkMember
    '
    Me.lnkMember.Location = New System.Drawing.Point(12, 95)
    Me.lnkMember.Name = "lnkMember"
    Me.lnkMember.Size = New System.Drawing.Size(300, 20)
    Me.lnkMember.TabIndex = 3
    Me.lnkMember.TabStop = True
    Me.lnkMember.Text = "会員登録（パスの取得）"
    '
    'Label1
    '
    Me.Label1.Location = New System.Drawing.Point(12, 128)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(40, 20)
    Me.Label1.TabIndex = 4
    Me.Label1.Text = "パス"
    '
    'txtPass
    '
    Me.txtPass.Location = New System.Drawing.Point(55, 125)
    Me.txtPass.Name = "txtPass"
    Me.txtPass.Size = New System.Drawing.Size(160, 22)
    Me.txtPass.TabIndex = 5
    '
    'cmdRegister
    '
    Me.cmdRegister.Location = New System.Drawing.Point(222, 120)
    Me.cmdRegister.Name = "cmdRegister"
    Me.cmdRegister.Size = New System.Drawing.Size(90, 30)
    Me.cmdRegister.TabIndex = 6
    Me.cmdRegister.Text = "登録(&R)"
    '
    'frmKaniPass
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(326, 165)
    Me.Controls.Add(Me.lblMessage)
    Me.Controls.Add(Me.cmdTrial)
    Me.Controls.Add(Me.cmdEnd)
    Me.Controls.Add(Me.lnkMember)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.txtPass)
    Me.Controls.Add(Me.cmdRegister)
    Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmKaniPass"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "ユーザー登録"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents lblMessage As System.Windows.Forms.Label
  Friend WithEvents cmdTrial As System.Windows.Forms.Button
  Friend WithEvents cmdEnd As System.Windows.Forms.Button
  Friend WithEvents lnkMember As System.Windows.Forms.LinkLabel
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents txtPass As System.Windows.Forms.TextBox
  Friend WithEvents cmdRegister As System.Windows.Forms.Button

End Class
