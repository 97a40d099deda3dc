''' <summary>
''' Edits strDelete: a checked box saves "1" and an unchecked one saves "0", both through Put_Sys on
''' OK. Any stored value other than "0", including an empty one, shows as checked.
''' </summary>
Public Class frmOption

  '=====ロード：解除時に削除するか（strDelete="0"以外は削除）
  Private Sub frmOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    Me.chkDelete.Checked = (strDelete <> "0")
  End Sub

  Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
    '設定し、設定ファイルへ保存
    strDelete = If(Me.chkDelete.Checked, "1", "0")
    Put_Sys()
    Me.Close()
  End Sub

  Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
    Me.Close()
  End Sub

End Class
