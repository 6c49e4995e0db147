' Reads records from AxJVLink1.JVRead in a loop until it reports no more data or an error, and
' branches on the two-character record type at the start of each record. RA records only slow the
' loop down, HR payout records drive the result handling, and TC records move a race's start time.
' For an HR record the steps run in a fixed order: mark the race's spr_job rows as having results,
' run sub_BetCheck on the venue's bet sheet, copy that sheet into the frm_Log sheet and empty it,
' then grade each spr_job bet as hit or miss. PbRD is passed ByVal, so it is local to the call;
' once an HR record, a TC record or a kind-5 RA record sets it, the one-second wait and the first
' HR message write no longer happen. JVClose is called after the loop, on error codes and in the
' exception handler.
Option Strict Off
Option Explicit On
Imports FarPoint.Win.Spread
Imports JRAKJGET.basConst
Imports ADODB
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports System.ComponentModel
Imports JRAKJGET.basKeyPair
Imports JRAKJGET.basSCom
Imports JRAKJGET.basUtility
Imports JRAKJGET.ML
Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form
#Region "メソッド ---------------------------------------------------------------------------------------------"
    ''' <summary>
    ''' 払戻し速報データ読込み
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReadData(ByVal PbRD As Boolean)
        Dim RecBuff As String
        Dim BuffSize As Integer                 'データサイズ
        ' Name, not RecBuff, is the buffer records are parsed from: the type check and every
        ' SetData call read it.
        Dim Name As String
        Dim JV_RA As JVLink_Stluct.JV_RA_RACE   'レース詳細構造体
        Dim JV_HR As JVLink_Stluct.JV_HR_PAY    '払戻情報構造体
        Dim JV_TC As JVLink_Stluct.JV_TC_INFO       '発走時刻変更情報
        Dim RetData As Integer                  'リターン値
        ' Holds the RA header's data kind; only the value 5 ends the waiting done in the RA
        ' branch.
        Dim Kind As Short

        ' Reset to False for each HR record; it decides which of the two marking branches runs on
        ' spr_job and on this form's FpSpread1.
        Dim KetteiFlg As Boolean
        Dim pdblMise As Double
        Dim pdblBuy As Double
        Dim RowIndex As Short

        ' Takes the HR race number, converted to Short under Option Strict Off (for example "05"
        ' becomes 5). It is the lower bound of the race numbers whose rows get marked.
        Dim w_Row As Short
        Dim w_GRNum As String

        Dim j As Integer
        Dim k As Integer

        Dim w_WID As String

        Dim w_Row2 As Integer

        ' Declared for the whole call, so if a later TC record finds no Spr_Kaisai match, this
        ' keeps the column found for an earlier one. Before any match it is 0.
        Dim w_cell_num As Short
        ' Keeps the type of the last record read, so the exception handler can put it in the error
        ' log.
        Dim w_AppDatR As String
        Dim w_hasseiM As String

        Dim w_colR As Short
        Dim w_rowR As Short

        Dim w_Jyo As String  '場所
        Dim w_Race As String  'R

        '空文字設定
        BuffSize = 150000
        ' The buffer is filled with 150000 null characters and that size is passed as BuffSize,
        ' giving JVRead room to write a whole record into Name.
        Name = New String(vbNullChar, BuffSize)
        RecBuff = ""

        Try
            ' Each pass reads one record. The loop ends only through the Exit Do branches for a
            ' zero or negative return, or through an exception.
            Do
                '--------------
                '1行読込み
                '--------------
                RetData = AxJVLink1.JVRead(Name, BuffSize, RecBuff)

                '----------------------
                'EOFじゃないなら次行読込み
                '----------------------
                Select Case RetData
                        '読み込み成功
                    Case Is > 0
                        ' The first two characters give the record type. Types other than RA, HR
                        ' and TC match no case and are skipped.
                        w_AppDatR = Name.Substring(0, 2)
                        Select Case w_AppDatR
                        Case "RA"
                            'レース詳細
                            JV_RA.SetData(Name)
                            ' While PbRD is False, an RA record whose kind is not 5 pumps the
                            ' message queue and then pauses for a second. For example, kind 1
                            ' gives Val(1) <> 5, so the thread sleeps 1000 ms before the next
                            ' read. Kind 5 sets PbRD instead, and later RA records skip this
                            ' check.
                            If PbRD = False Then
                                Kind = JV_RA.head.DataKubun
                                If Val(Kind) <> 5 Then
                                    PbRD = False
                                    Application.DoEvents()
                                    System.Threading.Thread.Sleep(1000)
                                Else
                                    PbRD = True
                                End If
                            End If

                        Case "HR"
                            '払戻
                            JV_HR.SetData(Name)

                            ' JyoCD is a venue code. GetCodeName with table "2001" turns it into
                            ' the venue name that spr_job column 5 and the frm_Race venue labels
                            ' hold, so every later match uses the name, not the code.
                            w_Jyo = JV_HR.id.JyoCD
                            w_Race = JV_HR.id.RaceNum

                            w_Jyo = basUtility.objCDCv.GetCodeName("2001", w_Jyo, 4)

                            pfnc_MsgLog(enmMsgLogKbn.EvtOnly, , "払戻速報HR " & w_Jyo & w_Race)

                            pfnc_MsgLog(enmMsgLogKbn.EvtOnly, , "払戻速報HR " & Name)


                            ' Written only while PbRD is still False, that is, before the flag is
                            ' set just below.
                            If PbRD = False Then


                                txt_RealMsg.AppendText(w_Jyo & " " & w_Race & " ")
                                txt_RealMsg.AppendText("単勝　馬番(" & JV_HR.PayTansyo(0).Umaban & ")人気(" & Val(JV_HR.PayTansyo(0).Ninki) & ") 払戻" & Val(JV_HR.PayTansyo(0).Pay))

                                txt_RealMsg.AppendText("馬連　馬番(" & JV_HR.PayUmaren(0).Kumi & ")人気(" & Val(JV_HR.PayUmaren(0).Ninki) & ") 払戻" & Val(JV_HR.PayUmaren(0).Pay))


                                txt_RealMsg.AppendText("複勝　馬番(" & JV_HR.PayFukusyo(0).Umaban & ")人気(" & Val(JV_HR.PayFukusyo(0).Ninki) & ") 払戻" & Val(JV_HR.PayFukusyo(0).Pay))


                                txt_RealMsg.AppendText("枠連　馬番(" & JV_HR.PayWakuren(0).Umaban & ")人気(" & Val(JV_HR.PayWakuren(0).Ninki) & ") 払戻" & Val(JV_HR.PayWakuren(0).Pay))


                                txt_RealMsg.AppendText("3連複　馬番(" & JV_HR.PaySanrenpuku(0).Kumi & ")人気(" & Val(JV_HR.PaySanrenpuku(0).Ninki) & ") 払戻" & Val(JV_HR.PaySanrenpuku(0).Pay))


                                txt_RealMsg.AppendText("3連単　馬番(" & JV_HR.PaySanrentan(0).Kumi & ")人気(" & Val(JV_HR.PaySanrentan(0).Ninki) & ") 払戻" & Val(JV_HR.PaySanrentan(0).Pay))


                                txt_RealMsg.AppendText("WIDE　馬番(" & JV_HR.PayWide(0).Kumi & ")人気(" & Val(JV_HR.PayWide(0).Ninki) & ") 払戻" & Val(JV_HR.PayWide(0).Pay))

                            End If

                            ' From here on, later RA records in this call no longer sleep, and
                            ' later HR records skip the block above.
                            PbRD = True

                            ' Clearing first leaves the box with only this record's venue, race
                            ' and the first entry of each payout type; 馬単 is not shown.
                            txt_RealMsg.Text = Nothing
                            txt_RealMsg.AppendText(w_Jyo & " " & w_Race & " ")
                            txt_RealMsg.AppendText("単勝　馬番(" & JV_HR.PayTansyo(0).Umaban & ")人気(" & Val(JV_HR.PayTansyo(0).Ninki) & ") 払戻" & Val(JV_HR.PayTansyo(0).Pay))

                            txt_RealMsg.AppendText("馬連　馬番(" & JV_HR.PayUmaren(0).Kumi & ")人気(" & Val(JV_HR.PayUmaren(0).Ninki) & ") 払戻" & Val(JV_HR.PayUmaren(0).Pay))


                            txt_RealMsg.AppendText("複勝　馬番(" & JV_HR.PayFukusyo(0).Umaban & ")人気(" & Val(JV_HR.PayFukusyo(0).Ninki) & ") 払戻" & Val(JV_HR.PayFukusyo(0).Pay))


                            txt_RealMsg.AppendText("枠連　馬番(" & JV_HR.PayWakuren(0).Umaban & ")人気(" & Val(JV_HR.PayWakuren(0).Ninki) & ") 払戻" & Val(JV_HR.PayWakuren(0).Pay))


                            txt_RealMsg.AppendText("3連複　馬番(" & JV_HR.PaySanrenpuku(0).Kumi & ")人気(" & Val(JV_HR.PaySanrenpuku(0).Ninki) & ") 払戻" & Val(JV_HR.PaySanrenpuku(0).Pay))


                            txt_RealMsg.AppendText("3連単　馬番(" & JV_HR.PaySanrentan(0).Kumi & ")人気(" & Val(JV_HR.PaySanrentan(0).Ninki) & ") 払戻" & Val(JV_HR.PaySanrentan(0).Pay))


                            txt_RealMsg.AppendText("WIDE　馬番(" & JV_HR.PayWide(0).Kumi & ")人気(" & Val(JV_HR.PayWide(0).Ninki) & ") 払戻" & Val(JV_HR.PayWide(0).Pay))


                            ' Per-record state is reset. w_WID is Nothing, so the FpSpread1 passes
                            ' below compare column 3 against Nothing.
                            pdblMise = 0
                            pdblBuy = 0
                            KetteiFlg = False
                            ' 購入金額

                            RowIndex = 0
                            w_WID = Nothing

                            w_Row = 0

                            '出走馬がすべて取り消されたかもしれないレースの結果が読み込まれた時の処理
                            '出馬表ステータスを結果取得にする
                            Dim MySheet As FarPoint.Win.Spread.SheetView
                            ' First pass over spr_job. Rows for this race number (column 8) and
                            ' venue name (column 5) whose timing column 2 still reads 投票 are
                            ' switched to 結果 and shaded cyan. Rows in any other state are left as
                            ' they are.
                            MySheet = frm_Race.spr_job.ActiveSheet

                            w_Row = JV_HR.id.RaceNum

                            Dim j1 As Short
                            For j1 = 0 To MySheet.RowCount - 1
                                If MySheet.GetValue(j1, 8) = w_Row Then
                                    If MySheet.GetValue(j1, 5) = w_Jyo Then
                                        'タイミング
                                        If MySheet.GetValue(j1, 2) = "投票" Then
                                            '発生場所が見つかった
                                            MySheet.SetValue(j1, 2, "結果")
                                            '背景色
                                            MySheet.Cells(j1, 2).BackColor = Color.Cyan
                                            '文字色
                                            MySheet.Cells(j1, 2).ForeColor = Color.Black
                                        End If
                                    End If
                                End If
                            Next
                            MySheet = Nothing

                            ' The venue name picks which of frm_Race's three bet sheets
                            ' sub_BetCheck checks against this payout; a venue matching none of
                            ' the three labels skips the check. This has to run before the log
                            ' copy below, because that copy empties the same sheet.
                            Select Case w_Jyo
                                Case frm_Race.lbl_Basho1.Text
                                    sub_BetCheck(frm_Race.FpSpread1.ActiveSheet, JV_HR, w_Jyo)
                                Case frm_Race.lbl_Basho2.Text
                                    sub_BetCheck(frm_Race.FpSpread2.ActiveSheet, JV_HR, w_Jyo)
                                Case frm_Race.lbl_Basho3.Text
                                    sub_BetCheck(frm_Race.FpSpread3.ActiveSheet, JV_HR, w_Jyo)
                            End Select

                            MySheet = frm_Race.spr_job.ActiveSheet

                            ' When KetteiFlg is True, spr_job rows whose column 10 equals w_WID
                            ' and whose column 8 race number is this race or later are ended as
                            ' 的中終了 with a red timing cell.
                            If KetteiFlg = True Then
                                pfnc_MsgLog(enmMsgLogKbn.EvtOnly, , "的中判定動作")
                                With MySheet
                                    For w_Row2 = 0 To .RowCount

                                        If .GetValue(w_Row2, 10) = w_WID Then
                                            If Val(.GetValue(w_Row2, 8)) >= w_Row Then

                                                pfnc_MsgLog(enmMsgLogKbn.EvtOnly, , "的中動作:" & .GetValue(w_Row2, 8) & "R:" & w_WID & "GR:" & .GetValue(w_Row2, 9))

                                                .SetValue(w_Row2, 2, "終了")
                                                .SetValue(w_Row2, 3, "的中終了")

                                                ' GR履歴
                                                .Cells(w_Row2, 2).BackColor = Color.Red
                                                .Cells(w_Row2, 2).ForeColor = Color.Black


                                            End If
                                        End If
                                    Next
                                End With
                            End If
                            MySheet = Nothing

                            ' On this form's FpSpread1, rows whose column 3 equals w_WID and whose
                            ' column 4 race is this race or later are closed. With KetteiFlg True
                            ' they become 終了/的中終了 in yellow-green; otherwise they become 取得/不的中 in
                            ' red. For race 5, rows with column 4 values of 5, 8 or 12 change, and
                            ' a row with 3 does not.
                            MySheet = FpSpread1.ActiveSheet

                            If KetteiFlg = True Then
                                With MySheet
                                    '終了タイミングを設定する。
                                    For w_Row2 = 0 To .RowCount - 1
                                        If .GetValue(w_Row2, 3) = w_WID Then
                                            If Val(.GetValue(w_Row2, 4)) >= w_Row Then

                                                .SetValue(w_Row2, 6, "終了")
                                                .SetValue(w_Row2, 7, "的中終了")

                                                ' GR履歴
                                                .Cells(w_Row2, 6).BackColor = Color.YellowGreen
                                                .Cells(w_Row2, 6).ForeColor = Color.Black

                                                .Cells(w_Row2, 7).BackColor = Color.YellowGreen
                                                .Cells(w_Row2, 7).ForeColor = Color.Black

                                            End If
                                        End If
                                    Next
                                End With

                            Else

                                With MySheet
                                    '終了タイミングを設定する。
                                    For w_Row2 = 0 To .RowCount - 1
                                        If .GetValue(w_Row2, 3) = w_WID Then
                                            If Val(.GetValue(w_Row2, 4)) >= w_Row Then
                                                ' GR履歴
                                                .SetValue(w_Row2, 6, "取得")
                                                .SetValue(w_Row2, 7, "不的中")

                                                .Cells(w_Row2, 6).BackColor = Color.Red
                                                .Cells(w_Row2, 6).ForeColor = Color.Black

                                                .Cells(w_Row2, 7).BackColor = Color.Red
                                                .Cells(w_Row2, 7).ForeColor = Color.Black

                                            End If

                                        End If

                                    Next
                                End With
                            End If
                            MySheet = Nothing


                            j = 0
                            k = 0
                            '**************
                            '* 購入情報履歴
                            '**************
                            'ログシート
                            MySheet = frm_Log.spr_Log.ActiveSheet
                            ' Every row of the venue's bet sheet is appended to the frm_Log sheet
                            ' one cell at a time, with each column copied to the same index. The
                            ' source sheet's RowCount is then set to 0. A sheet with three rows
                            ' adds three log rows and becomes empty, so the venue's next race
                            ' starts on a blank sheet. DoEvents after each cell lets the form keep
                            ' processing messages during a long copy.
                            Select Case w_Jyo
                                Case frm_Race.lbl_Basho1.Text
                                    'データすべてログに転写
                                    For j = 0 To frm_Race.FpSpread1.ActiveSheet.RowCount - 1

                                        MySheet.RowCount = MySheet.RowCount + 1

                                        For k = 0 To frm_Race.FpSpread1.ActiveSheet.ColumnCount - 1
                                            MySheet.SetValue(MySheet.RowCount - 1, k, frm_Race.FpSpread1.ActiveSheet.GetValue(j, k))
                                            Application.DoEvents()

                                        Next
                                        Application.DoEvents()

                                    Next
                                    'データすべてリセット


                                    frm_Race.FpSpread1.ActiveSheet.RowCount = 0

                                ' Same copy-and-empty steps as for the first venue, applied to the
                                ' second sheet.
                                Case frm_Race.lbl_Basho2.Text
                                    For j = 0 To frm_Race.FpSpread2.ActiveSheet.RowCount - 1
                                        MySheet.RowCount = MySheet.RowCount + 1
                                        For k = 0 To frm_Race.FpSpread2.ActiveSheet.ColumnCount - 1
                                            MySheet.SetValue(MySheet.RowCount - 1, k, frm_Race.FpSpread2.ActiveSheet.GetValue(j, k))
                                            Application.DoEvents()

                                        Next
                                        Application.DoEvents()

                                    Next
                                    'データすべてリセット


                                    frm_Race.FpSpread2.ActiveSheet.RowCount = 0

                                ' Same copy-and-empty steps, applied to the third sheet.
                                Case frm_Race.lbl_Basho3.Text
                                    For j = 0 To frm_Race.FpSpread3.ActiveSheet.RowCount - 1
                                        MySheet.RowCount = MySheet.RowCount + 1
                                        For k = 0 To frm_Race.FpSpread3.ActiveSheet.ColumnCount - 1
                                            MySheet.SetValue(MySheet.RowCount - 1, k, frm_Race.FpSpread3.ActiveSheet.GetValue(j, k))
                                            Application.DoEvents()

                                        Next
                                        Application.DoEvents()

                                    Next
                                    'データすべてリセット


                                    frm_Race.FpSpread3.ActiveSheet.RowCount = 0

                            End Select

                            MySheet = Nothing

                            '払戻情報をセットする

                            MySheet = frm_Race.spr_job.ActiveSheet
                            ' Grading pass. For each spr_job row of this venue and race whose
                            ' timing is 投票 or 結果, the bet type in column 11 and the combination in
                            ' column 18 are checked against the payout, and column 3 is set to 的中
                            ' or 残念. Rows with any other timing, or with a bet type no case lists,
                            ' keep their column 3.
                            For w_Row2 = 0 To MySheet.RowCount - 1
                                w_Jyo = JV_HR.id.JyoCD


                                w_Jyo = basUtility.objCDCv.GetCodeName("2001", w_Jyo, 4)

                                If MySheet.GetValue(w_Row2, 5) = w_Jyo Then
                                    If MySheet.GetValue(w_Row2, 8) = Val(JV_HR.id.RaceNum) Then
                                        '記録
                                        w_GRNum = MySheet.GetValue(w_Row2, 9)
                                        ' 結果 is accepted as well as 投票 because the first pass
                                        ' above has already turned this race's 投票 rows into 結果.
                                        If MySheet.GetValue(w_Row2, 2) = "投票" Or MySheet.GetValue(w_Row2, 2) = "結果" Then

                                            pfnc_MsgLog(enmMsgLogKbn.EvtOnly, , "結果レーステーブルにセツト G=" & frm_Race.spr_job.ActiveSheet.GetValue(w_Row2, 9) & JV_HR.id.RaceNum & "R.式別 = " & frm_Race.spr_job.ActiveSheet.GetValue(w_Row2, 11))

                                            Select Case MySheet.GetValue(w_Row2, 11)

                                                Case "単勝"
                                                    ' Hyphens are removed from the stored combination
                                                    ' before comparing, so apart from the hyphens it
                                                    ' must match the feed field exactly. Except for 複勝
                                                    ' and ワイド, only the first entry (index 0) of each
                                                    ' payout array is compared.
                                                    If JV_HR.PayTansyo(0).Umaban = Replace(MySheet.GetValue(w_Row2, 18), "-", "") Then
                                                        MySheet.SetValue(w_Row2, 3, "的中")
                                                    Else
                                                        MySheet.SetValue(w_Row2, 3, "残念")
                                                    End If


                                                Case "複勝"
                                                    Dim strFuku As String = Replace(MySheet.GetValue(w_Row2, 18), "-", "")
                                                    ' 複勝 searches every entry of PayFukusyo, so the bet
                                                    ' hits when any entry's Umaban equals the stored
                                                    ' combination.
                                                    If Array.Exists(JV_HR.PayFukusyo, Function(p) p.Umaban = strFuku) Then
                                                        MySheet.SetValue(w_Row2, 3, "的中")
                                                    Else
                                                        MySheet.SetValue(w_Row2, 3, "残念")
                                                    End If

                                                Case "ワイド"
                                                    Dim strWide As String = Replace(MySheet.GetValue(w_Row2, 18), "-", "")
                                                    ' ワイド likewise searches every PayWide entry's Kumi,
                                                    ' since the array holds several entries; a stored
                                                    ' 03-07 is compared as 0307.
                                                    If Array.Exists(JV_HR.PayWide, Function(p) p.Kumi = strWide) Then
                                                        MySheet.SetValue(w_Row2, 3, "的中")
                                                    Else
                                                        MySheet.SetValue(w_Row2, 3, "残念")
                                                    End If

                                                Case "枠連"
                                                    If JV_HR.PayWakuren(0).Umaban = Replace(MySheet.GetValue(w_Row2, 18), "-", "") Then
                                                        MySheet.SetValue(w_Row2, 3, "的中")
                                                    Else
                                                        MySheet.SetValue(w_Row2, 3, "残念")
                                                    End If
                                                Case "馬連"
                                                    If JV_HR.PayUmaren(0).Kumi = Replace(MySheet.GetValue(w_Row2, 18), "-", "") Then
                                                        MySheet.SetValue(w_Row2, 3, "的中")
                                                    Else
                                                        MySheet.SetValue(w_Row2, 3, "残念")
                                                    End If
                                                Case "馬単"
                                                    ' 馬単 is graded here even though the text summary
                                                    ' above does not show it.
                                                    If JV_HR.PayUmatan(0).Kumi = Replace(MySheet.GetValue(w_Row2, 18), "-", "") Then
                                                        MySheet.SetValue(w_Row2, 3, "的中")
                                                    Else
                                                        MySheet.SetValue(w_Row2, 3, "残念")
                                                    End If
                                                ' Both 3連 case labels use the full-width digit ３, so
                                                ' column 11 must hold exactly that form; the
                                                ' half-width 3 used in the summary text would match
                                                ' no case.
                                                Case "３連複"
                                                    If JV_HR.PaySanrenpuku(0).Kumi = Replace(MySheet.GetValue(w_Row2, 18), "-", "") Then
                                                        MySheet.SetValue(w_Row2, 3, "的中")
                                                    Else
                                                        MySheet.SetValue(w_Row2, 3, "残念")
                                                    End If
                                                Case "３連単"
                                                    If JV_HR.PaySanrentan(0).Kumi = Replace(MySheet.GetValue(w_Row2, 18), "-", "") Then
                                                        MySheet.SetValue(w_Row2, 3, "的中")
                                                    Else
                                                        MySheet.SetValue(w_Row2, 3, "残念")
                                                    End If


                                            End Select

                                        End If
                                    End If
                                End If
                            Next
                            MySheet = Nothing



                            '*******************************************************
                            '* 発走時刻変更
                            '*******************************************************
                        Case "TC"
                            ' A TC record carries a race's new start hour and minute. It sets
                            ' PbRD, rewrites the time cells of the matching spr_job rows, and then
                            ' writes the new time into FpSpread2.
                            Dim WTCRaceNum As String
                            Dim w_ActiveSheet As FarPoint.Win.Spread.SheetView
                            Dim w_JyoCD As String
                            PbRD = True
                            '発走時刻変更
                            JV_TC.SetData(Name)
                            pfnc_MsgLog(enmMsgLogKbn.KaisaiNoProccess, , " 発走時刻変更:" & JV_TC.id.JyoCD & ":" & JV_TC.id.RaceNum & ":" & JV_TC.TCInfoAfter.Ji & ":" & JV_TC.TCInfoAfter.Fun & ":00")

                            '変更された発走時刻を文字列にセット
                            w_JyoCD = JV_TC.id.JyoCD
                            WTCRaceNum = JV_TC.id.RaceNum

                            ' Converted to the venue name in the same way as for HR, so it
                            ' compares against spr_job column 5 and Spr_Kaisai column 1.
                            w_JyoCD = basUtility.objCDCv.GetCodeName("2001", w_JyoCD, 4)


                            w_hasseiM = Nothing
                            ' The new start time is built as Ji:Fun:00, so the seconds field split
                            ' out below is always 00.
                            w_hasseiM = JV_TC.TCInfoAfter.Ji & ":" & JV_TC.TCInfoAfter.Fun & ":00"

                            Dim w_punStr As String

                            w_ActiveSheet = frm_Race.spr_job.ActiveSheet



                            w_punStr = "00:00"

                            For w_colR = 0 To w_ActiveSheet.RowCount - 1
                                If w_ActiveSheet.GetValue(w_colR, 5) = w_JyoCD AndAlso w_ActiveSheet.GetValue(w_colR, 8) = Val(WTCRaceNum) Then
                                    Dim w_str As String
                                    Dim w_Int As Long
                                    Dim w_str2() As String
                                    Dim w_punTimer As Long

                                    w_str = w_hasseiM

                                    ' The close-time combo's selected index becomes a negative
                                    ' offset in seconds, (index + 2) * 10, negated. Index 0 gives
                                    ' -20, index 4 gives -60, index 10 gives -120, and no
                                    ' selection (-1) gives -10. Adding the seconds field 00 leaves
                                    ' the offset unchanged.
                                    w_Int = cmb_CloseTime.SelectedIndex

                                    w_Int = (w_Int + 2) * 10

                                    w_Int = w_Int * -1

                                    w_str2 = Split(w_str, ":")
                                    w_Int = CInt(w_str2(2)) + w_Int

                                    w_punTimer = w_Int

                                    ' The offset is split into whole minutes taken off the minute
                                    ' field plus a seconds remainder. With post time 15:30:00 and
                                    ' offset -20, the last case applies: minutes 30-2 = 28,
                                    ' seconds -20+60 = 40, so the cell gets 15:28:40. With offset
                                    ' -120, minutes 30-3 = 27 and seconds 0, giving 15:27:00.
                                    Select Case w_punTimer
                                        ' More traces from 15:30:00: offset -60 takes the last
                                        ' case, giving minutes 28 and seconds 0, so 15:28:00.
                                        ' Offset -180 takes the third case, giving minutes 26 and
                                        ' seconds 0, so 15:26:00.
                                        Case Is <= -300
                                            w_punStr = String.Format("{0:00}", CInt(w_str2(0))) & ":" & String.Format("{0:00}", CInt(w_str2(1)) - 6) & ":" & String.Format("{0:00}", w_Int + 300)
                                        Case Is <= -240
                                            w_punStr = String.Format("{0:00}", CInt(w_str2(0))) & ":" & String.Format("{0:00}", CInt(w_str2(1)) - 5) & ":" & String.Format("{0:00}", w_Int + 240)
                                        Case Is <= -180
                                            w_punStr = String.Format("{0:00}", CInt(w_str2(0))) & ":" & String.Format("{0:00}", CInt(w_str2(1)) - 4) & ":" & String.Format("{0:00}", w_Int + 180)
                                        Case Is < -60
                                            w_punStr = String.Format("{0:00}", CInt(w_str2(0))) & ":" & String.Format("{0:00}", CInt(w_str2(1)) - 3) & ":" & String.Format("{0:00}", w_Int + 120)
                                        Case Is >= -60
                                            w_punStr = String.Format("{0:00}", CInt(w_str2(0))) & ":" & String.Format("{0:00}", CInt(w_str2(1)) - 2) & ":" & String.Format("{0:00}", w_Int + 60)
                                    End Select

                                    ' If subtracting minutes went below zero, an hour is borrowed.
                                    ' Post time 15:01:00 with offset -20 gives minutes -1 and
                                    ' seconds 40, which becomes 14:59:40.
                                    w_str2 = Split(w_punStr, ":")

                                    If CInt(w_str2(1)) < 0 Then
                                        w_str2(0) = CInt(w_str2(0)) - 1
                                        w_str2(1) = CInt(w_str2(1)) + 60
                                    End If

                                    ' Hour and minute are reformatted to two digits. The seconds
                                    ' part is already a two-digit string from the Select above and
                                    ' passes through as it is.
                                    w_punStr = String.Format("{0:00}", CInt(w_str2(0))) & ":" & String.Format("{0:00}", CInt(w_str2(1))) & ":" & String.Format("{0:00}", w_str2(2))

                                    pfnc_MsgLog(enmMsgLogKbn.EvtOnly, , " 発走時刻変更G:" & w_ActiveSheet.GetValue(w_colR, 9) & " : " & w_punStr & "  " & WTCRaceNum & "R 場所:" & w_JyoCD)

                                    ' Every spr_job row for this venue and race gets the adjusted
                                    ' time in column 1, in red, not only the first such row.
                                    w_ActiveSheet.SetValue(w_colR, 1, w_punStr)


                                    'GR色
                                    w_ActiveSheet.Cells(w_colR, 1).ForeColor = Color.Red

                                End If
                            Next

                            ' After the rewrite, spr_job is sorted ascending by time (column 1),
                            ' then by columns 8, 6 and 9, so rows whose time changed move to their
                            ' new place in time order. The fifth key repeats column 9.
                            Dim T3CreateSortInfo(4) As FarPoint.Win.Spread.SortInfo
                            T3CreateSortInfo(0) = New FarPoint.Win.Spread.SortInfo(1, True)
                            T3CreateSortInfo(1) = New FarPoint.Win.Spread.SortInfo(8, True)
                            T3CreateSortInfo(2) = New FarPoint.Win.Spread.SortInfo(6, True)
                            T3CreateSortInfo(3) = New FarPoint.Win.Spread.SortInfo(9, True)
                            T3CreateSortInfo(4) = New FarPoint.Win.Spread.SortInfo(9, True)

                            w_ActiveSheet.SortRows(0, w_ActiveSheet.RowCount, T3CreateSortInfo)

                            Application.DoEvents()


                            w_ActiveSheet = Nothing


                            '開催情報の発生時刻を変更する。
                            Dim w_SpreadV1 As FarPoint.Win.Spread.SheetView
                            Dim w_SpreadVb As FarPoint.Win.Spread.SheetView
                            w_SpreadV1 = FpSpread2.ActiveSheet
                            w_SpreadVb = Spr_Kaisai.ActiveSheet
                            ' Finds the Spr_Kaisai row whose column 1 holds this venue. The
                            ' formula spaces venues four columns apart on FpSpread2: row 0 maps to
                            ' column 2, row 1 to 6, row 2 to 10.
                            For w_rowR = 0 To w_SpreadVb.RowCount - 1
                                If w_SpreadVb.GetValue(w_rowR, 1) = w_JyoCD Then
                                    w_cell_num = w_rowR * 4 + 2
                                    Exit For
                                End If
                            Next

                            w_SpreadVb = Nothing

                            ' FpSpread2 rows are matched by their row-header text with R removed
                            ' and read as a number, so header 11R matches race 11. Only the first
                            ' matching row gets the new Ji:Fun time, in red.
                            For w_Row2 = 0 To w_SpreadV1.RowCount - 1
                                If Val(Replace(w_SpreadV1.RowHeader.Cells(w_Row2, 0).Text, "R", "")) = Val(WTCRaceNum) Then

                                    pfnc_MsgLog(enmMsgLogKbn.KaisaiNoProccess, , " 発走時刻変更: : " & JV_TC.TCInfoAfter.Ji & ":" & JV_TC.TCInfoAfter.Fun & "  " & WTCRaceNum & "R 場所:" & w_JyoCD)

                                    w_SpreadV1.SetValue(w_Row2, w_cell_num, JV_TC.TCInfoAfter.Ji & ":" & JV_TC.TCInfoAfter.Fun)

                                    'GR色
                                    w_SpreadV1.Cells(w_Row2, w_cell_num).ForeColor = Color.Red
                                    Application.DoEvents()

                                    Exit For
                                End If
                            Next
                            w_SpreadV1 = Nothing
                    End Select

                    '読込み終了
                Case -1
                    'リトライできないエラー
                    txt_RealMsg.AppendText("JVReadエラー:" & RetData & vbCrLf)
                    ' -1 writes the code to the message box and stops reading. PbRD changes only
                    ' within this call because it is ByVal.
                    PbRD = True
                    Exit Do
                ' A zero return ends the loop without a message; the JVClose after the loop closes
                ' the reader.
                Case 0
                    PbRD = True
                    Exit Do
                ' -203, like any other negative code handled by Case Else, writes the code to the
                ' message box, calls JVClose and stops; JVClose is then called again after the
                ' loop.
                Case -203
                    txt_RealMsg.AppendText("JVReadエラー:" & RetData & vbCrLf)
                    RetData = AxJVLink1.JVClose()
                    Exit Do
                Case Else
                    txt_RealMsg.AppendText("JVReadエラー:" & RetData & vbCrLf)
                    RetData = AxJVLink1.JVClose()
                    Exit Do
            End Select
            Loop

            'ERRORの場合、次のREADができないための処理
        Catch ex As System.Exception
            '詳細をメッセージ表示する
            MsgBox(Err.Description & ":" & RetData & "READDATA ")
            ' The log entry adds w_AppDatR, the type of the last record read, so a failure can be
            ' traced to the RA, HR or TC branch. The handler closes the reader and does not
            ' rethrow.
            pfnc_ErrLog(Err.Description & ":" & RetData, "READDATA " & w_AppDatR)
            RetData = AxJVLink1.JVClose()
        End Try

        ' Runs however the loop ended, including after the exception handler has already called
        ' JVClose.
        RetData = AxJVLink1.JVClose()
    End Sub
#End Region
End Class
