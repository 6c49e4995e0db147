' Records one bet as a payout row. It reads the bet's settings from the current row of the job
' sheet on frm_Race, appends one row to the caller's sheet, and then passes control to sub_PaySet
' with the odds sheet for that bet type. The running stake in column 12 and the value in column 9
' carry over from the previous row when both rows share the group in column 0. That column-9 value
' is written back to column 27 of the job row, so the two sheets stay in step. The carry-over
' chains only when rows of one group are appended one after another.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread

Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    '払い戻し分を設定します
    Private Sub sub_Payment(ByVal pFpRead As FarPoint.Win.Spread.SheetView, ByVal intLoopRow As Integer, _
                            ByVal strGrop As String, ByVal pstrUmban As String, ByVal dblOz As Double, _
                            ByVal lngMoney As Double, ByVal pstrBasho As String)

        '払い戻し時の確定オッズです
        Dim dblTheMayHitOdds As Double = 0
        ' The job row's profit figure is read twice below, first with CLng and then with Val; the
        ' Val result is what lands in column 10 of the new row.
        Dim udtPayMoney As Long
        Dim lngPayMoney As Long = 0
        Dim dblSiteiOz As Double
        Dim dblSiteiOzSeisu1 As Double = 0
        Dim dblSiteiOzSeisu2 As Double = 0

        '処理区分
        Dim strShoriKbn As String = Nothing

        'モード区分（通常（オッズ）とボックス、ながし）
        Dim strModeKbn As String = Nothing

        'オプション区分（ON or OFF）
        Dim strOptionKbn As String = Nothing

        '指定オッズ区分（ON or OFF）
        Dim strSiteiOzKbn As String

        Dim strSentakuKekka As String

        '推奨選択時のオッズ
        Dim dblSuishoOz As Double

        'メソッド化のためのローカル変数
        Dim lngSiteiOZ_Low_copy1 As Long '指定オッズ(低)
        Dim lngSiteiOZ_Low_copy2 As Long '指定オッズ(低2)
        Dim intSyuki As Integer = 0 '周期

        Dim strSelectModeCaption As String

        ' Column 27 of the job row. It goes into column 9 of a row that starts a group and is
        ' written back unchanged in that case.
        Dim dblTaiseki As Double

        With frm_Race

            With .spr_job.ActiveSheet
                'このレースで利益が出ているか？
                udtPayMoney = CLng(.GetValue(intLoopRow, 22))

                dblTaiseki = CDbl(.GetValue(intLoopRow, 27))
                strSelectModeCaption = CStr(.GetValue(intLoopRow, 5) & " " & .GetValue(intLoopRow, 8) & "R " & .GetValue(intLoopRow, 11) & " 買い目は" & pstrUmban & " 賭金は " & lngMoney & "円です。")
                strSelectModeCaption = strSelectModeCaption & "利益金額= " & udtPayMoney & " OZ = " & dblOz & "的中時金額=" & lngMoney * dblOz & " " & Now
                ' Column 8 serves both as the race number in the caption above and as the cycle
                ' stored in column 22 of the new row.
                intSyuki = CInt(.GetValue(intLoopRow, 8)) '周期              '''追加
                strShoriKbn = CStr(.GetValue(intLoopRow, 11)) '処理区分  '''追加
                strSentakuKekka = CStr(.GetValue(intLoopRow, 39)) '選択結果  '''追加
                strOptionKbn = CStr(.GetValue(intLoopRow, 38)) 'オプション区分  '''追加

                ' Val parses only a leading number and yields 0 for text. Option Strict Off lets
                ' its Double result narrow to Long without a cast.
                udtPayMoney = Val(.GetValue(intLoopRow, 22)) '選択結果における利益額保存  '''追加
                lngPayMoney = Val(.GetValue(intLoopRow, 21)) '賭け金額保存  '''追加


                strModeKbn = CStr(.GetValue(intLoopRow, 10)) '通常モード区分  '''追加

                '推奨選択時のオッズ（選択後にNULLになるワイド※）
                dblSuishoOz = CDbl(JRAKJGET.frm_Race.spr_job.ActiveSheet.GetValue(intLoopRow, 14))
                '選択時のオッズ（順位になることもある・・）
                dblSiteiOz = Val(.GetValue(intLoopRow, 29))
                strSiteiOzKbn = CStr(.GetValue(intLoopRow, 23))

                ' Both copies read the same column 24, so columns 16 and 17 of the new row get the
                ' same value when the flag is ON.
                lngSiteiOZ_Low_copy1 = CLng(.GetValue(intLoopRow, 24))
                lngSiteiOZ_Low_copy2 = CLng(.GetValue(intLoopRow, 24))

            End With

        End With

        With pFpRead
            ' The row is added before any write; every SetValue below addresses it as RowCount - 1
            ' and the previous row as RowCount - 2.
            .RowCount += 1

            dblSiteiOzSeisu1 = dblOz + dblSiteiOz
            dblSiteiOzSeisu2 = dblOz - dblSiteiOz
            .SetValue(.RowCount - 1, 25, intLoopRow)   'スプレッド行（行が移動するためデータテーブルの行を持っておく）
            .SetValue(.RowCount - 1, 0, strGrop)       'Grop
            .SetValue(.RowCount - 1, 2, strShoriKbn) '処理区分
            .SetValue(.RowCount - 1, 1, CStr(strModeKbn)) '通常モード区分
            .SetValue(.RowCount - 1, 4, dblSuishoOz)   '推奨選択時のオッズ
            .SetValue(.RowCount - 1, 5, pstrUmban)     '馬番組み合わせ
            .SetValue(.RowCount - 1, 6, dblOz)             'オッズ
            .SetValue(.RowCount - 1, 3, "指定")
            .SetValue(.RowCount - 1, 8, lngPayMoney)      '賭け金額

            ' True only when the sheet was empty before the increment, so the new row is index 0
            ' and there is no previous row to compare groups with.
            If .RowCount - 1 < 1 Then

                .SetValue(.RowCount - 1, 9, dblTaiseki)      '対戦Ｇｒｏｐ               追加
                .SetValue(.RowCount - 1, 12, System.Math.Round(lngMoney, 0, MidpointRounding.AwayFromZero))   '（低）賭金   追加

                With JRAKJGET.frm_Race
                    '現在の周期のレコード
                    With .spr_job.ActiveSheet
                        .SetValue(intLoopRow, 27, dblTaiseki)
                    End With
                End With


                Call ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "subpaymentRowCount0累計賭金 " & dblTaiseki & " 賭金:" & lngMoney, Nothing)

            Else

                '２行目から処理を行なう
                If .GetValue(.RowCount - 2, 0) = .GetValue(.RowCount - 1, 0) Then

                    ' The previous row has the same group, so column 9 carries forward the
                    ' previous row's value instead of taking the job row's. The object comparison
                    ' of the two group cells relies on late binding.
                    dblTheMayHitOdds = CDbl(.GetValue(.RowCount - 2, 9))

                    .SetValue(.RowCount - 1, 9, dblTheMayHitOdds)

                    ' This is the group's running stake: for example, a previous column 12 of 300
                    ' plus a stake of 200 gives 500. Adding to the Object cell relies on Option
                    ' Strict Off late binding.
                    .SetValue(.RowCount - 1, 12, lngMoney + .GetValue(.RowCount - 2, 12))

                    ' Overwrites column 27 of the job row with the inherited value, so later reads
                    ' of that row see the group's figure rather than its own.
                    With JRAKJGET.frm_Race
                        '現在の周期のレコード
                        With .spr_job.ActiveSheet
                            '賭金の振り分け時
                            .SetValue(intLoopRow, 27, dblTheMayHitOdds) '賭金変更
                        End With
                    End With


                    Call ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "subpayment累計賭金 " & dblTaiseki & " 賭金:" & lngMoney _
                                        & " GR-2=" & .GetValue(.RowCount - 2, 0) _
                                        & " GR-1=" & .GetValue(.RowCount - 1, 0), Nothing)
                Else

                    ' A different group restarts the running stake at this row's rounded stake and
                    ' takes column 9 from the job row, as for the first row.
                    .SetValue(.RowCount - 1, 9, dblTaiseki)      '対戦Ｇｒｏｐ               追加
                    .SetValue(.RowCount - 1, 12, System.Math.Round(lngMoney, 0, MidpointRounding.AwayFromZero))   '（低）賭金

                    With JRAKJGET.frm_Race
                        '現在の周期のレコード
                        With .spr_job.ActiveSheet
                            .SetValue(intLoopRow, 27, dblTaiseki)
                        End With
                    End With
                    Call ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "subpayment累計賭金g<> " & dblTaiseki & " 賭金:" & lngMoney _
                                        & " GR-2=" & .GetValue(.RowCount - 2, 0) _
                                        & " GR-1=" & .GetValue(.RowCount - 1, 0), Nothing)
                End If
            End If

            .SetValue(.RowCount - 1, 10, udtPayMoney)   '（低）現在走行時間
            ' Rounded away from zero, so a stake of 150.5 is stored as 151.
            .SetValue(.RowCount - 1, 11, System.Math.Round(lngMoney, 0, MidpointRounding.AwayFromZero))   '（低）出力済み賭金
            .SetValue(.RowCount - 1, 18, "未定")   'ポイント
            ' Stored as a negative amount: a stake of 200 is recorded as -200.
            .SetValue(.RowCount - 1, 20, lngMoney * -1) '（低）出力済み賭金
            .SetValue(.RowCount - 1, 22, intSyuki) '周期
            .SetValue(.RowCount - 1, 23, pstrBasho) '場所
            .SetValue(.RowCount - 1, 19, strSentakuKekka) '選択結果

            ' The comparison is exact. Any other value, including Nothing, takes the OFF branch
            ' and writes 0 to columns 16 and 17.
            If strSiteiOzKbn = "ON" Then
                .SetValue(.RowCount - 1, 15, "ON") '指定オッズ区分
                .SetValue(.RowCount - 1, 16, lngSiteiOZ_Low_copy1) '指定オッズ(低)
                .SetValue(.RowCount - 1, 17, lngSiteiOZ_Low_copy2) '指定オッズ(低2)
            Else
                .SetValue(.RowCount - 1, 15, "OFF") '指定オッズ区分
                .SetValue(.RowCount - 1, 16, 0) '指定オッズ(低)
                .SetValue(.RowCount - 1, 17, 0) '指定オッズ(低2)
            End If

            Call ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "PAYSET " & strShoriKbn, Nothing)

            ' Each bet type picks its own odds sheet on frm_Oz. The case labels use full-width
            ' digits, so a kind written with a half-width 3 matches nothing. A kind not listed
            ' still leaves the appended row but calls no sub_PaySet.
            Select Case strShoriKbn

                Case "単勝"   '単勝

                    Call sub_PaySet(JRAKJGET.frm_Oz.Spr_Tan.ActiveSheet, pFpRead, intLoopRow, strGrop, pstrUmban, dblOz, lngMoney, pstrBasho, intSyuki)

                Case "複勝"  '複勝

                    Call sub_PaySet(JRAKJGET.frm_Oz.Spr_Fuku.ActiveSheet, pFpRead, intLoopRow, strGrop, pstrUmban, dblOz, lngMoney, pstrBasho, intSyuki)

                Case "ワイド"  'ワイド

                    Call sub_PaySet(JRAKJGET.frm_Oz.Spr_Wide.ActiveSheet, pFpRead, intLoopRow, strGrop, pstrUmban, dblOz, lngMoney, pstrBasho, intSyuki)
                Case "枠連"  '枠連

                    Call sub_PaySet(JRAKJGET.frm_Oz.Spr_Waku.ActiveSheet, pFpRead, intLoopRow, strGrop, pstrUmban, dblOz, lngMoney, pstrBasho, intSyuki)
                Case "馬連"   '馬連

                    Call sub_PaySet(JRAKJGET.frm_Oz.Spr_UMA.ActiveSheet, pFpRead, intLoopRow, strGrop, pstrUmban, dblOz, lngMoney, pstrBasho, intSyuki)
                Case "馬単"   '馬単

                    Call sub_PaySet(JRAKJGET.frm_Oz.Spr_UTAN.ActiveSheet, pFpRead, intLoopRow, strGrop, pstrUmban, dblOz, lngMoney, pstrBasho, intSyuki)
                Case "３連複"   '３連複

                    Call sub_PaySet(JRAKJGET.frm_Oz.Spr_3RF.ActiveSheet, pFpRead, intLoopRow, strGrop, pstrUmban, dblOz, lngMoney, pstrBasho, intSyuki)
                Case "３連単"   '３連単

                    Call sub_PaySet(JRAKJGET.frm_Oz.Spr_3RT.ActiveSheet, pFpRead, intLoopRow, strGrop, pstrUmban, dblOz, lngMoney, pstrBasho, intSyuki)
            End Select


        End With

    End Sub

End Class
