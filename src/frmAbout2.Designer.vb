<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout2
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
    Me.lblTitle = New System.Windows.Forms.Label
    Me.lblVersion = New System.Windows.Forms.Label
    Me.lblCopyright = New System.Windows.Forms.Label
    Me.cmdOK = New System.Windows.Forms.Button
    Me.SuspendLayout()
    '
    'lblTitle
    '
    Me.lblTitle.Location = New System.Drawing.Point(15, 15)
    Me.lblTitle.Name = "lblTitle"
    Me.lblTitle.Size = New System.Drawing.Size(380, 20)
    Me.lblTitle.TabIndex = 0
    '
    'lblVersion
    '
    Me.lblVersion.Location = New System.Drawing.Point(15, 45)
    Me.lblVersion.Name = "lblVersion"
    Me.lblVersion.Size = New System.Drawing.Size(380, 20)
    Me.lblVersion.TabIndex = 1
    '
    'lblCopyright
    '
    Me.lblCopyright.Location = New System.Drawing.Point(15, 75)
    Me.lblCopyright.Name = "lblCopyright"
    Me.lblCopyright.Size = New System.Drawing.Size(380, 20)
    Me.lblCopyright.TabIndex = 2
    '
    'cmdOK
    '
    Me.cmdOK.Location = New System.Drawing.Point(305, 108)
    Me.cmdOK.Name = "cmdOK"
    Me.cmdOK.Size = New System.Drawing.Size(90, 30)
    Me.cmdOK.TabIndex = 3
    Me.cmdOK.Text = "OK"
    '
    'frmAbout2
    '
    Me.AcceptButton = Me.cmdOK
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(410, 150)
    Me.Controls.Add(Me.lblTitle)
    Me.Controls.Add(Me.lblVersion)
    Me.Controls.Add(Me.lblCopyright)
    Me.Controls.Add(Me.cmdOK)
    Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmAbout2"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "バージョン情報"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents lblTitle As System.Windows.Forms.Label
  Friend WithEvents lblVersion As System.Windows.Forms.Label
  Friend WithEvents lblCopyright As System.Windows.Forms.Label
  Friend WithEvents cmdOK As System.Windows.Forms.Button

End Class
