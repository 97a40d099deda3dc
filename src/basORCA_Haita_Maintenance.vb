''' <summary>
''' Keeps the Delete option from the Option section of an INI file in the shared string strDelete.
''' The INI file sits in the application folder and is named from Get_AppExeName2. Get_Sys loads the
''' value into strDelete and Put_Sys writes strDelete back. Both build the same path, so a value
''' changed in between round-trips.
''' </summary>
Module basORCA_Haita_Maintenance
    ''' <summary>
    ''' Starts as "1", which is also the default that Get_Sys applies when the key is absent.
    ''' </summary>
    Public strDelete As String = "1"
    Public strStartMode As String = ""

    ''' -----------------------------------------------------------------
    '''	 システム情報取得
    ''' -----------------------------------------------------------------
    ''' <summary>
    ''' システム情報取得
    ''' </summary>
    ''' <returns>0 ﾉｰﾏﾙﾘﾀｰﾝ
    '''          1 ｴﾗｰ </returns>
    ''' -----------------------------------------------------------------
    Public Function Get_Sys() As Integer
        Dim Ret As Integer
        Dim ErrMsg As String = ""

        'Defalt戻り値
        Get_Sys = 0

        '戻り値領域
        Ret = 0

        Dim sb As New System.Text.StringBuilder
        Dim Filename As String
        Dim AppPath As String
        Dim KeyName As String

        '文字列長
        sb.Capacity = 256

        'iniファイル名
        Dim AppTitle As String

        ErrMsg = ""
        'AppPathの取得
        AppPath = basNetKyoutuu.Get_AppPath2

        'AppPathの文字列チェック
        If AppPath.EndsWith("\") = False Then
            ' The trailing backslash makes the join work: "C:\App" becomes "C:\App\", then
            ' "C:\App\Name.ini".
            AppPath = AppPath & "\"
        End If

        'INIファイル名
        AppTitle = Get_AppExeName2()

        'iniPathの文字列チェック
        Filename = AppPath & AppTitle & ".ini"

        'DII関数の乱れがあるためクリア
        KeyName = ""

        ' If the file or key is missing, the default "1" is copied into sb.
        Ret = GetPrivateProfileString("Option", "Delete", "1", sb, sb.Capacity, Filename)
        strDelete = sb.ToString()

    End Function


    ''' -----------------------------------------------------------------
    '''	 システム情報更新
    ''' -----------------------------------------------------------------
    ''' <summary>
    ''' システム情報更新
    ''' </summary>
    ''' <returns>0 ﾉｰﾏﾙﾘﾀｰﾝ
    '''          1 ｴﾗｰ </returns>
    ''' -----------------------------------------------------------------
    Public Function Put_Sys() As Integer
        Dim Ret As Integer = 0
        Dim ErrMsg As String = ""
        Dim DB_Name As String = ""

        'Defalt戻り値
        Put_Sys = 0

        '戻り値領域
        Ret = 0

        Dim Filename As String
        Dim AppPath As String
        Dim KeyName As String
        ErrMsg = ""

        'AppPathの取得
        AppPath = basNetKyoutuu.Get_AppPath2

        'AppPathの文字列チェック
        If AppPath.EndsWith("\") = False Then
            AppPath = AppPath & "\"
        End If

        'INIファイル名
        Dim AppTitle As String
        AppTitle = Get_AppExeName2()

        'iniPathの文字列チェック
        Filename = AppPath & AppTitle & ".ini"

        'DII関数の乱れがあるためクリア
        KeyName = ""

        ' strDelete is written unvalidated, so whatever the caller set becomes the next loaded
        ' value.
        Ret = basNetKyoutuu.WritePrivateProfileString("Option", "Delete", strDelete, Filename)

    End Function

End Module
