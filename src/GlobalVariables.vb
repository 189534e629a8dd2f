Public Module GlobalVariables
    Public morestock As Boolean
    Public jtsearch As Boolean
    Public refreshbut3list As Boolean
    Public co As Integer
    Public opt3flag As Boolean
    Public opt8flag As Boolean
    Public opt11flag As Boolean
    Public nextinvno As String 'contains next invoice no


    ''' <summary>
    ''' Upper bound 9999999 gives 10,000,000 string slots, all Nothing until filled.
    ''' </summary>
    Public my_unreadablelist(9999999) As String 'this will contain product codes which may not be filled on inward order .
    Public mystockalready(9001) As String ' this will contain stock already held
End Module
