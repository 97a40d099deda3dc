''' <summary>
''' Edits the ORCA connection settings held in basNetKyoutuu's fields. Load copies them into the
''' text boxes. OK trims all but the password, stores them back and saves them to [ORCA] through
''' Put_Sys_ORCA2. Cancel leaves both the fields and the file unchanged.
''' </summary>
Public Class frmORCASetting2_2

  '=====ロード：現在のORCA接続設定を表示
  Private Sub frmORCASetting2_2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    Me.txtIPAddress.Text = strORCAIPAddress
    Me.txtPort.Text = strORCAPort
    Me.txtDBName.Text = strORCADBName
    Me.txtUser.Text = strORCAUser
    Me.txtPassword.Text = strORCAPassword
  End Sub

  Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
    '入力値を設定し、設定ファイルへ保存
    strORCAIPAddress = Me.txtIPAddress.Text.Trim
    strORCAPort = Me.txtPort.Text.Trim
    strORCADBName = Me.txtDBName.Text.Trim
    strORCAUser = Me.txtUser.Text.Trim
    strORCAPassword = Me.txtPassword.Text
    Put_Sys_ORCA2()
    Me.Close()
  End Sub

  Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
    Me.Close()
  End Sub

End Class
