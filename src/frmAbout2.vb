Public Class frmAbout2

  '=====ロード：アセンブリのタイトル、バージョン、著作権
  Private Sub frmAbout2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    Me.Text = My.Application.Info.Title & " のバージョン情報"
    Me.lblTitle.Text = My.Application.Info.Title
    Me.lblVersion.Text = "バージョン " & My.Application.Info.Version.ToString
    Me.lblCopyright.Text = My.Application.Info.Copyright
  End Sub

  Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
    Me.Close()
  End Sub

End Class
