Option Strict Off
Option Explicit On
Imports ADODB
Imports System.Runtime


Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

#Region "SUBルーチン"

    ''' <summary>
    ''' 判定条件・発売種類チェック条件指定子の組合わせで発売可否を判定し、発売可能場合、各種レコードセットする
    ''' </summary>
    ''' <param name="pFpReadOz">オッズ情報時系列テーブル</param>
    ''' <param name="pFpRead">出力テーブルポインタ</param>
    ''' <param name="pintLoopRow">対象オッズ発生レース出力テーブルループカウンタ</param>
    ''' <param name="pstrGrop">グループ番号</param>
    ''' <param name="pstrUmban">対象オッズ馬番</param>
    ''' <param name="pdblOz">対象オッズ</param>
    ''' <param name="plngMoney">対象オッズ時の買い目・金額</param>
    Private Sub sub_PaySet(ByVal pFpReadOz As FarPoint.Win.Spread.SheetView, _
                           ByVal pFpRead As FarPoint.Win.Spread.SheetView, _
                           ByVal pintLoopRow As Integer, _
                           ByVal pstrGrop As String, _
                           ByVal pstrUmban As String, _
                           ByVal pdblOz As Double, _
                           ByVal plngMoney As Double, _
                           ByVal pstrBasho As String, _
                           ByVal pintRace As Int16)

        Dim strOz_Umaban As String = Nothing

        'オッズテーブルオッズ
        Dim intRow2 As Int16
        Dim dlbOz_Odds As Double = 0
        Dim short_Ninki As Int16 = 0
        '枠連・馬連・ワイドの時系ランク１の時
        Dim work_1000kin As Double = 0 '賭金
        Dim strTekiyouSum As String
        Dim lngSumMony As Long
        Dim sngLneLen As Double
        '判定条件指定子・発売種類チェック条件指定子・賭け比率位置指定子 取得バッファ
        Dim dblOZSA As Double '対象オッズ-オズズレ
        Dim dblOZSACB1 As Double
        Dim strKumi As String '組み合わせ  
        Dim lngdataid As Int64
        Dim lngLineData As Int64
        Dim intLineID As Int64
        Dim strJBairitsu As String
        Dim strMessage As String
        Dim intLoop As Int32
        Dim strHandle As String
        Dim strNew As String
        Dim intOrgRow As Long
        Dim intOrgCol As Long

        Dim FpSpreadJob As FarPoint.Win.Spread.SheetView

        ' All per-line inputs come from this row of the race job sheet. Writes to its column 27
        ' change the cumulative stake that the next call for the same row reads.
        FpSpreadJob = frm_Race.spr_job.ActiveSheet


        '判定条件指定子・発売種類チェック条件指定子・賭け比率位置指定子 を取り出す
        dblOZSA = (CDbl(pdblOz) - CDbl(Val(FpSpreadJob.GetValue(pintLoopRow, 29)))) '対象オッズ-オズズレ
        ' Worked example: margin 1.5 and target odds 8.0 give a window of 6.5 to 9.5. Odds from
        ' 6.5 up to and including 8.0 become minus rows, odds above 8.0 up to 9.5 become plus
        ' rows, and the first odds above 9.5 ends the scan.
        dblOZSACB1 = (CDbl(pdblOz) + CDbl(Val(FpSpreadJob.GetValue(pintLoopRow, 29)))) '対象オッズ+オズズレ
        strKumi = FpSpreadJob.GetValue(pintLoopRow, 11) '組み合わせ

        ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, strKumi & " oz差 " & FpSpreadJob.GetValue(pintLoopRow, 29) & _
                       " OZ範囲:" & dblOZSA & "<=" & pdblOz & "<=" & dblOZSACB1, Nothing)

        ' The column 39 text is copied unchanged into column 19 of every row this call appends, on
        ' both sides.
        strTekiyouSum = FpSpreadJob.GetValue(pintLoopRow, 39) '的中等級
        strJBairitsu = FpSpreadJob.GetValue(pintLoopRow, 38) 'J倍率
        ' Val reads the leading number in the cell text, so trailing text is ignored and text with
        ' no leading number gives 0. This value feeds the stake formula and is copied to column 10
        ' of each appended row.
        lngdataid = Val(FpSpreadJob.GetValue(pintLoopRow, 22))
        ' This amount plays three parts: it is the numerator of the odds term in the stake
        ' formula, the fallback stake when the formula gives zero or less, and the value written
        ' to column 8 of each appended row.
        intLineID = Val(FpSpreadJob.GetValue(pintLoopRow, 21)) '賭金額
        ' Val returns a Double, and under Option Strict Off assigning it to Int64 rounds to the
        ' nearest whole number, with ties going to the even one. The result is both a term of the
        ' stake formula and the column 9 value of rows that start a group chain.
        lngLineData = Val(FpSpreadJob.GetValue(pintLoopRow, 27))
        ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "PAYSET RACE 累計賭金 " & CStr(lngLineData), Nothing)
        ' Written to column 1 of each appended row. The debit loop further down does not use this
        ' local: it reads job column 10 again and compares it with column 3 of FpSpread1.
        strHandle = FpSpreadJob.GetValue(pintLoopRow, 10)
        ' Only the exact text "ON" selects the inline row and column fields. Any other value,
        ' including a blank cell, writes "OFF" and two zeros.
        strNew = FpSpreadJob.GetValue(pintLoopRow, 23)
        ' Under Option Strict Off the cell is converted to Long on assignment. Text that is not
        ' numeric throws here, before the Try, so the caller receives the exception and no message
        ' box is shown.
        intOrgRow = FpSpreadJob.GetValue(pintLoopRow, 24)  '初期化
        intOrgCol = FpSpreadJob.GetValue(pintLoopRow, 24)  '初期化


        ' Errors raised inside this block are shown and logged but not rethrown, so the caller
        ' carries on as if the call had completed.
        Try
            ' A zero margin ends the call before any row is added or any total is touched.
            If frm_Race.spr_job.ActiveSheet.GetValue(pintLoopRow, 29) = 0 Then
                ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, " oz差ZERO ", Nothing)
                Exit Sub
            End If
            With pFpReadOz
                ' The counter is Int16, so the loop can only address an odds table of up to 32767
                ' rows.
                For intRow2 = 0 To .RowCount - 1

                    ' A blank or non-numeric odds cell makes CDbl throw, which stops the scan at
                    ' that row.
                    dlbOz_Odds = CDbl(.GetValue(intRow2, 2))

                    ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "OZ " & dlbOz_Odds, Nothing)

                    ' Rows below the lower edge are skipped and the scan moves on to the next row.
                    ' Only a row above the upper edge stops the loop.
                    If dlbOz_Odds >= dblOZSA Then

                        ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "対象" & dlbOz_Odds & ">=" & dblOZSA, Nothing)

                        '対象オッズ >= 時系オッズ <= 対象オッズ(対象オッズ割れ防止)かを判定
                        If (dlbOz_Odds <= dblOZSACB1) Then

                            ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "対象範囲内" & dlbOz_Odds & "<=" & dblOZSACB1, Nothing)

                            '枠連押し目防止
                            strOz_Umaban = .GetValue(intRow2, 1)

                            ' A "--" popularity is stored as 999 so it ranks after every real
                            ' popularity.
                            If .GetValue(intRow2, 0) <> "--" Then
                                ' Any popularity text other than "--" that cannot convert to Int16
                                ' throws, and the Catch ends the whole scan.
                                short_Ninki = .GetValue(intRow2, 0)
                            Else
                                short_Ninki = 999
                            End If

                            '押し目用
                            If dlbOz_Odds <= pdblOz Then
                                ' This branch handles odds at or below the target, including odds
                                ' exactly equal to it; the Else branch further down handles odds
                                ' above the target up to the upper edge.
                                If strKumi = "枠連" Then
                                    ' Bracket quinella combinations arrive as two characters and
                                    ' are rewritten as "a-b" so they compare with pstrUmban. A
                                    ' value shorter than two characters throws and ends the scan
                                    ' through the Catch.
                                    strOz_Umaban = strOz_Umaban.Substring(0, 1) & "-" & strOz_Umaban.Substring(1, 1)
                                End If
                                ' Only combinations that differ from pstrUmban produce a row. The
                                ' target's own entry in the odds table is passed over on both
                                ' sides.
                                ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "対象" & dlbOz_Odds & ">=" & dblOZSA, Nothing)
                                '時系列時系オッズが対象オッズ以下で有る時
                                '出力テーブルに賭け目データセット
                                If strOz_Umaban <> pstrUmban Then
                                    ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "- 対象 馬番" & strOz_Umaban & ":" & strOz_Umaban & " OZ =" & dlbOz_Odds & " OZSAOZ =" & dblOZSA, Nothing)


                                    With pFpRead
                                        ' The new row is always the last one, so RowCount - 1
                                        ' addresses it and RowCount - 2 the row before it.
                                        .RowCount = .RowCount + 1
                                        ' Column 25 stores pintLoopRow, which ties the output row
                                        ' to the job row whose column 27 this call rewrites.
                                        .SetValue(.RowCount - 1, 0, pstrGrop)
                                        .SetValue(.RowCount - 1, 1, strHandle)
                                        .SetValue(.RowCount - 1, 2, strKumi)
                                        .SetValue(.RowCount - 1, 5, strOz_Umaban)
                                        .SetValue(.RowCount - 1, 4, short_Ninki) '人気テーブル
                                        .SetValue(.RowCount - 1, 6, dlbOz_Odds)
                                        .SetValue(.RowCount - 1, 3, "-対象")
                                        .SetValue(.RowCount - 1, 8, intLineID)
                                        .SetValue(.RowCount - 1, 25, pintLoopRow)
                                        ' Odds of 1 or less would make the divisor zero or
                                        ' negative. This branch sets the value to 0 instead, which
                                        ' sends the stake to the line-amount fallback below.
                                        If dlbOz_Odds > 1 Then
                                            ' Worked example: cumulative stake 10000, column 22
                                            ' value 0, line amount 1000 and odds 3 give 130 + 500
                                            ' = 630. Divided by 100 that is 6.3, the ceiling is 7,
                                            ' and the stake is 700.
                                            work_1000kin = ((lngLineData + lngdataid) * 0.013) + (intLineID / (dlbOz_Odds - 1)) 'np0
                                        Else
                                            work_1000kin = 0
                                        End If
                                        ' Dividing by 100, taking the Ceiling and multiplying by
                                        ' 100 rounds the stake up to the next multiple of 100: 630
                                        ' becomes 700, while 600 stays at 600.
                                        work_1000kin = work_1000kin / 100

                                        ' A zero or negative result falls back to the line amount
                                        ' times 100. Line amount 3 gives 300.
                                        If work_1000kin <= 0 Then
                                            work_1000kin = intLineID
                                            work_1000kin = Math.Ceiling(work_1000kin)
                                            work_1000kin = work_1000kin * 100
                                        Else
                                            work_1000kin = Math.Ceiling(work_1000kin)
                                            work_1000kin = work_1000kin * 100
                                        End If

                                        ' Any stake at or below 100 is raised to 100, so every
                                        ' appended row carries at least one 100 unit.
                                        If work_1000kin <= 100 Then
                                            work_1000kin = 100
                                        End If
                                        ' The first row of the output table has no earlier row to
                                        ' carry from. It takes the job row's cumulative stake and
                                        ' writes the same value back to column 27.
                                        If (.RowCount - 1) < 1 Then
                                            .SetValue(.RowCount - 1, 9, lngLineData)
                                            ' The stake is already a whole multiple of 100 at this
                                            ' point, so this rounding leaves it unchanged.
                                            .SetValue(.RowCount - 1, 12, Math.Round(work_1000kin, 0, MidpointRounding.AwayFromZero)) 'xhokenmoney
                                            frm_Race.spr_job.ActiveSheet.SetValue(pintLoopRow, 27, lngLineData)
                                            ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "PaySet-RowCount0累計賭金 " & CStr(lngLineData) & " 賭金:" & work_1000kin, Nothing)
                                        ' Group membership is judged only by adjacency. A row
                                        ' whose group equals the row just above carries that row's
                                        ' column 9 forward, and column 12 becomes a running sum of
                                        ' stakes across the consecutive rows. The carried value is
                                        ' written back to column 27 of the job row.
                                        ElseIf .GetValue(.RowCount - 2, 0) = .GetValue(.RowCount - 1, 0) Then
                                            sngLneLen = .GetValue(.RowCount - 2, 9)
                                            .SetValue(.RowCount - 1, 9, sngLneLen)
                                            ' Worked example: a previous column 12 of 300 and a
                                            ' new stake of 200 give 500. The last row of a run of
                                            ' one group therefore holds the total of that run.
                                            .SetValue(.RowCount - 1, 12, work_1000kin + .GetValue(.RowCount - 2, 12)) 'xhokenmoney
                                            frm_Race.spr_job.ActiveSheet.SetValue(pintLoopRow, 27, sngLneLen)
                                            ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "PaySet-G=累計賭金  " & CStr(lngLineData) & " 賭金:" & work_1000kin + .GetValue(.RowCount - 2, 12) & " GR-2=" & .GetValue(.RowCount - 2, 0) & " GR-1=" & .GetValue(.RowCount - 1, 0), Nothing)
                                        Else
                                            ' When the previous row belongs to another group, the
                                            ' chain restarts just as it does for the first row:
                                            ' the job row's cumulative stake goes into column 9
                                            ' and a new sum starts in column 12.
                                            .SetValue(.RowCount - 1, 9, lngLineData)
                                            .SetValue(.RowCount - 1, 12, Math.Round(work_1000kin, 0, MidpointRounding.AwayFromZero)) 'xhokenmoney
                                            frm_Race.spr_job.ActiveSheet.SetValue(pintLoopRow, 27, lngLineData)
                                            ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "PaySet-G<>累計賭金 " & CStr(lngLineData) & " 賭金:" & plngMoney & " GR-2=" & .GetValue(.RowCount - 2, 0) & " GR-1=" & .GetValue(.RowCount - 1, 0), Nothing)
                                        End If
                                        ' The column 22 value from the job row is stored
                                        ' unchanged, with no rounding.
                                        .SetValue(.RowCount - 1, 10, lngdataid)

                                        ' On this minus side, column 11 holds the caller's amount,
                                        ' rounded half away from zero, so 2.5 becomes 3. Plus rows
                                        ' put the computed stake in this column instead.
                                        .SetValue(.RowCount - 1, 11, Math.Round(plngMoney, 0, MidpointRounding.AwayFromZero)) 'xhokenmoney

                                        ' Every appended row starts with the status text "未定", on
                                        ' both sides.
                                        .SetValue(.RowCount - 1, 18, "未定")
                                        ' Column 20 holds the stake as a negative amount, an
                                        ' outflow.
                                        .SetValue(.RowCount - 1, 20, plngMoney * (-1))
                                        ' The race number and place code come from the parameters,
                                        ' not from the job sheet.
                                        .SetValue(.RowCount - 1, 22, pintRace)
                                        .SetValue(.RowCount - 1, 23, pstrBasho)      '場所コード

                                        .SetValue(.RowCount - 1, 19, strTekiyouSum) '的中時合計用
                                        ' When the job row is flagged new, its column 24 value
                                        ' goes into both the inline row and column fields.
                                        ' Otherwise both fields are 0.
                                        If strNew = "ON" Then
                                            .SetValue(.RowCount - 1, 15, "ON")
                                            .SetValue(.RowCount - 1, 16, intOrgRow) 'インライン挿入行
                                            .SetValue(.RowCount - 1, 17, intOrgCol) 'インライン挿入列
                                        Else
                                            .SetValue(.RowCount - 1, 15, "OFF") 'flg_StartLineInline
                                            .SetValue(.RowCount - 1, 16, 0)
                                            .SetValue(.RowCount - 1, 17, 0)
                                        End If

                                        ' The payout figure is plngMoney times the row's odds: for
                                        ' example 300 at odds 4.5 gives 1350. Now appends the
                                        ' local date and time.
                                        strMessage = pstrBasho & " " & pintRace & "R " & strKumi & " 買い目は" & strOz_Umaban & " 賭金は " & plngMoney & "円です。"
                                        strMessage = strMessage & "利益金額= " & lngdataid & " OZ = " & dlbOz_Odds & "的中時金額=" & plngMoney * dlbOz_Odds & " " & Now
                                    End With

                                    ' Every row matching group, column 4 and handle is debited,
                                    ' not just the first. The total in column 8 is a Long, so a
                                    ' fractional plngMoney is rounded to even when stored.
                                    With FpSpread1.ActiveSheet
                                        ' The job sheet's columns 8 and 10 are read again for
                                        ' every row rather than taken from locals. The loop has no
                                        ' early exit, so it always walks the whole of FpSpread1.
                                        For intLoop = 0 To .RowCount - 1
                                            ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "subPayset- FpSpread1 グループ" & pstrGrop & ":" & .GetValue(intLoop, 0), Nothing)
                                            If .GetValue(intLoop, 0) = pstrGrop Then
                                                If frm_Race.spr_job.ActiveSheet.GetValue(pintLoopRow, 8) = .GetValue(intLoop, 4) Then
                                                    If frm_Race.spr_job.ActiveSheet.GetValue(pintLoopRow, 10) = .GetValue(intLoop, 3) Then
                                                        ' The cell is converted to Long on assignment, so a
                                                        ' fractional total in column 8 is rounded before the
                                                        ' debit is applied.
                                                        lngSumMony = .GetValue(intLoop, 8)
                                                        ' Worked example: a total of 5000 and plngMoney of
                                                        ' 300 give 4700. Two matching rows are each lowered
                                                        ' by the full 300.
                                                        lngSumMony = lngSumMony + (plngMoney * (-1))
                                                        .SetValue(intLoop, 8, lngSumMony)
                                                        ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "subPayset " & pstrGrop & ":" & pstrBasho & ":" & strHandle & " " & intLoop & ":" & lngSumMony, Nothing)
                                                    End If
                                                End If
                                            End If
                                        Next
                                    End With
                                End If
                            Else '高目情報出力

                                ' This is the same two-character rewrite as on the minus side. It
                                ' has to run before the comparison with pstrUmban, because that
                                ' value uses the "a-b" form.
                                If strKumi = "枠連" Then
                                    strOz_Umaban = strOz_Umaban.Substring(0, 1) & "-" & strOz_Umaban.Substring(1, 1)
                                End If

                                ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "対象" & dlbOz_Odds & "<" & dblOZSA, Nothing)
                                ' As on the minus side, the target's own combination is excluded
                                ' here and produces no row.
                                If strOz_Umaban <> pstrUmban Then
                                    ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "+ 対象 馬番" & strOz_Umaban & ":" & strOz_Umaban & " OZ =" & dlbOz_Odds & " OZSAOZ =" & dblOZSACB1, Nothing)

                                    With pFpRead
                                        ' The row is appended to the same output table as minus
                                        ' rows, so the two sides share one order, in the order
                                        ' they were scanned.
                                        .RowCount = .RowCount + 1
                                        .SetValue(.RowCount - 1, 0, pstrGrop)
                                        .SetValue(.RowCount - 1, 1, strHandle)
                                        .SetValue(.RowCount - 1, 2, strKumi)
                                        .SetValue(.RowCount - 1, 5, strOz_Umaban)
                                        .SetValue(.RowCount - 1, 4, short_Ninki) '人気テーブル
                                        .SetValue(.RowCount - 1, 6, dlbOz_Odds)
                                        ' Column 3 tells plus rows from minus rows. The plus label
                                        ' has a space after the sign and the minus label does not,
                                        ' so an exact text comparison has to use each form as
                                        ' written.
                                        .SetValue(.RowCount - 1, 3, "+ 対象")
                                        .SetValue(.RowCount - 1, 8, intLineID)
                                        .SetValue(.RowCount - 1, 25, pintLoopRow)
                                        If dlbOz_Odds > 1 Then
                                            ' Worked example: cumulative stake 1000, column 22
                                            ' value 500, line amount 200 and odds 5 give 19.5 + 50
                                            ' = 69.5. That becomes 0.695 after dividing by 100, a
                                            ' ceiling of 1, and a stake of 100.
                                            work_1000kin = ((lngLineData + lngdataid) * 0.013) + (intLineID / (dlbOz_Odds - 1)) 'np0
                                        Else
                                            work_1000kin = 0
                                        End If
                                        work_1000kin = work_1000kin / 100

                                        ' The fallback is the same as on the minus side: a zero or
                                        ' negative result becomes the line amount rounded up and
                                        ' times 100.
                                        If work_1000kin <= 0 Then
                                            work_1000kin = intLineID
                                            work_1000kin = Math.Ceiling(work_1000kin)
                                            work_1000kin = work_1000kin * 100
                                        Else
                                            work_1000kin = Math.Ceiling(work_1000kin)
                                            work_1000kin = work_1000kin * 100
                                        End If
                                        ' The floor of 100 is the same as on the minus side, so no
                                        ' plus row carries a stake below 100.
                                        If work_1000kin <= 100 Then
                                            work_1000kin = 100
                                        End If
                                        ' The chain test looks only at the row just above,
                                        ' whatever its side. Minus and plus rows of one group that
                                        ' lie next to each other therefore share a single running
                                        ' sum in column 12.
                                        If (.RowCount - 1) < 1 Then
                                            .SetValue(.RowCount - 1, 9, lngLineData)
                                            .SetValue(.RowCount - 1, 12, Math.Round(work_1000kin, 0, MidpointRounding.AwayFromZero)) 'xhokenmoney
                                            frm_Race.spr_job.ActiveSheet.SetValue(pintLoopRow, 27, lngLineData)
                                            ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "PaySet+RowCount0累計賭金 " & lngLineData & " 賭金:" & work_1000kin, Nothing)
                                        ElseIf .GetValue(.RowCount - 2, 0) = .GetValue(.RowCount - 1, 0) Then
                                            sngLneLen = .GetValue(.RowCount - 2, 9)
                                            .SetValue(.RowCount - 1, 9, sngLneLen)
                                            .SetValue(.RowCount - 1, 12, work_1000kin + .GetValue(.RowCount - 2, 12)) 'xhokenmoney
                                            frm_Race.spr_job.ActiveSheet.SetValue(pintLoopRow, 27, sngLneLen)
                                            ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "PaySet+累計賭金 " & CStr(lngLineData) & " 賭金:" & work_1000kin + .GetValue(.RowCount - 2, 12) & " GR-2=" & (.GetValue(.RowCount - 2, 0)) & " GR-1=" & (.GetValue(.RowCount - 1, 0)), Nothing)
                                        Else
                                            .SetValue(.RowCount - 1, 9, lngLineData)
                                            .SetValue(.RowCount - 1, 12, Math.Round(work_1000kin, 0, MidpointRounding.AwayFromZero)) 'xhokenmoney
                                            frm_Race.spr_job.ActiveSheet.SetValue(pintLoopRow, 27, lngLineData)
                                            ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "PaySet+累計賭金 " & CStr(lngLineData) & " 賭金:" & plngMoney & " GR-2=" & (.GetValue(.RowCount - 2, 0)) & " GR-1=" & (.GetValue(.RowCount - 1, 0)), Nothing)
                                        End If
                                        .SetValue(.RowCount - 1, 10, lngdataid)
                                        ' Unlike the minus side, column 11 here gets the computed
                                        ' stake, not the caller's amount.
                                        .SetValue(.RowCount - 1, 11, Math.Round(work_1000kin, 0, MidpointRounding.AwayFromZero)) 'xhokenmoney
                                        .SetValue(.RowCount - 1, 18, "未定")
                                        ' Column 20 still takes the caller's amount as a negative
                                        ' figure, not the computed stake, so columns 11 and 20 can
                                        ' differ in size on plus rows.
                                        .SetValue(.RowCount - 1, 20, plngMoney * (-1))
                                        .SetValue(.RowCount - 1, 22, pintRace)      'レース番号
                                        .SetValue(.RowCount - 1, 23, pstrBasho)      '場所コード
                                        '的中用レコードセットし　的中時再送信待機テーブルに記録する
                                        .SetValue(.RowCount - 1, 19, strTekiyouSum)

                                        ' The inline flag handling matches the minus side: only
                                        ' "ON" copies the column 24 value into columns 16 and 17.
                                        If strNew = "ON" Then
                                            .SetValue(.RowCount - 1, 15, "ON")
                                            .SetValue(.RowCount - 1, 16, intOrgRow) 'インライン挿入行
                                            .SetValue(.RowCount - 1, 17, intOrgCol) 'インライン挿入列
                                        Else
                                            .SetValue(.RowCount - 1, 15, "OFF") 'flg_StartLineInline
                                            .SetValue(.RowCount - 1, 16, 0)
                                            .SetValue(.RowCount - 1, 17, 0)
                                        End If
                                        strMessage = pstrBasho & " " & pintRace & "R " & strKumi & " 買い目は" & strOz_Umaban & " 賭金は " & plngMoney & "円です。"
                                        strMessage = strMessage & "利益金額= " & lngdataid & " OZ = " & dlbOz_Odds & "的中時金額=" & plngMoney * dlbOz_Odds & " " & Now
                                    End With

                                    ' Same debit as the minus side. Each appended plus row lowers
                                    ' the group total in column 8 by plngMoney.
                                    With FpSpread1.ActiveSheet
                                        ' The match rules are the same as on the minus side: group
                                        ' in column 0, job column 8 against column 4, and job
                                        ' column 10 against column 3.
                                        For intLoop = 0 To .RowCount - 1
                                            ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "subPayset+ FpSpread1 グループ" & pstrGrop & ":" & .GetValue(intLoop, 0), Nothing)
                                            If .GetValue(intLoop, 0) = pstrGrop Then
                                                If frm_Race.spr_job.ActiveSheet.GetValue(pintLoopRow, 8) = .GetValue(intLoop, 4) Then
                                                    If frm_Race.spr_job.ActiveSheet.GetValue(pintLoopRow, 10) = .GetValue(intLoop, 3) Then
                                                        lngSumMony = .GetValue(intLoop, 8)
                                                        lngSumMony = lngSumMony + (plngMoney * (-1))
                                                        .SetValue(intLoop, 8, lngSumMony)
                                                        ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "PAYSET " & pstrGrop & ":" & pstrBasho & ":" & strHandle & " " & intLoop & ":" & lngSumMony, Nothing)
                                                    End If
                                                End If
                                            End If
                                        Next
                                    End With
                                End If
                            End If

                        Else
                            ' The first row above the upper edge ends the scan. Rows after it are
                            ' never examined, even if their odds lie inside the window.
                            Exit For
                        End If
                    End If
                Next intRow2
            End With

        Catch ex As Exception
            ' Rows already appended and totals already debited before the error stay in place.
            ' Nothing is rolled back.
            MessageBox.Show("エラー発生 :" & Err.Description)
            ' MessageBox.Show blocks until it is closed, so this log entry is written only after
            ' the user dismisses the box.
            ML.ML.pfnc_ErrLog(Err.Description, "PAYSET ")
        End Try

    End Sub

#End Region

End Class
