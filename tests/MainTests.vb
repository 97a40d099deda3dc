' The program's jobs, run in-process as the program joins them, against the stand-in database
' (stubs/orcadb.sh). Every dialog the program opens is answered here as a user would answer it.
Public Class MainTests
    Implements IDisposable

    Private Const ConnStr As String = "Host=127.0.0.1;Port=5432;Database=orca;Username=orca;Password=orca"
    Private ReadOnly AppDir As String = IO.Path.GetDirectoryName(GetType(frmMain).Assembly.Location)
    Private ReadOnly IniFile As String = IO.Path.Combine(AppDir, "ORCAHaitaMaintenance.ini")
    ''' <summary>
    ''' Both values are yyMMdd. BeforeMonth is the last day of the previous month, and the tests
    ''' expect its lock rows to fall outside the main window's search range while rows for Today
    ''' fall inside.
    ''' </summary>
    Private ReadOnly Today As String = Date.Today.ToString("yyMMdd")
    Private ReadOnly BeforeMonth As String = New Date(Date.Today.Year, Date.Today.Month, 1).AddDays(-1).ToString("yyMMdd")
    ''' <summary>
    ''' Watcher_Tick uses these in order, one per modal dialog. Each answer must be queued before
    ''' the action that opens its dialog, because ShowDialog blocks the calling test until the
    ''' dialog closes.
    ''' </summary>
    Private ReadOnly Answers As New Queue(Of Action(Of Form))
    Private ReadOnly Unexpected As New List(Of String)
    ''' <summary>
    ''' A Forms timer ticks through the message loop, which a modal dialog keeps pumping, so answers
    ''' reach dialogs while the test itself is blocked.
    ''' </summary>
    Private WithEvents Watcher As New Timer With {.Interval = 100}
    Private ReadOnly Clock As Stopwatch = Stopwatch.StartNew

    Public Sub New()
        ' Each test starts with no settings file, log or manual and an empty tbl_lock, so the
        ' first-start path and the row counts are predictable.
        For Each strFile In {IniFile, IO.Path.Combine(AppDir, "ORCAHaitaMaintenance.log"), IO.Path.Combine(AppDir, "manual.pdf")}
            IO.File.Delete(strFile)
        Next
        Sql("DELETE FROM tbl_lock")
        Watcher.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Watcher.Stop()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Close()
        Next
        ' Any dialog that had no answer, or whose answer threw, fails the test here, after the
        ' test body has run.
        Assert.Empty(Unexpected)
    End Sub

    ' Answers the dialog on screen with the next answer; one nobody expects is closed and recorded.
    ' After 30 seconds every window is closed, so that a job that hangs fails.
    Private Sub Watcher_Tick(sender As Object, e As EventArgs) Handles Watcher.Tick
        ' Closing every form returns any pending ShowDialog, so a stuck test resumes and then
        ' fails through Unexpected.
        If Clock.Elapsed.TotalSeconds > 30 Then
            Unexpected.Add("still open after 30 s")
            Watcher.Stop()
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                f.Close()
            Next
        End If
        ' Only modal, visible forms are answered; the main window, opened with Show, is never
        ' picked.
        Dim dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If dialog Is Nothing Then Exit Sub
        Try
            If Answers.Count = 0 Then Throw New InvalidOperationException("unanswered")
            ' An answer that throws, for example on a cast when a different dialog appeared, is
            ' recorded with the dialog's texts and the dialog is closed.
            Answers.Dequeue()(dialog)
        Catch ex As Exception
            Unexpected.Add(dialog.Text & ": " & String.Join(" ", dialog.Controls.Cast(Of Control).Select(Function(c) c.Text)) & " (" & ex.Message & ")")
            dialog.Close()
        End Try
    End Sub

    Private Sub Answer(ParamArray actions() As Action(Of Form))
        For Each a In actions
            Answers.Enqueue(a)
        Next
    End Sub

    Private Shared Sub Trial(f As Form)
        DirectCast(f, frmKaniPass).cmdTrial.PerformClick()
    End Sub

    Private Shared Function Click(strButton As String) As Action(Of Form)
        ' Matches a button by its text among the form's direct controls; First throws when there
        ' is none, and the watcher records this as unexpected.
        Return Sub(f) f.Controls.OfType(Of Button).First(Function(b) b.Text = strButton).PerformClick()
    End Function

    Private Sub Sql(strSQL As String, ParamArray values() As Object)
        ' Each call uses its own connection, separate from the program's NpgsqlConn, and binds
        ' values as @p0, @p1 and so on.
        Using conn As New NpgsqlConnection(ConnStr), cmd As New NpgsqlCommand(strSQL, conn)
            conn.Open()
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub Lock(strDay As String, strCode As String, intPtID As Integer, strTermID As String, Optional strFlg As String = "1")
        ' The values go in the table's column order, with the time fixed at 093000, which is why
        ' grid rows show that time.
        Sql("INSERT INTO tbl_lock VALUES (@p0, '093000', @p1, @p2, @p3, @p4)", strDay, strCode, intPtID, strTermID, strFlg)
    End Sub

    ' term ID and flag of every row of tbl_lock
    Private Function Locks() As String
        ' Returns sorted "termid:flag" pairs, so an empty term ID sorts first, as in
        ' ":1,term-b:1". An empty table yields "" because the aggregate is NULL.
        Using conn As New NpgsqlConnection(ConnStr), cmd As New NpgsqlCommand("SELECT string_agg(lock_termid || ':' || locktable_flg1, ',' ORDER BY lock_termid) FROM tbl_lock", conn)
            conn.Open()
            Return cmd.ExecuteScalar().ToString
        End Using
    End Function

    Private Sub WriteIni(Optional strMore As String = "")
        ' Only IPAddress and Password are written, so Port, DBName and UserID take their defaults
        ' of 5432, orca and orca. strMore adds further lines.
        IO.File.WriteAllText(IniFile, "[ORCA]" & vbLf & "IPAddress=127.0.0.1" & vbLf & "Password=orca" & vbLf & strMore)
    End Sub

    ' Starts the main window behind the trial dialog, answered through its trial button.
    Private Function StartMain() As frmMain
        Dim main As New frmMain
        ' Showing the main window opens the trial dialog, so its answer has to be queued before
        ' Show.
        Answer(AddressOf Trial)
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    <Fact>
    Public Sub FirstStart_RecordsTrialDay_AsksForSettings_AndConnects()
        ' The first start brings three dialogs in this order: the trial dialog, one confirmed with
        ' its OK button, and then the ORCA settings form filled in.
        Answer(AddressOf Trial, Click("OK"),
               Sub(f)
                   Dim s = DirectCast(f, frmORCASetting2_2)
                   s.txtIPAddress.Text = "127.0.0.1"
                   s.txtPassword.Text = "orca"
                   s.cmdOK.PerformClick()
               End Sub)
        Dim main As New frmMain
        main.Show()
        Application.DoEvents()

        Assert.EndsWith(" - 試用中", main.Text)
        Assert.Equal(ConnectionState.Open, NpgsqlConn.State)
        Assert.Contains("UK=" & Date.Today.ToString("yyyyMMdd"), IO.File.ReadAllText(IniFile))
        ' The fields are cleared and reread to prove that the values came from the file, with the
        ' defaults filling Port, DBName and UserID.
        strORCAIPAddress = "" : strORCAPassword = ""
        Get_Sys_ORCA2()
        Assert.Equal({"127.0.0.1", "5432", "orca", "orca", "orca"}, {strORCAIPAddress, strORCAPort, strORCADBName, strORCAUser, strORCAPassword})
    End Sub

    <Fact>
    Public Sub TrialOver_OnlyEndingIsPossible()
        ' A start eight days ago with seven free days gives 7 - 8 = -1 days left.
        WriteIni("[KaniPass]" & vbLf & "UK=" & Date.Today.AddDays(-8).ToString("yyyyMMdd"))
        basKaniPass.intFreeDay = 7 : basKaniPass.strProductID1 = "U" : basKaniPass.strProductID2 = "K"
        Dim enabled As Boolean = True
        Answer(Sub(f)
                   enabled = DirectCast(f, frmKaniPass).cmdTrial.Enabled
                   f.Close()
               End Sub)
        Using pass As New frmKaniPass
            pass.ShowDialog()
        End Using

        Assert.False(enabled)
        Assert.Equal(-1, basKaniPass.intUserComplet)
    End Sub

    <Fact>
    Public Sub Search_ListsLockedRowsOfTheRange()
        WriteIni()
        Lock(Today, "ORCA21", 123, "term-a")
        Lock(Today, "ORCA99", 45, "term-b")
        ' The row flagged " " and the row dated BeforeMonth are expected to be left out. ORCA21
        ' shows as 診療行為, and the unknown ORCA99 shows as 該当なし.
        Lock(Today, "ORCA11", 46, "term-c", " ")
        Lock(BeforeMonth, "ORCA12", 7, "term-d")
        Dim main = StartMain()
        main.cmdSearch.PerformClick()

        Dim rows = main.dgvData.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))).ToList
        Dim strDay = Date.Today.ToString("yyyy/MM/dd")
        Assert.Equal({strDay & "|093000|診療行為|123|term-a", strDay & "|093000|該当なし|45|term-b"}, rows)
    End Sub

    <Fact>
    Public Sub ReleaseSelected_TakesEveryLockOfTheSelectedTerm()
        WriteIni()
        Lock(Today, "ORCA21", 2, "term-b")
        Lock(Today, "ORCA21", 1, "term-a")
        Lock(BeforeMonth, "ORCA22", 1, "term-a")
        Lock(Today, "ORCA21", 3, "")
        Dim main = StartMain()
        main.cmdSearch.PerformClick()
        ' Choosing a term-a row releases every term-a row, even the one dated BeforeMonth, leaving
        ' the empty-term row and term-b.
        main.dgvData.CurrentCell = main.dgvData.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(4).Value = "term-a").Cells(0)
        Answer(Click("Yes"))
        main.cmdDelete.PerformClick()
        Assert.Equal(":1,term-b:1", Locks())

        ' a row with an empty term ID is released alone, not the whole range
        main.cmdSearch.PerformClick()
        main.dgvData.CurrentCell = main.dgvData.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(4).Value = "").Cells(0)
        Answer(Click("Yes"))
        main.cmdDelete.PerformClick()
        Assert.Equal("term-b:1", Locks())
    End Sub

    <Fact>
    Public Sub ReleaseAll_TakesTheLocksOfTheCurrentRange()
        WriteIni()
        Lock(Today, "ORCA21", 1, "term-a")
        Lock(Today, "ORCA21", 2, "term-b")
        Lock(BeforeMonth, "ORCA21", 3, "term-c")
        Dim main = StartMain()
        main.cmdSearch.PerformClick()
        Answer(Click("Yes"))
        ' Only the rows in the searched range go; term-c, dated BeforeMonth, stays.
        main.cmdDeleteALL.PerformClick()

        Assert.Equal("term-c:1", Locks())
    End Sub

    <Fact>
    Public Sub Option_Unchecked_SavesDelete0_AndReleaseBlanksTheFlag()
        WriteIni()
        Lock(Today, "ORCA21", 1, "term-a")
        Dim main = StartMain()
        Answer(Sub(f)
                   DirectCast(f, frmOption).chkDelete.Checked = False
                   DirectCast(f, frmOption).cmdOK.PerformClick()
               End Sub)
        main.mnuToolOption.PerformClick()
        ' strDelete is cleared and reread to prove that "0" reached the settings file.
        strDelete = ""
        Get_Sys()
        Assert.Equal("0", strDelete)

        main.cmdSearch.PerformClick()
        Answer(Click("Yes"))
        main.cmdDeleteALL.PerformClick()
        ' With strDelete "0", releasing blanks the flag instead of deleting the row.
        Assert.Equal("term-a: ", Locks())
    End Sub

    <Fact>
    Public Sub Settings_Cancel_KeepsTheOldValues()
        WriteIni()
        Dim main = StartMain()
        Answer(Sub(f)
                   DirectCast(f, frmORCASetting2_2).txtIPAddress.Text = "localhost"
                   DirectCast(f, frmORCASetting2_2).cmdCancel.PerformClick()
               End Sub)
        main.mnuToolORCA.PerformClick()

        Assert.Equal("127.0.0.1", strORCAIPAddress)
        Assert.DoesNotContain("localhost", IO.File.ReadAllText(IniFile))
    End Sub

    <Fact>
    Public Sub Version_ShowsTheAssemblyVersion()
        WriteIni()
        Dim main = StartMain()
        Dim strShown As String = ""
        Answer(Sub(f)
                   strShown = DirectCast(f, frmAbout2).lblVersion.Text
                   f.Close()
               End Sub)
        main.mnuHelpAbout.PerformClick()

        Assert.Contains(GetType(frmMain).Assembly.GetName().Version.ToString, strShown)
    End Sub

    <Fact>
    Public Sub Manual_IsOfferedOnlyWhenBesideTheExe()
        WriteIni()
        ' The manual menu is enabled only when manual.pdf sits beside the program, so a second
        ' main window is started after the file is created.
        Assert.False(StartMain().mnuHelpManual.Enabled)
        IO.File.WriteAllText(IO.Path.Combine(AppDir, "manual.pdf"), "")
        Assert.True(StartMain().mnuHelpManual.Enabled)
    End Sub

    <Fact>
    Public Sub Auto_SearchesReleasesLogsAndCloses()
        WriteIni()
        Lock(Today, "ORCA21", 1, "term-a")
        Lock(BeforeMonth, "ORCA21", 2, "term-b")
        Answer(AddressOf Trial)
        ' Runs the whole program with the argument Auto: after the trial answer it searches,
        ' releases and logs, and Run returns when the main window closes.
        ORCA_Haita_Maintenance.My.MyProject.Application.Run({"Auto"})

        Assert.Equal("term-b:1", Locks())
        Dim log = IO.File.ReadAllLines(IO.Path.Combine(AppDir, "ORCAHaitaMaintenance.log"))
        ' Field 1 of each tab-separated log line is its title, checked in order.
        Assert.Equal({"自動処理開始", "データ検索", "解除処理終了", "自動処理終了"}, log.Select(Function(l) l.Split(vbTab(0))(1)))
        ' Only term-a is in range, so the search line's detail reports one row.
        Assert.EndsWith("抽出件数=1件", log(1))
    End Sub

End Class
