'****************************************************************************
'* [ModuleTitle]  データベース共通
'* 
'* [Description]  接続（gCon）と SQL 識別子の囲み文字（SS/SE）
'****************************************************************************
Public Module COMMON

    ''' <summary>
    ''' Keeps one shared ADODB connection for the import and read code. ConnectDB closes any earlier
    ''' connection, then opens a new one from strConnectString.
    ''' </summary>
    Public gCon As ADODB.Connection        'データベース接続
    Public SS As String                    '識別子の開始文字（[）
    Public SE As String                    '識別子の終了文字（]）
    Public strConnectString As String      '接続文字列

    '****************************************************************************
    '* [ProcTitle]  データベース接続
    '* [ReturnCode] True:接続成功 False:失敗
    '****************************************************************************
    Public Function ConnectDB() As Boolean
        Try
            If gCon IsNot Nothing Then gCon.Close()
            gCon = New ADODB.Connection
            gCon.Open(strConnectString)
            Return True
        Catch
            ' On failure gCon is left Nothing, so callers must check for False before using it.
            gCon = Nothing
            Return False
        End Try
    End Function

End Module
