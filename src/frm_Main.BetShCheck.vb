' Decides whether one bet row has hit against a race result, and spreads the outcome across three
' grids: the bet sheet passed in, the active sheet of frm_Race.spr_job (the race sheet) and the
' active sheet of FpSpread1. Rows in the other two sheets are found by matching group, venue and
' race number or description columns, and their status text, colours and running totals are then
' rewritten. On a hit, the payout is scaled by the stake column and subtracted from the cumulative
' totals, which may call sub_getJoken_END or sub_getGroup_END; on a miss, only status labels
' change. A separate button handler loads IPAT login fields from the registry into frm_Ipat and
' shows that form modally.
Option Strict Off
Option Explicit On

Imports JRAKJGET.ML.ML
Imports JRAKJGET.G_DEF.G_DEF
Imports VB = Microsoft.VisualBasic
Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    '######################################################
    '的中CHECKロジック
    '引き数：pFpRead       :的中CHK中FpSpread
    '        pstrUMBan     :的中判定馬CODE
    '        pintNinki      :単勝人気
    '        plngPay        :払戻金
    '        pintHraRace   :払いRACE
    '        pintRow       :的中判定中行
    '        pstrBasho     :払戻対象CODE場所
    '        pboStop       :終了フラグ
    '        pstrShiki      :How式
    '######################################################
    Private Sub sub_BetShCheck(ByVal pFpRead As FarPoint.Win.Spread.SheetView, _
                               ByVal pstrUMban As String, ByVal pintNinki As Short, _
                               ByVal plngPay As Long, ByRef pintHraRace As Short, ByVal pintRow As Short, ByVal pstrBasho As String, _
                               ByRef pboStop As Boolean, ByRef dblReturn As Double, ByRef dblGetMoney As Double, ByVal pstrShiki As String)
        ' Every exception is caught below, including a failed CShort or CLng on a blank or
        ' non-numeric cell. Callers therefore get no error, and may find some cells and ByRef
        ' outputs already updated while others are not.
        Try
            Dim int_Ninki As Short
            Dim str_Class As String
            Dim curMuch As Double 'INPUT 金額
            Dim dblCutKin As Double '条件切り金額
            ' Holds a row index into the race sheet, read from column 25 of the bet row.
            Dim lng_InputCnt As Long
            Dim dblCutKin_Group As Double '切り金
            Dim dblGrKin As Double '損益金
            Dim int_count As Integer
            Dim int_count3 As Integer
            Dim int_count4 As Integer
            Dim str_Umban As String
            Dim int_Row As Short
            Dim int_Row2 As Short
            Dim int_Row3 As Integer
            Dim int_count6 As Integer
            Dim int_count_I As Short

            With pFpRead
                Call pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, "的中CHECK" & pstrShiki & ":" & .GetValue(pintRow, 0) & _
                                        ":" & .GetValue(pintRow, 5) & "<=>" & pstrUMban, Nothing)
                ' A hit is plain string equality between the result horse code and column 5 with
                ' every hyphen removed, so a stored "3-7" matches a result "37". Popularity plays
                ' no part in this test.
                If pstrUMban = Replace(.GetValue(pintRow, 5), "-", "") Then
                    ' Column 0 is the group key used to find the matching rows in the race sheet
                    ' and in FpSpread1 throughout the hit branch.
                    str_Class = .GetValue(pintRow, 0)
                    Call pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, "的中GROUP :" & .GetValue(pintRow, 0), Nothing)
                    .SetValue(pintRow, 18, "的中")
                    ' Column 4 holds the popularity stored with this bet. CShort throws on a blank
                    ' or non-numeric cell, which ends in the Catch.
                    int_Ninki = CShort(.GetValue(pintRow, 4))
                    Dim spr_Race As FarPoint.Win.Spread.SheetView = frm_Race.spr_job.ActiveSheet
                    Dim intRace2 As Short

                    ' Case order matters. A pintNinki of 0 always takes the first branch, even
                    ' when column 4 is also 0. The second branch runs only when the passed
                    ' popularity equals column 4. All three branches mark the same race-sheet rows
                    ' and differ only in the column 3 label and the column 2 colour.
                    Select Case pintNinki
                        Case 0
                            '人気不明的中

                            intRace2 = pintHraRace

                            ' A race row matches when column 8 equals pintHraRace, column 5 equals
                            ' the venue and column 9 equals the group. GetValue returns Object and
                            ' Option Strict is Off, so these comparisons are resolved at run time.
                            For int_count3 = 0 To spr_Race.RowCount - 1
                                With spr_Race
                                    If .GetValue(int_count3, 8) = intRace2 Then
                                        If .GetValue(int_count3, 5) = pstrBasho Then
                                            If .GetValue(int_count3, 9) = str_Class Then

                                                .SetValue(int_count3, 2, "的中")
                                                .SetValue(int_count3, 3, "人気不明的中")

                                                Call pfnc_MsgLog(enmMsgLogKbn.EvtOnly, _
                                                                Nothing, "的中GROUP :" & .GetValue(int_count3, 9) & intRace2 & "R 人気不明的中", Nothing)

                                                ' A yellow background sets unknown-popularity hits
                                                ' apart from the red used by the other two branches.
                                                .Cells(int_count3, 2).ForeColor = Color.Black
                                                .Cells(int_count3, 2).BackColor = Color.Yellow
                                            End If
                                        End If
                                    End If
                                End With
                            Next int_count3

                            ' pboStop reports whether column 19 of the bet row reads "終了". An
                            ' empty cell compares as an empty string and yields False. Each branch
                            ' repeats this choice, so pboStop is always set on a hit.
                            Select Case .GetValue(pintRow, 19)
                                Case "終了"
                                    pboStop = True
                                Case Else
                                    pboStop = False
                            End Select
                        ' Reached only when the passed popularity is non-zero and equals column 4
                        ' of the bet row.
                        Case int_Ninki
                            '人気的中

                            intRace2 = pintHraRace

                            For int_count4 = 0 To spr_Race.RowCount - 1
                                With spr_Race
                                    If .GetValue(int_count4, 8) = intRace2 Then
                                        If .GetValue(int_count4, 5) = pstrBasho Then
                                            If .GetValue(int_count4, 9) = str_Class Then

                                                .SetValue(int_count4, 2, "的中")
                                                .SetValue(int_count4, 3, "完全的中")

                                                Call pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, _
                                                                "的中GROUP :" & .GetValue(pintRow, 0) & "完全的中", Nothing)

                                                .Cells(int_count4, 2).ForeColor = Color.Black
                                                .Cells(int_count4, 2).BackColor = Color.Red

                                            End If
                                        End If
                                    End If
                                End With
                            Next int_count4

                            Select Case .GetValue(pintRow, 19)
                                Case "終了"
                                    pboStop = True
                                Case Else
                                    pboStop = False
                            End Select
                        ' The horse code matched but the popularity differs from column 4.
                        Case Else
                            '人気は違うが的中
                            Dim spr_Race2 As FarPoint.Win.Spread.SheetView = frm_Race.spr_job.ActiveSheet
                            intRace2 = pintHraRace

                            For int_count6 = 0 To spr_Race2.RowCount - 1
                                With spr_Race2
                                    If .GetValue(int_count6, 8) = intRace2 Then
                                        If .GetValue(int_count6, 5) = pstrBasho Then
                                            If .GetValue(int_count6, 9) = str_Class Then
                                                Call pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, _
                                                                    "的中GROUP :" & .GetValue(pintRow, 0) & "人気不的中", Nothing)

                                                .SetValue(int_count6, 2, "的中")
                                                .SetValue(int_count6, 3, "人気不的中")

                                                .Cells(int_count6, 2).ForeColor = Color.Black
                                                .Cells(int_count6, 2).BackColor = Color.Red
                                            End If
                                        End If
                                    End If
                                End With
                            Next int_count6

                            Select Case .GetValue(pintRow, 19)
                                Case "終了"
                                    pboStop = True
                                Case Else
                                    pboStop = False
                            End Select
                    End Select

                    '払戻金を返す
                    dblReturn = plngPay

                    '払戻金
                    dblGetMoney = plngPay * (.GetValue(pintRow, 12) / 100)
                    ' Column 25 gives the race-sheet row whose column 27 receives the new
                    ' cumulative total below. CLng throws if the cell is not numeric.
                    lng_InputCnt = CLng(.GetValue(pintRow, 25))
                    ' dblGetMoney, computed just above, scales the payout by column 12 divided by
                    ' 100: a plngPay of 350 with a column 12 of 200 gives 700. dblReturn gets the
                    ' unscaled payout.
                    Call pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, "払い戻し " & dblGetMoney, Nothing)
                    ' Column 21 keeps the scaled return for this bet row.
                    .SetValue(pintRow, 21, dblGetMoney)
                    dblCutKin = 0 '切り金
                    curMuch = 0 'INPUT金額

                    ' The old column 10 value must be read before the next line overwrites it with
                    ' the payout. It becomes the cut threshold compared with the group totals
                    ' further down.
                    dblCutKin = .GetValue(pintRow, 10)
                    .SetValue(pintRow, 10, plngPay) '払戻金
                    ' Column 9 holds the cumulative stake, and a hit lowers it by the scaled
                    ' return.
                    dblGrKin = .GetValue(pintRow, 9) '累計賭金初期
                    '损益计算累计賭金

                    .SetValue(pintRow, 9, dblGrKin - dblGetMoney)
                    ' The same reduced total is copied to column 27 of the race row indexed by
                    ' column 25. With a column 9 of 1000 and a return of 700, both cells end at
                    ' 300.
                    frm_Race.spr_job.ActiveSheet.SetValue(CInt(lng_InputCnt), 27, dblGrKin - dblGetMoney)

                    Call pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, "的中場合 累計賭金" & dblGrKin - dblGetMoney, Nothing)
                    'FpSpread1 損益金額計算
                    Dim spr_Ipat As FarPoint.Win.Spread.SheetView = FpSpread1.ActiveSheet
                    Dim str_setumei As String
                    ' Column 1 is the third key for locating the matching FpSpread1 rows.
                    str_setumei = pFpRead.GetValue(pintRow, 1) '説明

                    ' FpSpread1 rows match on group (column 0), venue (column 2) and description
                    ' (column 3). Column 8 gets dblGetMoney minus dblGrKin, which is the negation
                    ' of the new column 9 total: -300 in the example above.
                    For int_Row = 0 To spr_Ipat.RowCount - 1
                        With spr_Ipat
                            If .GetValue(int_Row, 0) = str_Class Then

                                If .GetValue(int_Row, 2) = pstrBasho Then
                                    If .GetValue(int_Row, 3) = str_setumei Then
                                        .SetValue(int_Row, 8, dblGetMoney - dblGrKin)
                                        .SetValue(int_Row, 7, "的中")
                                        Call pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, "FpSpread1的中場合 損益" & dblGetMoney + dblGrKin, Nothing)
                                    End If
                                End If
                            End If

                        End With
                    Next int_Row
                    ' A second pass over the race rows of this race, venue and group, split by
                    ' column 39. Rows not marked "終了" and flagged "ON" in column 36 have their
                    ' totals reduced and are tested against the cut threshold. Rows marked "終了"
                    ' mark the whole group as finished.
                    With frm_Race.spr_job.ActiveSheet
                        intRace2 = pintHraRace
                        For int_count = 0 To .RowCount - 1
                            If .GetValue(int_count, 8) = intRace2 Then
                                If .GetValue(int_count, 5) = pstrBasho Then
                                    If .GetValue(int_count, 9) = str_Class Then
                                        If .GetValue(int_count, 39) <> "終了" Then
                                            If .GetValue(int_count, 36) = "ON" Then

                                                ' Inside this With, both totals are read from the
                                                ' matching race-sheet row and written back to it.
                                                dblGrKin = .GetValue(int_count, 27)
                                                dblCutKin_Group = .GetValue(int_count, 28)

                                                ' Columns 27 and 28 are both lowered by the scaled
                                                ' return.
                                                .SetValue(int_count, 27, dblGrKin - dblGetMoney)
                                                .SetValue(int_count, 28, dblCutKin_Group - dblGetMoney)

                                                Call pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, "SUBBETCHCK累計賭金1" & dblGrKin - dblGetMoney, Nothing)
                                                Call pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, "SUBBETCHCKG累計賭金:" & dblGrKin - dblGetMoney, Nothing)


                                                ' The test uses the column 28 value read before the
                                                ' subtraction. With dblCutKin 500, column 28 at -800
                                                ' and a return of 400, (-800+400)*-1 is 400 and 500
                                                ' > 400 calls sub_getJoken_END with the group, this
                                                ' row index and column 10. A return of 200 gives
                                                ' 600, and there is no call.
                                                If dblCutKin > (dblCutKin_Group + dblGetMoney) * -1 Then
                                                    Call pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, "条件得切:" & dblCutKin & ">" & (dblCutKin_Group + dblGetMoney) * -1, Nothing)
                                                    Call sub_getJoken_END(.GetValue(int_count, 9), int_count, .GetValue(int_count, 10))
                                                End If

                                                ' The same test applied to the row's column 27
                                                ' before subtraction calls sub_getGroup_END with the
                                                ' group and row index. Both conditions can fire for
                                                ' the same row.
                                                If dblCutKin > (dblGrKin + dblGetMoney) * -1 Then
                                                    Call pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, "GR得切:" & dblCutKin & ">" & (dblCutKin_Group + dblGetMoney) * -1, Nothing)
                                                    Call sub_getGroup_END(.GetValue(int_count, 9), int_count)
                                                End If
                                            End If
                                        Else
                                            '終了

                                            If .GetValue(int_count, 2) <> "投票" Then
                                                ' Reached only when column 39 reads "終了" and column
                                                ' 2 does not read "投票". Rows still showing "投票" are
                                                ' left untouched.
                                                Call pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, "G的終了" & _
                                                            frm_Race.spr_job.ActiveSheet.GetValue(int_count, 9), Nothing)
                                                .SetValue(int_count, 3, "G的終了")

                                                Dim spr_ipat2 As FarPoint.Win.Spread.SheetView = FpSpread1.ActiveSheet

                                                ' Every FpSpread1 row of the group gets column 6
                                                ' "終了" and column 7 "G的終了", whatever its venue or
                                                ' description.
                                                For int_count_I = 0 To spr_ipat2.RowCount - 1
                                                    With spr_ipat2
                                                        If .GetValue(int_count_I, 0) = frm_Race.spr_job.ActiveSheet.GetValue(int_count, 9) Then
                                                            '2009/10/18
                                                            .SetValue(int_count_I, 6, "終了")
                                                            .Cells(int_count_I, 6).BackColor = Color.Red
                                                            .SetValue(int_count_I, 7, "G的終了")
                                                            .Cells(int_count_I, 7).BackColor = Color.GreenYellow
                                                        End If
                                                    End With
                                                Next int_count_I
                                                str_Umban = .GetValue(int_count, 10)
                                                ' Marks every race row of the group from this row to
                                                ' the last, whatever its race number or venue;
                                                ' earlier rows keep their status. Column 2 then
                                                ' reads "終了", so later matching rows in the outer
                                                ' loop that also have column 39 "終了" repeat the same
                                                ' marking.
                                                For int_Row3 = int_count To .RowCount - 1
                                                    If .GetValue(int_Row3, 9) = str_Class Then
                                                        Call pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, "終了" & frm_Race.spr_job.ActiveSheet.GetValue(int_Row3, 9), Nothing)


                                                        .SetValue(int_Row3, 2, "終了")
                                                        .Cells(int_Row3, 2).ForeColor = Color.Black
                                                        .Cells(int_Row3, 2).BackColor = Color.Red
                                                        .SetValue(int_Row3, 3, "G的終了")
                                                        .Cells(int_Row3, 3).BackColor = Color.GreenYellow
                                                    End If
                                                Next int_Row3
                                            End If
                                        End If
                                    End If

                                End If
                            End If
                        Next int_count
                    End With
                Else

                    ' Miss branch: the horse code in column 5 differs from the result.
                    Call pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, "不的中" & Replace(.GetValue(pintRow, 5), "-", "") & "<=>" & pstrUMban, Nothing)

                    ' On a miss, dblReturn and dblGetMoney are not assigned, so they keep whatever
                    ' the caller passed in.
                    .SetValue(pintRow, 18, "残念")
                    int_Ninki = CShort(.GetValue(pintRow, 4))

                    ' The popularity matched even though the horse code did not. Only in this case
                    ' does pboStop follow column 19; the other path forces it to False.
                    If pintNinki = int_Ninki Then

                        Select Case .GetValue(pintRow, 19)
                            Case "終了"
                                pboStop = True
                            Case Else
                                pboStop = False
                        End Select
                        Dim strRaceNo As String
                        Dim strBasho As String
                        Dim strClass As String
                        Dim strUmban As String

                        ' Race rows here are located by the bet row's own race number (column 22)
                        ' and venue (column 23) rather than pintHraRace and pstrBasho. Column 10
                        ' must also equal the bet row's column 1.
                        strRaceNo = .GetValue(pintRow, 22)
                        strBasho = .GetValue(pintRow, 23)
                        strClass = .GetValue(pintRow, 0)
                        strUmban = .GetValue(pintRow, 1)

                        Dim spr_Race3 As FarPoint.Win.Spread.SheetView = frm_Race.spr_job.ActiveSheet
                        For int_Row = 0 To spr_Race3.RowCount - 1
                            With spr_Race3
                                If .GetValue(int_Row, 8) = strRaceNo Then
                                    If .GetValue(int_Row, 5) = strBasho Then
                                        If .GetValue(int_Row, 9) = strClass Then
                                            If .GetValue(int_Row, 10) = strUmban Then
                                                '追加
                                                .SetValue(int_Row, 3, "不的中人的中")
                                                .Cells(int_Row, 3).ForeColor = Color.YellowGreen
                                            End If
                                        End If
                                    End If
                                End If
                            End With
                        Next int_Row

                        ' FpSpread1 rows are matched on group, the pstrBasho parameter and
                        ' description, and each is labelled "残念" in column 7.
                        For int_Row2 = 0 To FpSpread1.ActiveSheet.RowCount - 1
                            If FpSpread1.ActiveSheet.GetValue(int_Row2, 0) = strClass Then
                                If FpSpread1.ActiveSheet.GetValue(int_Row2, 2) = pstrBasho Then
                                    If FpSpread1.ActiveSheet.GetValue(int_Row2, 3) = strUmban Then
                                        FpSpread1.ActiveSheet.SetValue(int_Row2, 7, "残念")
                                    End If
                                End If
                            End If

                        Next int_Row2
                    Else
                        ' pboStop is False here regardless of column 19.
                        pboStop = False
                        Call pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, "不的中" & .GetValue(pintRow, 23) & .GetValue(pintRow, 22) & "R 買い目= " & .GetValue(pintRow, 5), Nothing)

                        Dim strRaceNo As String
                        Dim strBasho As String
                        Dim strClass As String
                        Dim strUmban As String

                        strRaceNo = .GetValue(pintRow, 22)
                        strBasho = .GetValue(pintRow, 23)
                        strClass = .GetValue(pintRow, 0)
                        strUmban = .GetValue(pintRow, 1)
                        ' Same matching as the branch above, but the race-sheet label is "残念" in
                        ' red.
                        Dim spr_Race3 As FarPoint.Win.Spread.SheetView = frm_Race.spr_job.ActiveSheet
                        For int_Row = 0 To spr_Race3.RowCount - 1
                            With spr_Race3
                                If .GetValue(int_Row, 8) = strRaceNo Then
                                    If .GetValue(int_Row, 5) = strBasho Then
                                        If .GetValue(int_Row, 9) = strClass Then
                                            If .GetValue(int_Row, 10) = strUmban Then
                                                '追加
                                                .SetValue(int_Row, 3, "残念")
                                                .Cells(int_Row, 3).ForeColor = Color.Red
                                            End If
                                        End If
                                    End If
                                End If
                            End With
                        Next int_Row

                        For int_Row2 = 0 To FpSpread1.ActiveSheet.RowCount - 1
                            If FpSpread1.ActiveSheet.GetValue(int_Row2, 0) = strClass Then
                                If FpSpread1.ActiveSheet.GetValue(int_Row2, 2) = pstrBasho Then
                                    If FpSpread1.ActiveSheet.GetValue(int_Row2, 3) = strUmban Then
                                        FpSpread1.ActiveSheet.SetValue(int_Row2, 7, "残念")
                                    End If
                                End If
                            End If

                        Next int_Row2
                    End If

                End If
            End With
        Catch ex As Exception
            ' Shows the error in a modal message box on the UI thread, then writes it to the error
            ' log with the method name.
            MsgBox(Err.Description)
            Call pfnc_ErrLog(Err.Description, "sub_BetShCheck ")
        End Try

    End Sub

    ''' <summary>
    ''' Each field is prefilled from a value under the JraJvGetString registry key, falling back to
    ''' the matching My.Settings entry when that value name is absent. If the key itself does not
    ''' exist, GetValue returns Nothing and the box is left empty.
    ''' </summary>
    Private Sub btn_Ipat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Ipat.Click
        With frm_Ipat
            .txt_INET.Text = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "INET", My.Settings.IPAT_INET))
            .txt_KBANGO.Text = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "KBANGO", My.Settings.IPAT_KBANGO))
            .txt_PassNo.Text = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "PassNo", My.Settings.IPAT_PassNo))
            .txt_PARS.Text = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "IPAT_PARS", My.Settings.IPAT_PARS))
        End With

        ' ShowDialog blocks until the form closes, and Dispose then releases it, so each click
        ' starts from the registry values again.
        frm_Ipat.ShowDialog()
        frm_Ipat.Dispose()
    End Sub

End Class
