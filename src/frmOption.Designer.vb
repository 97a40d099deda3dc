<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOption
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
    Me.chkDelete = New System.Windows.Forms.CheckBox
    Me.cmdOK = New System.Windows.Forms.Button
    Me.cmdCancel = New System.Windows.Forms.Button
    Me.SuspendLayout()
    '
    'chkDelete
    '
    Me.chkDelete.Location = New System.Drawing.Point(15, 15)
    Me.chkDelete.Name = "chkDelete"
    Me.chkDelete.Size = New System.Drawing.Size(270, 24)
    Me.chkDelete.TabIndex = 0
    Me.chkDelete.Text = "解除したロック行を削除する"
    '
    'cmdOK
    '
    Me.cmdOK.Location = New System.Drawing.Point(95, 60)
    Me.cmdOK.Name = "cmdOK"
    Me.cmdOK.Size = New System.Drawing.Size(90, 30)
    Me.cmdOK.TabIndex = 1
    Me.cmdOK.Text = "OK"
    '
    'cmdCancel
    '
    Me.cmdCancel.Location = New System.Drawing.Point(195, 60)
    Me.cmdCancel.Name = "cmdCancel"
    Me.cmdCancel.Size = New System.Drawing.Size(90, 30)
    Me.cmdCancel.TabIndex = 2
    Me.cmdCancel.Text = "キャンセル"
    '
    'frmOption
    '
    Me.AcceptButton = Me.cmdOK
    Me.CancelButton = Me.cmdCancel
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(300, 105)
    Me.Controls.Add(Me.chkDelete)
    Me.Controls.Add(Me.cmdOK)
    Me.Controls.Add(Me.cmdCancel)
    Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmOption"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "オプション"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents chkDelete As System.Windows.Forms.CheckBox
  Friend WithEvents cmdOK As System.Windows.Forms.Button
  Friend WithEvents cmdCancel As System.Windows.Forms.Button

End Class
