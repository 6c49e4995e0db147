' Loads the latest odds for one race from the JV-Link control for three bet types and fills the
' matching grids on frm_Oz. Each odds loader follows the same path: JVRTOpen with a data-spec code
' and race key, an optional close-and-reopen retry, a single JVRead, parsing into its own record
' buffer (zBuf, xBuf or yBuf), then one grid row per non-blank combination and a three-key sort.
' JVClose runs in every Finally, so the control is free for the next open. The remaining handlers
' link the job grid on frm_Race to the frm_Ruikei and cancel screens, show or hide debug controls,
' and block a user-initiated close.
Option Strict Off
Option Explicit On

Imports System
Imports System.Runtime.InteropServices
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports ADODB

Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column positions for a spread grid, numbered from 0 so each member is the column index
    ''' passed to GetValue and SetValue.
    ''' </summary>
    Private Enum enmSPCol
        グループ = 0
        場所NO
        場所
        条件
        R
        締切時間
        スーテタス
        結果
        損益
        締切
        取得時間
    End Enum
    ''' <summary>
    ''' Column positions for a bet grid, numbered from 0 in declaration order, so inserting a member
    ''' shifts every later index.
    ''' </summary>
    Private Enum enmSPCol_Bet
        Group = 0
        条件
        式別
        指定
        人気
        買い目
        OZ
        SETOZ
        初期金額
        累計賭金
        利益金額
        投資金額
        賭金
        比較指数
        仮投資金額
        MAXPAY
        MAXMONEY1
        MAXMONEY2
        結果
        的中判定
        損益
        払戻
        RACE
        場所
        頭数
        RACEROW
    End Enum
    ''' <summary>
    ''' Column layout of the three odds grids. 人気 = 0, 馬番 = 1 and OZ = 2 match the SetValue columns
    ''' 0, 1 and 2 written by the loaders, and column 1 holds the combination text.
    ''' </summary>
    Private Enum enmSPCol_OZ
        人気 = 0
        馬番
        OZ
        場所
        RACE
        時間
    End Enum
    ''' <summary>
    ''' Column positions for the race grid, numbered from 0 in declaration order, so a new member
    ''' changes the index of every member after it.
    ''' </summary>
    Private Enum enmSPCol_Race
        日付 = 0
        時間
        ACTION
        結果
        場所NO
        場所
        回
        日
        RACE
        GROUP
        条件
        式別
        選択
        他式別
        SET1
        SET2
        SET3
        OZ
        BET1
        BET2
        BET3
        初期金額
        利益金額
        MAXPAY
        MAXMONEY1
        MAXMONEY2
        賭金
        累計賭金1
        G累計賭金
        OZSA
        J損切
        J損金額
        J得切
        J得金額
        G損切
        G損金額
        G得切
        G得金額
        条件的中
        G的中判定
        G的中回数
        頭数
    End Enum

    '======================================================================
    '    MODULE  NAME   : sub_Get_JV_O4_ODDS_UMATAN
    '    MODULE  ID     : 
    '    DATE WRITTEN   : 
    '    REMARKS        : 馬単
    '======================================================================
    Private Sub sub_Get_JV_O4_ODDS_UMATAN(ByVal pstrDateBashoKai As String, ByVal pstrRace As String)
        Dim intRet As Long
        Try
            Dim strData As String = String.Empty
            Dim strDataspec As String
            Dim strkey As String
            strDataspec = "0B34" '0B34馬単オッズ
            ' The key is the caller's date/venue/round string followed directly by the race
            ' number, with no separator, so both arguments must already be in the layout JV-Link
            ' expects.
            strkey = pstrDateBashoKai & pstrRace '競馬場、日付、レース数
            ' Any non-zero return is logged first and then routed by its value below.
            intRet = AxJVLink1.JVRTOpen(strDataspec, strkey)
            If intRet <> 0 Then
                'エラー
                ML.ML.pfnc_ErrLog("JVOpenエラー：_UMATAN " & intRet, "sub_Get_JV_O4_ODDS_UMATAN")
                ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "JVOpenエラー：_UMATAN " & intRet, Nothing)
                '-502を修正（オッズ用の不具合対応時間制）
                If intRet = -202 Then
                    ' On -202 the control is closed and reopened up to three times. DoEvents keeps
                    ' the form responsive between attempts, and the loop stops at the first 0, so
                    ' the read below runs only after a successful reopen.
                    For i As Short = 1 To 3
                        intRet = AxJVLink1.JVClose()
                        intRet = AxJVLink1.JVRTOpen(strDataspec, strkey)
                        If intRet = 0 Then Exit For
                        Application.DoEvents()
                    Next
                ElseIf intRet < -3 Then
                    MsgBox("JVOpenエラー：" & intRet)
                    ML.ML.pfnc_ErrLog("JVOpenエラー：UMATAN " & intRet, "sub_Get_JV_O4_ODDS_UMATAN")
                    ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "JVOpenエラー：_UMATAN " & intRet, Nothing)
                Else
                    intRet = AxJVLink1.JVClose()
                    Exit Sub
                End If
                ' This line is reached after the retry loop or the below -3 branch; a non-zero
                ' result still leaves here, and Finally closes the control again.
                If intRet <> 0 Then Exit Sub
            End If

            Dim strFilename As String = Nothing
            Dim strBuffer As String = Nothing
            ' One record is read per call, into a buffer of 110000 characters. The Select Case
            ' takes no action for any code, so processing continues to SetData whatever JVRead
            ' returns.
            intRet = AxJVLink1.JVRead(strBuffer, 110000, strFilename)
            Select Case intRet
                Case 0 'すべて読み込んだ。
                Case Is > 0 '正常読み込み
                Case -1 'ファイルの区切り
                Case -3 'ダウンロード中
                    'ダウンロードの完了を待って再度実行する。（自動的にスリープされます）
                Case -203 'JVOpenが行われていない(データがない)
                Case -502 'ファイルが壊れている
            End Select

            ' Every field used below (flag, venue code, race number and the odds entries) comes
            ' from zBuf after this parse.
            zBuf.SetData(strBuffer)

            Dim strJyoName As String = Nothing
            Dim dtTime As DateTime
            Dim StrRaceNum As String = Nothing
            ' The grid is cleared; only when the flag is not "0" are the venue, race and time
            ' taken, and otherwise no rows are added.
            frm_Oz.Spr_UTAN.ActiveSheet.RowCount = 0
            If zBuf.UmatanFlag <> "0" Then
                ' The venue code from the record is turned into a display name through objCDCv,
                ' using code table "2001".
                strJyoName = objCDCv.GetCodeName("2001", zBuf.id.JyoCD, 4)
                ' The time is taken once, so every row from one fetch carries the same timestamp.
                dtTime = Now
                StrRaceNum = zBuf.id.RaceNum
                ' The record has 306 slots, indexed 0 to 305. A slot whose combination is four
                ' spaces is empty and gets no row.
                For i As Short = 0 To 305
                    If zBuf.OddsUmatanInfo(i).Kumi <> "    " Then

                        Dim intArray As Integer = CInt(i)
                        ' The new row's index is the count before it grows: with 5 rows the entry
                        ' is written to row 5 and the count becomes 6.
                        Dim intROW As Short = frm_Oz.Spr_UTAN.ActiveSheet.RowCount
                        frm_Oz.Spr_UTAN.ActiveSheet.RowCount += 1

                        ' Popularity shown as dashes or asterisks becomes 9999, so in the
                        ' ascending sort those entries fall after every ranked one.
                        If zBuf.OddsUmatanInfo(intArray).Ninki = "---" Or zBuf.OddsUmatanInfo(intArray).Ninki = "***" Then
                            frm_Oz.Spr_UTAN.ActiveSheet.SetValue(intROW, 0, 9999)
                        Else
                            frm_Oz.Spr_UTAN.ActiveSheet.SetValue(intROW, 0, zBuf.OddsUmatanInfo(intArray).Ninki)
                        End If

                        ' Odds markers become 0. Otherwise the digits are read as tenths: "000123"
                        ' gives 123 / 10 = 12.3.
                        If zBuf.OddsUmatanInfo(intArray).Odds = "------" Or zBuf.OddsUmatanInfo(intArray).Odds = "******" Then
                            frm_Oz.Spr_UTAN.ActiveSheet.SetValue(intROW, 2, 0)
                        Else
                            frm_Oz.Spr_UTAN.ActiveSheet.SetValue(intROW, 2, CDbl(zBuf.OddsUmatanInfo(intArray).Odds) / 10)
                        End If
                        frm_Oz.Spr_UTAN.ActiveSheet.SetValue(intROW, 1, zBuf.OddsUmatanInfo(intArray).Kumi)
                        frm_Oz.Spr_UTAN.ActiveSheet.SetValue(intROW, 3, strJyoName)
                        frm_Oz.Spr_UTAN.ActiveSheet.SetValue(intROW, 4, StrRaceNum)
                        frm_Oz.Spr_UTAN.ActiveSheet.SetValue(intROW, 5, dtTime)
                    End If
                Next i

            End If
            ' SortInfo(2) holds three keys (indexes 0 to 2), which sort ascending by popularity,
            ' then combination, then odds.
            Dim SortInfo(2) As SortInfo
            SortInfo(0) = New SortInfo(enmSPCol_OZ.人気, True)
            SortInfo(1) = New SortInfo(enmSPCol_OZ.馬番, True)
            SortInfo(2) = New SortInfo(enmSPCol_OZ.OZ, True)

            ' The sort covers rows 0 to RowCount; when the flag was "0" the grid is empty and
            ' nothing moves.
            frm_Oz.Spr_UTAN.ActiveSheet.SortRows(0, frm_Oz.Spr_UTAN.ActiveSheet.RowCount, SortInfo)

        Catch
            'エラー
            ML.ML.pfnc_ErrLog(Err.Description, "sub_Get_ODDS_UMATAN")
        Finally
            ' Runs on every exit path, including the Exit Sub lines and exceptions, so the next
            ' loader can call JVRTOpen.
            intRet = AxJVLink1.JVClose()
        End Try
    End Sub
    '======================================================================
    '    MODULE  NAME   : sub_Get_JV_O5_ODDS_SANREN
    '    MODULE  ID     : 
    '    DATE WRITTEN   : 
    '    REMARKS        : ３連複
    '======================================================================
    Private Sub sub_Get_JV_O5_ODDS_SANREN(ByVal pstrDateBashoKai As String, ByVal pstrRace As String)
        Dim intRet As Long
        Try

            Dim strData As String = String.Empty
            Dim strDataspec As String
            Dim strkey As String
            ' This follows the same open, retry, read and fill sequence as the loader above, with
            ' its own data-spec code, buffer and grid.
            strDataspec = "0B35" '0B35３連複オッズ
            strkey = pstrDateBashoKai & pstrRace '競馬場、日付、レース数
            intRet = AxJVLink1.JVRTOpen(strDataspec, strkey)
            If intRet <> 0 Then
                'エラー
                ML.ML.pfnc_ErrLog("JVOpenエラー：SANREN " & intRet, "sub_Get_JV_O4_ODDS_SANREN")
                ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "JVOpenエラー：SANREN " & intRet, Nothing)
                '-502を修正（オッズ用の不具合対応時間制）
                If intRet = -202 Then
                    For i As Short = 1 To 3
                        intRet = AxJVLink1.JVClose()
                        intRet = AxJVLink1.JVRTOpen(strDataspec, strkey)
                        If intRet = 0 Then Exit For
                        Application.DoEvents()
                    Next
                ElseIf intRet < -3 Then
                    MsgBox("JVOpenエラー：" & intRet)
                    ML.ML.pfnc_ErrLog("JVOpenエラー：SANREN " & intRet, "sub_Get_JV_O4_ODDS_SANREN")
                    ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "JVOpenエラー：SANREN " & intRet, Nothing)
                Else
                    intRet = AxJVLink1.JVClose()
                    Exit Sub
                End If
                If intRet <> 0 Then Exit Sub
            End If

            Dim strFilename As String = Nothing
            Dim strBuffer As String = Nothing
            intRet = AxJVLink1.JVRead(strBuffer, 110000, strFilename)
            Select Case intRet
                Case 0 'すべて読み込んだ。
                Case Is > 0 '正常読み込み
                Case -1 'ファイルの区切り
                Case -3 'ダウンロード中
                    'ダウンロードの完了を待って再度実行する。（自動的にスリープされます）
                Case -203 'JVOpenが行われていない(データがない)
                Case -502 'ファイルが壊れている
            End Select

            ' The flag, venue, race number and odds entries used below come from xBuf after this
            ' parse.
            xBuf.SetData(strBuffer)

            ' The grid is cleared; with "0" it is left empty.
            frm_Oz.Spr_3RF.ActiveSheet.RowCount = 0
            If xBuf.SanrenpukuFlag <> "0" Then
                Dim strJyoName As String = objCDCv.GetCodeName("2001", xBuf.id.JyoCD, 4)
                Dim dtTime As DateTime = Now
                Dim StrRaceNum As String = xBuf.id.RaceNum

                ' The record has 816 slots (0 to 815). Empty combinations are six spaces, wider
                ' than the four-space combinations above.
                For i As Short = 0 To 815
                    If xBuf.OddsSanrenInfo(i).Kumi <> "      " Then
                        Dim ROW As Short
                        ' The row index is read before RowCount is incremented, so it addresses
                        ' the row just added.
                        ROW = frm_Oz.Spr_3RF.ActiveSheet.RowCount 'RowCount
                        Dim intArray As Integer
                        intArray = CInt(i)
                        frm_Oz.Spr_3RF.ActiveSheet.RowCount += 1
                        ' Dashed or starred popularity becomes 9999 so it sorts last.
                        If xBuf.OddsSanrenInfo(intArray).Ninki = "---" Or xBuf.OddsSanrenInfo(intArray).Ninki = "***" Then
                            frm_Oz.Spr_3RF.ActiveSheet.SetValue(ROW, 0, 9999)
                        Else
                            frm_Oz.Spr_3RF.ActiveSheet.SetValue(ROW, 0, xBuf.OddsSanrenInfo(intArray).Ninki)
                        End If

                        ' Odds are in tenths; dashed or starred odds are stored as 0.
                        If xBuf.OddsSanrenInfo(intArray).Odds = "------" Or xBuf.OddsSanrenInfo(intArray).Odds = "******" Then
                            frm_Oz.Spr_3RF.ActiveSheet.SetValue(ROW, 2, 0)
                        Else
                            frm_Oz.Spr_3RF.ActiveSheet.SetValue(ROW, 2, CDbl(xBuf.OddsSanrenInfo(intArray).Odds) / 10)
                        End If

                        frm_Oz.Spr_3RF.ActiveSheet.SetValue(ROW, 1, xBuf.OddsSanrenInfo(intArray).Kumi)
                        frm_Oz.Spr_3RF.ActiveSheet.SetValue(ROW, 3, strJyoName)
                        frm_Oz.Spr_3RF.ActiveSheet.SetValue(ROW, 4, StrRaceNum)
                        frm_Oz.Spr_3RF.ActiveSheet.SetValue(ROW, 5, dtTime)

                    End If
                Next
            End If

            Dim SortInfo(2) As SortInfo
            SortInfo(0) = New SortInfo(enmSPCol_OZ.人気, True)
            SortInfo(1) = New SortInfo(enmSPCol_OZ.馬番, True)
            SortInfo(2) = New SortInfo(enmSPCol_OZ.OZ, True)

            ' Uses the same three-key ascending sort as the other odds grids, over however many
            ' rows were added.
            frm_Oz.Spr_3RF.ActiveSheet.SortRows(0, frm_Oz.Spr_3RF.ActiveSheet.RowCount, SortInfo)

        Catch
            'エラー
            ML.ML.pfnc_ErrLog(Err.Description, "sub_Get_ODDS_SANREN")
        Finally
            ' Closes the control on every path out of the Try.
            intRet = AxJVLink1.JVClose()

        End Try
    End Sub
    '======================================================================
    '    MODULE  NAME   : sub_Get_JV_O6_ODDS_SANRENTAN
    '    MODULE  ID     : 
    '    DATE WRITTEN   : 
    '    REMARKS        : 3連単オッズ
    '======================================================================
    Private Sub sub_Get_JV_O6_ODDS_SANRENTAN(ByVal pstrDateBashoKai As String, ByVal pstrRace As String)
        Dim intRet As Long
        Try
            Dim strData As String = String.Empty
            Dim strDataspec As String
            Dim strkey As String
            ' Same sequence as the two loaders above, using yBuf and the Spr_3RT grid.
            strDataspec = "0B36" '0B36３連単オッズ
            strkey = pstrDateBashoKai & pstrRace '競馬場、日付、レース数

            intRet = AxJVLink1.JVRTOpen(strDataspec, strkey)
            If intRet <> 0 Then
                'エラー
                ML.ML.pfnc_ErrLog("JVOpenエラー：SANRENTAN " & intRet, "sub_Get_JV_O4_ODDS_SANRENTAN")
                ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "JVOpenエラー：SANRENTAN " & intRet, Nothing)
                '-502を修正（オッズ用の不具合対応時間制）
                If intRet = -202 Then
                    For i As Short = 1 To 3
                        intRet = AxJVLink1.JVClose()
                        intRet = AxJVLink1.JVRTOpen(strDataspec, strkey)
                        If intRet = 0 Then Exit For
                        Application.DoEvents()
                    Next
                ElseIf intRet < -3 Then
                    MsgBox("JVOpenエラー：" & intRet)
                    ML.ML.pfnc_ErrLog("JVOpenエラー：SANRENTAN " & intRet, "sub_Get_JV_O4_ODDS_SANRENTAN")
                    ML.ML.pfnc_MsgLog(ML.ML.enmMsgLogKbn.EvtOnly, Nothing, "JVOpenエラー：SANRENTAN " & intRet, Nothing)
                Else
                    intRet = AxJVLink1.JVClose()
                    Exit Sub
                End If
                If intRet <> 0 Then Exit Sub
            End If

            Dim strBuffer As String = Nothing
            Dim strFilename As String = Nothing
            intRet = AxJVLink1.JVRead(strBuffer, 110000, strFilename)
            Select Case intRet
                Case 0 'すべて読み込んだ。
                Case Is > 0 '正常読み込み
                Case -1 'ファイルの区切り
                Case -3 'ダウンロード中
                    'ダウンロードの完了を待って再度実行する。（自動的にスリープされます）
                Case -203 'JVOpenが行われていない(データがない)
                Case -502 'ファイルが壊れている
            End Select

            ' The fields read below come from yBuf after this parse.
            yBuf.SetData(strBuffer)

            frm_Oz.Spr_3RT.ActiveSheet.RowCount = 0
            If yBuf.SanrentanFlag <> "0" Then
                Dim strJyoName As String = objCDCv.GetCodeName("2001", yBuf.id.JyoCD, 4)
                Dim dtTime As DateTime = Now
                Dim StrRaceNum As String = yBuf.id.RaceNum

                ' There are 4896 slots (0 to 4895), which is still within the Short range of the
                ' loop counter.
                For i As Short = 0 To 4895
                    If yBuf.OddsSanrentanInfo(i).Kumi <> "      " Then
                        Dim ROW As Short
                        ROW = frm_Oz.Spr_3RT.ActiveSheet.RowCount 'RowCount
                        Dim intArray As Integer
                        intArray = CInt(i)
                        frm_Oz.Spr_3RT.ActiveSheet.RowCount += 1

                        ' Popularity markers here are four characters wide, one wider than in the
                        ' other two loaders, so the comparison strings must match that width.
                        If yBuf.OddsSanrentanInfo(intArray).Ninki = "----" Or yBuf.OddsSanrentanInfo(intArray).Ninki = "****" Then
                            frm_Oz.Spr_3RT.ActiveSheet.SetValue(ROW, 0, 9999)
                        Else
                            frm_Oz.Spr_3RT.ActiveSheet.SetValue(ROW, 0, yBuf.OddsSanrentanInfo(intArray).Ninki)
                        End If
                        frm_Oz.Spr_3RT.ActiveSheet.SetValue(ROW, 1, yBuf.OddsSanrentanInfo(intArray).Kumi)

                        ' Odds markers are seven characters. Other values are tenths: "0012345"
                        ' gives 12345 / 10 = 1234.5.
                        If yBuf.OddsSanrentanInfo(intArray).Odds = "-------" Or yBuf.OddsSanrentanInfo(intArray).Odds = "*******" Then
                            frm_Oz.Spr_3RT.ActiveSheet.SetValue(ROW, 2, 0)
                        Else
                            frm_Oz.Spr_3RT.ActiveSheet.SetValue(ROW, 2, CDbl(yBuf.OddsSanrentanInfo(intArray).Odds) / 10)
                        End If

                        frm_Oz.Spr_3RT.ActiveSheet.SetValue(ROW, 3, strJyoName)
                        frm_Oz.Spr_3RT.ActiveSheet.SetValue(ROW, 4, StrRaceNum)
                        frm_Oz.Spr_3RT.ActiveSheet.SetValue(ROW, 5, dtTime)

                    End If
                Next
            End If
            Dim SortInfo(2) As SortInfo
            SortInfo(0) = New SortInfo(enmSPCol_OZ.人気, True)
            SortInfo(1) = New SortInfo(enmSPCol_OZ.馬番, True)
            SortInfo(2) = New SortInfo(enmSPCol_OZ.OZ, True)

            ' Sorts ascending by popularity, combination and odds, so unranked 9999 rows come
            ' last.
            frm_Oz.Spr_3RT.ActiveSheet.SortRows(0, frm_Oz.Spr_3RT.ActiveSheet.RowCount, SortInfo)

        Catch
            'エラー
            ML.ML.pfnc_ErrLog(Err.Description, "sub_Get_ODDS_SANRENTAN")
        Finally
            ' Always releases the JV-Link session, whether the method ends normally, early or by
            ' an exception.
            intRet = AxJVLink1.JVClose()

        End Try
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' Opens frm_Race without blocking this form.
        frm_Race.Show()
    End Sub

    ''' <summary>
    ''' 累計損益金額設定：投票待ちのジョブ（取得・投票待機）のグループと条件ごとに一行、累計賭金1 を
    ''' 金額と変更金額に入れて frm_Ruikei を開く。変更は frm_Ruikei の「変更」が反映する。
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim s As Short
        Dim r As Integer

        ' The grid is rebuilt from scratch on every click.
        With frm_Ruikei.spr_Ruikei.ActiveSheet
            .RowCount = 0
            ' Only job rows whose status in column 2 is "取得" or "投票待機" are collected.
            For s = 0 To frm_Race.spr_job.ActiveSheet.RowCount - 1
                If frm_Race.spr_job.ActiveSheet.GetValue(s, 2) = "取得" Or frm_Race.spr_job.ActiveSheet.GetValue(s, 2) = "投票待機" Then
                    ' Searches the rows already added for the same column 9 and column 10 pair.
                    ' Exit For leaves r at the match; without a match the loop ends with r equal
                    ' to RowCount.
                    For r = 0 To .RowCount - 1
                        If .GetValue(r, 0) = frm_Race.spr_job.ActiveSheet.GetValue(s, 9) And .GetValue(r, 1) = frm_Race.spr_job.ActiveSheet.GetValue(s, 10) Then Exit For
                    Next
                    ' When r equals RowCount the pair is new: with 3 rows and no match r is 3, the
                    ' sheet grows to 4 rows and row 3 is filled. For a duplicate pair only the
                    ' first job row's column 27 value is kept.
                    If r = .RowCount Then
                        .RowCount += 1
                        .SetValue(r, 0, frm_Race.spr_job.ActiveSheet.GetValue(s, 9))
                        .SetValue(r, 1, frm_Race.spr_job.ActiveSheet.GetValue(s, 10))
                        .SetValue(r, 2, frm_Race.spr_job.ActiveSheet.GetValue(s, 27))
                        .SetValue(r, 3, frm_Race.spr_job.ActiveSheet.GetValue(s, 27))
                    End If
                End If
            Next
        End With

        ' Blocks until frm_Ruikei closes; the form is then disposed.
        frm_Ruikei.ShowDialog()
        frm_Ruikei.Dispose()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        ' The six debug controls follow the check state together, so each one is visible only
        ' while CheckBox1 is checked.
        If CheckBox1.Checked Then
            Button3.Visible = True
            Button11.Visible = True
            ListBox1.Visible = True
            TextBox1.Visible = True
            TextBox2.Visible = True
            Label4.Visible = True

        Else
            Button3.Visible = False
            Button11.Visible = False
            ListBox1.Visible = False
            TextBox1.Visible = False
            TextBox2.Visible = False
            Label4.Visible = False
        End If

    End Sub

    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        '選択行のデータ取得
        Dim strJYO As String
        Dim strRACE As String

        With Me.FpSpread1.ActiveSheet
            ' Race is read from column 0 and venue from column 2 of the selected row.
            strRACE = .GetValue(.ActiveRowIndex, 0)
            strJYO = .GetValue(.ActiveRowIndex, 2)


            ' The default button is No, so pressing Enter leaves the jobs unchanged.
            If MessageBox.Show(strJYO & "の" & strRACE & "を取消しますか?", "確認", MessageBoxButtons.YesNo, _
                   MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        End With

        With frm_Race.spr_job.ActiveSheet
            ' When RowCount is 0 the range 0 to -1 is empty and the loop does not run.
            For i As Short = 0 To CShort(.RowCount - 1)
                ' A job must match the race in column 9, the venue in column 5, and still be in
                ' status "取得"; jobs in any other status keep their status.
                If .GetValue(i, 9) = strRACE _
                    AndAlso .GetValue(i, 5) = strJYO _
                    AndAlso .GetValue(i, 2) = "取得" Then
                    ' The status becomes "取消" and the cell is shown black on red.
                    .SetValue(i, 2, "取消")
                    .Cells(i, 2).BackColor = System.Drawing.Color.Red
                    .Cells(i, 2).ForeColor = System.Drawing.Color.Black
                End If
            Next
        End With

    End Sub

    Private Sub chk_Ipat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Ipat.CheckedChanged
        ' Runs on both checking and unchecking, so the label stays visible with the configured
        ' path once the box has been toggled.
        lbl_IPATGOPATH.Visible = True
        lbl_IPATGOPATH.Text = My.Settings.IPATGO_PATH

    End Sub

    Private Sub frm_Main_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close started by the user is cancelled; other close reasons pass through, so the
        ' form can still be closed from code.
        Select Case e.CloseReason
            Case CloseReason.UserClosing
                MessageBox.Show("このボタンでメニューを終了することは出来ません。")
                e.Cancel = True
        End Select
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Call sub_DBinit()
    End Sub
End Class

#Region "構造体"
''' <summary>
''' An item for a group combo box: ToString returns GroupName, so the list shows the name while
''' GroupNo travels with the item.
''' </summary>
Public Structure ComboItemComboItemcmb_Group
    Dim GroupName As String
    Dim GroupNo As Short
    Public Overrides Function toString() As String
        '表示する文字列
        Return Me.GroupName
    End Function

    ''' <summary>
    ''' Sets both fields in one call, so an item can be built and added to the list in a single
    ''' expression.
    ''' </summary>
    Public Sub New(ByVal pstrGroupName As String, _
                    ByVal pstrGroupNo As Short)
        Me.GroupName = pstrGroupName
        Me.GroupNo = pstrGroupNo
    End Sub

End Structure

#End Region
