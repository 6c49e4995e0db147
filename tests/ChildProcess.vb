' J18 用の子プロセス：終了ボタンの End はプロセスごと終わらせるので、テストはこの exe を別プロセスで動かす
Public Module ChildProcess
    Public Sub Main(ByVal args() As String)
    End Sub
End Module
