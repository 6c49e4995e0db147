' Handles the button that attaches the group chosen in cmb_Group to every venue row ticked in
' Spr_Kaisai. For each ticked venue it reads the group's conditions from TT_Group and TT_Condition
' and writes one summary row per condition into FpSpread1. It then adds one job row per race into
' frm_Race.spr_job, with a trigger time taken from the race times in FpSpread2 minus the
' cmb_CloseTime offset, plus limits read from TM_GROUP. The job list is then sorted by time, and
' the first race still ahead becomes the shared gintRow, where 999 means nothing is left.
' FpSpread2 must already hold the race table before this runs.
Option Strict Off
Option Explicit On
Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    '---
    ' 　　グループをスプレッドに追加
    '---
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' rs is reassigned for every ticked venue, and rs_Con is opened and closed once per
        ' generated job row.
        Dim rs As ADODB.Recordset
        Dim rs_Con As ADODB.Recordset
        Dim i As Integer
        Dim Err_flg As Boolean

        ' Err_flg first means "at least one venue is ticked", and later "a next race was found".
        Err_flg = False

        '指定されたグループが設定項目にあることをチェック
        If cmb_Group.SelectedIndex < 0 Then
            MessageBox.Show("グループを選択して追加してください。")
            Exit Sub
        End If

        'スプレッドの選択をチェック
        With Spr_Kaisai.ActiveSheet
            ' Column 0 of Spr_Kaisai is a tick box, and any ticked row lets the add go ahead.
            For i = 0 To .RowCount - 1
                If .GetValue(i, 0) = True Then
                    Err_flg = True
                End If
            Next
        End With

        ' A False result here means no venue was ticked, so nothing is added.
        If Err_flg = False Then
            MessageBox.Show("場所を選択して追加してください。")
            Err_flg = False
            Exit Sub
        End If

        '投票フアイルのパスをチェック
        If lbl_Path.Text = Nothing Then
            MessageBox.Show("投資フアイルの場所を指定してください。")
            Button2.Focus()
            Exit Sub
        End If

        Dim strsql_group As String
        Dim rs_group As ADODB.Recordset
        Dim wk_Start As String
        Dim wk_End As String
        Dim WorkStartTime As String
        Dim wk_Item() As String
        Dim wk_Min As Long
        Dim wk_Day As String
        Dim wk_Interval As Short
        Dim wk_kaisai As Integer
        Dim wk_Index As Short
        Dim wk_StartNo As Integer
        Dim wk_EndNo As Integer
        Dim wk_EndRace As String
        Dim wk_Time As String
        Dim wk_Result As String
        Dim j As Integer

        '選択された場所にグループを追加
        With Spr_Kaisai.ActiveSheet
            ' The combo index is saved now so that the group can be removed from the list once the
            ' add has finished.
            wk_Index = CShort(cmb_Group.SelectedIndex)
            For i = 0 To .RowCount - 1
                If .GetValue(i, 0) = True Then
                    With FpSpread1.ActiveSheet
                        ' A new summary row is started for each ticked venue, and its column 1
                        ' holds the 1-based venue row.
                        .RowCount += 1
                        .SetValue(.RowCount - 1, 0, cmb_Group.Text)
                        .SetValue(.RowCount - 1, 1, i + 1)
                        .SetValue(.RowCount - 1, 2, Spr_Kaisai.ActiveSheet.GetValue(i, 1))

                        'グループマスタから投票処理に必要な条件を取得
                        strsql_group = "SELECT * FROM TT_Group Where GroupName  = '" & Replace(cmb_Group.Text, "'", "''") & "'"
                        rs = New ADODB.Recordset
                        rs.Open(strsql_group, gCon, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockPessimistic)
                        '取得した条件セットを回転してスプレッドに追加
                        If rs.EOF Then
                            ' If the group has no condition records, the handler leaves at once,
                            ' and the combo and buttons are left as they were.
                            MessageBox.Show("指定されたグループは条件が登録されていません。")
                            Exit Sub
                        Else
                            Do While Not rs.EOF
                                '条件名
                                .SetValue(.RowCount - 1, 3, rs.Fields("条件名").Value)
                                ' Each TT_Group row points to one TT_Condition record through its
                                ' Condition_ID.
                                strsql_group = "SELECT * FROM TT_Condition Where Condition_ID = " & rs.Fields("Condition_ID").Value
                                rs_group = New ADODB.Recordset
                                rs_group.Open(strsql_group, gCon, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockPessimistic)

                                ' Columns 0 to 2 are written again here because from the second
                                ' condition on, this is the fresh row added at the end of the
                                ' previous loop pass.
                                .SetValue(.RowCount - 1, 0, cmb_Group.Text)
                                .SetValue(.RowCount - 1, 1, i + 1)
                                .SetValue(.RowCount - 1, 2, Spr_Kaisai.ActiveSheet.GetValue(i, 1))
                                ' Each new summary row starts with status 投票前 in column 6 and 未 in
                                ' column 7.
                                .SetValue(.RowCount - 1, 6, "投票前")
                                .SetValue(.RowCount - 1, 7, "未 ")
                                Do While Not rs_group.EOF
                                    '全レース表示
                                    If rs_group.Fields("全レース").Value = True Then
                                        .SetValue(.RowCount - 1, 4, "全")
                                    Else
                                        ' When the condition does not cover every race, the range
                                        ' is shown as "StartRace-EndRace", for example "3R-8R".
                                        .SetValue(.RowCount - 1, 4, rs_group.Fields("StartRace").Value & "-" & rs_group.Fields("EndRace").Value)
                                    End If
                                    ' Column 8 of the summary row holds the condition's cumulative
                                    ' profit or loss from TT_Condition.
                                    .SetValue(.RowCount - 1, 8, rs_group.Fields("累計損益金額").Value)

                                    '開催時間を取得するためにレース情報を縦横変換したスプレッドから取得
                                    wk_End = "00:00"
                                    ' Venue rows 0, 1 and 2 read FpSpread2 columns 2, 6 and 10,
                                    ' and the column before each one holds the 頭数 text read
                                    ' further down.
                                    Select Case i
                                        Case 0
                                            '使う横列Noを設定
                                            wk_kaisai = 2
                                        Case 1
                                            '使う横列Noを設定
                                            wk_kaisai = 6
                                        Case 2
                                            '使う横列Noを設定
                                            wk_kaisai = 10
                                    End Select

                                    With FpSpread2.ActiveSheet
                                        wk_Interval = 0
                                        wk_Start = rs_group.Fields("StartRace").Value
                                        ' Race labels such as "3R" become zero-based row indexes:
                                        ' Val("3") gives 3, and subtracting 1 gives row 2.
                                        wk_StartNo = CInt(Val(Replace(wk_Start, "R", "")))
                                        wk_StartNo -= 1
                                        wk_EndRace = rs_group.Fields("EndRace").Value
                                        wk_EndNo = CInt(Val(Replace(wk_EndRace, "R", "")))
                                        wk_EndNo -= 1

                                        '開催日の最終レースが表示されていない場合の処理
                                        If wk_EndNo > .RowCount - 1 Then
                                            '開催日の最終レースに変更する
                                            wk_EndNo = .RowCount - 1
                                        End If

                                        For j = wk_StartNo To wk_EndNo

                                            '開催日の場所が同じレースに情報をした処理
                                            If .GetValue(j, wk_kaisai) <> "" Then
                                                '時間処理
                                                wk_Time = Trim(.GetValue(j, wk_kaisai)) & ":00"
                                                ' The offset comes from the combo position, (index +
                                                ' 2) * 10, made negative. Index 0 gives -20, index 4
                                                ' gives -60 and index 5 gives -70.
                                                wk_Min = cmb_CloseTime.SelectedIndex
                                                ' 設定時間をマイナスにする
                                                wk_Min = (wk_Min + 2) * 10
                                                wk_Min = wk_Min * -1

                                                If wk_Time = "開催日外" Then
                                                    MessageBox.Show("開催日外です")
                                                    lbl_Next.Text = "開催日外です"
                                                    gintRow = 999

                                                    With FpSpread1.ActiveSheet
                                                        '次のレースなしセット
                                                        For idx As Integer = 0 To .RowCount - 1
                                                            .SetValue(idx, 7, "終了")
                                                        Next
                                                    End With

                                                    frm_Race.Close()
                                                    Exit Sub
                                                End If

                                                wk_Item = Split(wk_Time, ":")
                                                ' The seconds part, normally 0, is added to the
                                                ' negative offset, and the Select Case below chooses
                                                ' how many minutes to step back.
                                                wk_Min = CInt(wk_Item(2)) + wk_Min
                                                ' Example: with "15:25:00" and index 0, wk_Min is
                                                ' -20 and takes the >= -60 branch, which gives
                                                ' 15:(25-2):(−20+60) = "15:23:40". With index 5,
                                                ' wk_Min is -70 and takes the < -60 branch, which
                                                ' gives "15:22:50".
                                                Select Case wk_Min
                                                    Case Is <= -300
                                                        wk_End = String.Format("{0:00}", CInt(wk_Item(0))) & ":" & String.Format("{0:00}", CInt(wk_Item(1)) - 6) & ":" & String.Format("{0:00}", (wk_Min + 300))
                                                    Case Is <= -240
                                                        wk_End = String.Format("{0:00}", CInt(wk_Item(0))) & ":" & String.Format("{0:00}", CInt(wk_Item(1)) - 5) & ":" & String.Format("{0:00}", (wk_Min + 240))
                                                    Case Is <= -180
                                                        wk_End = String.Format("{0:00}", CInt(wk_Item(0))) & ":" & String.Format("{0:00}", CInt(wk_Item(1)) - 4) & ":" & String.Format("{0:00}", (wk_Min + 180))
                                                    Case Is < -60
                                                        wk_End = String.Format("{0:00}", CInt(wk_Item(0))) & ":" & String.Format("{0:00}", CInt(wk_Item(1)) - 3) & ":" & String.Format("{0:00}", (wk_Min + 120))
                                                    Case Is >= -60
                                                        wk_End = String.Format("{0:00}", CInt(wk_Item(0))) & ":" & String.Format("{0:00}", CInt(wk_Item(1)) - 2) & ":" & String.Format("{0:00}", (wk_Min + 60))
                                                End Select
                                                wk_Item = Split(wk_End, ":")
                                                ' A negative minute borrows an hour. For a race at
                                                ' "15:01" with index 0, the minute is -1, which
                                                ' becomes 14 and 59, giving "14:59:40".
                                                If CInt(wk_Item(1)) < 0 Then
                                                    wk_Item(0) = CInt(wk_Item(0)) - 1
                                                    wk_Item(1) = CInt(wk_Item(1)) + 60
                                                End If
                                                ' The time is rebuilt as zero-padded HH:mm:ss, so
                                                ' that string comparison and sorting on column 1
                                                ' follow clock order.
                                                wk_End = String.Format("{0:00}", CInt(wk_Item(0))) & ":" & String.Format("{0:00}", CInt(wk_Item(1))) & ":" & String.Format("{0:00}", wk_Item(2))

                                                'レースNo
                                                wk_Day = CStr(j + 1)
                                                '頭数を取得
                                                wk_Interval = Val(Replace(.GetValue(j, wk_kaisai - 1), "頭数", ""))
                                                '投票一覧に設定するレース結果FILEを取得タイミングとレースNoを設定する
                                                With frm_Race.spr_job.ActiveSheet
                                                    ' One job row is added for each race, for each
                                                    ' condition, for each ticked venue.
                                                    .RowCount += 1
                                                    '年
                                                    .SetValue(.RowCount - 1, 0, Replace(cmbYear.Text, "/", ""))
                                                    '発時刻
                                                    .SetValue(.RowCount - 1, 1, wk_End)
                                                    'グループ
                                                    .SetValue(.RowCount - 1, 9, cmb_Group.Text)
                                                    ' Before voting has started, when Button6 still
                                                    ' reads 投票開始, new jobs wait as 投票待機. Otherwise they
                                                    ' are marked 取得.
                                                    If Button6.Text = "投票開始" Then
                                                        .SetValue(.RowCount - 1, 2, "投票待機")
                                                    Else
                                                        .SetValue(.RowCount - 1, 2, "取得")
                                                    End If
                                                    .SetValue(.RowCount - 1, 4, i + 1)
                                                    '場所
                                                    .SetValue(.RowCount - 1, 5, Spr_Kaisai.ActiveSheet.GetValue(i, 1))
                                                    'レース名
                                                    .SetValue(.RowCount - 1, 6, Spr_Kaisai.ActiveSheet.GetValue(i, 2))
                                                    '日付
                                                    .SetValue(.RowCount - 1, 7, Spr_Kaisai.ActiveSheet.GetValue(i, 3))
                                                    'レースNo
                                                    .SetValue(.RowCount - 1, 8, wk_Day)

                                                    '投票条件
                                                    .SetValue(.RowCount - 1, 10, rs_group.Fields("条件名").Value)
                                                    '投票式別
                                                    .SetValue(.RowCount - 1, 11, rs_group.Fields("投票式別").Value)
                                                    '投票対象
                                                    .SetValue(.RowCount - 1, 12, rs_group.Fields("馬番人気").Value)
                                                    '他式別
                                                    .SetValue(.RowCount - 1, 13, rs_group.Fields("他式別").Value)
                                                    '馬番1
                                                    .SetValue(.RowCount - 1, 14, rs_group.Fields("馬番1").Value)
                                                    .SetValue(.RowCount - 1, 15, rs_group.Fields("馬番2").Value)
                                                    .SetValue(.RowCount - 1, 16, rs_group.Fields("馬番3").Value)
                                                    ' The initial and profit amounts from TT_Condition
                                                    ' are multiplied by 100 before storing, so a stored
                                                    ' 5 becomes 500.
                                                    .SetValue(.RowCount - 1, 21, rs_group.Fields("初期金額").Value * 100)
                                                    .SetValue(.RowCount - 1, 22, rs_group.Fields("利益金額").Value * 100)
                                                    .SetValue(.RowCount - 1, 41, wk_Interval)

                                                    'オッズの加減
                                                    If rs_group.Fields("オッズ差").Value = True Then
                                                        .SetValue(.RowCount - 1, 29, rs_group.Fields("オッズ差値").Value)
                                                    Else
                                                        .SetValue(.RowCount - 1, 29, 0)
                                                    End If

                                                    '投票制限
                                                    If rs_group.Fields("投票金額制限").Value = True Then
                                                        .SetValue(.RowCount - 1, 23, "ON")
                                                        .SetValue(.RowCount - 1, 24, rs_group.Fields("投票金額制限1").Value)
                                                        .SetValue(.RowCount - 1, 25, rs_group.Fields("投票金額制限2").Value)
                                                    Else
                                                        .SetValue(.RowCount - 1, 23, "OFF")
                                                        .SetValue(.RowCount - 1, 24, 0)
                                                        .SetValue(.RowCount - 1, 25, 0)
                                                    End If
                                                    '継続利益終了の場合
                                                    If rs_group.Fields("利益終了").Value = True Then
                                                        .SetValue(.RowCount - 1, 32, "ON")
                                                        .SetValue(.RowCount - 1, 33, rs_group.Fields("利益終了金額").Value)
                                                    Else
                                                        .SetValue(.RowCount - 1, 32, "OFF")
                                                        .SetValue(.RowCount - 1, 33, 0)
                                                    End If
                                                    '継続損終了の場合
                                                    If rs_group.Fields("損終了").Value = True Then
                                                        .SetValue(.RowCount - 1, 30, "ON")
                                                        .SetValue(.RowCount - 1, 31, rs_group.Fields("損終了金額").Value)
                                                    Else
                                                        .SetValue(.RowCount - 1, 30, "OFF")
                                                        .SetValue(.RowCount - 1, 31, 0)
                                                    End If

                                                    'グループマスターから投票処理に必要な条件を取得
                                                    strsql_group = "SELECT * FROM TM_GROUP Where GroupName  = '" & Replace(cmb_Group.Text, "'", "''") & "'"
                                                    rs_Con = New ADODB.Recordset
                                                    rs_Con.Open(strsql_group, gCon, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockPessimistic)
                                                    ' Columns 36 and 37 hold the group's stop-on-profit
                                                    ' flag and amount, and columns 34 and 35 hold its
                                                    ' stop-on-loss flag and amount.
                                                    If rs_Con.Fields("利益終了").Value = True Then
                                                        .SetValue(.RowCount - 1, 36, "ON")
                                                        .SetValue(.RowCount - 1, 37, rs_Con.Fields("利益終了金額").Value)
                                                    Else
                                                        .SetValue(.RowCount - 1, 36, "OFF")
                                                        .SetValue(.RowCount - 1, 37, 0)
                                                    End If
                                                    '継続損終了の場合
                                                    If rs_Con.Fields("損終了").Value = True Then
                                                        .SetValue(.RowCount - 1, 34, "ON")
                                                        .SetValue(.RowCount - 1, 35, rs_Con.Fields("損終了金額").Value)
                                                    Else
                                                        .SetValue(.RowCount - 1, 34, "OFF")
                                                        .SetValue(.RowCount - 1, 35, 0)
                                                    End If

                                                    '的中終了
                                                    If rs_Con.Fields("的中終了").Value = True Then
                                                        ' When the group stops after a hit, column 40
                                                        ' receives its cumulative hit count. Otherwise
                                                        ' column 40 is 0.
                                                        .SetValue(.RowCount - 1, 39, "終了")
                                                        .SetValue(.RowCount - 1, 40, rs_Con.Fields("累計的中回数").Value)
                                                    Else
                                                        .SetValue(.RowCount - 1, 39, "継続")
                                                        .SetValue(.RowCount - 1, 40, 0)
                                                    End If
                                                    .SetValue(.RowCount - 1, 27, rs_Con.Fields("累計賭金").Value)
                                                    rs_Con.Close()

                                                    '(的中後)
                                                    If CBool(rs_group.Fields("的中後").Value) Then
                                                        wk_Result = "終了"
                                                    Else
                                                        wk_Result = "継続"
                                                    End If
                                                    .SetValue(.RowCount - 1, 38, wk_Result)
                                                End With
                                            End If
                                        Next
                                    End With
                                    rs_group.MoveNext()
                                Loop
                                rs_group.Close()
                                rs.MoveNext()
                                ' Each condition record gets its own summary row, so a new row is
                                ' opened after every record.
                                .RowCount += 1
                            Loop
                            ' The extra row opened after the last condition record is removed
                            ' here.
                            .RowCount -= 1
                        End If

                    End With

                End If
            Next
            rs.Close()

            ' The job list is sorted by trigger time first, then by race number, race name and
            ' group, so it runs in order of when each vote fires.
            With frm_Race.spr_job.ActiveSheet
                '並び順序の設定
                Dim SortInfo(4) As FarPoint.Win.Spread.SortInfo
                '時刻順
                SortInfo(0) = New FarPoint.Win.Spread.SortInfo(1, True)
                'レースNo
                SortInfo(1) = New FarPoint.Win.Spread.SortInfo(8, True)
                'レース名
                SortInfo(2) = New FarPoint.Win.Spread.SortInfo(6, True)
                'グループ
                SortInfo(3) = New FarPoint.Win.Spread.SortInfo(9, True)
                SortInfo(4) = New FarPoint.Win.Spread.SortInfo(9, True)
                'ソート
                .SortRows(0, .RowCount, SortInfo)
            End With

            '次に投票するレース投票中に加える。
            Err_flg = False

            ' The current time is cut to HH:mm, for example "14:05:30" becomes "14:05", and
            ' compared as text against each job's HH:mm:ss.
            WorkStartTime = lbl_Time.Text.Substring(0, 5)

            With frm_Race.spr_job.ActiveSheet
                For i = 0 To .RowCount - 1
                    ' Column 0 holds the cmbYear text without slashes, so only jobs whose value
                    ' matches lbl_Date without slashes take part in choosing the next race.
                    If .GetValue(i, 0) = Replace(lbl_Date.Text, "/", "") Then
                        ' The first job on that date that is later than now becomes the next vote.
                        ' Since the list is sorted by time, every earlier row on that date has
                        ' already passed.
                        If WorkStartTime < .GetValue(i, 1) Then
                            gintRow = i
                            ' The job sheet is scrolled so that the next race is at the top, and
                            ' gintRow is left for the rest of the program to use.
                            frm_Race.spr_job.SetViewportTopRow(0, gintRow)
                            ' Only the race label of the frm_Race venue matching the job's place
                            ' is updated. If no label matches, none changes.
                            Select Case .GetValue(gintRow, 5)
                                Case frm_Race.lbl_Basho1.Text
                                    frm_Race.lbl_Race1.Text = .GetValue(gintRow, 8) & "R"
                                Case frm_Race.lbl_Basho2.Text
                                    frm_Race.lbl_Race2.Text = .GetValue(gintRow, 8) & "R"
                                Case frm_Race.lbl_Basho3.Text
                                    frm_Race.lbl_Race3.Text = .GetValue(gintRow, 8) & "R"
                            End Select

                            .SetValue(i, 3, "投票")
                            .Cells(i, 3).ForeColor = Color.GreenYellow
                            .Cells(i, 3).BackColor = Color.Black
                            Err_flg = True
                            ' The scan stops at the next race, so the later rows keep the status
                            ' they were given when built.
                            Exit For
                        Else
                            ' Past rows on the current date are marked 締切 and 終了 in red, unless
                            ' they already read 終了.
                            If .GetValue(i, 2) <> "終了" Then
                                .SetValue(i, 3, "締切")
                                .Cells(i, 3).ForeColor = Color.Black
                                .Cells(i, 3).BackColor = Color.Red
                                .SetValue(i, 2, "終了")
                                .Cells(i, 2).ForeColor = Color.Black
                                .Cells(i, 2).BackColor = Color.Red
                            End If
                        End If
                    Else
                        ' Jobs for other dates are set to 待機.
                        .SetValue(i, 2, "待機")

                    End If
                Next

                ' No race later than now was found on the displayed date.
                If Err_flg = False Then
                    'すべて終了しました。
                    '指定開催日のデータは終了しました。
                    '次に待機するデータが無い。
                    If .GetValue(0, 0) > Replace(lbl_Date.Text, "/", "") Then
                        MessageBox.Show("指定日のレースを待機しました。")
                        lbl_Next.Text = "指定日のレースを待機しました。"
                        '次のレースなしセット
                        With FpSpread1.ActiveSheet
                            For k As Integer = 0 To .RowCount - 1
                                .SetValue(k, 7, "待機")
                            Next
                        End With
                    Else
                        ' Otherwise every race is over: gintRow is set to 999, the job list is
                        ' emptied, the summary is marked 終了 and frm_Race is hidden. The handler
                        ' then leaves before the group is removed from the combo.
                        gintRow = 999
                        MessageBox.Show("指定日のレースはすべて終了しました。")
                        lbl_Next.Text = "指定日のレースはすべて終了しました。"
                        '次のレースなしセット
                        With FpSpread1.ActiveSheet
                            frm_Race.spr_job.ActiveSheet.RowCount = 0
                            For k As Integer = 0 To .RowCount - 1
                                .SetValue(k, 7, "終了")
                            Next
                        End With
                        frm_Race.Hide()
                        Exit Sub
                    End If
                End If
            End With

            ' Removing the group from the combo keeps it from being added a second time.
            cmb_Group.Items.RemoveAt(wk_Index)
            cmb_Group.Text = ""
            ' DoEvents lets the combo redraw before it may be disabled.
            System.Windows.Forms.Application.DoEvents()
            ' When no groups are left, the combo and the add button are disabled.
            If cmb_Group.Items.Count = 0 Then
                cmb_Group.Enabled = False
                Button9.Enabled = False
            End If

        End With
        ' After a successful add, the start button, Button6 and the close-time choice are enabled
        ' again.
        Button4.Enabled = True
        Button6.Enabled = True
        cmb_CloseTime.Enabled = True

    End Sub
End Class
