''' <summary>
''' Search type codes for StartScan and the limit codes of the search thread's options.
''' </summary>
Public Module modSearch
    Public Const SRCH_BYCOUNT As Integer = 1
    Public Const SRCH_UPDATE As Integer = 2
    Public Const SRCH_INIT As Integer = 3

    Public Const TWT_SEARCH_LIM_DEFAULT As Integer = twtSearchOptions.LIMIT_NONE
    Public Const TWT_SEARCH_LIM_SINCEDATE As Integer = twtSearchOptions.LIMIT_12H
    Public Const TWT_SEARCH_LIM_ONLYNEW As Integer = twtSearchOptions.LIMIT_SINCE
    Public Const TWT_SEARCH_LIM_TOTAL As Integer = 6
    Public Const TWT_SEARCH_LIM_BOTH As Integer = 7
End Module
