Imports System.IO

' J13（締切での自動投票）と J14（払戻と結果の追跡）、その土台の規則
<Collection("UI")>
Public Class JobsBetTests

    ' 今日の東京（05）5 回 8 日 1R のキー（JVRTOpen の odds キー YYYYMMDDJJKKHHRR と払戻キー YYYYMMDDJJRR）
    Private Shared ReadOnly OzKey As String = Today.ToString("yyyyMMdd") & "05" & "05" & "08" & "01"
    ''' <summary>
    ''' The payout key is today's date, venue 05 and race 01; it omits the two middle pairs that
    ''' OzKey carries.
    ''' </summary>
    Private Shared ReadOnly PayKey As String = Today.ToString("yyyyMMdd") & "05" & "01"

    ' 単勝・複勝オッズ（O1）。馬は 馬番 2 桁・オッズ 4 桁（10 分の 1 倍）・人気 2 桁の 8 文字（例 "02003501"）
    Private Shared Function O1(ByVal ParamArray horses() As String) As Byte()
        ' Every O1 record is built for today's venue 05 race 1, matching the race file Prepare
        ' adds; a record meant for another race must be changed afterwards, as the same-Tick test
        ' does at offset 25.
        Dim b() As Byte = NewRec("O1", 962, Today, "05", 1)
        Put(b, 39, "7")
        For i As Integer = 0 To horses.Length - 1
            ' Horse i takes eight bytes from 43 + 8i, so three horses fill 43–66; the place entry
            ' written next at 267 + 12i repeats the win odds as both lower and upper bound, e.g.
            ' "02003501" becomes "020035003501".
            Put(b, 43 + 8 * i, horses(i))
            ' 複勝は 馬番・下限・上限・人気
            Put(b, 267 + 12 * i, horses(i).Substring(0, 6) & horses(i).Substring(2, 4) & horses(i).Substring(6, 2))
        Next
        Return b
    End Function

    ' 馬連（O2、組 13 文字：組番 4・オッズ 6・人気 3）とワイド（O3、組 17 文字：組番 4・下限 5・上限 5・人気 3）のオッズ
    Private Shared Function O23(ByVal kind As String, ByVal ParamArray kumi() As String) As Byte()
        ' Only the record length depends on kind; any kind other than "O2" gets the O3 length.
        Dim b() As Byte = NewRec(kind, If(kind = "O2", 2042, 2654), Today, "05", 1)
        Put(b, 39, "7")
        For i As Integer = 0 To kumi.Length - 1
            ' The stride is the entry's own length, so all entries in one call must be the same
            ' length (13 for O2, 17 for O3); the second O3 pair starts at 40 + 17 = 57.
            Put(b, 40 + kumi(i).Length * i, kumi(i))
        Next
        Return b
    End Function

    ' 払戻（HR）：単勝 1 着の馬番・払戻・人気
    Private Shared Function HR(ByVal umaban As String, ByVal pay As Integer, ByVal ninki As Integer) As Byte()
        Dim b() As Byte = NewRec("HR", 719, Today, "05", 1)
        ' Writes the winner, the payout padded to nine digits and the popularity padded to two;
        ' HR("02", 350, 1) puts "0200000035001" at 102, and popularity 0 becomes "00".
        Put(b, 102, umaban & pay.ToString("000000000") & ninki.ToString("00"))
        Return b
    End Function

    Private Shared Sub AddFile(ByVal env As AppEnv, ByVal spec As String, ByVal key As String, ByVal rec As Byte())
        ' The folder is created first because WriteAllBytes does not create missing directories;
        ' the file lands at JvData/spec/key.txt.
        Directory.CreateDirectory(Path.Combine(env.JvData, spec))
        File.WriteAllBytes(Path.Combine(env.JvData, spec, key & ".txt"), rec)
    End Sub

    ' 1 番人気 02（3.5 倍）、2 番人気 03（5.0 倍）、3 番人気 01（8.0 倍）
    Private Shared ReadOnly Odds3() As String = {"01008003", "02003501", "03005002"}

    ' 今日の東京 1R（発走 post）、単勝 rank 番人気の条件 1 件のグループ GR1 を置く。odds が Nothing ならオッズのファイルは無い
    Private Shared Sub Prepare(ByVal env As AppEnv, ByVal post As Date, ByVal rank As String, ByVal odds() As String,
                               Optional ByVal setup As Action = Nothing)
        ' Order matters here: setup runs after the condition and group rows exist, so its SQL
        ' updates have rows to change, and before StartMain, so the application starts with the
        ' changed values.
        env.AddRaceFile(RA(Today, "05", 1, post.ToString("HHmm")))
        env.AddCondition(1, "単勝人気", "単勝", "T", rank)
        env.AddGroup(2, "GR1", 1)
        If setup IsNot Nothing Then setup()
        ' With odds Nothing no 0B31 file is written, which is how the missing-odds case arises; a
        ' setup action may still write other odds files.
        If odds IsNot Nothing Then AddFile(env, "0B31", OzKey, O1(odds))
        env.StartMain()
        env.PlaceGroup("GR1", 0)
    End Sub

    ' 締切の指定を選んで「投票開始」
    Private Shared Sub StartBetting(ByVal closeIndex As Integer)
        ' Button6 is enabled only once the main form is ready to start; on failure the collected
        ' messages show what the application reported instead.
        Assert.True(Ui.WaitFor(Function() JRAKJGET.My.MyProject.Forms.frm_Main.Button6.Enabled), String.Join(" / ", Ui.Messages))
        Ui.Run(Sub() JRAKJGET.My.MyProject.Forms.frm_Main.cmb_CloseTime.SelectedIndex = closeIndex)
        ' The click is posted rather than run, and success is recognised by Button6's caption
        ' switching to the stop label.
        Ui.Post(Sub() JRAKJGET.My.MyProject.Forms.frm_Main.Button6.PerformClick())
        Assert.True(Ui.WaitFor(Function() JRAKJGET.My.MyProject.Forms.frm_Main.Button6.Text = "投票中止"), String.Join(" / ", Ui.Messages))
    End Sub

    ' 締切を待たずに投票させる：J13 と同じ準備のあと、締切が前の分に過ぎたジョブ行（プログラムが時刻で作る状態）にして Timer1 に任せる
    Private Shared Sub BetNow(ByVal env As AppEnv, ByVal rank As String, ByVal odds() As String, Optional ByVal setup As Action = Nothing)
        ' Post is ten minutes ahead so close index 0 still lies in the future when the job rows
        ' are made; AllDueNow then backdates every deadline so Timer1 buys on its next Tick
        ' without real waiting.
        Prepare(env, Now.AddMinutes(10), rank, odds, setup)
        StartBetting(0)
        AllDueNow()
    End Sub

    ' 投票の Tick は途中で DoEvents を挟み、その間 Timer1 は止まっている：Tick が終わるまで待つ
    Private Shared Sub WaitTick(ByVal cond As Func(Of Boolean), ByVal seconds As Integer)
        ' Both must hold together: the condition alone can already be true mid-Tick, while Timer1
        ' is still off and the Tick has not finished writing its results.
        Assert.True(Ui.WaitFor(Function() cond() AndAlso JRAKJGET.My.MyProject.Forms.frm_Main.Timer1.Enabled, seconds), String.Join(" / ", Ui.Messages))
    End Sub

    ' ジョブ行をすべて締切の過ぎた行にし、同じ Tick で買わせて、各行の状態を返す
    Private Shared Function AllDueNow() As String()
        Dim job As FarPoint.Win.Spread.SheetView = Ui.Run(Function() JRAKJGET.My.MyProject.Forms.frm_Race.spr_job.ActiveSheet)
        Ui.Run(Sub()
                   For r As Integer = 0 To job.RowCount - 1
                       ' Column 1 holds the deadline as HH:mm:ss; setting every row one minute in
                       ' the past makes them all due at once, so one Tick handles them all.
                       job.SetValue(r, 1, Now.AddMinutes(-1).ToString("HH:mm:ss"))
                   Next
               End Sub)
        ' Waits up to 20 seconds until no row still shows 取得 in column 2.
        WaitTick(Function() Enumerable.Range(0, job.RowCount).All(Function(r) CStr(job.GetValue(r, 2)) <> "取得"), 20)
        ' Each entry is the state in column 2 and the bet in column 18 joined by a space, e.g. "投票
        ' 02", in sheet row order.
        Return Ui.Run(Function() Enumerable.Range(0, job.RowCount).Select(Function(r) CStr(job.GetValue(r, 2)) & " " & CStr(job.GetValue(r, 18))).ToArray)
    End Function

    Private Shared Function JobState() As String
        ' Reads only the first job row; callers wrap it in Ui.Run because it touches the form.
        Return CStr(JRAKJGET.My.MyProject.Forms.frm_Race.spr_job.ActiveSheet.GetValue(0, 2))
    End Function

    ' 払戻の通知：events に JVEvtPay の行、0B12 に HR
    Private Shared Sub Pay(ByVal env As AppEnv, ByVal rec As Byte())
        ' The HR record is written before the event line, so the pay event names a file that
        ' already exists when it is read.
        AddFile(env, "0B12", PayKey, rec)
        Directory.CreateDirectory(Path.Combine(env.JvData, "events"))
        ' The event file holds a single JVEvtPay line carrying PayKey; writing it again replaces
        ' the previous content.
        File.WriteAllText(Path.Combine(env.JvData, "events", "pay.txt"), "JVEvtPay " & PayKey & vbCrLf)
        ' 投票行のログへの写しは DoEvents を挟むので、元の表が空になるまで待つ
        Assert.True(Ui.WaitFor(Function() JRAKJGET.My.MyProject.Forms.frm_Log.spr_Log.ActiveSheet.RowCount > 0 AndAlso
                                   JRAKJGET.My.MyProject.Forms.frm_Race.FpSpread1.ActiveSheet.RowCount = 0, 20), String.Join(" / ", Ui.Messages))
    End Sub

    ' 実時間で締切を迎えて単勝を買う（J13）。発走を 3 分後の分に置き、締切（発走の 80～180 秒前、10 秒刻み）が数秒後に来る指定を選ぶ
    Private Shared Sub BetAtDeadline(ByVal env As AppEnv)
        ' Seconds are removed but milliseconds kept, so post lands 121 to 180 seconds ahead; at
        ' 12:00:20.4, post is 12:03:00.
        Dim post As Date = Now.AddSeconds(-Now.Second).AddMinutes(3)
        Prepare(env, post, "1", Odds3)
        ' Three seconds of margin are taken off the time left before a close time is chosen.
        Dim lead As Integer = CInt(Math.Floor((post - Now).TotalSeconds)) - 3
        ' Index k means a deadline 80 + 10k seconds before post; flooring keeps it at least 3 and
        ' under 14 seconds from now. Example: 160 s to post gives lead 157, k = floor(7.7) = 7,
        ' deadline 150 s before post, 10 s from now.
        Dim k As Integer = CInt(Math.Min(10, Math.Floor((lead - 80) / 10)))
        ' k turns negative only when Prepare left fewer than 83 seconds before post.
        Assert.True(k >= 0, "起動が遅すぎる")
        StartBetting(k)
        Dim deadline As String = post.AddSeconds(-80 - 10 * k).ToString("HH:mm:ss")
        ' The job row must show exactly the computed deadline, tying close index k to 80 + 10k
        ' seconds before post.
        Assert.Equal(deadline, Ui.Run(Function() JRAKJGET.My.MyProject.Forms.frm_Race.spr_job.ActiveSheet.GetValue(0, 1)))
        ' The payment form appearing marks the finished bet; 40 seconds covers the wait of under
        ' 14 seconds plus the Tick itself.
        WaitTick(Function() JRAKJGET.My.MyProject.Forms.frm_PAY.Visible, 40)
    End Sub

    <Fact>
    Public Sub J13_締切で単勝を投票しipatgoに渡す()
        Using env As New AppEnv
            BetAtDeadline(env)
            Dim d As String = Today.ToString("yyyyMMdd")
            Ui.Run(Sub()
                       ' オッズは人気順
                       With JRAKJGET.My.MyProject.Forms.frm_Oz.Spr_Tan.ActiveSheet
                           ' Odds3 has three horses, so three rows, ordered by popularity rather
                           ' than horse number.
                           Assert.Equal(3, .RowCount)
                           Assert.Equal({"02", "03", "01"}, {.GetValue(0, 1), .GetValue(1, 1), .GetValue(2, 1)})
                           Assert.Equal(3.5, .GetValue(0, 2))
                       End With
                       ' ジョブ行：投票、オッズと買い目
                       With JRAKJGET.My.MyProject.Forms.frm_Race.spr_job.ActiveSheet
                           ' Column 17 holds the odds used and column 18 the selected horse, the
                           ' favourite 02.
                           Assert.Equal({"投票", "3.5", "02"}, {.GetValue(0, 2), CStr(.GetValue(0, 17)), .GetValue(0, 18)})
                       End With
                       ' 賭金 (累計0 + 利益2000 + 初期1500) × 1.3 ÷ (3.5 − 1) = 1820 → 1900
                       With JRAKJGET.My.MyProject.Forms.frm_Race.FpSpread1.ActiveSheet
                           Assert.Equal(1, .RowCount)
                           Assert.Equal({"GR1", "単勝", "02", "1900"}, {.GetValue(0, 0), .GetValue(0, 2), .GetValue(0, 5), CStr(.GetValue(0, 11))})
                       End With
                       With JRAKJGET.My.MyProject.Forms.frm_Main.FpSpread1.ActiveSheet
                           ' The main list records the stake as a negative amount.
                           Assert.Equal({"投票", "-1900"}, {.GetValue(0, 6), CStr(.GetValue(0, 8))})
                       End With
                       ' 残高の数字は行の見出しの横
                       With JRAKJGET.My.MyProject.Forms.frm_PAY.FpSpread1.ActiveSheet
                           ' 998100 is 1,000,000 less the 1900 stake; row 0 holds today's date in
                           ' the same yyyyMMdd form that the ledger uses.
                           Assert.Equal({d, "1900", "0", "1900", "998100", "999"},
                                        {.GetValue(0, 0), .GetValue(2, 0), .GetValue(3, 0), .GetValue(4, 0), .GetValue(6, 0), .GetValue(7, 0)})
                       End With
                   End Sub)
            ' Expected line: date, TOKYO, race 1, TANSYO, NORMAL, an empty field, horse 02 and
            ' stake 1900.
            Dim line As String = d & ",TOKYO,1,TANSYO,NORMAL,,02,1900"
            ' Matching the end with a leading comma leaves whatever field precedes the date
            ' unchecked.
            Assert.EndsWith("," & line, File.ReadAllText(env.IpatDir & "ledger.txt").Trim)
            ' 投票ファイルは時分を付けた名前に移る
            Dim files() As String = Directory.GetFiles(env.Dir, "*IPATGO*", SearchOption.AllDirectories)
            Assert.Single(files)
            ' Only the prefix and date are fixed; the digits after the date vary with the time of
            ' the run.
            Assert.Matches("IPATGO" & d & "1[0-9]{2,4}\.txt$", files(0))
            Assert.Equal(line, File.ReadAllText(files(0)).Trim)
        End Using
    End Sub

    <Fact>
    Public Sub J14_払戻速報で的中を判定し投票行をログへ移す()
        Using env As New AppEnv
            ' Places the same 1900 bet on horse 02 as J13 before the payout arrives.
            BetNow(env, "1", Odds3)
            Pay(env, HR("02", 350, 1))
            Ui.Run(Sub()
                       With JRAKJGET.My.MyProject.Forms
                           ' HR("02", 350, 1) matches both the bought horse and its favourite
                           ' rank, which gives the full hit in column 3.
                           Assert.StartsWith("東京 01 単勝　馬番(02)人気(1) 払戻350", .frm_Main.txt_RealMsg.Text)
                           Assert.Equal({"的中", "完全的中"}, {.frm_Race.spr_job.ActiveSheet.GetValue(0, 2), .frm_Race.spr_job.ActiveSheet.GetValue(0, 3)})
                           ' 払戻 350 円 × 1900 円 / 100
                           Assert.Equal({"的中", "6650"}, {.frm_Main.FpSpread1.ActiveSheet.GetValue(0, 7), CStr(.frm_Main.FpSpread1.ActiveSheet.GetValue(0, 8))})
                           ' 累計賭金は払戻の分だけ減る
                           Assert.Equal(-6650.0, CDbl(.frm_Race.spr_job.ActiveSheet.GetValue(0, 27)))
                           ' After the payout the race's bet list is emptied and the row moves to
                           ' the log with its outcome and the 6650 return.
                           Assert.Equal(0, .frm_Race.FpSpread1.ActiveSheet.RowCount)
                           With .frm_Log.spr_Log.ActiveSheet
                               Assert.Equal(1, .RowCount)
                               Assert.Equal({"GR1", "02", "1900", "的中", "6650"}, {.GetValue(0, 0), .GetValue(0, 5), CStr(.GetValue(0, 11)), .GetValue(0, 18), CStr(.GetValue(0, 21))})
                           End With
                       End With
                   End Sub)
        End Using
    End Sub

    ' 複勝は 1 着に限らず、払戻の 2 件目以降の馬番でも的中（1 番人気 02 が 2 着、払戻 120 円 × 1900 円 / 100）
    <Fact>
    Public Sub J14_複勝は2着の馬でも払戻が入る()
        Using env As New AppEnv
            BetNow(env, "1", Odds3, Sub() env.Sql("UPDATE TT_Condition SET 投票式別 = ?", "複勝"))
            ' The win part names 03, so horse 02 appears only among the place entries.
            Dim b() As Byte = HR("03", 500, 2)
            ' Two 13-character place entries: horse 03 paying 150 at popularity 2, then horse 02
            ' paying 120 at popularity 1; the bet on 02 must be found in the second, giving 120 ×
            ' 1900 / 100 = 2280.
            Put(b, 141, "03000000150020200000012001")
            Pay(env, b)
            Ui.Run(Sub()
                       With JRAKJGET.My.MyProject.Forms.frm_Main.FpSpread1.ActiveSheet
                           Assert.Equal({"的中", "2280"}, {.GetValue(0, 7), CStr(.GetValue(0, 8))})
                       End With
                   End Sub)
        End Using
    End Sub

    ' ワイドは払戻の 2 組目以降でも的中（1 番人気 0102 は 2 組目、払戻 200 円 × 賭金 / 100）
    <Fact>
    Public Sub J14_ワイドは2組目でも払戻が入る()
        Using env As New AppEnv
            ' No single-win odds file is written; setup switches the condition to wide and
            ' supplies O3 odds in which pair 0102 is popularity 1.
            BetNow(env, "1", Nothing, Sub()
                                          env.Sql("UPDATE TT_Condition SET 投票式別 = ?, 馬式1 = ?", "ワイド", "D")
                                          ' Each 17-character entry is pair, lower, upper and
                                          ' popularity, so "01020003000040001" is pair 0102 at
                                          ' popularity 001.
                                          AddFile(env, "0B33", OzKey, O23("O3", "01020003000040001", "01030005000060002"))
                                      End Sub)
            Dim b() As Byte = HR("03", 500, 2)
            ' Two 16-character wide entries, 0103 paying 150, then 0102 paying 200; the bought
            ' pair is only in the second.
            Put(b, 293, "0103000000150002" & "0102000000200001")
            Pay(env, b)
            Ui.Run(Sub()
                       With JRAKJGET.My.MyProject.Forms.frm_Main.FpSpread1.ActiveSheet
                           Assert.Equal("的中", .GetValue(0, 7))
                           ' Only a positive payout is checked here, not an exact amount.
                           Assert.True(CDbl(.GetValue(0, 8)) > 0, CStr(.GetValue(0, 8)))
                       End With
                   End Sub)
        End Using
    End Sub

    ' 同じ Tick に締切の来た行：別のレースはそのレースのオッズを取り直し（1R は 02、2R は 03 が 1 番人気）、
    ' 同じレースの馬連二行はどちらも一度取ったオッズで買う
    <Fact>
    Public Sub 同じTickの行はそれぞれのレースのオッズで買う()
        Using env As New AppEnv
            ' Race 2's odds make 03 the favourite at 3.5, so a buy that reused race 1's odds would
            ' pick 02 instead.
            Dim o As Byte() = O1("01008003", "02005002", "03003501")
            ' This record gets "02" at offset 25 and is stored under a key ending in 02, which
            ' keeps it apart from race 1's record.
            Put(o, 25, "02")
            ' OzKey's first 14 characters keep date, venue and the middle pairs; only the final
            ' pair, the race, becomes 02.
            AddFile(env, "0B31", OzKey.Substring(0, 14) & "02", o)
            AddFile(env, "0B31", OzKey, O1(Odds3))
            ' Race 1 posts in 10 minutes and race 2 in 20, but AllDueNow makes both due in the
            ' same Tick.
            env.AddRaceFile(RA(Today, "05", 1, Hhmm(Now.AddMinutes(10))), RA(Today, "05", 2, Hhmm(Now.AddMinutes(20))))
            env.AddCondition(1, "単勝人気", "単勝", "T", "1")
            env.AddGroup(2, "GR1", 1)
            env.StartMain()
            env.PlaceGroup("GR1", 0)
            StartBetting(0)
            ' One condition over two races yields one row per race, each buying its own race's
            ' favourite.
            Assert.Equal({"投票 02", "投票 03"}, AllDueNow())
        End Using
        ' A fresh environment is used for two rows of the same race.
        Using env As New AppEnv
            ' O2 entries are pair, odds and popularity; 0102 is popularity 1 and 0103 popularity
            ' 2.
            AddFile(env, "0B32", OzKey, O23("O2", "0102000040001", "0103000060002"))
            env.AddRaceFile(RA(Today, "05", 1, Hhmm(Now.AddMinutes(10))))
            env.AddCondition(1, "馬連1番人気", "馬連", "U", "1")
            env.AddCondition(2, "馬連2番人気", "馬連", "U", "2")
            env.AddGroup(2, "GR1", 1, 2)
            env.StartMain()
            env.PlaceGroup("GR1", 0)
            StartBetting(0)
            ' Sorted before comparing because only the set of bets is asserted, not the row order.
            Assert.Equal({"投票 0102", "投票 0103"}, AllDueNow().OrderBy(Function(v) v).ToArray)
        End Using
    End Sub

    ' 賭金 = (累計賭金（負は 0）+ 利益金額 + 初期金額) × 1.3 ÷ (オッズ − 1) を 100 円単位に切り上げ、最低 100 円。
    ' オッズ 1.0（元返し）は初期金額で買う
    <Theory>
    <InlineData("0030", "-300", 2, 1, "200")>
    <InlineData("0999", "0", 20, 15, "100")>
    <InlineData("0010", "0", 20, 15, "1500")>
    Public Sub 賭金の式(ByVal odds As String, ByVal ruikei As String, ByVal rieki As Integer, ByVal shoki As Integer, ByVal stake As String)
        Using env As New AppEnv
            ' Horse 01 is the favourite at odds given in tenths, so "0030" is 3.0 and "0010" is
            ' 1.0; horse 02 is second.
            BetNow(env, "1", {"01" & odds & "01", "02005002"}, Sub()
                                                                  ' Amounts are entered in hundreds, as the third case
                                                                  ' shows: initial 15 buys 1500. First case: the −300
                                                                  ' accumulation counts as 0, (0 + 200 + 100) × 1.3 ÷
                                                                  ' (3.0 − 1) = 195, rounded up to 200. Second: 3500 ×
                                                                  ' 1.3 ÷ 98.9 ≈ 46, raised to the 100 minimum.
                                                                  env.Sql("UPDATE TT_Condition SET 利益金額 = ?, 初期金額 = ?", rieki, shoki)
                                                                  env.Sql("UPDATE TM_Group SET 累計賭金 = ?", ruikei)
                                                              End Sub)
            Assert.Equal("投票", Ui.Run(Function() JobState()))
            Assert.Equal(stake, Ui.Run(Function() CStr(JRAKJGET.My.MyProject.Forms.frm_Race.FpSpread1.ActiveSheet.GetValue(0, 11))))
            ' The ledger line for horse 01 must carry the same stake that the bet list shows.
            Assert.Contains(",TANSYO,NORMAL,,01," & stake, File.ReadAllText(env.IpatDir & "ledger.txt"))
        End Using
    End Sub

    ' 損切り：グループ（新しい賭金 + 累計 + G 累計 > 損終了金額）は 損G、条件（賭金 + 累計 > 損終了金額）は 損J。ちょうどなら買う
    <Theory>
    <InlineData("TM_Group", 1800, "損G")>
    <InlineData("TT_Condition", 1800, "損J")>
    <InlineData("TM_Group", 1900, "投票")>
    Public Sub 損切りで投票せずに終える(ByVal table As String, ByVal limit As Integer, ByVal result As String)
        Using env As New AppEnv
            ' 損終了 = 1 turns the stop on; with Odds3 and the default amounts the stake is 1900 as
            ' in J13, so a limit of 1800 stops and 1900, exactly equal, still buys.
            BetNow(env, "1", Odds3, Sub() env.Sql("UPDATE " & table & " SET 損終了 = 1, 損終了金額 = ?", limit))
            Ui.Run(Sub()
                       With JRAKJGET.My.MyProject.Forms
                           If result = "投票" Then
                               Assert.Equal("投票", JobState())
                               Assert.Equal(1, .frm_Race.FpSpread1.ActiveSheet.RowCount)
                           Else
                               ' A stopped row ends in 終了 with the reason in column 3, and no bet
                               ' row is created.
                               Assert.Equal({"終了", result}, {JobState(), .frm_Race.spr_job.ActiveSheet.GetValue(0, 3)})
                               Assert.Equal(0, .frm_Race.FpSpread1.ActiveSheet.RowCount)
                           End If
                       End With
                   End Sub)
            If result <> "投票" Then Assert.Equal({"終了", result}, Ui.Run(Function() {CStr(JRAKJGET.My.MyProject.Forms.frm_Main.FpSpread1.ActiveSheet.GetValue(0, 6)), CStr(JRAKJGET.My.MyProject.Forms.frm_Main.FpSpread1.ActiveSheet.GetValue(0, 7))}))
            ' The ledger file exists exactly when a bet was sent.
            Assert.Equal(result = "投票", File.Exists(env.IpatDir & "ledger.txt"))
        End Using
    End Sub

    ' オッズ 0（「----」）、頭数を超える人気、オッズのファイルが無い：ERROZ で買わない
    <Theory>
    <InlineData("1", True, "01----01")>
    <InlineData("15", True, "01003501")>
    <InlineData("1", False, "01003501")>
    Public Sub オッズが取れなければERROZ(ByVal rank As String, ByVal withOdds As Boolean, ByVal horse As String)
        Using env As New AppEnv
            ' In the with-odds cases horse 02 is added alongside; rank 15 exceeds the two horses
            ' present.
            BetNow(env, rank, If(withOdds, {horse, "02005002"}, Nothing))
            ' Every case must end in ERROZ with no bet row and no ledger file.
            Assert.Equal("ERROZ", Ui.Run(Function() JobState()))
            Assert.Equal(0, Ui.Run(Function() JRAKJGET.My.MyProject.Forms.frm_Race.FpSpread1.ActiveSheet.RowCount))
            Assert.False(File.Exists(env.IpatDir & "ledger.txt"))
        End Using
    End Sub

    ' 取得したオッズは人気順（人気なし「--」は最後）に並び、その順で N 番人気を選ぶ
    <Fact>
    Public Sub オッズは人気順に並び人気で買い目を選ぶ()
        Using env As New AppEnv
            ' Horse 01 has dashes for odds and popularity and horse 04 has no popularity; both
            ' read as odds 0 and sort after the ranked horses, so rank 2 picks 03.
            BetNow(env, "2", {"01------", "02002501", "03008002", "04****--"})
            Ui.Run(Sub()
                       With JRAKJGET.My.MyProject.Forms.frm_Oz.Spr_Tan.ActiveSheet
                           Assert.Equal({"02", "03", "01", "04"}, {.GetValue(0, 1), .GetValue(1, 1), .GetValue(2, 1), .GetValue(3, 1)})
                           ' Odds show as numbers: 0025 becomes 2.5, 0080 becomes 8, and fields
                           ' without digits become 0.
                           Assert.Equal({"2.5", "8", "0", "0"}, {CStr(.GetValue(0, 2)), CStr(.GetValue(1, 2)), CStr(.GetValue(2, 2)), CStr(.GetValue(3, 2))})
                       End With
                       Assert.Equal({"投票", "03"}, {JobState(), JRAKJGET.My.MyProject.Forms.frm_Race.spr_job.ActiveSheet.GetValue(0, 18)})
                   End Sub)
        End Using
    End Sub

    ' 外れ（1 着が別の馬）は 結果・残念、当たりでも人気が違えば 人気不的中
    <Theory>
    <InlineData("03", 2, "結果", "残念", "残念")>
    <InlineData("02", 2, "的中", "人気不的中", "的中")>
    <InlineData("02", 0, "的中", "人気不明的中", "的中")>
    Public Sub 払戻で的中と外れを分ける(ByVal winner As String, ByVal ninki As Integer, ByVal state As String, ByVal result As String, ByVal mark As String)
        Using env As New AppEnv
            BetNow(env, "1", Odds3)
            ' The payout stays 350; only the winner and its popularity change between cases.
            Pay(env, HR(winner, 350, ninki))
            Ui.Run(Sub()
                       With JRAKJGET.My.MyProject.Forms
                           ' Column 2 gives the state and column 3 the result; popularity 0 is
                           ' reported as unknown rather than as a mismatch.
                           Assert.Equal({state, result}, {JobState(), .frm_Race.spr_job.ActiveSheet.GetValue(0, 3)})
                           Assert.Equal(mark, .frm_Main.FpSpread1.ActiveSheet.GetValue(0, 7))
                           ' The main list and the log must carry the same outcome mark.
                           Assert.Equal(mark, .frm_Log.spr_Log.ActiveSheet.GetValue(0, 18))
                       End With
                   End Sub)
        End Using
    End Sub

End Class
