Imports System.IO
Imports System.Text
Imports System.Threading

' 画面はすべて一本の UI スレッドで動かす（My.Forms の既定インスタンスはスレッドごと）。
' メッセージボックスはタイマーで拾い、文言を記録して Answer で閉じる。
Public Module Ui
    ''' <summary>
    ''' This control is created on the UI thread. Its Invoke and BeginInvoke are how test threads
    ''' reach that thread. Nothing means the thread has not been started yet.
    ''' </summary>
    Private mCtl As Control
    ''' <summary>
    ''' Holds the text of each message box the timer has seen. The timer adds to it on the UI thread
    ''' and test threads read it, so every access takes the lock.
    ''' </summary>
    Private ReadOnly mMessages As New List(Of String)
    ''' <summary>
    ''' The result given to every message box the timer finds. Tests set it before an action that
    ''' asks for confirmation, and each new AppEnv puts it back to OK.
    ''' </summary>
    Public Answer As DialogResult = DialogResult.OK

    ''' <summary>
    ''' Starts the UI thread on the first call only. It blocks until that thread has made the
    ''' control and timer, so an Invoke right after is valid. STA is needed for Windows Forms. The
    ''' thread is a background thread, so it does not keep the process alive.
    ''' </summary>
    Private Sub EnsureStarted()
        If mCtl IsNot Nothing Then Exit Sub
        Dim ready As New ManualResetEvent(False)
        Dim th As New Thread(Sub()
                                 mCtl = New Control
                                 ' Creating the handle here binds the control to this thread, so
                                 ' Invoke and BeginInvoke from other threads run their delegates
                                 ' on it.
                                 mCtl.CreateControl()
                                 ' The timer ticks through this thread's message loop, which keeps
                                 ' running while a modal box pumps its own loop. That is how boxes
                                 ' get answered while the code that opened them is still blocked.
                                 Dim tm As New Windows.Forms.Timer With {.Interval = 100}
                                 AddHandler tm.Tick, AddressOf AnswerBoxes
                                 tm.Start()
                                 ' Signalled before Application.Run because Run does not return;
                                 ' the loop lives as long as the process.
                                 ready.Set()
                                 Application.Run()
                             End Sub)
        th.SetApartmentState(ApartmentState.STA)
        th.IsBackground = True
        th.Start()
        ready.WaitOne()
    End Sub

    ''' <summary>
    ''' Finds message boxes by their form type name and reads their text from a private field
    ''' through reflection. Both names depend on the internals of the Windows Forms implementation
    ''' in use.
    ''' </summary>
    Private Sub AnswerBoxes(ByVal sender As Object, ByVal e As EventArgs)
        ' ToArray copies the list first, because closing a box removes it from OpenForms during
        ' the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            If f.GetType.Name = "MessageBoxForm" AndAlso f.Visible Then
                SyncLock mMessages
                    mMessages.Add(CStr(f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                End SyncLock
                ' Setting DialogResult on a modal form closes it, and the code that showed the box
                ' receives Answer.
                f.DialogResult = Answer
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs f synchronously on the UI thread. Invoke hands the result back as Object, hence the
    ''' CType. An exception thrown in f, such as a failed Assert, is raised again on the calling
    ''' thread.
    ''' </summary>
    Public Function Run(Of T)(ByVal f As Func(Of T)) As T
        EnsureStarted()
        Return CType(mCtl.Invoke(f), T)
    End Function

    Public Sub Run(ByVal a As Action)
        EnsureStarted()
        ' Waits for a to finish. Assertions inside a therefore fail the calling test.
        mCtl.Invoke(a)
    End Sub

    ' ボタン押下などモーダル画面を開き得る操作は投げっぱなしにする
    Public Sub Post(ByVal a As Action)
        EnsureStarted()
        ' BeginInvoke returns at once. Invoke would block the test until a modal box opened by a
        ' closed. An exception in a posted action does not reach the caller.
        mCtl.BeginInvoke(a)
    End Sub

    ''' <summary>
    ''' Polls cond on the UI thread every 100 ms until it is true or the time is up. The condition
    ''' is checked at least once even when seconds is 0. With the default 30 seconds, that is
    ''' roughly 300 checks before False is returned.
    ''' </summary>
    Public Function WaitFor(ByVal cond As Func(Of Boolean), Optional ByVal seconds As Integer = 30) As Boolean
        Dim limit As Date = Now.AddSeconds(seconds)
        Do
            If Run(cond) Then Return True
            Thread.Sleep(100)
        Loop While Now < limit
        Return False
    End Function

    Public Function Messages() As String()
        SyncLock mMessages
            ' Returns a copy, so callers can enumerate it while the timer keeps adding.
            Return mMessages.ToArray
        End SyncLock
    End Function

    Public Sub ClearMessages()
        SyncLock mMessages
            mMessages.Clear()
        End SyncLock
    End Sub

    Public Function WaitMessage(ByVal text As String, Optional ByVal seconds As Integer = 30) As Boolean
        ' Matches a substring in any recorded message. This includes messages recorded before this
        ' call, unless ClearMessages ran since.
        Return WaitFor(Function() Messages.Any(Function(m) m.Contains(text)), seconds)
    End Function
End Module

' 一件のテストの環境：一時フォルダに DB（src/Data.sql から sqlite3 で作成）、JV-Link データ、投票フォルダ、ipatgo
Public Class AppEnv
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets a fresh folder under the temp path, so tests share no files. The J18 test
    ''' moves this folder by setting TMPDIR for its child.
    ''' </summary>
    Public ReadOnly Dir As String = Path.Combine(Path.GetTempPath, "jrakjget-" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' Whatever the extension, this file is created by sqlite3 in the constructor.
    ''' </summary>
    Public ReadOnly Db As String = Path.Combine(Dir, "Data.accdb")
    Public ReadOnly JvData As String = Path.Combine(Dir, "jvdata")
    Public ReadOnly BetDir As String = Path.Combine(Dir, "bet")
    ''' <summary>
    ''' Ends with a slash because it is joined to file names by plain concatenation, as in the copy
    ''' below.
    ''' </summary>
    Public ReadOnly IpatDir As String = Path.Combine(Dir, "ipatgo") & "/"
    Public ReadOnly LogDir As String = Path.Combine(Dir, "LOG")
    ''' <summary>
    ''' The folder of the running test exe. Data.sql, CodeTable.csv and the test exe itself are
    ''' taken from here.
    ''' </summary>
    Public Shared ReadOnly BinDir As String = AppDomain.CurrentDomain.BaseDirectory

    Public Sub New()
        Directory.CreateDirectory(JvData)
        Directory.CreateDirectory(BetDir)
        Directory.CreateDirectory(IpatDir)
        Directory.CreateDirectory(LogDir)
        ' sqlite3 must be on PATH. WaitForExit ensures the database is built before anything opens
        ' it.
        Dim p As Process = Process.Start(New ProcessStartInfo("sqlite3", """" & Db & """ "".read '" & Path.Combine(BinDir, "Data.sql") & "'""") With {.UseShellExecute = False})
        p.WaitForExit()
        ' Copies the ipatgo stub from the sibling stubs project, three folders up from the bin
        ' folder.
        File.Copy(Path.Combine(BinDir, "..", "..", "..", "stubs", "ipatgo", "bin", "Debug", "ipatgo.exe"), IpatDir & "ipatgo.exe")
        ' This is a process-wide variable, so the latest AppEnv decides where JVLINK_DATA points.
        Environment.SetEnvironmentVariable("JVLINK_DATA", JvData)
        ' Each environment starts with OK answers and no earlier messages, so checks on
        ' Ui.Messages see only this test.
        Ui.Answer = DialogResult.OK
        Ui.ClearMessages()
    End Sub

    ' SQL を直接流す（テストの前提データ）。値は ? のパラメータで渡す（src/JRA.vb の Execute と同じ形）
    Public Sub Sql(ByVal strSQL As String, ByVal ParamArray vValue() As Object)
        Dim con As New ADODB.Connection
        con.Open("Data Source=" & Db)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = con
        cmd.CommandText = strSQL
        For i As Integer = 0 To vValue.Length - 1
            cmd.Parameters.Append(cmd.CreateParameter("p" & i, ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, vValue(i)))
        Next
        cmd.Execute()
        con.Close()
    End Sub

    ''' <summary>
    ''' Runs SQL through the sqlite3 command line by writing it, with a closing semicolon, to q.sql.
    ''' It returns the trimmed output, for example "4" for a COUNT. Output is read before
    ''' WaitForExit so a full pipe cannot stall the child.
    ''' </summary>
    Public Function Query(ByVal strSQL As String) As String
        Dim f As String = Path.Combine(Dir, "q.sql")
        File.WriteAllText(f, strSQL & ";" & vbLf)
        Dim p As Process = Process.Start(New ProcessStartInfo("sqlite3", """" & Db & """ "".read '" & f & "'""") With {
                                         .UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Encoding.UTF8})
        Dim s As String = p.StandardOutput.ReadToEnd
        p.WaitForExit()
        Return s.Trim
    End Function

    ' JV-Link の蓄積データ（RACERCOV）を一ファイル置く
    Public Sub AddRaceFile(ByVal ParamArray records As Byte()())
        ' The stamp has one-second resolution. Two calls within the same second therefore produce
        ' the same name, and the second file overwrites the first.
        AddRaceFileAt(Now.ToString("yyyyMMddHHmmss"), records)
    End Sub

    ' 名前の時刻（yyyyMMddHHmmss）を指定して置く
    Public Sub AddRaceFileAt(ByVal stamp As String, ByVal ParamArray records As Byte()())
        Dim d As String = Path.Combine(JvData, "RACERCOV")
        Directory.CreateDirectory(d)
        ' Records are joined byte for byte, in the order given, with nothing between them.
        File.WriteAllBytes(Path.Combine(d, "RA" & stamp & ".txt"), records.SelectMany(Function(r) r).ToArray)
    End Sub

    ' 起動：frm_Main の Load が frm_ini を出し、「設定」でメイン画面へ
    Public Sub Start(Optional ByVal dbPath As String = Nothing)
        Ui.Run(Sub()
                   ' False lets frm_ini open with its settings enabled. An empty Now_Date makes
                   ' this launch count as the first of the day.
                   JRAKJGET.My.MySettings.Default.JraGet_activationlock = False
                   JRAKJGET.My.MySettings.Default.Now_Date = ""
                   JRAKJGET.My.MySettings.Default.FormTime_JVlink = ""
                   JRAKJGET.My.MyProject.Computer.Registry.SetValue("HKEY_CURRENT_USER\JraJvGetString", "BetPath", BetDir)
               End Sub)
        Ui.Post(Sub() JRAKJGET.My.MyProject.Forms.frm_Main.Show())
        Assert.True(Ui.WaitFor(Function() JRAKJGET.My.MyProject.Forms.frm_ini.Visible), "frm_ini")
        Ui.Run(Sub()
                   With JRAKJGET.My.MyProject.Forms.frm_ini
                       ' Db is used only when dbPath is Nothing; an empty string would be used as
                       ' given.
                       .txt_DbPath.Text = If(dbPath, Db)
                       .txt_CodeTable.Text = Path.Combine(BinDir, "CodeTable.csv")
                       .txt_IPATGOPATH.Text = IpatDir
                       .txt_INET.Text = "INET0001"
                       .txt_KBANGO.Text = "12345678"
                       .txt_PassNo.Text = "1234"
                       .txt_PARS.Text = "5678"
                       ' ログフォルダは exe の横（テストでは一時フォルダ）
                       .lbl_LogPath.Text = LogDir
                       .lbl_ErrLogPath.Text = LogDir
                       JRAKJGET.My.MySettings.Default.JraGetLog_Path = LogDir
                       JRAKJGET.My.MySettings.Default.JraGetErrLog_Path = LogDir
                   End With
               End Sub)
        Ui.Post(Sub() JRAKJGET.My.MyProject.Forms.frm_ini.Button6.PerformClick())
    End Sub

    Public Sub StartMain()
        Start()
        ' The main screen counts as ready once lbl_Link shows the event-watch text. On timeout,
        ' the messages seen so far become the failure text.
        Assert.True(Ui.WaitFor(Function() JRAKJGET.My.MyProject.Forms.frm_Main.lbl_Link.Text = "接続 Event監視中"), String.Join(" / ", Ui.Messages))
    End Sub

    ' 投票条件（frm_condition.Save.vb の INSERT と同じ形）。全レース・人気・初期金額 15・利益金額 20
    Public Sub AddCondition(ByVal no As Integer, ByVal name As String, ByVal shiki As String, ByVal kijin As String, ByVal umaban As String)
        Sql("INSERT INTO TT_Condition (条件NO,条件名,全レース,StartRace,EndRace,オッズ取得TIMENO,オッズ取得時間,馬法定式,投票式別,馬番人気,他式別,馬式1,馬番1,馬式2,馬番2,馬式3,馬番3,式別変更," &
            "オッズ制限,OZLIMIT,初期金額,利益金額,累計損益金額,投票金額制限,投票金額制限1,投票金額制限2,利益終了,利益終了金額,損終了,損終了金額,的中後,継続そのまま,継続再設定,オッズ差,オッズ差値,登録日付) VALUES (" &
            "?,?,1,'1R','12R',0,'0',1.3,?,'人気',0,?,?,'0','0','0','0',0,0,0,15,20,0,0,0,0,0,0,0,0,0,1,0,0,0,'2026/01/01')", no, name, shiki, kijin, umaban)
    End Sub

    ' 投票グループ（frm_Group.vb の INSERT と同じ形）と、その条件（条件NO で指定）
    Public Sub AddGroup(ByVal groupNo As Integer, ByVal name As String, ByVal ParamArray condNos() As Integer)
        Sql("INSERT INTO TM_Group (GroupNo,GroupName,条件数,利益終了,利益終了金額,損終了,損終了金額,累計賭金,的中終了,累計的中回数,登録日付) VALUES (" &
            "?,?,?,0,0,0,0,0,0,0,'2026/01/01')", groupNo, name, condNos.Length)
        For Each n As Integer In condNos
            Sql("INSERT INTO TT_Group (GroupNo,GroupName,Condition_ID,条件NO,条件名,登録日付) SELECT ?,?,Condition_ID,条件NO,条件名,'2026/01/01' FROM TT_Condition WHERE 条件NO = ?", groupNo, name, n)
        Next
    End Sub

    ' 開催日にグループを置く（J10：グループを選び、開催場の「対象」に印を付けて「追加」）
    Public Sub PlaceGroup(ByVal group As String, ByVal venueRow As Integer)
        Ui.Run(Sub()
                   With JRAKJGET.My.MyProject.Forms.frm_Main
                       .cmb_Group.SelectedIndex = .cmb_Group.FindStringExact(group)
                       .Spr_Kaisai.ActiveSheet.SetValue(venueRow, 0, True)
                   End With
               End Sub)
        ' Posted because the add can show message boxes, which the Ui timer answers.
        Ui.Post(Sub() JRAKJGET.My.MyProject.Forms.frm_Main.Button9.PerformClick())
        ' 「追加」の終わり：グループがコンボから外れ、締切の選択が有効になる
        Assert.True(Ui.WaitFor(Function() JRAKJGET.My.MyProject.Forms.frm_Main.cmb_Group.FindStringExact(group) < 0 AndAlso
                                   JRAKJGET.My.MyProject.Forms.frm_Main.cmb_CloseTime.Enabled), String.Join(" / ", Ui.Messages))
    End Sub

    ' 画面をすべて閉じ、既定インスタンスを捨てる（次の起動は新しい画面で）
    Public Shared Sub CloseForms()
        Ui.Run(Sub()
                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                       f.Dispose()
                   Next
                   With JRAKJGET.My.MyProject.Forms
                       .frm_Main = Nothing : .frm_Race = Nothing : .frm_Oz = Nothing : .frm_Log = Nothing : .frm_PAY = Nothing
                       .frm_ini = Nothing : .frm_condition = Nothing : .frm_Group = Nothing : .frm_Ipat = Nothing : .frm_Ruikei = Nothing
                   End With
               End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Forms are closed before the folder is removed. A failed delete is swallowed, so the
        ' folder can be left behind without failing the test.
        CloseForms()
        Try
            Directory.Delete(Dir, True)
        Catch
        End Try
    End Sub
End Class
