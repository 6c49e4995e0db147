Imports System.IO

' 仕事 J2・J3・J4・J6・J7・J16・J17・J18 と、それらが拠る規則
<Collection("UI")>
Public Class JobsBasicTests

    Private Shared ReadOnly Property Main As JRAKJGET.frm_Main
        Get
            ' Read inside Ui lambdas, so it resolves to the UI thread's default instance.
            Return JRAKJGET.My.MyProject.Forms.frm_Main
        End Get
    End Property

    ' 同じ日の二度目の起動：画面を閉じ、設定（Now_Date など）を残したまま frm_Main を開き直して「設定」を通す
    Private Shared Sub Restart(ByVal env As AppEnv)
        ' Unlike AppEnv.Start, this leaves the lock, Now_Date and frm_ini's fields as they are.
        ' Only the log path is set again.
        AppEnv.CloseForms()
        Ui.Post(Sub() Main.Show())
        Assert.True(Ui.WaitFor(Function() JRAKJGET.My.MyProject.Forms.frm_ini.Visible), "frm_ini")
        Ui.Run(Sub() JRAKJGET.My.MySettings.Default.JraGetLog_Path = env.LogDir)
        Ui.Post(Sub() JRAKJGET.My.MyProject.Forms.frm_ini.Button6.PerformClick())
        Assert.True(Ui.WaitFor(Function() Main.lbl_Link.Text = "接続 Event監視中"), String.Join(" / ", Ui.Messages))
    End Sub

    <Fact>
    Public Sub J2_認証前は設定を押せず違う認証番号は断られる()
        Using env As New AppEnv
            ' After the reset, Button6 must stay disabled until a correct code is entered. A wrong
            ' code must leave the lock setting True.
            Ui.Run(Sub() JRAKJGET.My.MySettings.Default.Reset())   ' 出荷時の設定
            Ui.Post(Sub() JRAKJGET.My.MyProject.Forms.frm_ini.Show())
            Assert.True(Ui.WaitFor(Function() JRAKJGET.My.MyProject.Forms.frm_ini.Visible))
            Ui.Run(Sub()
                       Assert.False(JRAKJGET.My.MyProject.Forms.frm_ini.Button6.Enabled)
                       JRAKJGET.My.MyProject.Forms.frm_ini.txt_ActivationLock.Text = "0000-WRONG"
                   End Sub)
            ' Posted because the rejection comes as a message box, which the timer closes with OK.
            Ui.Post(Sub() JRAKJGET.My.MyProject.Forms.frm_ini.Button4.PerformClick())
            Assert.True(Ui.WaitMessage("認証番号が違います。"))
            Ui.Run(Sub()
                       Assert.False(JRAKJGET.My.MyProject.Forms.frm_ini.Button6.Enabled)
                       Assert.True(JRAKJGET.My.MySettings.Default.JraGet_activationlock)
                   End Sub)
        End Using
    End Sub

    ' 認証済の frm_ini は設定欄と「設定」を開き、ログの場所を exe の横に決める（未認証は J2）
    <Fact>
    Public Sub 認証済なら設定画面の設定欄が開く()
        Using env As New AppEnv
            Ui.Run(Sub()
                       JRAKJGET.My.MySettings.Default.JraGet_activationlock = False
                       JRAKJGET.My.MySettings.Default.JraGetLog_Path = ""
                       ' Show runs Load before it returns, so the asserts below see the state Load
                       ' left.
                       JRAKJGET.My.MyProject.Forms.frm_ini.Show()
                       With JRAKJGET.My.MyProject.Forms.frm_ini
                           Assert.True(.GroupBox2.Enabled)
                           Assert.True(.Button6.Enabled)
                           Assert.False(.Button4.Enabled)
                           Assert.Equal("認証済", .Button4.Text)
                           ' An empty log path is filled in by Load with the LOG folder next to
                           ' the exe, joined with a backslash.
                           Assert.Equal(Application.StartupPath & "\LOG", JRAKJGET.My.MySettings.Default.JraGetLog_Path)
                       End With
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J3_今週の出馬表を読み込み出走情報初期で読み直す()
        Using env As New AppEnv
            ' Three records for today and one for tomorrow. All four reach RACE, and cmbYear lists
            ' tomorrow first.
            env.AddRaceFile(RA(Today, "05", 1, "1000"), RA(Today, "05", 2, "1030"), RA(Today, "06", 1, "1005"), RA(Today.AddDays(1), "05", 1, "1000"))
            env.StartMain()
            Assert.Equal("4", env.Query("SELECT COUNT(*) FROM RACE"))
            Ui.Run(Sub()
                       Assert.Equal({Today.AddDays(1).ToString("yyyyMMdd"), Today.ToString("yyyyMMdd")}, Main.cmbYear.Items.Cast(Of String).ToArray)
                       Assert.Equal("開催情報の取得が終了しました。", Main.lbl_Msg.Text)
                   End Sub)

            ' 「出走情報初期」：確認に「はい」、RACE を空にして読み直す
            env.Sql("INSERT INTO RACE (DataKubun, Year, MonthDay, JyoCD, Kaiji, Nichiji, RaceNum, HassoTime) VALUES (?, ?, ?, ?, ?, ?, ?, ?)", "7", "2000", "0101", "05", "01", "01", "01", "1000")
            ' Yes also answers the boxes after the confirmation, which close the same way.
            Ui.Answer = DialogResult.Yes
            Ui.Post(Sub() Main.Button5.PerformClick())
            Assert.True(Ui.WaitMessage("ＤＢの初期化が終了しました。"), String.Join(" / ", Ui.Messages))
            ' Checked after the final box was waited for, since by then both messages are
            ' recorded.
            Assert.Contains("ＤＢを初期化しますか？", Ui.Messages)
            Assert.Equal("4", env.Query("SELECT COUNT(*) FROM RACE"))
            Assert.DoesNotContain("2000", env.Query("SELECT group_concat(Year) FROM RACE"))
            ' 読むファイルが無ければ（JVOpen が -1）「最新」と出し、日付の選択は使えるまま
            Directory.Delete(Path.Combine(env.JvData, "RACERCOV"), True)
            Ui.Post(Sub() Main.Button5.PerformClick())
            Assert.True(Ui.WaitMessage("データベースは最新の状態です。"), String.Join(" / ", Ui.Messages))
            Assert.True(Ui.Run(Function() Main.cmbYear.Enabled))
        End Using
    End Sub

    ' データ区分 A・B（地方・海外）の行は RACE に入っても開催日の一覧と開催場の表に出ない
    <Fact>
    Public Sub データ区分ABの開催は一覧に出ない()
        Using env As New AppEnv
            ' The A and B records still go into RACE, giving a count of 3, but only the ordinary
            ' record is listed.
            env.AddRaceFile(RA(Today, "05", 1, "1000"), RA(Today, "08", 1, "1000", dataKubun:="A"), RA(Today.AddDays(1), "05", 1, "1000", dataKubun:="B"))
            env.StartMain()
            Assert.Equal("3", env.Query("SELECT COUNT(*) FROM RACE"))
            Ui.Run(Sub()
                       Assert.Equal({Today.ToString("yyyyMMdd")}, Main.cmbYear.Items.Cast(Of String).ToArray)
                       Assert.Equal(1, Main.Spr_Kaisai.ActiveSheet.RowCount)
                       Assert.Equal("東京", Main.Spr_Kaisai.ActiveSheet.GetValue(0, 1))
                   End Sub)
        End Using
    End Sub

    ' RA 以外（SE）で始まるファイルは JVSkip で残りごと読み飛ばす。次のファイルは読む
    <Fact>
    Public Sub RA以外のレコードのファイルは読み飛ばす()
        Using env As New AppEnv
            ' The first file begins with an SE record followed by a valid record. The expected
            ' 0601 shows that record is skipped too, while the second file is read.
            env.AddRaceFileAt("20200101000001", NewRec("SE", 555, Today, "05", 1), RA(Today, "05", 2, "1000"))
            env.AddRaceFileAt("20200101000002", RA(Today, "06", 1, "1000"))
            env.StartMain()
            ' group_concat joins JyoCD || RaceNum for every row with commas. One row, 06 and 01,
            ' gives 0601.
            Assert.Equal("0601", env.Query("SELECT group_concat(JyoCD || RaceNum) FROM RACE"))
        End Using
    End Sub

    ' 出馬表の取り込みは一日一度：同じ日の二度目の起動では新しいファイルを読まない
    <Fact>
    Public Sub 同じ日の二度目の起動では読み込まない()
        Using env As New AppEnv
            ' Fixed stamps keep the two file names distinct even if both calls fall in the same
            ' second.
            env.AddRaceFileAt("20200101000001", RA(Today, "05", 1, "1000"))
            env.StartMain()
            env.AddRaceFileAt("20200101000002", RA(Today, "06", 1, "1000"))
            Restart(env)
            ' Only the first launch's row is present; the file added before Restart was not read.
            Assert.Equal("0501", env.Query("SELECT group_concat(JyoCD || RaceNum) FROM RACE"))
        End Using
    End Sub

    <Fact>
    Public Sub J4_JRAJV設定で代替の設定画面が開き取消はエラー表示()
        Using env As New AppEnv
            env.AddRaceFile(RA(Today, "05", 1, "1000"))
            env.StartMain()
            Ui.Post(Sub() Main.btnSettingJVLink.PerformClick())
            ' Looked up by caption on every call, so it returns Nothing until the dialog is
            ' visible.
            Dim dlg As Func(Of Form) = Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Text = "JV-Link 代替 設定" AndAlso f.Visible)
            Assert.True(Ui.WaitFor(Function() dlg() IsNot Nothing))
            ' Pressing the dialog's CancelButton must make the app report error code -100 in a
            ' message box.
            Ui.Post(Sub() CType(dlg().CancelButton, Button).PerformClick())
            Assert.True(Ui.WaitMessage("JVSetUIPropertiesエラー コード：-100："), String.Join(" / ", Ui.Messages))
        End Using
    End Sub

    <Fact>
    Public Sub J6_出力先指定でフォルダを選ぶと保存される()
        Using env As New AppEnv
            env.AddRaceFile(RA(Today, "05", 1, "1000"))
            env.StartMain()
            Dim target As String = Path.Combine(env.Dir, "out")
            Directory.CreateDirectory(target)
            ' Posted because Button2 opens a modal folder dialog; the tree is then found by
            ' polling.
            Ui.Post(Sub() Main.Button2.PerformClick())
            ' Mono の FolderBrowserDialog：フォルダの木（FolderBrowserTreeView）を Desktop → My Computer → / から辿って選び、OK
            Dim tree As Func(Of TreeView) = Function() Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible) _
                .SelectMany(Function(f) f.Controls.OfType(Of TreeView)).FirstOrDefault(Function(c) c.GetType.Name = "FolderBrowserTreeView")
            Assert.True(Ui.WaitFor(Function() tree() IsNot Nothing))
            Ui.Run(Sub()
                       ' The walk goes root, My Computer, its first child, then one level per path
                       ' part. For example, /a/b/out walks a, b, out.
                       Dim node As TreeNode = tree().Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "My Computer")
                       node.Expand()
                       node = node.Nodes(0)
                       For Each part As String In target.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
                           node.Expand()
                           node = node.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = part)
                       Next
                       tree().SelectedNode = node
                   End Sub)
            ' The dialog form's AcceptButton is pressed by a posted action, so the test thread is
            ' free to poll the label.
            Ui.Post(Sub() tree().FindForm.AcceptButton.PerformClick())
            ' On timeout, the failure text is the label's current text, read on the UI thread.
            Assert.True(Ui.WaitFor(Function() Main.lbl_Path.Text = target), Ui.Run(Function() Main.lbl_Path.Text))
            Ui.Run(Sub() Assert.Equal(target, JRAKJGET.My.MySettings.Default.JraBet_Path))
            ' Start had set BetPath to BetDir, so equality with target shows the choice overwrote
            ' it.
            Assert.Equal(target, JRAKJGET.My.MyProject.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "BetPath", ""))
        End Using
    End Sub

    <Fact>
    Public Sub J7_IPAT情報に設定画面の値が出る()
        Using env As New AppEnv
            env.AddRaceFile(RA(Today, "05", 1, "1000"))
            env.StartMain()
            Ui.Post(Sub() Main.btn_Ipat.PerformClick())
            Assert.True(Ui.WaitFor(Function() JRAKJGET.My.MyProject.Forms.frm_Ipat.Visible))
            Ui.Run(Sub()
                       With JRAKJGET.My.MyProject.Forms.frm_Ipat
                           Assert.Equal({"INET0001", "12345678", "1234", "5678"}, {.txt_INET.Text, .txt_KBANGO.Text, .txt_PassNo.Text, .txt_PARS.Text})
                       End With
                       ' 暗証番号と P-ARS 番号はレジストリに平文では置かない
                       For Each name As String In {"IPATGO_PassNo", "IPATGO_PARS"}
                           ' DoesNotContain checks that the stored string equals neither 1234 nor
                           ' 5678; it is not a substring test. A missing value reads as "".
                           Assert.DoesNotContain(CStr(JRAKJGET.My.MyProject.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", name, "")), {"1234", "5678"})
                       Next
                   End Sub)
            ' Posted without waiting; Dispose closes the forms anyway.
            Ui.Post(Sub() JRAKJGET.My.MyProject.Forms.frm_Ipat.Button1.PerformClick())
        End Using
    End Sub

    <Fact>
    Public Sub J16_レースログ表示でジョブ表と場ごとの表が出る()
        Using env As New AppEnv
            env.AddRaceFile(RA(Today, "05", 1, "1000"), RA(Today, "06", 1, "1000"))
            env.StartMain()
            Ui.Run(Sub()
                       Assert.True(Main.Button11.Visible)
                       ' Clicked inside Run, so frm_Race is already shown when the asserts run.
                       ' This works only because the click opens nothing modal.
                       Main.Button11.PerformClick()
                       With JRAKJGET.My.MyProject.Forms.frm_Race
                           Assert.True(.Visible)
                           Assert.True(.spr_job.Visible AndAlso .FpSpread1.Visible AndAlso .FpSpread2.Visible AndAlso .FpSpread3.Visible)
                           ' Venue labels follow Spr_Kaisai order, Tokyo before Nakayama.
                           Assert.Equal({"東京", "中山"}, {.lbl_Basho1.Text, .lbl_Basho2.Text})
                       End With
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J17_LOG表示で結果ログが出る()
        Using env As New AppEnv
            env.AddRaceFile(RA(Today, "05", 1, "1000"))
            env.StartMain()
            Ui.Run(Sub()
                       Main.ButtonLog.PerformClick()
                       Assert.True(JRAKJGET.My.MyProject.Forms.frm_Log.Visible AndAlso JRAKJGET.My.MyProject.Forms.frm_Log.spr_Log.Visible)
                   End Sub)
        End Using
    End Sub

    ' 終了の End はプロセスを終わらせるので、この exe を子プロセス（ChildProcess.vb の "J18"）で動かす
    <Fact>
    Public Sub J18_終了で当日のログをExcelに保存して終わる()
        ' This test owns the folder. TMPDIR makes the child's AppEnv folder land inside it, so the
        ' search below finds the child's file.
        Dim dir As String = Path.Combine(Path.GetTempPath, "jrakjget-j18-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            ' Runs this test exe itself under mono with the J18 argument, which reaches
            ' ChildProcess.Main.
            Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(AppEnv.BinDir, "JRAKJGET.Tests.exe") & """ J18") With {.UseShellExecute = False}
            psi.EnvironmentVariables("TMPDIR") = dir   ' 子の AppEnv はこの下に作られる
            Using p As Process = Process.Start(psi)
                ' Two minutes is longer than the child's 60-second wait. Exit code 0 means End
                ' ended the child; 2 means the wait ran out.
                Assert.True(p.WaitForExit(120000), "child did not end")
                Assert.Equal(0, p.ExitCode)
            End Using
            ' Single fails if there is no file with today's name, or more than one, under the
            ' folder.
            Dim xls As String = Directory.GetFiles(dir, Today.ToString("yyyyMMdd") & "log.xls", SearchOption.AllDirectories).Single
            ' The file is read as text, so the row text must appear in it as is.
            Assert.Contains(ChildProcess.J18Row, File.ReadAllText(xls))
        Finally
            ' Removes the whole tree, including the child's AppEnv folder, which the child never
            ' deletes because it does not dispose its AppEnv.
            Directory.Delete(dir, True)
        End Try
    End Sub

End Class
