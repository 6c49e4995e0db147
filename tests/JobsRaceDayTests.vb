Imports System.IO

' J5（開催日と時刻表）、J11（投票開始・中止）、J12（投票取消）、J15（発走時刻変更）と締切時刻の規則
<Collection("UI")>
Public Class JobsRaceDayTests

    ' 時刻変更（TC、45 バイト）を JVRTOpen("0B16", key) の置き場に置き、JVEvtTimeChange を起こす
    Private Shared Sub TimeChange(ByVal env As AppEnv, ByVal jyo As String, ByVal race As Integer, ByVal before As String, ByVal after As String)
        ' TimeChange builds the TC record in the layout NewRec gives. The header fills bytes 0–26.
        ' The announcement time MMddHHmm takes 27–34, the new hhmm takes 35–38 and the old hhmm
        ' takes 39–42. CRLF takes 43–44, so all 45 bytes are filled.
        Dim b() As Byte = NewRec("TC", 45, Today, jyo, race)
        Put(b, 27, Now.ToString("MMddHHmm")) : Put(b, 35, after) : Put(b, 39, before)
        ' The key ends in a timestamp to the second. Two calls for the same venue and race within
        ' one second therefore produce the same key, and the File.Move below then throws because
        ' its target already exists.
        Dim key As String = "TC" & Today.ToString("yyyyMMdd") & jyo & race.ToString("00") & Now.ToString("yyyyMMddHHmmss")
        Directory.CreateDirectory(Path.Combine(env.JvData, "0B16"))
        File.WriteAllBytes(Path.Combine(env.JvData, "0B16", key & ".txt"), b)
        Dim ev As String = Path.Combine(env.JvData, "events")
        Directory.CreateDirectory(ev)
        ' The event line is written under a temporary name and then renamed, so the file appears
        ' under its tc-prefixed name only once its content is complete.
        File.WriteAllText(Path.Combine(ev, "tc.tmp"), "JVEvtTimeChange " & key & vbCrLf)
        File.Move(Path.Combine(ev, "tc.tmp"), Path.Combine(ev, "tc" & key))
    End Sub

    ''' <summary>
    ''' Main and Job return the default instances from My.Forms, so every call reads the same form
    ''' objects.
    ''' </summary>
    Private Shared Function Main() As JRAKJGET.frm_Main
        Return JRAKJGET.My.MyProject.Forms.frm_Main
    End Function

    Private Shared Function Job() As FarPoint.Win.Spread.SheetView
        Return JRAKJGET.My.MyProject.Forms.frm_Race.spr_job.ActiveSheet
    End Function

    ' 一列の値（行順）
    Private Shared Function Column(ByVal sh As FarPoint.Win.Spread.SheetView, ByVal col As Integer) As String()
        ' Column returns one string per row, from top to bottom. The tests compare whole job-sheet
        ' columns this way: 1 is the deadline, 2 the state, 5 the venue, 8 the race number and 9
        ' the group.
        Return Enumerable.Range(0, sh.RowCount).Select(Function(r) CStr(sh.GetValue(r, col))).ToArray
    End Function

    <Fact>
    Public Sub J5_開催日の開催場と時刻表に残り時間が出る()
        Using env As New AppEnv
            ' A race 30 minutes past gives a row already closed, and one 30 minutes ahead gives a
            ' row still counting down. The races on the previous and next day fill the date list.
            Dim past As String = Hhmm(Now.AddMinutes(-30)), soon As String = Hhmm(Now.AddMinutes(30))
            env.AddRaceFile(RA(Today, "05", 1, past), RA(Today, "05", 2, soon), RA(Today, "06", 1, soon, "中山特別"),
                            RA(Today.AddDays(-1), "09", 1, "1000"), RA(Today.AddDays(1), "08", 1, "1000"))
            env.StartMain()
            ' The test waits until the countdown for 2R has been drawn before reading anything
            ' else.
            Assert.True(Ui.WaitFor(Function() CStr(Main.FpSpread2.ActiveSheet.GetValue(1, 3)) Like "*分前"))
            Ui.Run(Sub()
                       ' Dates are listed newest first, and today's date is the one selected at
                       ' start.
                       Assert.Equal({Today.AddDays(1).ToString("yyyyMMdd"), Today.ToString("yyyyMMdd"), Today.AddDays(-1).ToString("yyyyMMdd")},
                                    Main.cmbYear.Items.Cast(Of String).ToArray)
                       Assert.Equal(Today.ToString("yyyyMMdd"), Main.cmbYear.Text)
                       With Main.Spr_Kaisai.ActiveSheet
                           Assert.Equal(2, .RowCount)
                           ' Round and day come from NewRec's fixed 05 and 08 and are shown
                           ' without leading zeros.
                           Assert.Equal({"東京", "5", "8"}, {CStr(.GetValue(0, 1)), CStr(.GetValue(0, 2)), CStr(.GetValue(0, 3))})
                           Assert.Equal("中山", .GetValue(1, 1))
                       End With
                       With Main.FpSpread2.ActiveSheet
                           Assert.Matches("^1R +テスト特別", CStr(.GetValue(0, 0)))
                           Assert.Equal("14頭", .GetValue(0, 1))
                           ' A start time is shown as the hour padded to two characters, a colon,
                           ' the minutes and a trailing space, so past 0905 gives " 9:05 ".
                           Assert.Equal(CInt(past.Substring(0, 2)).ToString.PadLeft(2) & ":" & past.Substring(2) & " ", .GetValue(0, 2))
                           Assert.Equal("締切", .GetValue(0, 3))
                           ' Minutes left are the floor of start time minus the clock label, so a
                           ' race 29.6 minutes away shows 29分前. The second venue uses columns 4 to
                           ' 7, and its race starts at the same minute as 2R, so it shows the same
                           ' count.
                           Dim left As Integer = CInt(Math.Floor((CDate(.GetValue(1, 2)) - CDate(Main.lbl_Time.Text)).TotalMinutes))
                           Assert.Equal(left & "分前", .GetValue(1, 3))
                           Assert.Matches("^1R +中山特別", CStr(.GetValue(0, 4)))
                           Assert.Equal(left & "分前", .GetValue(0, 7))
                       End With
                   End Sub)
            ' 前の開催日は「開催日外」、先の開催日は「開催日前」
            Ui.Run(Sub() Main.cmbYear.SelectedIndex = 2)
            Assert.True(Ui.WaitFor(Function() CStr(Main.FpSpread2.ActiveSheet.GetValue(0, 3)) = "開催日外"))
            Ui.Run(Sub() Assert.Equal("阪神", Main.Spr_Kaisai.ActiveSheet.GetValue(0, 1)))
            ' 一場一レースの日：前の日の 2R と二場目は残らない
            Ui.Run(Sub() Assert.Equal({Nothing, Nothing}, {Main.FpSpread2.ActiveSheet.GetValue(1, 0), Main.FpSpread2.ActiveSheet.GetValue(0, 4)}))
            Ui.Run(Sub() Main.cmbYear.SelectedIndex = 0)
            Assert.True(Ui.WaitFor(Function() CStr(Main.FpSpread2.ActiveSheet.GetValue(0, 3)) = "開催日前"))
            Ui.Run(Sub() Assert.Equal("京都", Main.Spr_Kaisai.ActiveSheet.GetValue(0, 1)))
        End Using
    End Sub

    <Fact>
    Public Sub J11_投票開始で取得になり中止で中止になる()
        Using env As New AppEnv
            ' Hhmm drops the seconds of t, so the real start is t minus t.Second. The expected
            ' deadline subtracts that plus 60 fixed and 60 chosen seconds, so t 14:35:42 gives
            ' 14:33:00.
            Dim t As Date = Now.AddMinutes(30)
            env.AddRaceFile(RA(Today, "05", 1, Hhmm(t)), RA(Today, "05", 2, Hhmm(t.AddMinutes(30))))
            env.AddCondition(1, "単勝１番人気", "単勝", "T", "1")
            env.AddGroup(2, "GR1", 1)
            env.StartMain()
            ' 締切の選択はグループを置くまで選べない
            Ui.Run(Sub() Assert.False(Main.cmb_CloseTime.Enabled))
            ' Placing the group creates one waiting job per race of the venue, and after that the
            ' close-time choice is enabled. Index 4 is the 60-second entry.
            env.PlaceGroup("GR1", 0)
            Ui.Run(Sub()
                       Assert.Equal({"投票待機", "投票待機"}, Column(Job, 2))
                       Main.cmb_CloseTime.SelectedIndex = 4
                   End Sub)
            Ui.Post(Sub() Main.Button6.PerformClick())
            Assert.True(Ui.WaitFor(Function() Main.Button6.Text = "投票中止"))
            Ui.Run(Sub()
                       ' Once voting starts, the first FpSpread1 row shows the chosen close time
                       ' and the 取得 state, and every job turns to 取得.
                       Assert.Equal({"締切60秒前", "取得"}, {CStr(Main.FpSpread1.ActiveSheet.GetValue(0, 5)), CStr(Main.FpSpread1.ActiveSheet.GetValue(0, 6))})
                       Assert.Equal({"取得", "取得"}, Column(Job, 2))
                       ' 締切は発走の 60 秒＋選んだ 60 秒前
                       Assert.Equal(t.AddSeconds(-t.Second - 120).ToString("HH:mm:ss"), Job.GetValue(0, 1))
                   End Sub)
            ' The same button toggles, so a second click stops voting. The label turns back and
            ' every job turns to 中止.
            Ui.Post(Sub() Main.Button6.PerformClick())
            Assert.True(Ui.WaitFor(Function() Main.Button6.Text = "投票開始"))
            Ui.Run(Sub()
                       Assert.Equal("中止", Main.FpSpread1.ActiveSheet.GetValue(0, 6))
                       Assert.Equal({"中止", "中止"}, Column(Job, 2))
                       ' 中止のあとは締切を選び直せる
                       Assert.True(Main.cmb_CloseTime.Enabled)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J12_投票取消で選んだグループと場の取得中ジョブが取消になる()
        Using env As New AppEnv
            Dim t As Date = Now.AddMinutes(30)
            ' Both venues' first races start at the same minute, so the job rows for 東京 and 中山 can
            ' come in either order.
            env.AddRaceFile(RA(Today, "05", 1, Hhmm(t)), RA(Today, "06", 1, Hhmm(t)))
            env.AddCondition(1, "単勝１番人気", "単勝", "T", "1")
            env.AddGroup(2, "GR1", 1)
            env.StartMain()
            ' Ticking the second venue row makes PlaceGroup place GR1 for both venues, which gives
            ' two FpSpread1 rows and two jobs. Index 0 below is the 20-second entry.
            Ui.Run(Sub() Main.Spr_Kaisai.ActiveSheet.SetValue(1, 0, True))
            env.PlaceGroup("GR1", 0)
            Ui.Run(Sub() Main.cmb_CloseTime.SelectedIndex = 0)
            Ui.Post(Sub() Main.Button6.PerformClick())
            Assert.True(Ui.WaitFor(Function() Column(Job, 2).All(Function(v) v = "取得")))
            ' The preset answer confirms the cancel prompt that Button4 raises.
            Ui.Answer = DialogResult.Yes
            Ui.Run(Sub()
                       Assert.Equal({"東京", "中山"}, Column(Main.FpSpread1.ActiveSheet, 2))
                       ' Selecting row 0 picks 東京, which the prompt text then names.
                       Main.FpSpread1.ActiveSheet.ActiveRowIndex = 0
                   End Sub)
            Ui.Post(Sub() Main.Button4.PerformClick())
            Assert.True(Ui.WaitMessage("東京のGR1を取消しますか?"))
            Assert.True(Ui.WaitFor(Function() Column(Job, 2).Contains("取消")))
            Ui.Run(Sub()
                       ' Venue names are sorted before comparing because row order is not fixed.
                       ' Only the 東京 job is cancelled, and the 中山 job stays 取得.
                       Assert.Equal({"中山", "東京"}, Column(Job, 5).OrderBy(Function(v) v).ToArray)
                       For r As Integer = 0 To 1
                           Assert.Equal(If(CStr(Job.GetValue(r, 5)) = "東京", "取消", "取得"), Job.GetValue(r, 2))
                       Next
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J15_発走時刻変更で締切と時刻表が書き換わり並び直す()
        Using env As New AppEnv
            ' t1, t2 and t3 are 30, 60 and 90 minutes ahead, so moving 1R from t1 to t3 puts it
            ' after 2R.
            Dim t1 As Date = Now.AddMinutes(30), t2 As Date = Now.AddMinutes(60), t3 As Date = Now.AddMinutes(90)
            env.AddRaceFile(RA(Today, "05", 1, Hhmm(t1)), RA(Today, "05", 2, Hhmm(t2)))
            env.AddCondition(1, "単勝１番人気", "単勝", "T", "1")
            env.AddGroup(2, "GR1", 1)
            env.StartMain()
            env.PlaceGroup("GR1", 0)
            Ui.Run(Sub() Assert.Equal({"1", "2"}, Column(Job, 8)))
            ' 1R の発走が 2R より後へ
            TimeChange(env, "05", 1, Hhmm(t1), Hhmm(t3))
            ' The changed start time is drawn in red on the timetable, and waiting for that colour
            ' shows the event has been handled.
            Assert.True(Ui.WaitFor(Function() Main.FpSpread2.ActiveSheet.Cells(0, 2).ForeColor = Color.Red))
            Ui.Run(Sub()
                       ' Jobs re-sort by start time, so 1R moves to row 1. With no close time
                       ' chosen, its deadline is start minus 70 seconds: t3 15:10:27 gives start
                       ' 15:10:00 and deadline 15:08:50, drawn in red.
                       Assert.Equal({"2", "1"}, Column(Job, 8))
                       Assert.Equal(t3.AddSeconds(-t3.Second - 70).ToString("HH:mm:ss"), Job.GetValue(1, 1))
                       Assert.Equal(Color.Red, Job.Cells(1, 1).ForeColor)
                       ' The updated timetable cell holds plain HH:mm, without the padding and
                       ' trailing space expected for times loaded at start.
                       Assert.Equal(t3.ToString("HH:mm"), Main.FpSpread2.ActiveSheet.GetValue(0, 2))
                   End Sub)
        End Using
    End Sub

    ' 締切＝発走−60 秒−選んだ秒数（締切20秒前～120秒前、index 0～10）。三か所の同じ計算
    ' （グループ追加・投票開始・発走時刻変更）を二つの帯（60 秒前まで・70 秒前から）の境目と時の繰り下がり（hh:01、hh:00）で確かめる
    <Theory>
    <InlineData(4)>
    <InlineData(5)>
    Public Sub 締切は発走から60秒と選んだ秒数を引いた時刻(ByVal index As Integer)
        Using env As New AppEnv
            ' hh is the top of the hour two hours ahead, so p1 is hh:01 and p2 is hh:31. With hh
            ' at 16:00, index 4 gives 15:59:00 for p1 and index 5 gives 15:58:50, both crossing
            ' back into the previous hour.
            Dim hh As Date = Today.AddHours(Now.Hour + 2)
            Dim p1 As Date = hh.AddMinutes(1), p2 As Date = hh.AddMinutes(31)
            ' dl subtracts 60 fixed seconds plus 20 + 10 × index chosen seconds, which makes 80 +
            ' 10 × index in all.
            Dim dl As Func(Of Date, String) = Function(p) p.AddSeconds(-80 - 10 * index).ToString("HH:mm:ss")
            env.AddRaceFile(RA(Today, "05", 1, Hhmm(p1)), RA(Today, "05", 2, Hhmm(p2)))
            env.AddCondition(1, "単勝１番人気", "単勝", "T", "1")
            env.AddCondition(2, "複勝１番人気", "複勝", "F", "1")
            env.AddGroup(2, "GR1", 1)
            env.AddGroup(3, "GR2", 2)
            env.StartMain()
            ' GR1 is placed before any close time is chosen. Only the GR2 rows, picked by column
            ' 9, are checked against the chosen setting.
            env.PlaceGroup("GR1", 0)
            ' 締切を選んでから二つ目のグループを追加
            Ui.Run(Sub() Main.cmb_CloseTime.SelectedIndex = index)
            env.PlaceGroup("GR2", 0)
            Ui.Run(Sub() Assert.Equal({dl(p1), dl(p2)}, Enumerable.Range(0, Job.RowCount).Where(Function(r) CStr(Job.GetValue(r, 9)) = "GR2").Select(Function(r) CStr(Job.GetValue(r, 1))).ToArray))
            ' 投票開始で全ジョブを計算し直す
            Ui.Post(Sub() Main.Button6.PerformClick())
            Assert.True(Ui.WaitFor(Function() Main.Button6.Text = "投票中止"))
            ' The four jobs, GR1 and GR2 for each race, are ordered by start time.
            Ui.Run(Sub() Assert.Equal({dl(p1), dl(p1), dl(p2), dl(p2)}, Column(Job, 1)))
            ' 2R の発走が hh:00 に変わる
            TimeChange(env, "05", 2, Hhmm(p2), Hhmm(hh))
            Assert.True(Ui.WaitFor(Function() CStr(Main.FpSpread2.ActiveSheet.GetValue(1, 2)) = hh.ToString("HH:mm")))
            Ui.Run(Sub() Assert.Equal({dl(hh), dl(hh), dl(p1), dl(p1)}, Column(Job, 1)))
        End Using
    End Sub

End Class
