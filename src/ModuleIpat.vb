'****************************************************************************
'* [ModuleTitle]  IPAT 関係
'****************************************************************************
Public Module ModuleIpat

    'stat.ini [stat] の内容
    Public Structure StatInfo
        ''' <summary>
        ''' Groups the [stat] values of stat.ini as Strings; members declared with Dim in a
        ''' structure are Public.
        ''' </summary>
        Dim stat_date As String
        Dim stat_time As String
        Dim total_vote_amount As String
        Dim total_repayment As String
        Dim daily_vote_amount As String
        Dim daily_repayment As String
        Dim limit_vote_amount As String
        Dim limit_vote_count As String
    End Structure

End Module
