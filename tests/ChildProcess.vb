' J18 用の子プロセス：終了ボタンの End はプロセスごと終わらせるので、テストはこの exe を別プロセスで動かす
Public Module ChildProcess
    ''' <summary>
    ''' Shared with the J18 test in the parent process, which looks for this exact text in the saved
    ''' log file.
    ''' </summary>
    Public Const J18Row As String = "J18ログ行"

    ' 引数 "J18"：AppEnv（TMPDIR の下）で起動し、frm_Log に一行置いて「終　　了」を押し確認に「はい」。
    ' End で終わらなければ終了コード 2
    Public Sub Main(ByVal args() As String)
        If args.Length = 0 OrElse args(0) <> "J18" Then Exit Sub
        Dim env As New AppEnv
        env.AddRaceFile(RA(Today, "05", 1, "2350"))
        env.StartMain()
        Ui.Run(Sub()
                   With JRAKJGET.My.MyProject.Forms.frm_Log.spr_Log.ActiveSheet
                       .RowCount = 1
                       .SetValue(0, 0, J18Row)
                   End With
               End Sub)
        Ui.Answer = DialogResult.Yes
        Ui.Post(Sub() JRAKJGET.My.MyProject.Forms.frm_Main.Button7.PerformClick())
        ' The click is posted because it opens a modal confirmation. If End has not ended the
        ' process within 60 seconds, exit code 2 fails the parent test, which expects 0.
        Threading.Thread.Sleep(60000)
        Environment.Exit(2)
    End Sub
End Module
