''' <summary>
''' Holds the ORCA connection settings, the shared Npgsql connection, command and reader, and
''' helpers for the settings file, the log and SQL execution. Get_Sys_ORCA2 fills the strORCA fields
''' from the [ORCA] section, frmORCASetting2_2 edits them, Put_Sys_ORCA2 writes them back, and
''' Create_Connection_Npgsql2 turns them into a connection string. GetPrivateProfileString and
''' WritePrivateProfileString read and write the settings file line by line in managed code, and the
''' ORCA helpers pass them the path from Get_IniFileName. Execute_QueryNpgSQL runs SQL on the shared
''' NpgsqlCmd and NpgsqlConn, so both must be assigned and the connection opened before its first
''' call.
''' </summary>
Module basNetKyoutuu
    'ORCA接続設定（設定ファイルの[ORCA]、既定値はGet_Sys_ORCA2）
    Public strORCAIPAddress As String = ""
    Public strORCAPort As String = ""
    Public strORCADBName As String = ""
    Public strORCAUser As String = ""
    Public strORCAPassword As String = ""

    'PostgreSQL接続
    Public strNpgsqlConnection As String = ""
    ''' <summary>
    ''' These are declared without New, so they stay Nothing until assigned elsewhere;
    ''' Execute_QueryNpgSQL uses NpgsqlCmd directly and fails while it is Nothing.
    ''' </summary>
    Public NpgsqlConn As NpgsqlConnection
    Public NpgsqlCmd As NpgsqlCommand
    Public NpgsqlDataRdr As NpgsqlDataReader
    Public NpgsqlConnOpen As Boolean = True

    'バージョンアップ確認先
    Public strUpdateURL As String = ""

    ''' <summary>実行ファイルのフォルダ（末尾に区切りなし）</summary>
    Public Function Get_AppPath2() As String
        Return My.Application.Info.DirectoryPath
    End Function

    ''' <summary>実行ファイル名（拡張子なし）</summary>
    Public Function Get_AppExeName2() As String
        Return My.Application.Info.AssemblyName
    End Function

    ''' <summary>設定ファイル名（実行ファイルのフォルダ\実行ファイル名.ini）</summary>
    Public Function Get_IniFileName() As String
        ' With the folder C:\App and the assembly ORCAHaitaMaintenance, this gives
        ' C:\App\ORCAHaitaMaintenance.ini, the same name the log uses with .log.
        Return Get_AppPath2() & "\" & Get_AppExeName2() & ".ini"
    End Function

    ''' <summary>起動時の引数</summary>
    Public Function Get_CommandLine() As String
        ' CommandLineArgs leaves out the program path, and the arguments are rejoined with single
        ' spaces, so any quoting is lost.
        Return String.Join(" ", My.Application.CommandLineArgs)
    End Function

    ''' <summary>設定ファイルの行がキー行ならキー名、そうでなければNothing</summary>
    Private Function Get_IniKey(ByVal strLine As String) As String
        ' A result of -1 means the line has no "=" and 0 means the key would be empty; both give
        ' Nothing. "Port = 5432" gives "Port".
        If strLine.IndexOf("=") <= 0 Then Return Nothing
        Return strLine.Substring(0, strLine.IndexOf("=")).Trim
    End Function

    ''' <summary>設定ファイルの行がセクション行ならセクション名、そうでなければNothing</summary>
    Private Function Get_IniSection(ByVal strLine As String) As String
        strLine = strLine.Trim
        ' The line is trimmed first, so an indented header still counts; "[]" returns an empty
        ' name, not Nothing, and so still starts a section.
        If Not (strLine.StartsWith("[") AndAlso strLine.EndsWith("]")) Then Return Nothing
        Return strLine.Substring(1, strLine.Length - 2).Trim
    End Function

    ''' -----------------------------------------------------------------
    ''' <summary>
    ''' 設定ファイルのセクションのキーの値を読む。ないときはlpDefault。
    ''' </summary>
    ''' <returns>lpReturnedStringに入れた文字数（nSize-1まで）</returns>
    ''' -----------------------------------------------------------------
    Public Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String,
                                            ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        ' lpDefault is used when the file is missing, the section is absent or the key is absent.
        Dim strValue As String = lpDefault
        Dim strSection As String = Nothing

        If IO.File.Exists(lpFileName) Then
            ' strSection follows the most recent header. Lines before the first header are never
            ' matched because strSection is still Nothing. The first matching key wins, and both
            ' section and key are compared case-insensitively.
            For Each strLine As String In IO.File.ReadAllLines(lpFileName)
                Dim strName As String = Get_IniSection(strLine)
                If strName IsNot Nothing Then
                    strSection = strName
                ElseIf String.Equals(strSection, lpAppName, StringComparison.OrdinalIgnoreCase) AndAlso
                       String.Equals(Get_IniKey(strLine), lpKeyName, StringComparison.OrdinalIgnoreCase) Then
                    ' The value is everything after the first "=", trimmed, so "Password=a=b"
                    ' yields "a=b".
                    strValue = strLine.Substring(strLine.IndexOf("=") + 1).Trim
                    Exit For
                End If
            Next
        End If
        ' The value is capped at nSize-1 characters. With the capacity of 256 that Get_Sys_ORCA2
        ' passes, at most 255 are returned.
        If strValue.Length > nSize - 1 Then strValue = strValue.Substring(0, nSize - 1)
        ' The builder is cleared first so one instance can be reused across calls, as
        ' Get_Sys_ORCA2 does.
        lpReturnedString.Length = 0
        lpReturnedString.Append(strValue)
        Return strValue.Length
    End Function

    ''' -----------------------------------------------------------------
    ''' <summary>
    ''' 設定ファイルのセクションのキーに値を書く。ファイル、セクション、キーがなければ作る。
    ''' </summary>
    ''' <returns>1 ﾉｰﾏﾙﾘﾀｰﾝ</returns>
    ''' -----------------------------------------------------------------
    Public Function WritePrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        ' The whole file is loaded and then rewritten in full. The first section matching
        ' lpAppName is used, and it ends at the next header or at the end of the file. For
        ' "[ORCA]", "IPAddress=x", "[KaniPass]", writing Port inserts "Port=..." at index 2, just
        ' before [KaniPass].
        Dim lstLines As New List(Of String)
        Dim intSection As Integer = -1, intEnd As Integer
        Dim intLine As Integer

        If IO.File.Exists(lpFileName) Then lstLines.AddRange(IO.File.ReadAllLines(lpFileName))
        ' This defaults to the line count, so a target section that runs to the end of the file
        ' gets its new key appended last.
        intEnd = lstLines.Count
        For intLine = 0 To lstLines.Count - 1
            Dim strName As String = Get_IniSection(lstLines(intLine))
            If strName IsNot Nothing Then
                '対象セクションの次のセクションで終わり
                If intSection >= 0 Then intEnd = intLine : Exit For
                If String.Equals(strName, lpAppName, StringComparison.OrdinalIgnoreCase) Then intSection = intLine
            ElseIf intSection >= 0 AndAlso String.Equals(Get_IniKey(lstLines(intLine)), lpKeyName, StringComparison.OrdinalIgnoreCase) Then
                '既存のキーは値を置き換える
                lstLines(intLine) = lpKeyName & "=" & lpString
                IO.File.WriteAllLines(lpFileName, lstLines)
                Return 1
            End If
        Next
        ' When the section is missing, its header is appended at the end of the file and the key
        ' goes right after it.
        If intSection < 0 Then
            lstLines.Add("[" & lpAppName & "]")
            intEnd = lstLines.Count
        End If
        lstLines.Insert(intEnd, lpKeyName & "=" & lpString)
        IO.File.WriteAllLines(lpFileName, lstLines)
        Return 1
    End Function

    ''' <summary>実行ファイルのフォルダのログに日時、見出し、詳細を1行追記する</summary>
    ''' <returns>0 ﾉｰﾏﾙﾘﾀｰﾝ</returns>
    Public Function Write_LogData(ByVal strTitle As String, ByVal strDetail As String) As Integer
        ' Each call appends one tab-separated line of timestamp, title and detail. The file is
        ' created if missing.
        IO.File.AppendAllText(Get_AppPath2() & "\" & Get_AppExeName2() & ".log",
                              Now.ToString("yyyy/MM/dd HH:mm:ss") & vbTab & strTitle & vbTab & strDetail & vbCrLf)
        Return 0
    End Function

    ''' <summary>ORCAの日付 yyyyMMdd を yyyy/MM/dd にする</summary>
    Public Function Convert_ORCADate(ByVal strDate As String) As String
        ' The input must have at least 8 characters, or Substring throws; "12345678" becomes
        ' "1234/56/78".
        Return strDate.Substring(0, 4) & "/" & strDate.Substring(4, 2) & "/" & strDate.Substring(6, 2)
    End Function

    ''' <summary>ORCA接続設定を設定ファイルの[ORCA]から読む</summary>
    ''' <returns>0 ﾉｰﾏﾙﾘﾀｰﾝ</returns>
    Public Function Get_Sys_ORCA2() As Integer
        ' The builder's capacity is passed as nSize to cap each value.
        Dim sb As New System.Text.StringBuilder(256)
        Dim Filename As String = Get_IniFileName()

        ' Missing keys fall back to an empty IPAddress and Password, Port 5432, and DBName and
        ' UserID "orca". The UserID key maps to strORCAUser.
        GetPrivateProfileString("ORCA", "IPAddress", "", sb, sb.Capacity, Filename) : strORCAIPAddress = sb.ToString
        GetPrivateProfileString("ORCA", "Port", "5432", sb, sb.Capacity, Filename) : strORCAPort = sb.ToString
        GetPrivateProfileString("ORCA", "DBName", "orca", sb, sb.Capacity, Filename) : strORCADBName = sb.ToString
        GetPrivateProfileString("ORCA", "UserID", "orca", sb, sb.Capacity, Filename) : strORCAUser = sb.ToString
        GetPrivateProfileString("ORCA", "Password", "", sb, sb.Capacity, Filename) : strORCAPassword = sb.ToString
        Return 0
    End Function

    ''' <summary>ORCA接続設定を設定ファイルの[ORCA]に書く</summary>
    ''' <returns>0 ﾉｰﾏﾙﾘﾀｰﾝ</returns>
    Public Function Put_Sys_ORCA2() As Integer
        Dim Filename As String = Get_IniFileName()

        ' Each call rereads and rewrites the file. The first call creates the file and the [ORCA]
        ' section if needed, so later calls find them. The key names match Get_Sys_ORCA2, so
        ' values round-trip.
        WritePrivateProfileString("ORCA", "IPAddress", strORCAIPAddress, Filename)
        WritePrivateProfileString("ORCA", "Port", strORCAPort, Filename)
        WritePrivateProfileString("ORCA", "DBName", strORCADBName, Filename)
        WritePrivateProfileString("ORCA", "UserID", strORCAUser, Filename)
        WritePrivateProfileString("ORCA", "Password", strORCAPassword, Filename)
        Return 0
    End Function

    ''' <summary>ORCA接続設定からNpgsqlの接続文字列を作る</summary>
    Public Function Create_Connection_Npgsql2() As String
        Return "Server=" & strORCAIPAddress & ";Port=" & strORCAPort & ";Database=" & strORCADBName &
               ";User Id=" & strORCAUser & ";Password=" & strORCAPassword & ";"
    End Function

    ''' -----------------------------------------------------------------
    ''' <summary>
    ''' NpgsqlConnでSQLを実行する。開いたままのNpgsqlDataRdrは先に閉じる。
    ''' </summary>
    ''' <param name="intMode">0 更新系を実行
    '''                       1 NpgsqlDataRdrに検索結果を開く</param>
    ''' <returns>0 ﾉｰﾏﾙﾘﾀｰﾝ</returns>
    ''' -----------------------------------------------------------------
    Public Function Execute_QueryNpgSQL(ByVal strSQL As String, ByVal intMode As Integer) As Integer
        ' An Npgsql connection allows only one open reader at a time, so a reader left open by an
        ' earlier intMode 1 call would make this command fail.
        If NpgsqlDataRdr IsNot Nothing AndAlso Not NpgsqlDataRdr.IsClosed Then NpgsqlDataRdr.Close()
        NpgsqlCmd.Connection = NpgsqlConn
        NpgsqlCmd.CommandText = strSQL
        ' Any intMode other than 0 opens a reader, which the caller reads from NpgsqlDataRdr and
        ' which the next call closes. Errors propagate, so a returned 0 only means the statement
        ' ran.
        If intMode = 0 Then
            NpgsqlCmd.ExecuteNonQuery()
        Else
            NpgsqlDataRdr = NpgsqlCmd.ExecuteReader()
        End If
        Return 0
    End Function

    ''' <summary>バージョンアップ確認先（strUpdateURL）を既定のブラウザで開く</summary>
    ''' <returns>0 ﾉｰﾏﾙﾘﾀｰﾝ</returns>
    Public Function Auto_Update() As Integer
        Process.Start(strUpdateURL)
        Return 0
    End Function
End Module
