Imports System.IO

' 仕事 J1～J19：一件の仕事に一つのテスト。画面のボタン・グリッド・タイマーを通して動かす
<Collection("UI")>
Public Class JobTests

    ' 今日の東京（05）に 3 レース、中山（06）に 2 レース
    Private Shared Sub AddToday(ByVal env As AppEnv)
        ' Three Tokyo records and two Nakayama records in one file. J1 expects one Spr_Kaisai row
        ' per venue.
        env.AddRaceFile(RA(Today, "05", 1, "1000"), RA(Today, "05", 2, "1030", "ＳＥ混在"), RA(Today, "05", 3, "2350"),
                        RA(Today, "06", 1, "1005"), RA(Today, "06", 2, "1035"))
    End Sub

    <Fact>
    Public Sub J1_設定でDB接続しメイン画面に開催場が並ぶ()
        Using env As New AppEnv
            AddToday(env)
            env.StartMain()
            ' Contains on the message array needs the exact message, not a substring.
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

    ' 読むデータが無い日（JVOpen が -1）も、画面の用意とイベント監視まで進む
    <Fact>
    Public Sub J1_読むデータが無くてもイベント監視を始める()
        Using env As New AppEnv
            env.StartMain()
            Assert.Contains("データベースは最新の状態です。", Ui.Messages)
        End Using
    End Sub

    ' 先の開催日に置くと、ジョブを残してその日のレースを待つ
    <Fact>
    Public Sub J10_先の開催日に置くとその日を待つ()
        Using env As New AppEnv
            env.AddRaceFile(RA(Today.AddDays(1), "05", 1, "1000"))
            env.AddCondition(1, "単勝１番人気", "単勝", "T", "1")
            env.AddGroup(2, "GR1", 1)
            env.StartMain()
            ' Index 0 is the first date in cmbYear. J3 shows later dates are listed first, so this
            ' selects tomorrow.
            Ui.Run(Sub() JRAKJGET.My.MyProject.Forms.frm_Main.cmbYear.SelectedIndex = 0)
            env.PlaceGroup("GR1", 0)
            Assert.Contains("指定日のレースを待機しました。", Ui.Messages)
            ' The job row stays in frm_Race's job sheet even though its race is tomorrow.
            Assert.Equal(1, Ui.Run(Function() JRAKJGET.My.MyProject.Forms.frm_Race.spr_job.ActiveSheet.RowCount))
        End Using
    End Sub

    <Fact>
    Public Sub J10_グループを開催日に置くと条件とジョブが並ぶ()
        Using env As New AppEnv
            ' Departures 30 and 60 minutes ahead keep both races in the future while the test
            ' runs.
            Dim t As Date = Now.AddMinutes(30)
            env.AddRaceFile(RA(Today, "05", 1, t.ToString("HHmm")), RA(Today, "05", 2, t.AddMinutes(30).ToString("HHmm")))
            env.AddCondition(1, "単勝１番人気", "単勝", "T", "1")
            env.AddGroup(2, "GR1", 1)
            env.StartMain()
            env.PlaceGroup("GR1", 0)
            Ui.Run(Sub()
                       With JRAKJGET.My.MyProject.Forms.frm_Main.FpSpread1.ActiveSheet
                           Assert.Equal(1, .RowCount)
                           Assert.Equal({"GR1", "東京", "単勝１番人気", "全", "投票前"}, {.GetValue(0, 0), .GetValue(0, 2), .GetValue(0, 3), .GetValue(0, 4), .GetValue(0, 6)})
                       End With
                       With JRAKJGET.My.MyProject.Forms.frm_Race.spr_job.ActiveSheet
                           Assert.Equal(2, .RowCount)
                           ' 締切は発走の 1 分 10 秒前（締切の指定なし）、時刻順
                           Assert.Equal(t.AddSeconds(-t.Second - 70).ToString("HH:mm:ss"), .GetValue(0, 1))
                           ' Column 8 holds the race number; rows are in time order.
                           Assert.Equal({"1", "2"}, {.GetValue(0, 8), .GetValue(1, 8)})
                           Assert.Equal("投票", .GetValue(0, 3))
                           Assert.Equal("単勝", .GetValue(0, 11))
                       End With
                   End Sub)
        End Using
    End Sub

End Class
