Module basKaniPass
    'お試し期間（日）
    Public intFreeDay As Integer = 0
    '製品ID
    Public strProductID1 As String = ""
    Public strProductID2 As String = ""
    'パスの方式
    Public intPassHoushiki As Integer = 0
    '会員登録先
    Public strMemberHP As String = ""
    '-1=終了 0=試用中 1=登録ユーザー（frmKaniPassが決める）
    Public intUserComplet As Integer = -1
End Module
