Imports System.IO

' jobs.md の J1～J19：一件の仕事に一つのテスト。画面のボタン・グリッド・タイマーを通して動かす
<Collection("UI")>
Public Class JobTests

    ' 今日の東京（05）に 3 レース、中山（06）に 2 レース
    Private Shared Sub AddToday(ByVal env As AppEnv)
        env.AddRaceFile(RA(Today, "05", 1, "1000"), RA(Today, "05", 2, "1030", "ＳＥ混在"), RA(Today, "05", 3, "2350"),
                        RA(Today, "06", 1, "1005"), RA(Today, "06", 2, "1035"))
    End Sub

    <Fact>
    Public Sub J1_設定でDB接続しメイン画面に開催場が並ぶ()
        Using env As New AppEnv
            AddToday(env)
            env.StartMain()
            Assert.Contains("データベース接続されました。", Ui.Messages)
            Assert.Equal(env.Db, JRAKJGET.My.MyProject.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "DbPath", ""))
            Ui.Run(Sub()
                       With JRAKJGET.My.MyProject.Forms.frm_Main
                           Assert.Equal(2, .Spr_Kaisai.ActiveSheet.RowCount)
                           Assert.Equal("東京", .Spr_Kaisai.ActiveSheet.GetValue(0, 1))
                           Assert.Equal("中山", .Spr_Kaisai.ActiveSheet.GetValue(1, 1))
                           Assert.Equal("10:30 ", .FpSpread2.ActiveSheet.GetValue(1, 2))
                       End With
                   End Sub)
        End Using
    End Sub

End Class
