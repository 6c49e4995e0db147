' Marks finished bet groups on two grids and works out stakes for a group that holds several bets.
' The four END routines scan the race job sheet from a given row and the main grid from its first
' row. Rows are matched by group, or by group plus condition, and each match gets an end marker
' and a loss (損) or gain (得) tag with matching colours. sub_TotalPayment sorts a bet sheet by
' columns 0, 1 and 6 and finds the block of rows for one group. For a block of more than one row
' it calls sub_BetHenKAN to fill column 7 and then sub_Mebius to size each row's stake. A lone row
' just has column 6 copied into column 7.
Imports ADODB
Imports FarPoint.Win.Spread.UpdateMode
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tags rows of group pstrGROUP as ended with a loss. In the race job sheet the group is read
    ''' from column 9, and matching rows get "終了" in column 2 and "損G" in column 3. In the main grid
    ''' the group is read from column 0, and matching rows get the same text in columns 6 and 7.
    ''' </summary>
    Private Sub sub_Group_END(ByVal pstrGROUP As String, ByVal pintLoopRow As Short)
        Dim intROW As Short
        Dim intCOL As Short
        'レース終了
        Dim FpRead As FarPoint.Win.Spread.SheetView
        FpRead = frm_Race.spr_job.ActiveSheet
        ' Only race sheet rows at or after pintLoopRow are checked, so matching rows above it keep
        ' their current marks; the main grid below is always scanned from row 0.
        For intROW = pintLoopRow To FpRead.RowCount - 1
            If FpRead.GetValue(intROW, 9) = pstrGROUP Then
                FpRead.SetValue(intROW, 2, "終了")
                FpRead.Cells(intROW, 2).BackColor = Color.Red
                FpRead.Cells(intROW, 2).ForeColor = Color.Black
                FpRead.SetValue(intROW, 3, "損G")
                FpRead.Cells(intROW, 3).BackColor = Color.LightSteelBlue
            End If
        Next
        FpRead = Nothing
        With Me.FpSpread1.ActiveSheet
            For intROW = 0 To .RowCount - 1
                If .GetValue(intROW, 0) = pstrGROUP Then
                    .SetValue(intROW, 6, "終了")
                    .Cells(intROW, 6).BackColor = Color.Red
                    .SetValue(intROW, 7, "損G")
                    .Cells(intROW, 7).BackColor = Color.LightSteelBlue
                End If
            Next intROW
        End With
    End Sub
    ''' <summary>
    ''' Same scan as sub_Group_END, but the tag is the gain mark "得G" on a GreenYellow background
    ''' instead of "損G" on LightSteelBlue.
    ''' </summary>
    Private Sub sub_getGroup_END(ByVal pstrGROUP As String, ByVal pintLoopRow As Short)
        Dim intROW As Short
        Dim intCOL As Short
        'レース終了
        Dim FpRead As FarPoint.Win.Spread.SheetView
        FpRead = frm_Race.spr_job.ActiveSheet
        For intROW = pintLoopRow To FpRead.RowCount - 1
            If FpRead.GetValue(intROW, 9) = pstrGROUP Then
                FpRead.SetValue(intROW, 2, "終了")
                FpRead.Cells(intROW, 2).BackColor = Color.Red
                FpRead.Cells(intROW, 2).ForeColor = Color.Black
                FpRead.SetValue(intROW, 3, "得G")
                FpRead.Cells(intROW, 3).BackColor = Color.GreenYellow
            End If
        Next
        FpRead = Nothing
        With Me.FpSpread1.ActiveSheet
            For intROW = 0 To .RowCount - 1
                If .GetValue(intROW, 0) = pstrGROUP Then
                    .SetValue(intROW, 6, "終了")
                    .Cells(intROW, 6).BackColor = Color.Red
                    .SetValue(intROW, 7, "得G")
                    .Cells(intROW, 7).BackColor = Color.GreenYellow
                End If
            Next intROW
        End With
    End Sub
    ''' <summary>
    ''' Like sub_Group_END, but a row must also match pstrJoken in column 10 (column 3 of the main grid), and it is tagged "損J".
    ''' </summary>
    Private Sub sub_Joken_END(ByVal pstrGROUP As String, ByVal pintLoopRow As Short, ByVal pstrJoken As String)
        Dim intROW As Short
        Dim intCOL As Short
        'レース終了
        Dim FpRead As FarPoint.Win.Spread.SheetView
        FpRead = frm_Race.spr_job.ActiveSheet
        For intROW = pintLoopRow To FpRead.RowCount - 1
            If FpRead.GetValue(intROW, 9) = pstrGROUP AndAlso FpRead.GetValue(intROW, 10) = pstrJoken Then
                FpRead.SetValue(intROW, 2, "終了")
                FpRead.Cells(intROW, 2).BackColor = Color.Red
                FpRead.Cells(intROW, 2).ForeColor = Color.Black
                FpRead.SetValue(intROW, 3, "損J")
                FpRead.Cells(intROW, 3).BackColor = Color.LightSteelBlue
            End If
        Next
        FpRead = Nothing
        With Me.FpSpread1.ActiveSheet
            For intROW = 0 To .RowCount - 1
                ' The main grid holds the condition name in column 3 (column 10 there is 取得時間).
                If .GetValue(intROW, 0) = pstrGROUP AndAlso .GetValue(intROW, 3) = pstrJoken Then
                    .SetValue(intROW, 6, "終了")
                    .Cells(intROW, 6).BackColor = Color.Red
                    .SetValue(intROW, 7, "損J")
                    .Cells(intROW, 7).BackColor = Color.LightSteelBlue
                End If
            Next intROW
        End With
    End Sub
    ''' <summary>
    ''' Gain counterpart of sub_Joken_END: it matches on group and condition the same way, writes
    ''' "得J" on GreenYellow, and on the race sheet also sets the tag cell's text to black.
    ''' </summary>
    Private Sub sub_getJoken_END(ByVal pstrGROUP As String, ByVal pintLoopRow As Short, ByVal pstrJoken As String)
        Dim intROW As Short
        Dim intCOL As Short
        'レース終了
        Dim FpRead As FarPoint.Win.Spread.SheetView
        FpRead = frm_Race.spr_job.ActiveSheet
        For intROW = pintLoopRow To FpRead.RowCount - 1
            If FpRead.GetValue(intROW, 9) = pstrGROUP AndAlso FpRead.GetValue(intROW, 10) = pstrJoken Then
                FpRead.SetValue(intROW, 2, "終了")
                FpRead.Cells(intROW, 2).BackColor = Color.Red
                FpRead.Cells(intROW, 2).ForeColor = Color.Black
                FpRead.SetValue(intROW, 3, "得J")
                FpRead.Cells(intROW, 3).BackColor = Color.GreenYellow
                FpRead.Cells(intROW, 3).ForeColor = Color.Black
            End If
        Next
        FpRead = Nothing
        With Me.FpSpread1.ActiveSheet
            For intROW = 0 To .RowCount - 1
                If .GetValue(intROW, 0) = pstrGROUP AndAlso .GetValue(intROW, 3) = pstrJoken Then
                    .SetValue(intROW, 6, "終了")
                    .Cells(intROW, 6).BackColor = Color.Red
                    .SetValue(intROW, 7, "得J")
                    .Cells(intROW, 7).BackColor = Color.GreenYellow
                End If
            Next intROW
        End With
    End Sub

    ''' <summary>
    ''' Finds the rows of group pstrGrup in PFpRead and decides how column 7 is filled. With two or
    ''' more rows it raises column 7 and computes stakes through sub_BetHenKAN and sub_Mebius. With
    ''' one row it copies column 6 to column 7.
    ''' </summary>
    Private Sub sub_TotalPayment(ByVal PFpRead As FarPoint.Win.Spread.SheetView, ByVal pstrGrup As String)
        '記録する
        Dim flgさか As Boolean
        Dim intCnt As Integer = 0
        Dim intROW As Short
        Dim intROWENd As Short
        Dim FpRead As FarPoint.Win.Spread.SheetView
        Try
            'さかさま
            FpRead = PFpRead
            '複数投票メビウスでおかしくなるケースの修正
            '手順： 昇順ソート後、レースの最初のレースまでROWをスキップ。そして現在予定している投票のレースが続く間数える
            Dim sorts(2) As FarPoint.Win.Spread.SortInfo
            sorts(0) = New FarPoint.Win.Spread.SortInfo(0, True)
            sorts(1) = New FarPoint.Win.Spread.SortInfo(1, True)
            sorts(2) = New FarPoint.Win.Spread.SortInfo(6, True)
            ' FpRead refers to the same SheetView as PFpRead, so this sort reorders the caller's
            ' sheet. The row indexes found below are only valid for this sorted order.
            FpRead.SortRows(0, FpRead.RowCount, sorts)
            Application.DoEvents()
            ' Leaves intROW on the first row of the group. If no row matches, intROW ends at
            ' RowCount, so the counting loop below runs over no rows and nothing is written.
            For intROW = 0 To FpRead.RowCount - 1
                If FpRead.GetValue(intROW, 0) = pstrGrup Then
                    Exit For
                End If
            Next

            ' Stops on the first row after the block whose group differs, so intROWENd lands one
            ' past the block. If the block runs to the last row, or the loop does not run at all,
            ' the counter ends past the end, and the clamp below brings it back to the last row.
            For intROWENd = intROW + 1 To FpRead.RowCount - 1
                If FpRead.GetValue(intROWENd, 0) <> pstrGrup Then
                    Exit For
                End If
            Next
            If intROWENd > FpRead.RowCount - 1 Then
                intROWENd = FpRead.RowCount - 1
            End If

            ' With at most one row nothing can be combined. A single row gets column 6 copied into
            ' column 7 without any check of its group.
            If FpRead.RowCount > 1 Then
                Dim strGRUP As String
                Dim intIDX As Integer
                strGRUP = pstrGrup
                ' Walks the block plus the row after it. Example: group "A" sits in rows 2 to 4
                ' and row 5 is "B". Rows 2, 3 and 4 raise intCnt to 3 and set the flag. Row 5
                ' takes the Else branch, which calls sub_BetHenKAN over rows 2 to 5 and sub_Mebius
                ' with first row 5 - 3 = 2 and count 3.
                For intIDX = intROW To intROWENd

                    If FpRead.GetValue(intIDX, 0) = strGRUP Then
                        'カウントアップ
                        intCnt = intCnt + 1
                        If intCnt > 1 Then
                            flgさか = True
                        End If
                    Else                     'テーブルコードが違う場合
                        If flgさか Then
                            If intCnt > 1 Then
                                '記録する
                                ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "複数投票メビウス" & intCnt, "Debug" & Now)
                                sub_BetHenKAN(FpRead, strGRUP, intCnt, intROW, intROWENd)
                                ' intIDX is the first row past the block, so intIDX - intCnt is
                                ' the block's first row. sub_Mebius reads that row's column 7 to
                                ' set the payout total.
                                sub_Mebius(FpRead, strGRUP, intIDX - intCnt, intCnt)
                                'カウント初期化
                                flgさか = False
                                intCnt = 0
                                strGRUP = FpRead.GetValue(intIDX, 0)
                            Else
                                FpRead.SetValue(intIDX, 7, FpRead.GetValue(intIDX, 6))
                                MsgBox(FpRead.GetValue(intIDX, 6))
                            End If
                        End If
                        ' Sets the group being compared to the value in row 0 of the sorted sheet.
                        strGRUP = FpRead.GetValue(0, 0)
                    End If
                Next intIDX
                ' Covers a block that ends on the last row, where no differing row reached the
                ' branch above. The For loop leaves intIDX at intROWENd + 1, so intIDX - intCnt is
                ' still the block's first row. If the block holds exactly one row, that row gets
                ' column 6 copied into column 7 instead.
                If flgさか Then
                    '最後の行の場合
                    ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "複数投票メビウス" & intCnt, "Debug" & Now)
                    sub_BetHenKAN(FpRead, strGRUP, intCnt, intROW, intROWENd)
                    sub_Mebius(FpRead, strGRUP, intIDX - intCnt, intCnt)
                    'カウント初期化
                    flgさか = False
                    intCnt = 0
                    strGRUP = FpRead.GetValue(intIDX - 1, 0)
                ElseIf intCnt = 1 Then
                    '複数投票なし
                    FpRead.SetValue(intROW, 7, FpRead.GetValue(intROW, 6))
                End If
            Else
                If FpRead.RowCount = 0 Then
                Else
                    FpRead.SetValue(0, 7, FpRead.GetValue(0, 6))
                End If

            End If
            Application.DoEvents()
            FpRead = Nothing
        Catch ex As Exception
            ' An error is shown and logged. The sheet keeps whatever sorting and writes were done
            ' before the failure.
            MsgBox("sub_TotalPayment " & Err.Description)
            ML.ML.pfnc_ErrLog(Err.Description, "sub_TotalPayment ")
        End Try
    End Sub
    ''' <summary>
    ''' For rows of the group from pintStRow through pintEndRow, sets column 7 to the larger of
    ''' column 6 and pintBet. sub_TotalPayment passes the number of rows in the block as pintBet.
    ''' Example: in a three-row block, 1.8 in column 6 becomes 3 in column 7, while 5.2 is copied
    ''' unchanged. The end row may belong to another group, and the group test skips it.
    ''' </summary>
    Private Sub sub_BetHenKAN(ByVal PFpRead As FarPoint.Win.Spread.SheetView, ByVal pstrGrouNo As String, ByVal pintBet As Short, ByVal pintStRow As Short, ByVal pintEndRow As Short)
        Dim intROW As Short
        Try
            With PFpRead
                For intROW = pintStRow To pintEndRow
                    If pstrGrouNo = .GetValue(intROW, 0) Then
                        If .GetValue(intROW, 6) < pintBet Then
                            .SetValue(intROW, 7, pintBet)
                        Else
                            .SetValue(intROW, 7, .GetValue(intROW, 6))
                        End If
                    End If

                Next
            End With
        Catch ex As Exception
            MsgBox("sub_BetHenKAN " & Err.Description)
            ML.ML.pfnc_ErrLog(Err.Description, "sub_BetHenKAN ")
        End Try
    End Sub
    ''' <summary>
    ''' Computes stakes for the rows of pstrGroup from their column 7 values and writes them to
    ''' columns 11 and 12. Column 9 holds a running total, column 13 the ratio sum and column 14 the
    ''' payout total. The first group row in sort order is the reference row. Its stake covers
    ''' columns 9 and 10 times 1.3, and every other row's stake is the payout total divided by that
    ''' row's column 7.
    ''' </summary>
    Private Sub sub_Mebius(ByVal PFpRead As FarPoint.Win.Spread.SheetView, ByVal pstrGroup As String, ByVal pintGroupRow As Short, ByVal pintBet As Int32)
        Dim dblSum2 As Double = 0 'SUM2
        Dim dblMebius As Double = 0
        Dim dblmebiusMin As Double = 0
        Dim dblJohyouKake As Double = 0
        Dim dblBetSUM As Double = 0
        Dim dblMoney As Double = 0 'その他の馬券の投資金額
        Dim dblORIGIN As Double = 0
        Dim FpRead As FarPoint.Win.Spread.SheetView
        Dim intROW As Short
        Dim intROW_PLUS As Short
        Try
            '記録する
            ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtInit, Nothing, "sub_Mebius :" & pstrGroup & ":" & pintGroupRow & ":" & pintBet, Nothing)
            'さかさま
            FpRead = PFpRead
            Dim sorts(2) As FarPoint.Win.Spread.SortInfo
            sorts(0) = New FarPoint.Win.Spread.SortInfo(0, True)
            sorts(1) = New FarPoint.Win.Spread.SortInfo(1, True)
            sorts(2) = New FarPoint.Win.Spread.SortInfo(6, True)
            ' Re-sorts with the same keys that sub_TotalPayment used before any row is read.
            FpRead.SortRows(0, FpRead.RowCount, sorts)
            'まず一番オッズが低いものを調べる
            For intROW = 0 To FpRead.RowCount - 1
                If FpRead.GetValue(intROW, 0) = pstrGroup Then
                    ' The first group row in sort order gives the reference value. intROW keeps
                    ' that row for the ratio loop that follows.
                    dblmebiusMin = Val(FpRead.GetValue(intROW, 7))
                    Exit For
                End If
            Next
            ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "一番低いオッズ " & dblmebiusMin, Nothing)
            '再度投資比率を算出し、加算
            For intROW_PLUS = intROW + 1 To FpRead.RowCount - 1
                '仮の払い戻し＝ゼロの場合は飛ばす
                If _
                FpRead.GetValue(intROW_PLUS, 0) = pstrGroup _
                AndAlso Val(FpRead.GetValue(intROW_PLUS, 7)) <> 0 _
                Then
                    ' Example: reference value 2 with later values 4 and 5 gives 2/4 + 2/5 = 0.9.
                    ' Rows whose value is 0 are skipped to avoid dividing by zero.
                    dblMebius = dblmebiusMin / Val(FpRead.GetValue(intROW_PLUS, 7))
                    '記録する
                    ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "一番低いオッズを-他のオッズで割" & dblMebius, Nothing)
                    dblJohyouKake = dblJohyouKake + dblMebius
                End If
            Next
            '記録する
            ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "これらすべてを足す " & dblJohyouKake, Nothing)
            ' Adding 1 stands for the reference row's own ratio (reference value divided by
            ' itself). In the example the sum becomes 1.9.
            dblJohyouKake = dblJohyouKake + 1
            '記録する
            ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "さらに1を足す " & dblJohyouKake, Nothing)
            'SUM2以外の表示項目を計算したのちに、SUM2を定義
            For intROW = 0 To FpRead.RowCount - 1
                If FpRead.GetValue(intROW, 0) = pstrGroup Then
                    ' Every row of the group gets the same ratio sum, rounded to two decimals.
                    FpRead.SetValue(intROW, 13, Math.Round(dblJohyouKake, 2, MidpointRounding.AwayFromZero))
                End If
            Next
            For intROW = 0 To FpRead.RowCount - 1
                If FpRead.GetValue(intROW, 0) = pstrGroup Then
                    ' This loop only handles the first group row and then exits. Its stake must
                    ' cover columns 9 and 10 of that row.
                    dblBetSUM = FpRead.GetValue(intROW, 9) + FpRead.GetValue(intROW, 10)
                    '一番低いオッズの馬券の投資金
                    '記録する
                    ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtInit, Nothing, "一番低いオッズの馬券の投資金計算" & dblBetSUM & ":" & Val(FpRead.GetValue(intROW, 7)) & "比率数値=" & dblJohyouKake, Nothing)
                    ' A zero denominator gives a stake of 0, which the 100 minimum below then
                    ' raises to 100. A negative denominator gives a negative stake, which is also
                    ' raised to 100.
                    If Val(FpRead.GetValue(intROW, 7)) - dblJohyouKake = 0 Then
                        dblMoney = 0
                    Else
                        ' Example: columns 9 and 10 sum to 1000, column 7 is 2 and the ratio sum
                        ' is 1.9. That gives 1000 × 1.3 / 0.1 = 13000.
                        dblMoney = dblBetSUM * 1.3 / (Val(FpRead.GetValue(intROW, 7)) - dblJohyouKake)
                    End If

                    If dblMoney < 100 Then
                        '記録する
                        ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "dblMoney " & dblMoney, Nothing)
                        dblMoney = 100
                    End If
                    '記録する
                    ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtInit, Nothing, "損失金×1.3 " & dblBetSUM * 1.3 & "÷（一番低いオッズ" & Val(FpRead.GetValue(intROW, 7)) & "―比率数値）" & dblJohyouKake, Nothing)
                    ' Rounds to the nearest 100 with halves away from zero. For example 1249
                    ' becomes 1200 and 1250 becomes 1300. Here the minimum is applied before
                    ' rounding.
                    dblMoney = dblMoney / 100
                    dblMoney = Math.Round(dblMoney, 0, MidpointRounding.AwayFromZero)
                    dblMoney = dblMoney * 100
                    dblMoney = Math.Round(dblMoney, 0, MidpointRounding.AwayFromZero)
                    '最大払い戻し
                    If FpRead.GetValue(intROW, 15) = "ON" Then
                        ' When column 15 is "ON" and column 16 is below the stake, column 17
                        ' replaces the stake. This runs after the 100 minimum, so it can set a
                        ' smaller value.
                        If FpRead.GetValue(intROW, 16) < dblMoney Then
                            ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "MAXPAY " & FpRead.GetValue(intROW, 16) & ">" & dblMoney & "=" & FpRead.GetValue(intROW, 17), Nothing)
                            dblMoney = FpRead.GetValue(intROW, 17)
                        End If
                        '色を変更
                        FpRead.Cells(intROW, 15).ForeColor = Color.Violet
                    End If
                    FpRead.SetValue(intROW, 11, dblMoney)
                    FpRead.SetValue(intROW, 12, dblMoney)
                    ' Column 9 becomes a running total: the first row's original value plus its
                    ' stake. In the example that is 1000 + 13000 = 14000.
                    dblORIGIN = FpRead.GetValue(intROW, 9)
                    dblORIGIN = dblORIGIN + dblMoney
                    FpRead.SetValue(intROW, 9, dblORIGIN)
                    ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "投資金額:" & dblMoney & "SUM1累計賭金" & dblORIGIN, Nothing)
                    ' Copies the running total to the later group rows. The next loop overwrites
                    ' those rows as it keeps adding stakes.
                    For intROW_PLUS = intROW + 1 To FpRead.RowCount - 1
                        If FpRead.GetValue(intROW_PLUS, 0) = pstrGroup Then
                            FpRead.SetValue(intROW_PLUS, 9, dblORIGIN)
                        End If
                    Next

                    ' The payout total is the stake times column 7 of pintGroupRow, the block's
                    ' first row as counted by the caller. In the example 13000 × 2 = 26000.
                    dblSum2 = dblMoney * Val(FpRead.GetValue(pintGroupRow, 7)) 'SUM2
                    FpRead.SetValue(intROW, 14, dblSum2)
                    '記録する
                    ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtInit, Nothing, "仮の払戻金総額一番低い馬券の投資金×そのオッズ " & dblMoney & ":" & Val(FpRead.GetValue(pintGroupRow, 7)) & "-" & dblSum2, Nothing)
                    ' Exiting leaves intROW on the first group row, so the next loop starts just
                    ' after it.
                    Exit For
                End If
            Next

            ' Every later row gets a stake that would return the same payout total at its own
            ' column 7 value. A row whose value is 0 gets no stake.
            For intROW_PLUS = intROW + 1 To FpRead.RowCount - 1
                If FpRead.GetValue(intROW_PLUS, 0) = pstrGroup Then
                    'その他の馬券の投資金 仮の払戻金総額÷それぞれの馬券のオッズ
                    If Val(FpRead.GetValue(intROW_PLUS, 7)) = 0 Then
                        dblMoney = 0
                    Else
                        ' Example: 26000 / 4 = 6500 and 26000 / 5 = 5200. In this loop the result
                        ' is rounded to hundreds before the 100 minimum is applied.
                        dblMoney = dblSum2 / Val(FpRead.GetValue(intROW_PLUS, 7))
                        dblMoney = dblMoney / 100
                        dblMoney = Math.Round(dblMoney, 0, MidpointRounding.AwayFromZero)
                        dblMoney = dblMoney * 100
                        dblMoney = Math.Round(dblMoney, 0, MidpointRounding.AwayFromZero)
                        '100円未満の時は最小100円
                        If dblMoney < 100 Then
                            '記録する
                            ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "複数dblMoney<100  " & dblMoney, Nothing)
                            dblMoney = 100
                        End If
                    End If
                    '記録する
                    ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "その他の馬券の投資金仮の払戻金総額÷それぞれの馬券のオッズ " & dblSum2 & ":" & Val(FpRead.GetValue(intROW_PLUS, 7)), Nothing)

                    '最大払い戻し
                    If FpRead.GetValue(intROW_PLUS, 15) = "ON" Then
                        If FpRead.GetValue(intROW_PLUS, 16) < dblMoney Then
                            ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "MAXPAY " & FpRead.GetValue(intROW_PLUS, 16) & ">" & dblMoney & "=" & FpRead.GetValue(intROW_PLUS, 17), Nothing)
                            dblMoney = FpRead.GetValue(intROW_PLUS, 17)
                        End If
                        '色を変更
                        FpRead.Cells(intROW_PLUS, 15).ForeColor = Color.Violet
                    End If
                    ' Continues the running total. In the example column 9 becomes 20500 and then
                    ' 25700 on the following rows.
                    dblORIGIN = dblORIGIN + dblMoney
                    FpRead.SetValue(intROW_PLUS, 11, dblMoney)
                    FpRead.SetValue(intROW_PLUS, 9, dblORIGIN)
                    FpRead.SetValue(intROW_PLUS, 12, dblMoney)
                    '記録する
                    ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "投資金額:" & dblMoney & "SUM2累計賭金" & dblORIGIN, Nothing)
                End If
            Next

            FpRead = Nothing
        Catch ex As Exception
            MsgBox("sub_Mebius " & Err.Description)
            ML.ML.pfnc_ErrLog(Err.Description, "sub_Mebius ")
        End Try
    End Sub

End Class
