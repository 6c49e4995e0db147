' Runs one cycle of automatic betting from spreadsheet grids on each Timer1 tick. It refreshes the
' clock and date labels, paints a countdown to each race deadline on FpSpread2 and moves job
' statuses forward on frm_Race.spr_job. On the meeting day it walks the job rows from the shared
' cursor gintRow, fetches odds for each due row's bet type, takes the pick and odds at the row's
' popularity rank, and sizes a stake from the row's running totals. Each paid row goes through
' sub_Payment and sub_TotalPayment, then into a bet file or, when chk_Ipat is ticked, through
' sub_IPATGO and Vote_file. gintRow, gboPay, gboStart and the per-bet-type odds flags carry state
' between ticks, and Timer1 is switched off while a row is handled and back on at the end.
Imports System.IO
Imports System.Runtime.InteropServices
Imports JRAKJGET.FPUtility
Imports JRAKJGET.ModuleIpat
Imports JRAKJGET.ModuleOz

Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles every Timer1 tick in three passes: the countdown display, the job-status update and,
    ''' only when gboPay is True, the payment pass. Any exception in the second and third passes is
    ''' caught, shown in a message box and logged, and the timer is re-enabled afterwards. The early
    ''' Exit Sub paths inside the Try all come before Timer1 is disabled, so they never leave the
    ''' timer stopped.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' The working variables are declared at method level so they stay live across the row loop
        ' and the post-loop IPAT step. intBasho keeps the venue index of the last paid row,
        ' strC_Num the race number used in the vote file name, and strC_IPATFILE and strC_IPATPATH
        ' are read by the Catch message.
        Dim strC_Date As String
        Dim intBasho As Integer
        Dim dblOz As Double
        Dim strKbnRowIdx As String
        Dim strLfldKey As String
        Dim strC_Num As String
        Dim strKaime As String
        Dim strC_IPATFILE As String
        Dim strC_IPATPATH As String

        '時刻表示（題名部）
        lbl_Time.Text = Now.ToString("HH:mm:ss")

        Dim strB_Time As String = CStr(Nothing)

        ' Handles the day rolling over while the form stays open: the date label is set to today
        ' once the system date no longer matches it, and the later meeting-day comparisons use
        ' that label.
        If CDate(lbl_Date.Text) <> CDate(Now.Date) Then
            lbl_Date.Text = Now.Date
        End If

        '開催場所区分によるデータ検索
        Dim sSheet_taiyo As FarPoint.Win.Spread.SheetView = Me.FpSpread2.ActiveSheet

        Dim intMaxCol As Integer
        ' FpSpread2 is laid out in blocks of four columns. The block header is in row 0 of column
        ' colid-2, the deadline time is in column colid, and the status text is in colid+1. So
        ' colid runs 2, 6, 10 and so on, up to the last column.
        intMaxCol = sSheet_taiyo.ColumnCount - 1

        Dim intRowIdx As Integer
        Dim dteHassou As Date
        Dim dteTime As Date
        Dim tspTimeSpan As TimeSpan
        Dim strMsg As String

        ' The scan stops at the first block whose header cell is blank, and inside a block at the
        ' first row whose column 0 is blank. Blocks and rows after such a gap are never painted.
        For colid As Integer = 2 To intMaxCol Step 4
            If Trim(CType(sSheet_taiyo.GetValue(0, colid - 2), String)) = "" Then
                Exit For
            End If
            For rowid As Integer = 0 To sSheet_taiyo.RowCount - 1
                If Trim(CType(sSheet_taiyo.GetValue(rowid, 0), String)) = "" Then
                    Exit For

                End If


                ' cmbYear holds the meeting date as digits without slashes, and the date label is
                ' compared with it after its slashes are removed. With an empty cmbYear every row
                ' is marked 開催日外, and gboPay keeps whatever value the last tick gave it.
                If cmbYear.Text = "" Then
                    If Replace(lbl_Date.Text, "/", "") <> cmbYear.Text Then
                        strMsg = "開催日外"
                        sSheet_taiyo.Cells(rowid, colid).ForeColor = Color.Aqua
                        sSheet_taiyo.Cells(rowid, colid + 1).BackColor = Color.Aqua
                        sSheet_taiyo.SetValue(rowid, colid + 1, strMsg)

                    End If

                Else
                    ' Both sides are digit strings of the same length, so the text comparison
                    ' follows date order. Before the meeting day the row reads 開催日前 and payment is
                    ' switched off. On any other day that is not the meeting day it reads 開催日外.
                    ' Only on the meeting day itself do the countdowns run.
                    If Replace(lbl_Date.Text, "/", "") < cmbYear.Text Then
                        strMsg = "開催日前"
                        sSheet_taiyo.Cells(rowid, colid).ForeColor = Color.YellowGreen
                        sSheet_taiyo.Cells(rowid, colid + 1).BackColor = Color.YellowGreen
                        sSheet_taiyo.SetValue(rowid, colid + 1, strMsg)
                        gboPay = False

                    ElseIf Replace(lbl_Date.Text, "/", "") <> cmbYear.Text Then
                        strMsg = "開催日外"
                        sSheet_taiyo.Cells(rowid, colid).ForeColor = Color.Aqua
                        sSheet_taiyo.Cells(rowid, colid + 1).BackColor = Color.Aqua
                        sSheet_taiyo.SetValue(rowid, colid + 1, strMsg)


                    Else


                        ' gboPay is set for each painted cell, but every cell compares the same
                        ' two dates, so all of them leave it with the same value. The payment pass
                        ' after the job-status update runs only while it is True.
                        gboPay = True

                        ' A cell holding "0:00" is skipped, so its status text is left unchanged.
                        If sSheet_taiyo.GetValue(rowid, colid) <> "0:00" Then

                            dteHassou = sSheet_taiyo.GetValue(rowid, colid)

                            dteHassou = dteHassou.AddMinutes(0)

                            dteTime = CDate(lbl_Time.Text)

                            ' Only the time of day matters, because both values are parsed from
                            ' "HH:mm" or "HH:mm:ss" text on the same date. For example, a deadline
                            ' of 10:15 and a clock of 10:03:30 give 11.5 minutes, which shows as
                            ' "11分前" after Math.Floor.
                            tspTimeSpan = dteHassou - dteTime

                            ' Anything under one minute, including deadlines already passed, which
                            ' give a negative span, is shown as 締切 on a red cell.
                            If tspTimeSpan.TotalMinutes < 1 Then
                                strMsg = "締切"
                                sSheet_taiyo.Cells(rowid, colid).ForeColor = Color.Black
                                sSheet_taiyo.Cells(rowid, colid + 1).BackColor = Color.Red
                            Else
                                strMsg = String.Format("{0}分前", Math.Floor(tspTimeSpan.TotalMinutes))
                            End If

                            sSheet_taiyo.SetValue(rowid, colid + 1, strMsg)

                        End If
                    End If
                End If

            Next
        Next
        sSheet_taiyo = Nothing

        Try

            '調教データ検査（状態）処理
            Dim sSheet_Job As FarPoint.Win.Spread.SheetView = frm_Race.spr_job.ActiveSheet

            Dim intMaxRow As Integer

            Dim strC_Time_Spr As String

            ' On the meeting day every job row still in 待機 is promoted to 取得, which makes it
            ' eligible for the payment pass once its deadline passes.
            For rowCount As Integer = 0 To sSheet_Job.RowCount - 1

                If cmbYear.Text = Replace(Me.lbl_Date.Text, "/", "") Then
                    If sSheet_Job.GetValue(rowCount, 2) = "待機" Then
                        sSheet_Job.SetValue(rowCount, 2, "取得")
                    End If
                End If
            Next

            ' This pass closes jobs that never reached 取得, 投票 or 終了 when their deadline is less
            ' than a minute away. It marks them 終了 with a red cell and writes 締切 in column 3.
            For rowCount As Int16 = 0 To sSheet_Job.RowCount - 1
                ' Zero-padded like the deadlines in column 1, so the text comparison keeps time order.
                strC_Time_Spr = String.Format("{0:00}", Now.Hour) & ":" & String.Format("{0:00}", Now.Minute) & ":00"

                ' Only rows whose deadline in column 1 is still later than the current minute
                ' qualify. Rows already 取得, 投票 or 終了 are left to the payment pass or are finished.
                If strC_Time_Spr < sSheet_Job.GetValue(rowCount, 1) AndAlso
                    sSheet_Job.GetValue(rowCount, 2) <> "取得" AndAlso
                    sSheet_Job.GetValue(rowCount, 2) <> "投票" AndAlso
                    sSheet_Job.GetValue(rowCount, 2) <> "終了" Then

                    dteHassou = sSheet_Job.GetValue(rowCount, 1)

                    dteHassou = dteHassou.AddMinutes(0)

                    dteTime = CDate(lbl_Time.Text)

                    tspTimeSpan = dteHassou - dteTime

                    If tspTimeSpan.TotalMinutes < 1 Then
                        strMsg = "締切"
                        sSheet_Job.Cells(rowCount, 2).ForeColor = Color.Black
                        sSheet_Job.Cells(rowCount, 2).BackColor = Color.Red
                        sSheet_Job.SetValue(rowCount, 3, strMsg)
                        sSheet_Job.SetValue(rowCount, 2, "終了")
                    Else
                        ' The first qualifying row that is a minute or more away ends the pass.
                        ' Rows after it are checked only on later ticks, so this relies on the job
                        ' rows running in deadline order.
                        Exit For
                    End If

                End If


            Next
            sSheet_Job = Nothing

            If gboPay = True Then

                '馬券購入処理
                '開催場所区分によるデータ検索
                Dim sSheet_sekori As FarPoint.Win.Spread.SheetView = frm_Race.spr_job.ActiveSheet
                ' An empty job sheet, or a gintRow of 999, ends the tick before Timer1 is
                ' disabled. 999 is the value set once the cursor has moved past the last job row.
                If sSheet_sekori.RowCount = 0 Then
                    Exit Sub
                End If

                Dim intRow As Integer

                Dim gboNext As Boolean = False
                Dim gboOznext As Boolean = True
                Dim blnIPATGO As Boolean = True
                Dim strC_Time_Tick As String
                strC_Time_Tick = lbl_Time.Text.Substring(0, 8)

                If gintRow = 999 Then
                    Exit Sub
                End If

                ' The "next" label shows the venue from column 5, the deadline from column 1 and
                ' the race number from column 8 of the cursor row.
                lbl_Next.Text = sSheet_sekori.GetValue(gintRow, 5) & " " & sSheet_sekori.GetValue(gintRow, 1) & ":" & sSheet_sekori.GetValue(gintRow, 8) & "R"

                Dim sSheet_Time As FarPoint.Win.Spread.SheetView = Me.FpSpread2.ActiveSheet

                ' This clears the yellow-green highlight from earlier ticks on FpSpread2, checking
                ' columns 2, 5 and 8 with their neighbours. Each row stops at its first cell that
                ' is not yellow-green.
                For rowid As Integer = 0 To sSheet_Time.RowCount - 1

                    For colid As Integer = 2 To 10 Step 3

                        If sSheet_Time.Cells(rowid, colid).BackColor = Color.YellowGreen Then
                            sSheet_Time.Cells(rowid, colid).BackColor = Color.White
                            sSheet_Time.Cells(rowid, colid + 1).BackColor = Color.White

                        Else
                            Exit For
                        End If

                    Next
                Next
                sSheet_Time = Nothing

                ' The scan starts at gintRow, so rows before the cursor are never revisited. A row
                ' is paid when its deadline text is earlier than the current "HH:mm:ss" and its
                ' status is still 取得.
                For intRow = gintRow To sSheet_sekori.RowCount - 1

                    If strC_Time_Tick > sSheet_sekori.GetValue(intRow, 1) Then
                        If sSheet_sekori.GetValue(intRow, 2) = "取得" Then

                            Dim strC_Key As String = CStr(sSheet_sekori.GetValue(intRow, 10))
                            ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "***** " & "投票 " & sSheet_sekori.GetValue(intRow, 9) & ":" & sSheet_sekori.GetValue(intRow, 10) & "******", Nothing)

                            ' gboStart records that at least one row was taken up this tick. It is
                            ' what triggers the flag reset and the IPAT step after the loop, even
                            ' when the row later ends the scan through zero odds or a loss limit.
                            gboStart = True

                            ' The timer is stopped while a row is handled, because the odds
                            ' fetches and file work can outlast the tick interval. Every route out
                            ' of the loop re-enables it.
                            Me.Timer1.Enabled = False

                            System.Media.SystemSounds.Exclamation.Play()

                            gboNext = True

                            strC_Date = Replace(lbl_Date.Text, "/", "")

                            ' Column 4 holds a 1-based row number into Spr_Kaisai, hence the minus
                            ' one. That row's column 1 gives strKbnRowIdx, used to match FpSpread1
                            ' rows.
                            intRowIdx = CType(sSheet_sekori.GetValue(intRow, 4), Integer)

                            strKbnRowIdx = CType(Spr_Kaisai.ActiveSheet.GetValue(intRowIdx - 1, 1), String)

                            Dim strKaisai_KEY As String
                            ' The meeting key joins Spr_Kaisai column 4 with columns 2 and 3
                            ' padded to two digits. For example "AB", 3 and 7 give "AB0307".
                            ' Appending the race padded the same way (race 11 gives "11") makes
                            ' the odds key "AB030711".
                            strKaisai_KEY = CType(Spr_Kaisai.ActiveSheet.GetValue(intRowIdx - 1, 4) &
                                                String.Format("{0:00}", Spr_Kaisai.ActiveSheet.GetValue(intRowIdx - 1, 2)) &
                                                String.Format("{0:00}", Spr_Kaisai.ActiveSheet.GetValue(intRowIdx - 1, 3)),
                                                String)

                            Dim strC_Msg As String

                            Dim strP_Basho As String
                            Dim strP_Ozkey As String
                            Dim strP_Race As String
                            Dim strP_RaceKey As String
                            Dim strP_Shikibetu As String

                            strP_Race = String.Format("{0:00}", Val(sSheet_sekori.GetValue(intRow, 8)))
                            strP_Basho = CType(sSheet_sekori.GetValue(intRow, 9), String)

                            With Me.FpSpread1.ActiveSheet

                                ' Each FpSpread1 row with the same venue in column 0 and the same
                                ' strKbnRowIdx in column 2 gets the current race number in column
                                ' 4.
                                For Index As Int16 = 0 To .RowCount - 1

                                    If .GetValue(Index, 0) = strP_Basho _
                                        AndAlso .GetValue(Index, 2) = strKbnRowIdx Then
                                        .SetValue(Index, 4, strP_Race)

                                    End If

                                Next
                            End With

                            'Oz用の配列を作成
                            strP_Shikibetu = CType(sSheet_sekori.GetValue(intRow, 11), String)

                            strP_Ozkey = strKaisai_KEY & strP_Race

                            Dim intRetu As Integer
                            intRetu = 0

                            ' spr_Rereki keeps one history row for each bet type, named in column
                            ' 0. intMaxRow becomes the row whose type matches this job row, and
                            ' that row's columns 1 and 2 are overwritten below with the meeting
                            ' key and race.
                            With frm_Oz.spr_Rereki.ActiveSheet
                                For intRetu = 0 To .RowCount - 1
                                    If strP_Shikibetu = .GetValue(intRetu, 0) Then
                                        intMaxRow = intRetu

                                        Exit For
                                    End If
                                Next
                            End With
                            strP_RaceKey = frm_Oz.spr_Rereki.ActiveSheet.GetValue(intRetu, 1) & frm_Oz.spr_Rereki.ActiveSheet.GetValue(intRetu, 2)

                            ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, sSheet_sekori.GetValue(intRow, 11) & " RACE ROW= " & intRow & " 条件 = " & sSheet_sekori.GetValue(intRow, 10), Nothing)

                            Dim sngNinki As Integer

                            ' Each bet type sets its own odds flag after its fetch. A later row of
                            ' the same type and race in the same tick reuses the odds already
                            ' loaded in the frm_Oz sheet instead of fetching again.
                            Select Case sSheet_sekori.GetValue(intRow, 11)
                                Case "単勝", "複勝", "枠連"
                                    frm_Oz.spr_Rereki.ActiveSheet.SetValue(intMaxRow, 1, strKaisai_KEY)
                                    frm_Oz.spr_Rereki.ActiveSheet.SetValue(intMaxRow, 2, strP_Race)

                                    ' Each odds fetch runs once per tick and race, even if several
                                    ' rows of the same bet type fall due: a row of another race than
                                    ' the one last fetched for its bet type (strP_RaceKey, read
                                    ' before the history row is overwritten) fetches again. Win,
                                    ' place and bracket quinella share one fetch and one flag. The
                                    ' odds sheets are emptied before each fetch so that rows left
                                    ' from another race are not read as this race's odds. All the
                                    ' flags are cleared after the row loop.
                                    If gboTanOz = False OrElse strP_RaceKey <> strP_Ozkey Then
                                        frm_Oz.Spr_Tan.ActiveSheet.RowCount = 0
                                        frm_Oz.Spr_Fuku.ActiveSheet.RowCount = 0
                                        frm_Oz.Spr_Waku.ActiveSheet.RowCount = 0

                                        Call sub_Get_ODDS_TANFUKUWAKU(strC_Date _
                                                                        & strKaisai_KEY, strP_Race)

                                        gboTanOz = True
                                    End If
                                    intRetu = CType(sSheet_sekori.GetValue(intRow, 14), Integer)

                                    Select Case sSheet_sekori.GetValue(intRow, 11)
                                        Case "単勝"
                                            Dim sngTosuu As Short
                                            ' Column 41 holds the runner count as text with a 頭数
                                            ' label, which is stripped before Val. Column 14 holds
                                            ' the popularity rank behind a one-letter prefix: T
                                            ' for win, F for place, W for bracket quinella, U for
                                            ' quinella, D for wide and Z for exacta. X is used for
                                            ' both trio and trifecta.
                                            sngTosuu = Val(Replace(CType(sSheet_sekori.GetValue(intRow, 41), String), "頭数", ""))
                                            sngNinki = Replace(CType(sSheet_sekori.GetValue(intRow, 14), String), "T", "")

                                            ' A rank is usable only if the field has at least that
                                            ' many runners. For example, rank "T3" with 10 runners
                                            ' passes, becomes row 2 of Spr_Tan, and takes the pick
                                            ' from column 1 and the odds from column 2. A rank
                                            ' above the runner count writes 頭数 into column 18 and
                                            ' zero odds.
                                            If sngTosuu >= sngNinki Then
                                                sngNinki = sngNinki - 1
                                                ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "OZ CNT = " & frm_Oz.Spr_Tan.ActiveSheet.RowCount, Nothing)


                                                If frm_Oz.Spr_Tan.ActiveSheet.RowCount > 0 Then
                                                    strKaime = frm_Oz.Spr_Tan.ActiveSheet.GetValue(sngNinki, 1)
                                                    dblOz = CType(frm_Oz.Spr_Tan.ActiveSheet.GetValue(sngNinki, 2), Double)
                                                    sSheet_sekori.SetValue(intRow, 17, dblOz)
                                                    sSheet_sekori.SetValue(intRow, 18, strKaime)
                                                    ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "単勝人気: " & sngNinki & " 買い目:" & strKaime & " OZ:" & dblOz, Nothing)
                                                Else
                                                    ' An empty odds sheet after the fetch leaves the
                                                    ' odds at zero. This sends the row to the ERROZ
                                                    ' branch below.
                                                    dblOz = 0
                                                    sSheet_sekori.SetValue(intRow, 17, 0)
                                                    sSheet_sekori.SetValue(intRow, 18, 0)
                                                End If

                                            Else
                                                ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "頭数 = " & sngTosuu & " 人気= " & sngNinki, Nothing)
                                                sSheet_sekori.SetValue(intRow, 17, 0)
                                                sSheet_sekori.SetValue(intRow, 18, "頭数")
                                                dblOz = 0
                                            End If


                                        Case "複勝"
                                            Dim sngTosuu As Short
                                            sngTosuu = Val(Replace(CType(sSheet_sekori.GetValue(intRow, 41), String), "頭数", ""))
                                            sngNinki = Replace(CType(sSheet_sekori.GetValue(intRow, 14), String), "F", "")

                                            If sngTosuu >= sngNinki Then

                                                sngNinki = sngNinki - 1
                                                ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "OZ CNT = " & frm_Oz.Spr_Fuku.ActiveSheet.RowCount, Nothing)

                                                If frm_Oz.Spr_Fuku.ActiveSheet.RowCount > 0 Then
                                                    strKaime = frm_Oz.Spr_Fuku.ActiveSheet.GetValue(sngNinki, 1)
                                                    dblOz = CType(frm_Oz.Spr_Fuku.ActiveSheet.GetValue(sngNinki, 2), Double)
                                                    sSheet_sekori.SetValue(intRow, 17, dblOz)
                                                    sSheet_sekori.SetValue(intRow, 18, strKaime)
                                                    ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "複勝人気: " & sngNinki & " 買い目:" & strKaime & " OZ:" & dblOz, Nothing)
                                                Else
                                                    dblOz = 0
                                                    sSheet_sekori.SetValue(intRow, 17, 0)
                                                    sSheet_sekori.SetValue(intRow, 18, 0)
                                                End If

                                            Else
                                                ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "頭数 = " & sngTosuu & " 人気= " & sngNinki, Nothing)
                                                sSheet_sekori.SetValue(intRow, 17, 0)
                                                sSheet_sekori.SetValue(intRow, 18, "頭数")
                                                dblOz = 0
                                            End If

                                        Case "枠連"
                                            Dim sngTosuu As Short
                                            sngTosuu = Val(Replace(CType(sSheet_sekori.GetValue(intRow, 41), String), "頭数", ""))
                                            sngNinki = Replace(CType(sSheet_sekori.GetValue(intRow, 14), String), "W", "")
                                            sngNinki = sngNinki - 1

                                            ' For bracket quinella the field must have more than
                                            ' eight runners. The pick arrives as two digits and is
                                            ' split with a hyphen, so "36" is written as "3-6".
                                            If sngTosuu > 8 Then
                                                ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "OZ CNT = " & frm_Oz.Spr_Waku.ActiveSheet.RowCount, Nothing)

                                                If frm_Oz.Spr_Waku.ActiveSheet.RowCount > 0 Then
                                                    strKaime = frm_Oz.Spr_Waku.ActiveSheet.GetValue(sngNinki, 1)
                                                    strKaime = strKaime.Substring(0, 1) & "-" & strKaime.Substring(1, 1)
                                                    dblOz = CType(frm_Oz.Spr_Waku.ActiveSheet.GetValue(sngNinki, 2), Double)
                                                    sSheet_sekori.SetValue(intRow, 17, dblOz)
                                                    sSheet_sekori.SetValue(intRow, 18, strKaime)
                                                    ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "枠連人気: " & sngNinki & " 買い目:" & strKaime & " OZ:" & dblOz, Nothing)
                                                Else
                                                    dblOz = 0
                                                    sSheet_sekori.SetValue(intRow, 17, 0)
                                                    sSheet_sekori.SetValue(intRow, 18, 0)

                                                End If

                                            Else
                                                ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "頭数 = " & sngTosuu, Nothing)
                                                sSheet_sekori.SetValue(intRow, 17, 0)
                                                sSheet_sekori.SetValue(intRow, 18, "頭数")
                                                dblOz = 0
                                            End If

                                    End Select
                                Case "馬連"

                                    frm_Oz.spr_Rereki.ActiveSheet.SetValue(intMaxRow, 1, strKaisai_KEY)
                                    frm_Oz.spr_Rereki.ActiveSheet.SetValue(intMaxRow, 2, strP_Race)

                                    ' The odds sheet is emptied before each fetch so that rows
                                    ' left from another race are not read as this race's odds.
                                    If gboUMAOz = False OrElse strP_RaceKey <> strP_Ozkey Then
                                        frm_Oz.Spr_UMA.ActiveSheet.RowCount = 0

                                        Call sub_Get_ODDS_ODDS_UMAREN(strC_Date _
                                                                        & strKaisai_KEY, strP_Race)

                                        gboUMAOz = True
                                    End If

                                    ' The other bet types look up odds without checking the runner
                                    ' count. The rank in column 14 minus one is taken directly as
                                    ' the odds row, with the pick in column 1 and the odds in
                                    ' column 2.
                                    intRetu = CType(sSheet_sekori.GetValue(intRow, 14), Integer)
                                    sngNinki = Replace(CType(sSheet_sekori.GetValue(intRow, 14), String), "U", "")
                                    sngNinki = sngNinki - 1
                                    ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "OZ CNT = " & frm_Oz.Spr_UMA.ActiveSheet.RowCount, Nothing)

                                    If frm_Oz.Spr_UMA.ActiveSheet.RowCount > 0 Then

                                        strKaime = frm_Oz.Spr_UMA.ActiveSheet.GetValue(sngNinki, 1)
                                        dblOz = CType(frm_Oz.Spr_UMA.ActiveSheet.GetValue(sngNinki, 2), Double)
                                        sSheet_sekori.SetValue(intRow, 17, dblOz)
                                        sSheet_sekori.SetValue(intRow, 18, strKaime)
                                        ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "馬連人気: " & sngNinki & " 買い目:" & strKaime & " OZ:" & dblOz, Nothing)
                                    Else
                                        dblOz = 0
                                        sSheet_sekori.SetValue(intRow, 17, 0)
                                        sSheet_sekori.SetValue(intRow, 18, 0)

                                    End If

                                Case "ワイド"

                                    frm_Oz.spr_Rereki.ActiveSheet.SetValue(intMaxRow, 1, strKaisai_KEY)
                                    frm_Oz.spr_Rereki.ActiveSheet.SetValue(intMaxRow, 2, strP_Race)


                                    'フラグ管理

                                    If gboWideOz = False OrElse strP_RaceKey <> strP_Ozkey Then
                                        frm_Oz.Spr_Wide.ActiveSheet.RowCount = 0

                                        Call sub_Get_ODDS_WIDE_HEAD(strC_Date _
                                                                        & strKaisai_KEY, strP_Race)

                                        gboWideOz = True
                                    End If

                                    intRetu = CType(sSheet_sekori.GetValue(intRow, 14), Integer)
                                    sngNinki = Replace(CType(sSheet_sekori.GetValue(intRow, 14), String), "D", "")
                                    sngNinki = sngNinki - 1

                                    ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "OZ CNT = " & frm_Oz.Spr_Wide.ActiveSheet.RowCount, Nothing)

                                    If frm_Oz.Spr_Wide.ActiveSheet.RowCount > 0 Then
                                        strKaime = frm_Oz.Spr_Wide.ActiveSheet.GetValue(sngNinki, 1)
                                        dblOz = CType(frm_Oz.Spr_Wide.ActiveSheet.GetValue(sngNinki, 2), Double)
                                        sSheet_sekori.SetValue(intRow, 17, dblOz)
                                        sSheet_sekori.SetValue(intRow, 18, strKaime)
                                        ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "ワイド人気: " & sngNinki & " 買い目:" & strKaime & " OZ:" & dblOz, Nothing)
                                    Else
                                        dblOz = 0
                                        sSheet_sekori.SetValue(intRow, 17, 0)
                                        sSheet_sekori.SetValue(intRow, 18, 0)

                                    End If
                                Case "馬単"

                                    frm_Oz.spr_Rereki.ActiveSheet.SetValue(intMaxRow, 1, strKaisai_KEY)
                                    frm_Oz.spr_Rereki.ActiveSheet.SetValue(intMaxRow, 2, strP_Race)


                                    'フラグ管理

                                    If gboUTAnOz = False OrElse strP_RaceKey <> strP_Ozkey Then
                                        frm_Oz.Spr_UTAN.ActiveSheet.RowCount = 0

                                        Call sub_Get_JV_O4_ODDS_UMATAN(strC_Date _
                                                                        & strKaisai_KEY, strP_Race)

                                        gboUTAnOz = True
                                    End If

                                    intRetu = CType(sSheet_sekori.GetValue(intRow, 14), Integer)
                                    sngNinki = Replace(CType(sSheet_sekori.GetValue(intRow, 14), String), "Z", "")
                                    sngNinki = sngNinki - 1

                                    ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "OZ CNT = " & frm_Oz.Spr_UTAN.ActiveSheet.RowCount, Nothing)

                                    If frm_Oz.Spr_UTAN.ActiveSheet.RowCount > 0 Then
                                        strKaime = frm_Oz.Spr_UTAN.ActiveSheet.GetValue(sngNinki, 1)
                                        dblOz = CType(frm_Oz.Spr_UTAN.ActiveSheet.GetValue(sngNinki, 2), Double)
                                        sSheet_sekori.SetValue(intRow, 17, dblOz)
                                        sSheet_sekori.SetValue(intRow, 18, strKaime)
                                        ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "馬単人気: " & sngNinki & " 買い目: " & strKaime & " OZ:" & dblOz, Nothing)
                                    Else
                                        dblOz = 0
                                        sSheet_sekori.SetValue(intRow, 17, 0)
                                        sSheet_sekori.SetValue(intRow, 18, 0)

                                    End If

                                Case "３連複"

                                    frm_Oz.spr_Rereki.ActiveSheet.SetValue(intMaxRow, 1, strKaisai_KEY)
                                    frm_Oz.spr_Rereki.ActiveSheet.SetValue(intMaxRow, 2, strP_Race)


                                    'フラグ管理

                                    If gbo3RFOz = False OrElse strP_RaceKey <> strP_Ozkey Then
                                        frm_Oz.Spr_3RF.ActiveSheet.RowCount = 0

                                        Call sub_Get_JV_O5_ODDS_SANREN(strC_Date _
                                                                        & strKaisai_KEY, strP_Race)

                                        gbo3RFOz = True
                                    End If

                                    intRetu = CType(sSheet_sekori.GetValue(intRow, 14), Integer)
                                    sngNinki = Replace(CType(sSheet_sekori.GetValue(intRow, 14), String), "X", "")
                                    sngNinki = sngNinki - 1

                                    ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "OZ CNT = " & frm_Oz.Spr_3RF.ActiveSheet.RowCount, Nothing)

                                    If frm_Oz.Spr_3RF.ActiveSheet.RowCount > 0 Then
                                        strKaime = frm_Oz.Spr_3RF.ActiveSheet.GetValue(sngNinki, 1)
                                        dblOz = CType(frm_Oz.Spr_3RF.ActiveSheet.GetValue(sngNinki, 2), Double)
                                        sSheet_sekori.SetValue(intRow, 17, dblOz)
                                        sSheet_sekori.SetValue(intRow, 18, strKaime)
                                        ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "３連複人気: " & sngNinki & " 買い目: " & strKaime & " OZ:" & dblOz, Nothing)
                                    Else
                                        dblOz = 0
                                        sSheet_sekori.SetValue(intRow, 17, 0)
                                        sSheet_sekori.SetValue(intRow, 18, 0)

                                    End If


                                Case "３連単"

                                    frm_Oz.spr_Rereki.ActiveSheet.SetValue(intMaxRow, 1, strKaisai_KEY)
                                    frm_Oz.spr_Rereki.ActiveSheet.SetValue(intMaxRow, 2, strP_Race)

                                    'フラグ管理

                                    If gbo3RTOz = False OrElse strP_RaceKey <> strP_Ozkey Then
                                        frm_Oz.Spr_3RT.ActiveSheet.RowCount = 0

                                        Call sub_Get_JV_O6_ODDS_SANRENTAN(strC_Date _
                                                                        & strKaisai_KEY, strP_Race)

                                        gbo3RTOz = True
                                    End If

                                    sngNinki = Replace(CType(sSheet_sekori.GetValue(intRow, 14), String), "X", "")
                                    sngNinki = sngNinki - 1

                                    ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "OZ CNT = " & frm_Oz.Spr_3RT.ActiveSheet.RowCount, Nothing)

                                    If frm_Oz.Spr_3RT.ActiveSheet.RowCount > 0 Then
                                        strKaime = frm_Oz.Spr_3RT.ActiveSheet.GetValue(sngNinki, 1)
                                        dblOz = CType(frm_Oz.Spr_3RT.ActiveSheet.GetValue(sngNinki, 2), Double)
                                        sSheet_sekori.SetValue(intRow, 17, dblOz)
                                        sSheet_sekori.SetValue(intRow, 18, strKaime)
                                        ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "３連単人気: " & sngNinki & " 買い目:" & strKaime & " OZ:" & dblOz, Nothing)
                                    Else
                                        dblOz = 0
                                        sSheet_sekori.SetValue(intRow, 17, 0)
                                        sSheet_sekori.SetValue(intRow, 18, 0)

                                    End If

                            End Select

                            Dim strSeatHead As String
                            Dim strSeatKaimne As String
                            Dim strShikibetu As String

                            strSeatHead = strKaisai_KEY
                            strSeatKaimne = strP_Race
                            strShikibetu = strP_Shikibetu


                            If gboOznext = False Then
                                gboOznext = True
                            End If

                            Dim dblUtkin As Double
                            Dim dblRiekin As Double
                            Dim lngRiekin As Long


                            dblRiekin = 0
                            dblUtkin = 0
                            lngRiekin = 0

                            ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "計算時累計賭金= " & sSheet_sekori.GetValue(intRow, 27), Nothing)

                            ' Column 27 is the cumulative stake so far. It is rounded up to whole
                            ' yen and clamped at zero before it is used in the stake formula and
                            ' the loss limits.
                            dblUtkin = sSheet_sekori.GetValue(intRow, 27)

                            dblUtkin = Math.Ceiling(dblUtkin)


                            If dblUtkin < 0 Then
                                dblUtkin = 0
                            End If

                            ' Column 22 is added to the cumulative stake and the base stake in the
                            ' stake formula below. Its value is logged here before that.
                            lngRiekin = sSheet_sekori.GetValue(intRow, 22)

                            ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "利益金額= " & lngRiekin, Nothing)

                            ' Zero odds mean no usable odds were found. The row is set to ERROZ,
                            ' which takes it out of the 取得 state for good, its odds and pick cells
                            ' are cleared, and the row scan ends for this tick without paying.
                            If dblOz = 0 Then
                                ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "式別" & strShikibetu & "  lngOz = 0 " & dblOz, Nothing)
                                dblRiekin = 0
                                sSheet_sekori.SetValue(intRow, 2, "ERROZ")
                                sSheet_sekori.SetValue(intRow, 17, 0)
                                sSheet_sekori.SetValue(intRow, 18, 0)
                                Exit For
                            End If

                            ' The stake grows the sum of the cumulative stake, column 22 and the
                            ' base stake by 1.3, spread over the net odds. For example, 300 + 0 +
                            ' 100 with odds 4.0 gives 520 / 3 = 173.33.
                            dblRiekin = (((dblUtkin + lngRiekin) + sSheet_sekori.GetValue(intRow, 21)) * 1.3) / (dblOz - 1)


                            ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "累計賭金= " & dblUtkin & " 初期金額 = " & Str(sSheet_sekori.GetValue(intRow, 21)), Nothing)

                            ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "今まで累計賭金*(1.3)　= " & ((dblUtkin + lngRiekin) + sSheet_sekori.GetValue(intRow, 21)) * 1.3, Nothing)
                            ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "定常的賭金" & sSheet_sekori.GetValue(intRow, 21), Nothing)

                            ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "(オッズ - 1) " & " = " & dblOz - 1, "Debug" & Now)
                            ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "投資1=" & dblRiekin, "Debug" & Now)
                            ' The stake is then counted in hundreds and rounded up to a whole unit
                            ' of 100 yen. In the example, 173.33 becomes 1.7333, rounds up to 2
                            ' and ends as 200. A result of 100 or less is raised to 100.
                            dblRiekin = dblRiekin / 100

                            ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "投資=" & dblRiekin, "Debug" & Now)

                            ' From here the row no longer reads 取得, so later ticks do not pick it
                            ' up through the 取得 test in the row scan. This holds even when a loss
                            ' limit ends the scan below.
                            sSheet_sekori.SetValue(intRow, 2, "投票")

                            ' A result of zero or less, or odds at or below 1.0 (the divisor is then
                            ' zero or negative; zero gives an infinite result), falls back to the
                            ' base stake in column 21. That column already holds yen (初期金額 ×
                            ' 100), so it is taken in hundreds before the ceiling: 1500 stays 1500.
                            If dblRiekin <= 0 Or dblOz <= 1 Then
                                ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "投資金額　100> " & dblRiekin, Nothing)
                                dblRiekin = CType(sSheet_sekori.GetValue(intRow, 21), Double) / 100
                                dblRiekin = Math.Ceiling(dblRiekin)
                                dblRiekin = dblRiekin * 100
                            Else

                                dblRiekin = Math.Ceiling(dblRiekin)
                                dblRiekin = dblRiekin * 100

                            End If

                            If dblRiekin <= 100 Then
                                dblRiekin = 100
                            End If

                            ' Group loss limit applies only when column 34 is "ON". The new stake
                            ' plus the cumulative stake plus the group running total in column 28
                            ' must not exceed column 35. Otherwise the whole group is ended and,
                            ' as for zero odds, the row scan ends for this tick without paying,
                            ' so the flags are cleared after the loop.
                            If sSheet_sekori.GetValue(intRow, 34) = "ON" Then
                                ' For example, a new stake of 300 with a cumulative 900 and a
                                ' group total of 2000 comes to 3200. Against a limit of 3000 in
                                ' column 35, this ends the group.
                                If (dblRiekin + dblUtkin) + sSheet_sekori.GetValue(intRow, 28) > sSheet_sekori.GetValue(intRow, 35) Then
                                    ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, "G損切 " & dblRiekin + dblUtkin & ">" & dblUtkin, Nothing, Nothing)
                                    Call sub_Group_END(sSheet_sekori.GetValue(intRow, 9), intRow)
                                    Me.Timer1.Enabled = True
                                    Exit For
                                End If
                            End If
                            ' Per-condition loss limit applies only when column 30 is "ON". The
                            ' new stake plus the cumulative stake must not exceed column 31,
                            ' otherwise only this condition is ended and the row scan ends the
                            ' same way.
                            If sSheet_sekori.GetValue(intRow, 30) = "ON" Then

                                ' For example, 300 + 900 = 1200 exceeds a per-condition limit of
                                ' 1000 in column 31, which ends only this condition.
                                If (dblRiekin + dblUtkin) > sSheet_sekori.GetValue(intRow, 31) Then

                                    ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, "j損切 " & dblRiekin + dblUtkin & ">" & sSheet_sekori.GetValue(intRow, 31), Nothing, Nothing)
                                    Call sub_Joken_END(sSheet_sekori.GetValue(intRow, 9), intRow, sSheet_sekori.GetValue(intRow, 10))
                                    Me.Timer1.Enabled = True
                                    Exit For


                                End If

                            End If

                            ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "投資最終=" & dblRiekin, "Debug" & Now)

                            strC_Msg = sSheet_sekori.GetValue(intRow, 5) & " " & _
                                       sSheet_sekori.GetValue(intRow, 8) & "R " & _
                                       sSheet_sekori.GetValue(intRow, 11) & " 買い目は" & _
                                       strKaime & _
                                       " 賭金は " & _
                                       dblRiekin & _
                                       "円です。"

                            strC_Msg = strC_Msg & "利益金額= " & lngRiekin & " OZ = " & dblOz & "的中時金額=" & dblRiekin * dblOz & " " & Now

                            Dim dblORef1 As Double
                            Dim dblORef2 As Double

                            Dim intReiNum As Integer

                            strC_Msg = Nothing

                            dblORef1 = 0
                            dblORef2 = 0

                            ' The race number and the job key in column 9 are kept for the
                            ' FpSpread1 update and for the payment call that follows.
                            intReiNum = CType(sSheet_sekori.GetValue(intRow, 8), Integer)
                            strLfldKey = sSheet_sekori.GetValue(intRow, 9)

                            strC_Msg = frm_Race.spr_job.ActiveSheet.GetValue(intRow, 11)
                            ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "PAYMENT " & sSheet_sekori.GetValue(intRow, 8) & "R 場所:" & sSheet_sekori.GetValue(intRow, 5), Nothing)

                            ' The venue name in column 5 is matched against the three venue labels
                            ' on frm_Race. The match picks which venue sheet receives the payment
                            ' and sets intBasho to 0, 1 or 2, which is used again after the loop.
                            ' A venue that matches no label is not paid.
                            Select Case sSheet_sekori.GetValue(intRow, 5)

                                Case frm_Race.lbl_Basho1.Text
                                    intBasho = 0
                                    frm_Race.lbl_Race1.Text = sSheet_sekori.GetValue(intRow, 8) & "R"

                                    Call sub_Payment(frm_Race.FpSpread1.ActiveSheet, intRow, strLfldKey, strKaime, _
                                                      CType(dblOz, Double), CType(dblRiekin, Double), frm_Race.lbl_Basho1.Text)

                                Case frm_Race.lbl_Basho2.Text
                                    intBasho = 1
                                    frm_Race.lbl_Race2.Text = sSheet_sekori.GetValue(intRow, 8) & "R"
                                    Call sub_Payment(frm_Race.FpSpread2.ActiveSheet, intRow, strLfldKey, strKaime, _
                                                      CType(dblOz, Double), CType(dblRiekin, Double), frm_Race.lbl_Basho2.Text)

                                Case frm_Race.lbl_Basho3.Text
                                    intBasho = 2
                                    frm_Race.lbl_Race3.Text = sSheet_sekori.GetValue(intRow, 8) & "R"
                                    Call sub_Payment(frm_Race.FpSpread3.ActiveSheet, intRow, strLfldKey, strKaime, _
                                                      CType(dblOz, Double), CType(dblRiekin, Double), frm_Race.lbl_Basho3.Text)

                            End Select

                            Dim strJobKey As String
                            strJobKey = CType(sSheet_sekori.GetValue(intRow, 9), String)

                            ' gboNext is set for every row taken up, so each paid row records its
                            ' venue total. The bet file is written only when chk_Ipat is unticked.
                            ' With chk_Ipat ticked, the vote goes out after the loop through
                            ' sub_IPATGO instead.
                            If gboNext = True Then
                                gboNext = False

                                Select Case intBasho

                                    Case 0
                                        '合計額を計算して記録
                                        Call sub_TotalPayment(frm_Race.FpSpread1.ActiveSheet, strJobKey)
                                        If Me.chk_Ipat.Checked = True Then
                                            Exit Select
                                        End If
                                        '買目ファイルを作成
                                        Call sub_BetFile(frm_Race.FpSpread1.ActiveSheet, frm_Race.lbl_Basho1.Text, Val(Replace(frm_Race.lbl_Race1.Text, "R", "")))
                                    Case 1
                                        '合計額を計算して記録
                                        Call sub_TotalPayment(frm_Race.FpSpread2.ActiveSheet, strJobKey)
                                        If Me.chk_Ipat.Checked = True Then
                                            Exit Select
                                        End If
                                        '買目ファイルを作成
                                        Call sub_BetFile(frm_Race.FpSpread2.ActiveSheet, frm_Race.lbl_Basho2.Text, Val(Replace(frm_Race.lbl_Race2.Text, "R", "")))
                                    Case 2
                                        '合計額を計算して記録
                                        Call sub_TotalPayment(frm_Race.FpSpread3.ActiveSheet, strJobKey)
                                        If Me.chk_Ipat.Checked = True Then
                                            Exit Select
                                        End If
                                        '買目ファイルを作成
                                        Call sub_BetFile(frm_Race.FpSpread3.ActiveSheet, frm_Race.lbl_Basho3.Text, Val(Replace(frm_Race.lbl_Race3.Text, "R", "")))


                                End Select
                            End If

                            ' FpSpread1 rows with the same venue in column 0 and the job's
                            ' condition key in column 3 are marked 投票 and given the race number.
                            With FpSpread1.ActiveSheet


                                For Index As Integer = 0 To .RowCount - 1

                                    If .GetValue(Index, 0) = strP_Basho _
                                        AndAlso .GetValue(Index, 3) = strC_Key Then
                                        .SetValue(Index, 6, "投票")
                                        .SetValue(Index, 4, intReiNum)

                                    End If

                                Next
                            End With

                            sSheet_sekori.SetValue(intRow, 2, "投票")
                            sSheet_sekori.Cells(intRow, 2).BackColor = Color.YellowGreen
                            sSheet_sekori.Cells(intRow, 2).ForeColor = Color.Black

                            Dim lngTotalPayment As Long
                            Dim intJobRow As Integer

                            ' Column 28 carries the running total for a group, and it is kept on
                            ' every row of the same job key from this row down. For example, a
                            ' total of 1200 plus a stake of 300 leaves 1500 on each of those rows,
                            ' which the group loss limit reads on later rows.
                            For intJobRow = intRow To sSheet_sekori.RowCount - 1

                                If sSheet_sekori.GetValue(intJobRow, 9) = strJobKey Then
                                    lngTotalPayment = sSheet_sekori.GetValue(intJobRow, 28)

                                    lngTotalPayment = lngTotalPayment + dblRiekin
                                    sSheet_sekori.SetValue(intJobRow, 28, lngTotalPayment)
                                End If
                            Next

                            ' The cursor moves past the paid row so that later ticks start after
                            ' it. Moving past the last row sets the 999 marker that makes later
                            ' ticks return early.
                            gintRow = intRow + 1

                            If gintRow > frm_Race.spr_job.ActiveSheet.RowCount - 1 Then
                                gintRow = 999
                            End If
                        End If

                    End If

                Next intRow

                ' This reset runs once for each tick that took up a row. Clearing the odds flags
                ' means the next tick fetches fresh odds for every bet type.
                If gboStart = True Then


                    ' Scrolls the job sheet so that the next row to be handled is at the top of
                    ' the view.
                    frm_Race.spr_job.SetViewportTopRow(0, gintRow)

                    '全てのブールスタックを初期化
                    gboStart = False
                    gboTanOz = False
                    gboUMAOz = False
                    gboUTAnOz = False
                    gboWideOz = False
                    gbo3RFOz = False
                    gbo3RTOz = False

                    ' With chk_Ipat ticked, sub_IPATGO gets the venue sheet and race of the last
                    ' paid row, chosen by intBasho. A blank race label skips it. strC_Num is kept
                    ' for the vote file name below.
                    If chk_Ipat.Checked = True Then

                        strC_Num = Replace(frm_Race.lbl_Race1.Text, "R", "")

                        Select Case intBasho

                            Case 0

                                strC_Num = Replace(frm_Race.lbl_Race1.Text, "R", "")

                                If strC_Num = "" Then
                                    Exit Select
                                End If


                                Call sub_IPATGO(frm_Race.FpSpread1.ActiveSheet, frm_Race.lbl_Basho1.Text, Val(Replace(frm_Race.lbl_Race1.Text, "R", "")))

                            Case 1
                                strC_Num = Replace(frm_Race.lbl_Race2.Text, "R", "")

                                If strC_Num = "" Then
                                    Exit Select
                                End If

                                Call sub_IPATGO(frm_Race.FpSpread2.ActiveSheet, frm_Race.lbl_Basho2.Text, Val(Replace(frm_Race.lbl_Race2.Text, "R", "")))
                            Case 2

                                strC_Num = Replace(frm_Race.lbl_Race3.Text, "R", "")

                                If strC_Num = "" Then
                                    Exit Select
                                End If

                                Call sub_IPATGO(frm_Race.FpSpread3.ActiveSheet, frm_Race.lbl_Basho3.Text, Val(Replace(frm_Race.lbl_Race3.Text, "R", "")))

                        End Select
                    End If


                    Dim objIPAT_Login As IpatLogin
                    Dim strC_IPATDATE As String
                    Dim strC_IPATKEY As String
                    Dim strC_Ipatnum As String
                    Dim lngTotalSeek As Long

                    ' gboIPATGO is cleared here before the vote is sent, so each time it is set
                    ' the vote is sent only once.
                    If gboIPATGO = True Then
                        gboIPATGO = False

                        ' The login fields come from values under HKEY_CURRENT_USER, each with an
                        ' empty default. The two number fields are passed through fnc_Unprotect
                        ' before use.
                        objIPAT_Login.InetID = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_NETID", "")
                        objIPAT_Login.PassNo = fnc_Unprotect(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_PassNo", ""))
                        objIPAT_Login.ParsNo = fnc_Unprotect(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_PARS", ""))
                        objIPAT_Login.UserNo = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_KBANGO", "")

                        strC_IPATDATE = Replace(Today, "/", "")

                        ' The vote file is named from lbl_Path, today's date without slashes and
                        ' the race number in strC_Num. It must match the file that the earlier
                        ' steps wrote for this race.
                        strC_IPATFILE = lbl_Path.Text & "\IPATGO" & strC_IPATDATE & strC_Num & ".txt"
                        lngTotalSeek = 0
                        strC_IPATPATH = lbl_IPATGOPATH.Text
                        strC_IPATKEY = sSheet_sekori.GetValue(intRowIdx, 1)

                        ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "Tick VotteGo " & strLfldKey & ":" & strKbnRowIdx & ":" & strC_IPATKEY & " " & intRowIdx, Nothing)
                        ' A return of 0 from Vote_file is taken as success. Only then is Get_Stat
                        ' called, and a result of 0 from it fills frm_PAY and shows it. Any other
                        ' Vote_file result is logged as an IPATGO error with the file and path.
                        If Vote_file(strC_IPATPATH, objIPAT_Login, strC_IPATFILE) = 0 Then

                            Dim strC_Race1 As String
                            strC_Race1 = sSheet_sekori.GetValue(intRowIdx, 0)
                            '得点金を調査する
                            Dim objStat_Info As StatInfo

                            If Get_Stat(strC_IPATPATH, objIPAT_Login, objStat_Info) = 0 Then

                                ' The balance figures fill rows 0 to 7 of column 0, each beside its
                                ' row label.
                                With frm_PAY.FpSpread1.ActiveSheet

                                    .SetValue(0, 0, objStat_Info.stat_date)
                                    .SetValue(1, 0, objStat_Info.stat_time)
                                    .SetValue(2, 0, objStat_Info.total_vote_amount)
                                    .SetValue(3, 0, objStat_Info.total_repayment)
                                    .SetValue(4, 0, objStat_Info.daily_vote_amount)
                                    .SetValue(5, 0, objStat_Info.daily_repayment)
                                    .SetValue(6, 0, objStat_Info.limit_vote_amount)
                                    .SetValue(7, 0, objStat_Info.limit_vote_count)

                                End With

                                frm_PAY.Show()
                            End If

                        Else
                            ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "Tick IPATGO ERR " & strLfldKey & ":" & strKbnRowIdx & ":" & strC_IPATKEY & " " & intRowIdx, Nothing)
                            strC_Ipatnum = CType(sSheet_sekori.GetValue(intRowIdx, 0), String)
                            ML.pfnc_ErrLog("IPATGO ERR ", strC_IPATFILE & ";" & strC_IPATPATH & "ipargo.exe")

                        End If

                        'フルアクセスファイル名をセット
                        Dim objFileinfo As New System.IO.FileInfo(strC_IPATFILE)


                        ' The vote file is archived whether or not the vote succeeded. Its
                        ' read-only flag is cleared first so the later delete can proceed.
                        If objFileinfo.Exists = True Then
                            If (objFileinfo.Attributes And IO.FileAttributes.ReadOnly) = IO.FileAttributes.ReadOnly Then
                                '読み取り専用解除
                                objFileinfo.Attributes = IO.FileAttributes.Normal
                            End If

                            Dim datD As DateTime = DateTime.Now
                            'コピー

                            Dim My_Timespan As TimeSpan
                            My_Timespan = datD.TimeOfDay
                            ' Hours and minutes are appended without padding, so 9:05 gives
                            ' "...95.txt" and 10:30 gives "...1030.txt". An existing copy under
                            ' that name is overwritten.
                            System.IO.File.Copy(strC_IPATFILE, (Replace(strC_IPATFILE, ".txt", "") & CStr(My_Timespan.Hours) & CStr(My_Timespan.Minutes) & ".txt"), True)

                            '元ファイルを削除する。
                            objFileinfo.Delete()

                        End If


                    End If

                End If

                ' The label is refreshed from the updated cursor, and the timer is turned back on
                ' for the paths that left the loop early.
                lbl_Next.Text = sSheet_sekori.GetValue(gintRow, 5) & " " & sSheet_sekori.GetValue(gintRow, 1) & ":" & sSheet_sekori.GetValue(gintRow, 8) & "R"
                Me.Timer1.Enabled = True
                sSheet_sekori = Nothing

            End If

        Catch ex As Exception
            ' The message box shows the error together with the vote file and IPAT path of this
            ' tick, which are empty when the error came before the IPAT step. The error is also
            ' written to the error log.
            MsgBox(Err.Description & ":" & strC_IPATFILE & ":" & strC_IPATPATH)
            ML.pfnc_ErrLog(Err.Description, "Timer1 ")
        End Try

        ' Re-enables the timer after both normal completion and a caught exception, so one failing
        ' tick does not stop the cycle.
        Me.Timer1.Enabled = True

    End Sub

End Class
