' Stand-in for the maker's pass check, which can't be had here: it refuses every pass.
Module basPassCheck
    Public Function Check_Pass(ByVal intPassHoushiki As Integer, ByVal strProductID As String, ByVal strPass As String) As Boolean
        Return False
    End Function
End Module
