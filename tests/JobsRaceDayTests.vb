Imports System.IO

' J5（開催日と時刻表）、J11（投票開始・中止）、J12（投票取消）、J15（発走時刻変更）と締切時刻の規則
<Collection("UI")>
Public Class JobsRaceDayTests

    ' 今日のうちに収まる発走時刻 hhmm（分単位）
    Private Shared Function Hhmm(ByVal t As Date) As String
        If t < Today Then t = Today
        If t >= Today.AddDays(1) Then t = Today.AddMinutes(24 * 60 - 1)
        Return t.ToString("HHmm")
    End Function

    ' 時刻変更（TC、45 バイト）を JVRTOpen("0B16", key) の置き場に置き、JVEvtTimeChange を起こす
    Private Shared Sub TimeChange(ByVal env As AppEnv, ByVal jyo As String, ByVal race As Integer, ByVal before As String, ByVal after As String)
        Dim b() As Byte = NewRec("TC", 45, Today, jyo, race)
        Put(b, 27, Now.ToString("MMddHHmm")) : Put(b, 35, after) : Put(b, 39, before)
        Dim key As String = "TC" & Today.ToString("yyyyMMdd") & jyo & race.ToString("00") & Now.ToString("yyyyMMddHHmmss")
        Directory.CreateDirectory(Path.Combine(env.JvData, "0B16"))
        File.WriteAllBytes(Path.Combine(env.JvData, "0B16", key & ".txt"), b)
        Dim ev As String = Path.Combine(env.JvData, "events")
        Directory.CreateDirectory(ev)
        File.WriteAllText(Path.Combine(ev, "tc.tmp"), "JVEvtTimeChange " & key & vbCrLf)
        File.Move(Path.Combine(ev, "tc.tmp"), Path.Combine(ev, "tc" & key))
    End Sub

    Private Shared Function Main() As JRAKJGET.frm_Main
        Return JRAKJGET.My.MyProject.Forms.frm_Main
    End Function

    Private Shared Function Job() As FarPoint.Win.Spread.SheetView
        Return JRAKJGET.My.MyProject.Forms.frm_Race.spr_job.ActiveSheet
    End Function

    ' 一列の値（行順）
    Private Shared Function Column(ByVal sh As FarPoint.Win.Spread.SheetView, ByVal col As Integer) As String()
        Return Enumerable.Range(0, sh.RowCount).Select(Function(r) CStr(sh.GetValue(r, col))).ToArray
    End Function

    <Fact>
    Public Sub J5_開催日の開催場と時刻表に残り時間が出る()
        Using env As New AppEnv
            Dim past As String = Hhmm(Now.AddMinutes(-30)), soon As String = Hhmm(Now.AddMinutes(30))
            env.AddRaceFile(RA(Today, "05", 1, past), RA(Today, "05", 2, soon), RA(Today, "06", 1, soon, "中山特別"),
                            RA(Today.AddDays(-1), "09", 1, "1000"), RA(Today.AddDays(1), "08", 1, "1000"))
            env.StartMain()
            Assert.True(Ui.WaitFor(Function() CStr(Main.FpSpread2.ActiveSheet.GetValue(1, 3)) Like "*分前"))
            Ui.Run(Sub()
                       Assert.Equal({Today.AddDays(1).ToString("yyyyMMdd"), Today.ToString("yyyyMMdd"), Today.AddDays(-1).ToString("yyyyMMdd")},
                                    Main.cmbYear.Items.Cast(Of String).ToArray)
                       Assert.Equal(Today.ToString("yyyyMMdd"), Main.cmbYear.Text)
                       With Main.Spr_Kaisai.ActiveSheet
                           Assert.Equal(2, .RowCount)
                           Assert.Equal({"東京", "5", "8"}, {CStr(.GetValue(0, 1)), CStr(.GetValue(0, 2)), CStr(.GetValue(0, 3))})
                           Assert.Equal("中山", .GetValue(1, 1))
                       End With
                       With Main.FpSpread2.ActiveSheet
                           Assert.Matches("^1R +テスト特別", CStr(.GetValue(0, 0)))
                           Assert.Equal("14頭", .GetValue(0, 1))
                           Assert.Equal(CInt(past.Substring(0, 2)).ToString.PadLeft(2) & ":" & past.Substring(2) & " ", .GetValue(0, 2))
                           Assert.Equal("締切", .GetValue(0, 3))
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
            Ui.Run(Sub() Main.cmbYear.SelectedIndex = 0)
            Assert.True(Ui.WaitFor(Function() CStr(Main.FpSpread2.ActiveSheet.GetValue(0, 3)) = "開催日前"))
            Ui.Run(Sub() Assert.Equal("京都", Main.Spr_Kaisai.ActiveSheet.GetValue(0, 1)))
        End Using
    End Sub

End Class
