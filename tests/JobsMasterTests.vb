Imports System.IO

' J8 投票条件、J9 投票グループ、J19 累計損益金額設定：画面のボタンとグリッドを通して動かす
<Collection("UI")>
Public Class JobsMasterTests

    Private Shared Function Main() As JRAKJGET.frm_Main
        ' These accessors return the application's default form instances, so every helper in a
        ' test acts on the same forms.
        Return JRAKJGET.My.MyProject.Forms.frm_Main
    End Function

    Private Shared Function Cond() As JRAKJGET.frm_condition
        Return JRAKJGET.My.MyProject.Forms.frm_condition
    End Function

    ' frm_condition.Save.vb の INSERT（新規）の形の条件一件（Yes/No は 1/0）：単勝・人気 T3、初期 1・利益 2、利益終了 5000
    Private Shared Sub AddCond(ByVal env As AppEnv, ByVal no As Integer, ByVal name As String)
        ' Only 条件NO and 条件名 are parameters; every other column is fixed, including 利益終了 1 with
        ' 5000 and a 1R–3R range.
        env.Sql("INSERT INTO TT_Condition (条件NO,条件名,全レース,StartRace,EndRace,オッズ取得TIMENO,オッズ取得時間,馬法定式,投票式別,馬番人気,他式別,馬式1,馬番1,馬式2,馬番2,馬式3,馬番3,式別変更," &
                "オッズ制限,OZLIMIT,初期金額,利益金額,累計損益金額,投票金額制限,投票金額制限1,投票金額制限2,利益終了,利益終了金額,損終了,損終了金額,的中後,継続そのまま,継続再設定,オッズ差,オッズ差値,登録日付) " &
                "VALUES (?,?,0,'1R','3R',0,'0',1.3,'単勝','人気',0,'T','3','0','0','0','0',0,0,0,1,2,0,0,0,0,1,5000,0,0,1,0,0,0,0,'2024/01/13')", no, name)
    End Sub

    ' その条件一件（条件NO 1）と、frm_Group.vb の INSERT（TT_Group 一件と TM_Group）の形のグループ G1（GroupNo 2）：止めは的中終了 1 回だけ
    Private Shared Sub AddCondAndGroup(ByVal env As AppEnv)
        AddCond(env, 1, "単勝3番人気")
        ' TT_Group links G1 to condition 1 under GroupNo 1, while the TM_Group row uses GroupNo 2;
        ' later tests assert these exact numbers.
        env.Sql("INSERT INTO TT_Group (GroupNo,GroupName,Condition_ID,条件NO,条件名,登録日付) VALUES (?,?,?,?,?,'2024/01/13')", 1, "G1", 1, 1, "単勝3番人気")
        ' The group stops after one hit, its profit and loss stops are off, and its accumulated
        ' stake starts at 0.
        env.Sql("INSERT INTO TM_Group (GroupNo,GroupName,条件数,利益終了,利益終了金額,損終了,損終了金額,累計賭金,的中終了,累計的中回数,登録日付) VALUES (?,?,1,0,0,0,0,0,1,1,'2024/01/13')", 2, "G1")
    End Sub

    Private Shared Function Grp() As JRAKJGET.frm_Group
        Return JRAKJGET.My.MyProject.Forms.frm_Group
    End Function

    ' 「投票グループ作成」で frm_Group を開き、Load の終わり（メインのタイマーを戻す）まで待つ
    Private Shared Sub OpenGroup()
        ' The click is posted, and the wait also requires Timer1 to be back on, since Load
        ' finishes by re-enabling it.
        Ui.Post(Sub() Main.Button1.PerformClick())
        Assert.True(Ui.WaitFor(Function() Grp.Visible AndAlso Grp.lbl_Mode.Text = "9" AndAlso Main.Timer1.Enabled), "frm_Group")
    End Sub

    ' 条件一覧（FpSpread3）の行を選んで「選択追加」
    Private Shared Sub AddToGroup(ByVal row As Integer)
        ' Messages are cleared first because every successful add shows the same text, so an
        ' earlier message would satisfy the wait.
        Ui.ClearMessages()
        Assert.True(Ui.WaitFor(Function() Grp.Button1.Enabled))
        ' The row must be active before the click, since Button1 adds the active row of FpSpread3.
        Ui.Run(Sub() Grp.FpSpread3.ActiveSheet.ActiveRowIndex = row)
        Ui.Post(Sub() Grp.Button1.PerformClick())
        Assert.True(Ui.WaitMessage("投票条件はグループに追加されました。"), String.Join(" / ", Ui.Messages))
    End Sub

    ' 今日の東京（05）に 2 レース、発走はこれから（23 時台の終わりは 23:59 に寄せる）
    Private Shared Sub AddToday(ByVal env As AppEnv)
        ' Two races 20 and 40 minutes ahead, so job rows can still be created for them.
        env.AddRaceFile(RA(Today, "05", 1, Hhmm(Now.AddMinutes(20))), RA(Today, "05", 2, Hhmm(Now.AddMinutes(40))))
    End Sub

    ' 「投票条件作成」で frm_condition を開く。Load は行ごとに DoEvents するので、最後に書く lbl_MaxNo（設計時は "Label25"）まで待つ
    Private Shared Sub OpenCondition()
        Ui.Post(Sub() Main.Button10.PerformClick())
        ' The label keeps its design-time text until Load writes it last, so a changed text marks
        ' the end of Load.
        Assert.True(Ui.WaitFor(Function() Cond.Visible AndAlso Cond.lbl_MaxNo.Text <> "Label25"), "frm_condition")
    End Sub

    ' 「新規」で単勝・人気の条件を入れる（pick は cmb_Tan の位置、-1 は未選択）
    Private Shared Sub NewTan(ByVal name As String, ByVal pick As Integer)
        Ui.Run(Sub()
                   With Cond()
                       ' Button4 starts a new entry before the fields are filled.
                       .Button4.PerformClick()
                       .txt_Name.Text = name
                       .cmb_Race1.Text = "1R"
                       .cmb_Race2.Text = "3R"
                       .RadioButton16.Checked = True
                       .RadioButton1.Checked = True
                       ' Index n picks the (n+1)th favourite, so 2 gives T3; −1 leaves nothing
                       ' selected, which triggers validation.
                       .cmb_Tan.SelectedIndex = pick
                       .txt_IniMoney.Text = "1"
                       .txt_Profits.Text = "2"
                   End With
               End Sub)
    End Sub

    ' 「登録」（確認には Yes）し、メッセージを待つ。登録できたときは一覧の読み直しの終わり（区分が空になる）まで待つ
    Private Shared Sub Save(ByVal message As String, Optional ByVal saved As Boolean = True)
        Ui.ClearMessages()
        ' The answer is set before the click so the confirmation box is answered Yes.
        Ui.Answer = DialogResult.Yes
        Ui.Post(Sub() Cond.Button5.PerformClick())
        Assert.True(Ui.WaitMessage(message), String.Join(" / ", Ui.Messages))
        ' Only successful saves reload the list; waiting after a refused save would time out on
        ' lbl_Kubun.
        If saved Then Assert.True(Ui.WaitFor(Function() Cond.lbl_Kubun.Text = ""))
    End Sub

    ' 一覧の一行目を選んで「編集」
    Private Shared Sub EditFirst()
        Ui.Run(Sub()
                   Cond.FpSpread1.ActiveSheet.ActiveRowIndex = 0
                   ' Runs synchronously, so the editor is filled before the test reads or changes
                   ' its fields.
                   Cond.Button2.PerformClick()
               End Sub)
    End Sub

    Private Shared Function CondRows() As Integer
        Return Ui.Run(Function() Cond.FpSpread1.ActiveSheet.RowCount)
    End Function

    <Fact>
    Public Sub J8_投票条件を登録し開き直して追加し編集し削除する()
        Using env As New AppEnv
            AddToday(env)
            env.StartMain()
            OpenCondition()
            NewTan("単勝3番人気", 2)
            Save("単勝3番人気は正常に登録されました。")
            ' Columns are pipe-separated; the amounts come back as 1.0 and 2.0.
            Assert.Equal("1|単勝3番人気|0|1R|3R|単勝|人気|T|3|1.0|2.0", env.Query("SELECT 条件NO,条件名,全レース,StartRace,EndRace,投票式別,馬番人気,馬式1,馬番1,初期金額,利益金額 FROM TT_Condition"))
            Assert.Equal(1, CondRows)

            ' 閉じて開き直すと一覧に出ており、次の条件は 条件NO 2
            Ui.Post(Sub() Cond.Button6.PerformClick())
            ' The form must be hidden before reopening so the second Load starts afresh.
            Assert.True(Ui.WaitFor(Function() Not Cond.Visible))
            OpenCondition()
            Assert.Equal("単勝3番人気", Ui.Run(Function() Cond.FpSpread1.ActiveSheet.GetValue(0, 1)))
            NewTan("単勝5番人気", 4)
            Save("単勝5番人気は正常に登録されました。")
            ' Reopening continues numbering from the stored rows, giving 条件NO 2.
            Assert.Equal("1|単勝3番人気" & vbLf & "2|単勝5番人気", env.Query("SELECT 条件NO,条件名 FROM TT_Condition ORDER BY 条件NO"))
            Assert.Equal(2, CondRows)

            ' 一行目を編集：利益金額を 4 に
            EditFirst()
            Ui.Run(Sub() Cond.txt_Profits.Text = "4")
            Save("更新しました。")
            ' The edit stores the condition as 条件NO 3 rather than keeping 1, so it sorts after 2
            ' and the row count stays 2.
            Assert.Equal("2|単勝5番人気|2.0" & vbLf & "3|単勝3番人気|4.0", env.Query("SELECT 条件NO,条件名,利益金額 FROM TT_Condition ORDER BY 条件NO"))
            Assert.Equal(2, CondRows)

            ' 削除
            Ui.ClearMessages()
            Ui.Run(Sub() Cond.FpSpread1.ActiveSheet.ActiveRowIndex = 0)
            Ui.Post(Sub() Cond.Button3.PerformClick())
            Assert.True(Ui.WaitMessage("削除しました。"), String.Join(" / ", Ui.Messages))
            ' The list reload is awaited before the table is counted.
            Assert.True(Ui.WaitFor(Function() Cond.FpSpread1.ActiveSheet.RowCount = 1))
            Assert.Equal("1", env.Query("SELECT COUNT(*) FROM TT_Condition"))
        End Using
    End Sub

    ' 登録直後の一覧から編集しても、組番と金額は登録した値のまま読み込まれる（一覧の読み直しが Load と同じ形）
    <Fact>
    Public Sub J8_登録直後の編集は組番と金額を読み込む()
        Using env As New AppEnv
            AddToday(env)
            env.StartMain()
            OpenCondition()
            NewTan("単勝3番人気", 2)
            Save("正常に登録されました。")
            EditFirst()
            ' Reads back combo text and amounts right after a save, when the list was filled by
            ' the save's reload rather than by Load.
            Ui.Run(Sub() Assert.Equal({"T3", "1", "2"}, {Cond.cmb_Tan.Text, Cond.txt_IniMoney.Text, Cond.txt_Profits.Text}))
        End Using
    End Sub

    ' 枠連の式別変更（枠連発売のない時は馬連として買う）は枠連の欄の印で、利益終了の欄ではない
    <Fact>
    Public Sub J8_枠連の式別変更は枠連の欄から取る()
        Using env As New AppEnv
            AddToday(env)
            env.StartMain()
            OpenCondition()
            NewTan("枠連1番人気", 0)
            Ui.Run(Sub()
                       ' RadioButton13 picks the bracket bet; CheckWAKUETC must land in 式別変更 while
                       ' 利益終了 stays 0.
                       Cond.RadioButton13.Checked = True
                       Cond.RadioButton1.Checked = True
                       Cond.txt_Waku.Text = "1"
                       Cond.CheckWAKUETC.Checked = True
                   End Sub)
            Save("正常に登録されました。")
            Assert.Equal("枠連|W|1|1|0", env.Query("SELECT 投票式別,馬式1,馬番1,式別変更,利益終了 FROM TT_Condition"))
        End Using
    End Sub

    ' 入力チェック：組番の未選択（一番目の組番 T1 は選択）、利益終了・損終了の金額なしは断り、利益終了だけなら登録する（損終了の欄は見ない）
    <Theory>
    <InlineData("pick", "指定されていません。", "")>
    <InlineData("first", "正常に登録されました。", "0|0.0|0|0.0")>
    <InlineData("profit", "利益金額が指定されていません。", "")>
    <InlineData("loss", "損金額が指定されていません。", "")>
    <InlineData("profitOnly", "正常に登録されました。", "1|5000.0|0|0.0")>
    Public Sub J8_入力チェック(ByVal kind As String, ByVal message As String, ByVal saved As String)
        Using env As New AppEnv
            AddToday(env)
            env.StartMain()
            OpenCondition()
            ' "pick" leaves the combo empty, "first" chooses index 0 (T1), and every other kind
            ' chooses T3.
            NewTan("単勝3番人気", If(kind = "pick", -1, If(kind = "first", 0, 2)))
            Ui.Run(Sub()
                       With Cond()
                           Select Case kind
                               Case "profit" : .CheckBox12.Checked = True
                               Case "loss" : .CheckBox13.Checked = True
                               ' profit and loss tick a stop box without an amount; profitOnly
                               ' also supplies 5000 and leaves the loss box unticked.
                               Case "profitOnly" : .CheckBox12.Checked = True : .txt_LmtMouke.Text = "5000"
                           End Select
                       End With
                   End Sub)
            ' Only first and profitOnly are expected to save, so only they wait for the list
            ' reload.
            Save(message, kind = "profitOnly" OrElse kind = "first")
            ' An empty result means no row was written.
            Assert.Equal(saved, env.Query("SELECT 利益終了,利益終了金額,損終了,損終了金額 FROM TT_Condition"))
        End Using
    End Sub

    ' 編集は条件を新しい 条件NO・Condition_ID で入れ直し、TT_Group の結び付きを付け替える（利益終了はそのまま）。
    ' グループで使っている条件は削除できない
    <Fact>
    Public Sub J8_編集はグループとの結び付きを保ちグループで使う条件は消せない()
        Using env As New AppEnv
            AddToday(env)
            AddCondAndGroup(env)
            env.StartMain()
            OpenCondition()
            EditFirst()
            Ui.Run(Sub() Cond.txt_Profits.Text = "3")
            Save("更新しました。")
            ' The edited copy gets Condition_ID and 条件NO 2 and keeps the 5000 profit stop from
            ' AddCond.
            Assert.Equal("2|2|単勝3番人気|3.0|1|5000.0|0", env.Query("SELECT Condition_ID,条件NO,条件名,利益金額,利益終了,利益終了金額,損終了 FROM TT_Condition"))
            ' TT_Group now points at the new ID and number, so the group still finds its
            ' condition.
            Assert.Equal("2|2", env.Query("SELECT Condition_ID,条件NO FROM TT_Group"))

            Ui.ClearMessages()
            Ui.Run(Sub() Cond.FpSpread1.ActiveSheet.ActiveRowIndex = 0)
            Ui.Post(Sub() Cond.Button3.PerformClick())
            ' The refusal names the group that uses the condition, and the single row stays.
            Assert.True(Ui.WaitMessage("G1グループで指定されているので削除できません。"), String.Join(" / ", Ui.Messages))
            Assert.Equal("1", env.Query("SELECT COUNT(*) FROM TT_Condition"))
        End Using
    End Sub

    <Fact>
    Public Sub J9_投票グループを登録しメインの一覧に出し削除する()
        Using env As New AppEnv
            AddToday(env)
            AddCond(env, 1, "単勝3番人気")
            AddCond(env, 2, "単勝5番人気")
            env.StartMain()
            OpenGroup()
            Ui.Run(Sub()
                       ' Button4 takes the typed name as a new group before any condition is
                       ' added.
                       Grp.txt_GroupName.Text = "G1"
                       Grp.Button4.PerformClick()
                   End Sub)
            ' Conditions 1 and 2 are added in list order, giving two TT_Group rows.
            AddToGroup(0)
            AddToGroup(1)
            ' 止め：利益終了 3000 円、損終了なし、的中 2 回で終了
            Ui.Run(Sub()
                       Grp.CheckBox12.Checked = True
                       Grp.txt_lmtMouke.Text = "3000"
                       Grp.CheckBox1.Checked = True
                       Grp.txtimt_Kaisu.Text = "2"
                   End Sub)
            Ui.ClearMessages()
            Ui.Post(Sub() Grp.Button7.PerformClick())
            Assert.True(Ui.WaitMessage("G1は正常に登録されました。"), String.Join(" / ", Ui.Messages))
            ' Registration refreshes the main form's group combo; Button6 becoming enabled marks
            ' the end of the save.
            Assert.True(Ui.WaitFor(Function() Main.cmb_Group.Items.Count = 1 AndAlso Grp.Button6.Enabled))
            Assert.Equal("G1", Ui.Run(Function() Main.cmb_Group.Items(0).ToString))
            ' TM_Group gets GroupNo 3, after the TT_Group rows 1 and 2, with 条件数 2 and the stops
            ' typed above.
            Assert.Equal("3|G1|2|1|3000.0|0|0.0|0.0|1|2", env.Query("SELECT GroupNo,GroupName,条件数,利益終了,利益終了金額,損終了,損終了金額,累計賭金,的中終了,累計的中回数 FROM TM_Group"))
            Assert.Equal("1|G1|1|1|単勝3番人気" & vbLf & "2|G1|2|2|単勝5番人気", env.Query("SELECT GroupNo,GroupName,Condition_ID,条件NO,条件名 FROM TT_Group ORDER BY GroupNo"))
            Assert.Equal("G1", Ui.Run(Function() Grp.FpSpread2.ActiveSheet.GetValue(0, 1)))

            Ui.ClearMessages()
            Ui.Answer = DialogResult.Yes
            Ui.Run(Sub() Grp.FpSpread2.ActiveSheet.ActiveRowIndex = 0)
            ' After the Yes answer, Button3 removes the selected group, and its rows go from both
            ' tables.
            Ui.Post(Sub() Grp.Button3.PerformClick())
            Assert.True(Ui.WaitMessage("投票条件はグループから削除されました。"), String.Join(" / ", Ui.Messages))
            Assert.Equal(0, Ui.Run(Function() Grp.FpSpread2.ActiveSheet.RowCount))
            Assert.Equal("0|0", env.Query("SELECT (SELECT COUNT(*) FROM TM_Group),(SELECT COUNT(*) FROM TT_Group)"))
        End Using
    End Sub

    ' グループ名は 6 文字まで（登録で断る）、登録済みの名前は「新規追加」で断る。どちらも何も書かない
    <Theory>
    <InlineData("ABCDEFG", "グループ名は６文字以内です。")>
    <InlineData("G1", "既にこのグループは登録されています。")>
    Public Sub J9_グループ名の長さと重複を断る(ByVal name As String, ByVal message As String)
        Using env As New AppEnv
            AddToday(env)
            AddCondAndGroup(env)
            env.StartMain()
            OpenGroup()
            Ui.ClearMessages()
            Ui.Run(Sub() Grp.txt_GroupName.Text = name)
            Ui.Post(Sub() Grp.Button4.PerformClick())
            ' A duplicate name is refused by Button4 itself; a seven-letter name passes Button4
            ' and is refused only on registration, so a condition is added first.
            If name <> "G1" Then
                AddToGroup(0)
                Ui.Post(Sub() Grp.Button7.PerformClick())
            End If
            Assert.True(Ui.WaitMessage(message), String.Join(" / ", Ui.Messages))
            ' Both tables must be unchanged from AddCondAndGroup; the two result sets come back
            ' joined by a newline.
            Assert.Equal("2|G1" & vbLf & "1|G1", env.Query("SELECT GroupNo,GroupName FROM TM_Group; SELECT GroupNo,GroupName FROM TT_Group"))
        End Using
    End Sub

    <Fact>
    Public Sub J19_累計損益金額を変えると条件とジョブ行に入る()
        Using env As New AppEnv
            AddToday(env)
            AddCondAndGroup(env)
            env.StartMain()
            ' J10：グループを選び、東京の「対象」に印を付けて「追加」
            Ui.Run(Sub()
                       Main.cmb_Group.SelectedIndex = 0
                       ' Ticking the first venue row's target column selects Tokyo for the group.
                       Main.Spr_Kaisai.ActiveSheet.SetValue(0, 0, True)
                   End Sub)
            Ui.Post(Sub() Main.Button9.PerformClick())
            ' Two job rows are expected, one per race that AddToday placed.
            Assert.True(Ui.WaitFor(Function() Main.Button6.Enabled AndAlso JRAKJGET.My.MyProject.Forms.frm_Race.spr_job.ActiveSheet.RowCount = 2), String.Join(" / ", Ui.Messages))

            Ui.Post(Sub() Main.Button8.PerformClick())
            Assert.True(Ui.WaitFor(Function() JRAKJGET.My.MyProject.Forms.frm_Ruikei.Visible))
            Ui.Run(Sub()
                       With JRAKJGET.My.MyProject.Forms.frm_Ruikei.spr_Ruikei.ActiveSheet
                           Assert.Equal(1, .RowCount)
                           Assert.Equal("G1", .GetValue(0, 0))
                           Assert.Equal("単勝3番人気", .GetValue(0, 1))
                           ' Column 3 takes the new accumulated profit-and-loss for G1's only
                           ' condition.
                           .SetValue(0, 3, 5000)
                       End With
                   End Sub)
            Ui.ClearMessages()
            Ui.Answer = DialogResult.Yes
            Ui.Post(Sub() JRAKJGET.My.MyProject.Forms.frm_Ruikei.Button1.PerformClick())
            Assert.True(Ui.WaitMessage("G1:単勝3番人気:5000に変更しました。"), String.Join(" / ", Ui.Messages))
            Assert.True(Ui.WaitFor(Function() Not JRAKJGET.My.MyProject.Forms.frm_Ruikei.Visible))
            ' The amount goes to the condition's 累計損益金額, while the group's 累計賭金 stays 0.
            Assert.Equal("5000.0|0.0", env.Query("SELECT (SELECT 累計損益金額 FROM TT_Condition),(SELECT 累計賭金 FROM TM_Group)"))
            Ui.Run(Sub()
                       With JRAKJGET.My.MyProject.Forms.frm_Race.spr_job.ActiveSheet
                           ' Both job rows for the condition show 5000 in column 27.
                           Assert.Equal(5000.0, CDbl(.GetValue(0, 27)))
                           Assert.Equal(5000.0, CDbl(.GetValue(1, 27)))
                       End With
                   End Sub)
        End Using
    End Sub

End Class
