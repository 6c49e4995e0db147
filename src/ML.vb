Imports System.IO
Imports System.Text

Namespace ML

    '****************************************************************************
    '* [ModuleTitle]  ログ出力
    '* 
    '* [Description]  メッセージログ・エラーログを日別ファイルへ追記する
    '*                出力先は My.Settings.JraGetLog_Path / JraGetErrLog_Path
    '****************************************************************************
    Public Module ML

        'メッセージログ区分
        Public Enum enmMsgLogKbn
            ''' <summary>
            ''' Appends timestamped lines to one log file per day. pfnc_MsgLog and pfnc_AppStartLog
            ''' write under the JraGetLog_Path setting and pfnc_ErrLog under JraGetErrLog_Path, all
            ''' through sub_WriteLog. After its timestamp, each message starts with a bracketed tag:
            ''' the enum member name, the process name, or START. When the configured folder is
            ''' blank or missing, sub_WriteLog returns without writing anything.
            ''' </summary>
            EvtOnly             'イベント
            EvtInit             '初期処理
            EvtNBatchEnd        'バッチ終了
            KaisaiNoProccess    '開催処理なし
        End Enum

        '****************************************************************************
        '* [ProcTitle]  メッセージログ出力
        '* [Arguments]  pKbn : ログ区分 / pTitle : 見出し / pstrMsg : メッセージ / pstrDebug : 付記
        '****************************************************************************
        Public Sub pfnc_MsgLog(ByVal pKbn As enmMsgLogKbn, Optional ByVal pTitle As Object = Nothing, _
                               Optional ByVal pstrMsg As String = Nothing, Optional ByVal pstrDebug As String = Nothing)
            ' Nothing arguments concatenate as empty text and Trim removes the leftover spaces, so
            ' pfnc_MsgLog(EvtInit, "取込") logs "[EvtInit] 取込".
            Call sub_WriteLog(My.Settings.JraGetLog_Path, "log.txt", _
                              "[" & pKbn.ToString & "] " & Trim(pTitle & " " & pstrMsg & " " & pstrDebug))
        End Sub

        '****************************************************************************
        '* [ProcTitle]  エラーログ出力
        '* [Arguments]  pstrMsg : エラー内容 / pstrProc : 処理名
        '****************************************************************************
        Public Sub pfnc_ErrLog(ByVal pstrMsg As String, ByVal pstrProc As String)
            Call sub_WriteLog(My.Settings.JraGetErrLog_Path, "errlog.txt", "[" & pstrProc & "] " & pstrMsg)
        End Sub

        '****************************************************************************
        '* [ProcTitle]  アプリケーション起動ログ
        '****************************************************************************
        Public Sub pfnc_AppStartLog()
            Call sub_WriteLog(My.Settings.JraGetLog_Path, "log.txt", "[START] " & Application.ProductName & " Version : " & Application.ProductVersion)
        End Sub

        ' 日付＋時刻付きの１行を <フォルダ>\<yyyyMMdd><ファイル名> に追記する（フォルダが無ければ出力しない）
        Private Sub sub_WriteLog(ByVal pstrDir As String, ByVal pstrFile As String, ByVal pstrLine As String)
            If pstrDir = "" OrElse Not Directory.Exists(pstrDir) Then Exit Sub
            ' The yyyyMMdd prefix starts a new file when the date changes. AppendAllText creates a
            ' missing file, and each line is written in Shift_JIS with a CRLF ending.
            File.AppendAllText(Path.Combine(pstrDir, Now.ToString("yyyyMMdd") & pstrFile), _
                               Now.ToString("yyyy/MM/dd HH:mm:ss") & " " & pstrLine & vbCrLf, Encoding.GetEncoding(932))
        End Sub

    End Module

End Namespace
