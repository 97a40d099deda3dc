' Shows and clears rows of the tbl_lock table on a PostgreSQL database through Npgsql. Load runs
' the pass dialog, reads settings, opens the shared NpgsqlConn and builds the grid columns with
' Set_Grid. Search and the timer feed a date-range query to Set_Data, which fills dgvData from the
' shared NpgsqlDataRdr. The delete buttons and the timer call Kaijyo_Haita, which clears the flag
' or deletes rows for one TermID or the whole range, depending on the shared strDelete. When
' started with "Auto", the timer unlocks everything found and then closes the form.
Imports Npgsql

Public Class frmMain

  Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
    Dim intRetCode As Integer
    Dim intNo As Integer
    Dim strTermID As String = ""

    If Me.dgvData.Rows.Count = 0 Then Exit Sub
    '
    If MessageBox.Show("選択データを削除しますか？", "削除確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
      Exit Sub
    End If
    '
    With Me.dgvData
      ' CurrentCellAddress.Y is the row index of the current cell, and FullRowSelect makes it the
      ' clicked row; column 4 holds the TermID written by Set_Data.
      intNo = .CurrentCellAddress.Y
      strTermID = .Rows(intNo).Cells(4).Value.ToString
    End With
    '排他解除
    intRetCode = Kaijyo_Haita(strTermID)

  End Sub

  Private Sub cmdDeleteALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteALL.Click
    Dim intRetCode As Integer

    If Me.dgvData.Rows.Count = 0 Then Exit Sub

    ' In Auto mode strStartMode is "Auto", so no confirmation is shown; a manual start leaves it
    ' empty and asks first.
    If strStartMode.Length = 0 Then
      If MessageBox.Show("全データを削除しますか？", "削除確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
        Exit Sub
      End If
    End If

    '排他解除
    intRetCode = Kaijyo_Haita(Nothing)

  End Sub

  Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click
    '終了ボタン処理
    Me.Close()
  End Sub

  '検索押下時処理
  Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
    Dim intRetCode As Integer
    Dim strDay1 As String, strDay2 As String
    Dim strSQL As String, strWhere As String
    '
    Try

      Me.GroupBox2.Text = "検索結果"
      '対象期間
      strDay1 = Me.txtSDay1.Text.Replace("/", "") : strDay2 = Me.txtSDay2.Text.Replace("/", "")
      strSQL = "SELECT * FROM tbl_lock"
      strWhere = " WHERE tbl_lock.locktable_startdate1 Between '" & strDay1.Substring(2, 6) & "' And " & _
                "'" & strDay2.Substring(2, 6) & "' AND locktable_flg1='1'"
      '
      intRetCode = Set_Data(strSQL & strWhere)
      '
    Catch ex As Exception
    End Try
  End Sub

  '=====メインフォームロードイベント
  Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    Dim intRetCode As Integer
    Dim strCmdLine As String
    '----------
    Try
      'お試し期間、製品ID、バージョンの設定
      basKaniPass.intFreeDay = 7  'お試し期間（日）
      ' These pass settings are written before frmKaniPass is shown, so the dialog can read them;
      ' it leaves its result in intUserComplet.
      basKaniPass.strProductID1 = "U" : basKaniPass.strProductID2 = "K"   '製品ID
      basKaniPass.intPassHoushiki = 1
      basKaniPass.strMemberHP = "http://www.vendor.example/pass/member_orca_haita_maintenance.htm" '会員登録先
      '
      Dim mFrmPass As New frmKaniPass
      mFrmPass.ShowInTaskbar = False
      mFrmPass.ShowDialog(Me)
      mFrmPass.Dispose()
      'デバック
      strCmdLine = Get_CommandLine()
      ' A "Debug55" argument sets intUserComplet to 1, the value that is neither the forced-exit
      ' -1 nor the trial 0.
      If strCmdLine.Length > 0 AndAlso strCmdLine.IndexOf("Debug55") >= 0 Then basKaniPass.intUserComplet = 1
      '起動モード=Autoは自動処理で起動
      strStartMode = ""
      If strCmdLine.Length > 0 AndAlso strCmdLine.IndexOf("Auto") >= 0 Then strStartMode = "Auto"
      ' -1 ends the whole program at once; 0 marks the title as trial; any other value runs
      ' normally.
      If basKaniPass.intUserComplet = -1 Then   '強制終了
        End
      ElseIf basKaniPass.intUserComplet = 0 Then    '試用中
        Me.Text = Me.Text & " - 試用中"
      End If
      '====
      '★★初期表示設定
      intRetCode = Get_Sys()
      ' Get_Sys and Get_Sys_ORCA2 load the settings, including strORCAIPAddress, which is checked
      ' below before the connection string is built.
      intRetCode = Get_Sys_ORCA2()
      '
      Me.mnuHelpManual.Enabled = IO.File.Exists(Get_AppPath2() & "\manual.pdf")
      '====
      If strORCAIPAddress.Length = 0 Then
        MessageBox.Show("ORCAの接続設定を行って下さい。", "初回起動", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' On a first start with no address, the settings dialog is shown modally before
        ' Create_Connection_Npgsql2, so the string is built from what was just entered.
        My.Forms.frmORCASetting2_2.ShowDialog(Me)
      End If
      '★★PostgreSQL接続開始
      strNpgsqlConnection = Create_Connection_Npgsql2()  'SQL文字設定
      NpgsqlConn = New NpgsqlConnection(strNpgsqlConnection)
      NpgsqlCmd = New NpgsqlCommand
      'ORCAへ接続
      NpgsqlConn.Open()
      '初期値設定
      Me.txtSDay1.Value = Date.Parse(Date.Today.ToString("yyyy/MM/01"))
      Me.txtSDay2.Value = Date.Today
      '
      intRetCode = Set_Grid()
      '
      '起動モード=Auto(ORCA起動時に自動処理で起動)
      '自動処理は「解除処理」
      If strStartMode = "Auto" Then
        ' The timer starts only after all setup succeeds, so Timer1_Tick runs after Load has
        ' returned; if Open throws, the catch is reached first and the timer is never enabled.
        Timer1.Enabled = True
      End If
      '
    Catch ex As Exception
      ' An open failure whose message contains this text is reported as a connection error and
      ' recorded in NpgsqlConnOpen = False; any other error shows its raw message.
      If ex.Message.IndexOf("接続の確立に失敗") >= 0 Then
        Dim strMessage As String
        '
        strMessage = "ORCAに接続できません。"
        MessageBox.Show(strMessage, "ORCA接続エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        NpgsqlConnOpen = False    'False=接続不可
      Else
        MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      End If
    End Try
    '

  End Sub

  Private Sub mnuFileEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileEnd.Click
    '終了
    Me.Close()
  End Sub

  Private Sub mnuHelpAbout_Click(sender As Object, e As EventArgs) Handles mnuHelpAbout.Click
    '製品情報
    Dim mFrm As New frmAbout2
    '
    mFrm.ShowInTaskbar = False
    mFrm.ShowDialog(Me)
    mFrm.Dispose()
  End Sub

  Private Sub mnuHelpManual_Click(sender As Object, e As EventArgs) Handles mnuHelpManual.Click
    'マニュアル
    Process.Start(Get_AppPath2() & "\manual.pdf")
  End Sub
  Private Sub mnuHelpUpdate_Click(sender As Object, e As EventArgs) Handles mnuHelpUpdate.Click
    '更新
    Dim intRetCode As Integer = 0
    '
    strUpdateURL = "http://www.vendor.example/update/ORCA_Haita_Maintenance.html"  '確認先
    ' strUpdateURL is a shared value set just before Auto_Update is called.
    intRetCode = Auto_Update()
  End Sub

  Private Sub mnuToolOption_Click(sender As Object, e As EventArgs) Handles mnuToolOption.Click
    'オプション
    Dim mFrm As New frmOption

    mFrm.ShowInTaskbar = False
    mFrm.ShowDialog(Me)
    mFrm.Dispose()
  End Sub

  Private Sub mnuToolORCA_Click(sender As Object, e As EventArgs) Handles mnuToolORCA.Click
    Dim mFrm As New frmORCASetting2_2

    mFrm.ShowInTaskbar = False
    mFrm.ShowDialog(Me)
    mFrm.Dispose()
  End Sub

  '自動処理
  Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
    Dim intRetCode As Integer
    Dim strDay1 As String, strDay2 As String
    Dim strSQL As String, strWhere As String

    ' Disabling the timer first makes the automatic run happen once per start.
    Timer1.Enabled = False
    intRetCode = Write_LogData("自動処理開始", "")

    ' The dates come from the defaults set at load (month start to today), since nothing else
    ' changes them in Auto mode; the query matches cmdSearch_Click.
    strDay1 = Me.txtSDay1.Text.Replace("/", "") : strDay2 = Me.txtSDay2.Text.Replace("/", "")
    strSQL = "SELECT * FROM tbl_lock"
    strWhere = " WHERE tbl_lock.locktable_startdate1 Between '" & strDay1.Substring(2, 6) & "' And " & _
               "'" & strDay2.Substring(2, 6) & "' AND locktable_flg1='1'"
    '
    intRetCode = Set_Data(strSQL & strWhere)
    '
    'データ取得=true
    If Me.dgvData.Rows.Count > 0 Then
      intRetCode = Write_LogData("データ検索", "抽出件数=" & Me.dgvData.Rows.Count & "件")
      'データ削除
      intRetCode = Kaijyo_Haita(Nothing)
      intRetCode = Write_LogData("解除処理終了", "戻り値=" & intRetCode)
    End If
    '
    Me.cmdEnd.PerformClick()
    intRetCode = Write_LogData("自動処理終了", "")
    '
  End Sub

  '解除 Kaijyo_Haita
  Private Function Kaijyo_Haita(ByVal strWTermID As String) As Integer
    Dim intRetCode As Integer
    Dim strSQL As String = "", strWhere As String = ""
    Dim strDay1 As String = "", strDay2 As String = ""
    '===============================================================================
    'Function Name : Kaijyo_Haita
    'Parameter     : strWTermID - ロックするID（Nothing=対象期間の全件）
    'Return        : 0(成功)
    '              : 0以外(エラー詳細はログ)
    'Explanation   : 排他制御をしている解除処理
    '===============================================================================

    Kaijyo_Haita = 0
    ' Kaijyo_Haita returns 0 whenever no exception occurs, and -1 after logging the exception
    ' message.
    Try
      '検索条件がない場合
      If strWTermID Is Nothing Then
        '開始・終了
        strDay1 = Me.txtSDay1.Text.Replace("/", "") : strDay2 = Me.txtSDay2.Text.Replace("/", "")
        strWhere = " WHERE tbl_lock.locktable_startdate1 Between '" & strDay1.Substring(2, 6) & "' And " & _
                  "'" & strDay2.Substring(2, 6) & "' AND locktable_flg1='1'"
      Else
        ' Doubling single quotes keeps a TermID containing ' inside its SQL literal, e.g. a'b
        ' becomes 'a''b'.
        strWhere = " WHERE tbl_lock.lock_termid='" & strWTermID.Replace("'", "''") & "'"
      End If
      '//更新
      If strDelete = "0" Then
        ' When strDelete is "0" the row is kept and locktable_flg1 is set to blank, so it no
        ' longer matches the flg1='1' filter used by the searches; any other value deletes the
        ' row.
        strSQL = "UPDATE tbl_lock SET locktable_flg1=' '"
      Else
        '//削除
        strSQL = "DELETE FROM tbl_lock"
      End If
      'SQL
      intRetCode = Execute_QueryNpgSQL(strSQL & strWhere, 0)
      '
      Kaijyo_Haita = 0

    Catch ex As Exception
      intRetCode = Write_LogData("エラー発生:Kaijyo_Haita", ex.Message)
      Kaijyo_Haita = -1
    End Try
  End Function

  Private Function Set_Data(ByVal strWWSQL As String) As Integer
    Dim strWKDate As String, strWKFormName As String
    Dim intRetCode As Integer
    Dim intRec As Integer = 0, intRecNo As Integer = 0
    Dim intRow As Integer
    Dim strMessage As String = ""
    '
    Set_Data = 0

    Try
      ' The wait cursor is reset to default both in the catch and after the Try block.
      System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
      '
      With Me.dgvData
        .Visible = False
        '
        If .Rows.Count > 0 Then
          'クリア
          For intRow = 1 To .Rows.Count
            .Rows.RemoveAt(0)
          Next
        End If
        .Visible = True
      End With
      '取得
      intRetCode = Execute_QueryNpgSQL(strWWSQL, 1)
      ' A null reader or one with no rows leaves the grid empty; the reader is closed below only
      ' when it had rows.
      If NpgsqlDataRdr IsNot Nothing AndAlso NpgsqlDataRdr.HasRows Then
        ' Starting at -1 makes the first Read give index 0, matching the first row added to the
        ' emptied grid.
        intRecNo = -1   'レコード番号初期化
        intRec = 0      '件数カウント初期化
        '書き込み中はグリッドの表示を消す
        With Me.dgvData
          .Visible = False

          Do While NpgsqlDataRdr.Read()
            intRecNo += 1
            .Rows.Add()   '1行追加
            '日付
            strWKDate = NpgsqlDataRdr.Item("locktable_startdate1").ToString.Trim
            ' The stored date has six digits, yyMMdd, so "20" is put in front to rebuild yyyyMMdd
            ' before Convert_ORCADate.
            .Rows(intRecNo).Cells(0).Value = Convert_ORCADate("20" & strWKDate)
            '開始時
            .Rows(intRecNo).Cells(1).Value = NpgsqlDataRdr.Item("locktable_starttime1").ToString.Trim
            '業務
            strWKFormName = "" : strWKDate = NpgsqlDataRdr.Item("locktable_ldname1").ToString.Trim
            ' Each locktable_ldname1 code is mapped to a screen name for column 2; any code not
            ' listed shows "該当なし".
            If strWKDate = "ORCA11" Then
              strWKFormName = "受付"
            ElseIf strWKDate = "ORCA12" Then
              strWKFormName = "登録"
            ElseIf strWKDate = "ORCA13" Then
              strWKFormName = "照会"
            ElseIf strWKDate = "ORCA14" Then
              strWKFormName = "予約"
            ElseIf strWKDate = "ORCA21" Then
              strWKFormName = "診療行為"
            ElseIf strWKDate = "ORCA22" Then
              strWKFormName = "病名"
            ElseIf strWKDate = "ORCA23" Then
              strWKFormName = "出納"
            ElseIf strWKDate = "ORCA24" Then
              strWKFormName = "会計照会"
            ElseIf strWKDate = "ORCA31" Then
              strWKFormName = "入退院登録"
            ElseIf strWKDate = "ORCA32" Then
              strWKFormName = "入院会計照会"
            ElseIf strWKDate = "ORCA33" Then
              strWKFormName = "入院定期請求"
            ElseIf strWKDate = "ORCA34" Then
              strWKFormName = "退院時仮計算"
            ElseIf strWKDate = "ORCA35" Then
              strWKFormName = "病床管理"
            ElseIf strWKDate = "ORCA36" Then
              strWKFormName = "入院患者紹介"
            ElseIf strWKDate = "ORCA43" Then
              strWKFormName = "請求管理"
            ElseIf strWKDate = "ORCA41" Then
              strWKFormName = "ﾃﾞｰﾀﾁｪｯｸ"
            Else
              strWKFormName = "該当なし"
            End If
            .Rows(intRecNo).Cells(2).Value = strWKFormName
            '患者ID
            .Rows(intRecNo).Cells(3).Value = Integer.Parse(NpgsqlDataRdr.Item("locktable_ptid1").ToString.Trim)
            'TermID
            .Rows(intRecNo).Cells(4).Value = NpgsqlDataRdr.Item("lock_termid").ToString.Trim
            '
            intRec += 1
            '他の処理を実行
            Application.DoEvents()
          Loop
          .Visible = True
        End With
        '
        NpgsqlDataRdr.Close()

      End If
      Set_Data = 0

    Catch ex As Exception
      Me.dgvData.Visible = True
      System.Windows.Forms.Cursor.Current = Cursors.Default
      MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Try

    System.Windows.Forms.Cursor.Current = Cursors.Default

  End Function

  'グリッドクリア
  Private Function Set_Grid() As Integer
    Dim clmX As DataGridViewColumn
    Set_Grid = 0
    '
    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
    '
    Try
      With Me.dgvData
        '書き込み中はグリッドの表示を消す
        .Visible = False
        'フォーマット
        .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        'ヘッダー項目
        '　日付
        .Columns.Add("column1", "日付")
        ' Column indexes 0 to 4 here are the same cell indexes that Set_Data writes and
        ' cmdDelete_Click reads, so the order must stay in step with them.
        .Columns(0).HeaderText = "日付"
        .Columns(0).Width = 90
        .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        '　開始時
        .Columns.Add("column2", "開始時")
        .Columns(1).HeaderText = "開始時"
        .Columns(1).Width = 90
        .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        '　業務
        .Columns.Add("column3", "業務")
        .Columns(2).HeaderText = "業務"
        .Columns(2).Width = 90
        .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        '　患者ID
        .Columns.Add("column4", "患者ID")
        .Columns(3).HeaderText = "患者ID"
        .Columns(3).Width = 90
        .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        '　TermID
        .Columns.Add("column5", "TermID")
        .Columns(4).HeaderText = "TermID"
        .Columns(4).Width = 160
        .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
      End With

      'ソート機能を無効化
      For Each clmX In Me.dgvData.Columns
        ' With sorting off, rows keep the order the reader returned them in.
        clmX.SortMode = DataGridViewColumnSortMode.NotSortable
      Next
      '
      Me.dgvData.SelectionMode = DataGridViewSelectionMode.FullRowSelect
      Me.dgvData.Visible = True
      '
      Set_Grid = 0

    Catch ex As Exception
      MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Set_Grid = -1
    End Try

  End Function

End Class
