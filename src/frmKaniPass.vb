''' <summary>
''' Decides whether the program may run, and reports only through basKaniPass.intUserComplet. That
''' field is reset to -1 on load, set to 0 by the trial button and set to 1 when Check_Pass accepts
''' the typed pass. Any other way of closing leaves -1. On load it reads the first-start date stored
''' for the product key in [KaniPass], writing today's date the first time, and enables the trial
''' button only while trial days remain.
''' </summary>
Public Class frmKaniPass

  '=====ロード：初回起動日を読み（なければ今日を書き）、お試し期間の残り日数を出す
  Private Sub frmKaniPass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    Dim sb As New System.Text.StringBuilder(256)
    ' The two product IDs are joined into the key, so "U" and "K" are stored as UK, and each
    ' product keeps its own first-start date.
    Dim strKey As String = basKaniPass.strProductID1 & basKaniPass.strProductID2
    Dim dtmFirst As Date
    Dim intLeft As Integer

    '終了ボタン、×ボタンでは-1のまま
    basKaniPass.intUserComplet = -1
    '初回起動日（製品ID別）
    GetPrivateProfileString("KaniPass", strKey, "", sb, sb.Capacity, Get_IniFileName())
    If sb.Length = 0 Then
      dtmFirst = Date.Today
      WritePrivateProfileString("KaniPass", strKey, dtmFirst.ToString("yyyyMMdd"), Get_IniFileName())
    ElseIf Not Date.TryParseExact(sb.ToString, "yyyyMMdd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dtmFirst) Then
      dtmFirst = Date.MinValue
    End If
    ' With intFreeDay 7, a start 8 days ago gives 7 - 8 = -1, so the trial is over, and a start
    ' today gives 7. An unreadable date becomes MinValue, which gives a large negative result.
    intLeft = basKaniPass.intFreeDay - CInt((Date.Today - dtmFirst).TotalDays)
    '初回起動日が今日より先なら終了扱い
    If intLeft > basKaniPass.intFreeDay Then intLeft = 0
    '
    If intLeft > 0 Then
      Me.lblMessage.Text = "お試し期間の残りは " & intLeft & " 日です。"
    Else
      Me.lblMessage.Text = "お試し期間は終了しました。"
    End If
    Me.cmdTrial.Enabled = (intLeft > 0)
  End Sub

  Private Sub cmdTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTrial.Click
    '試用
    basKaniPass.intUserComplet = 0
    Me.Close()
  End Sub

  Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click
    '終了
    Me.Close()
  End Sub

  Private Sub cmdRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegister.Click
    'パス登録
    If Check_Pass(basKaniPass.intPassHoushiki, basKaniPass.strProductID1 & basKaniPass.strProductID2, Me.txtPass.Text.Trim) Then
      basKaniPass.intUserComplet = 1
      Me.Close()
    Else
      MessageBox.Show("パスが正しくありません。", "パス登録", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End If
  End Sub

  Private Sub lnkMember_LinkClicked(ByVal sender As System.Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkMember.LinkClicked
    '会員登録先
    Process.Start(basKaniPass.strMemberHP)
  End Sub

End Class
