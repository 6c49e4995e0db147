' Fetches real-time odds for one race and loads them into the grids on frm_Oz. Button3_Click_1
' builds a key from a row of Spr_Kaisai plus the year and race number, then calls six fetch
' routines in turn, logging a timestamp to ListBox1 before each. Each fetch routine here opens one
' data spec with AxJVLink1.JVRTOpen using that key, reads a single record with JVRead, and parses
' it into a shared buffer field (mBuf, uBuf or wBuf). It then rebuilds its grid rows from the
' buffer and sorts them. Each of these routines calls JVClose in its Finally block, so the next
' JVRTOpen begins on a closed link.
Imports JRAKJGET.ML

Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the race key and runs the fetch routines one after another on the UI thread. vRow
    ''' comes from TextBox1 through Val, so non-numeric text yields row 0.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim vRow As Int16, key As String
        Dim strYMD As String
        Dim strRace As String
        vRow = Val(TextBox1.Text)

        ' Column 4 of the chosen row is followed by columns 2 and 3, each padded to two digits;
        ' e.g. column 4 "AB" with 3 and 8 gives "AB0308".
        key = Spr_Kaisai.ActiveSheet.GetValue(vRow, 4) & _
            String.Format("{0:00}", Spr_Kaisai.ActiveSheet.GetValue(vRow, 2)) & _
            String.Format("{0:00}", Spr_Kaisai.ActiveSheet.GetValue(vRow, 3))


        strYMD = cmbYear.Text
        ' Val followed by "00" formatting pads a single digit, so "7" becomes "07" and "12" stays
        ' "12".
        strRace = String.Format("{0:00}", Val(TextBox2.Text))


        ' DoEvents after each log entry lets the ListBox repaint before the next blocking fetch
        ' starts.
        ListBox1.Items.Add("TANFUKUWAKU " & Now)
        Application.DoEvents()
        ' Every call gets the same date key (year text plus row key) and two-digit race. The call
        ' order sets the order of the log entries.
        Call sub_Get_ODDS_TANFUKUWAKU(strYMD & key, strRace)
        ListBox1.Items.Add("_UMAREN " & Now)
        Application.DoEvents()
        Call sub_Get_ODDS_ODDS_UMAREN(strYMD & key, strRace)
        ListBox1.Items.Add("_UMATAN " & Now)
        Application.DoEvents()
        Call sub_Get_JV_O4_ODDS_UMATAN(strYMD & key, strRace)
        ListBox1.Items.Add("_WIDE_HEAD " & Now)
        Application.DoEvents()
        Call sub_Get_ODDS_WIDE_HEAD(strYMD & key, strRace)

        ListBox1.Items.Add("_SANREN " & Now)
        Application.DoEvents()
        Call sub_Get_JV_O5_ODDS_SANREN(strYMD & key, strRace)
        ListBox1.Items.Add("_SANRENTAN ST " & Now)
        Application.DoEvents()
        Call sub_Get_JV_O6_ODDS_SANRENTAN(strYMD & key, strRace)
        ' This entry follows the last fetch, so the gap between it and the previous entry times
        ' the final call.
        ListBox1.Items.Add("_SANRENTAN END " & Now)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Fills Spr_Tan, Spr_Fuku and Spr_Waku from one record of spec "0B31", for the race given by
    ''' the date/place key and the two-digit race number.
    ''' </summary>
    Private Sub sub_Get_ODDS_TANFUKUWAKU(ByVal pstrDateBashoKai As String, ByVal pstrRace As String)
        Dim vRtn As Long
        Dim SortD() As FarPoint.Win.Spread.SortInfo
        Try
            Dim vBuf As String
            Dim DataSpec As String
            Dim Key As String
            Dim i As Int16, vDsyori As DateTime, vJyoCD As String, vRace As String

            vBuf = String.Empty
            DataSpec = "0B31"
            Key = pstrDateBashoKai & pstrRace

            vRtn = AxJVLink1.JVRTOpen(DataSpec, Key)
            ' Only return codes below -3 are treated as errors here. A 0 or any code from -1 to -3
            ' goes straight on to the read.
            If vRtn < -3 Then
                Call pfnc_ErrLog("JVOpenエラー：" & vRtn, "sub_Get_ODDS_TANFUKUWAKU")
                Call pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, "JVOpenエラー：TANFUKUWAKU " & vRtn, Nothing)
                ' On -202 the link is closed and reopened up to three times, stopping early once
                ' JVRTOpen returns 0. The counter i is checked before each attempt, so the body
                ' runs at most three times.
                If vRtn = -202 Then
                    '前回JVRTOpen処理を強制中断された場合
                    i = 0
                    Do
                        i += 1
                        If i > 3 Then
                            Exit Do
                        End If
                        vRtn = AxJVLink1.JVClose()
                        vRtn = AxJVLink1.JVRTOpen(DataSpec, Key)
                        If vRtn = 0 Then
                            Exit Do
                        End If
                        Application.DoEvents()
                    Loop
                ElseIf vRtn < -3 Then
                    MsgBox("JVOpenエラー：" & vRtn)
                    Call pfnc_ErrLog("JVOpenエラー：tanfuku " & vRtn, "sub_Get_ODDS_TANFUKUWAKU")
                    Call pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, "JVOpenエラー：TANFUKUWAKU " & vRtn, Nothing)
                Else
                    vRtn = AxJVLink1.JVClose()
                    Exit Sub
                End If
                ' If the retries never reached 0, or the message branch left vRtn negative, the
                ' routine leaves here. The Finally block still calls JVClose.
                If vRtn <> 0 Then Exit Sub
            End If

            'データ出力(デバッグ確認用・・・実データでは出力しない)
            Dim dsPub01 As String = Nothing
            Dim dsPub04 As String = Nothing

            ' Reads one record into dsPub01 with a buffer size of 110000. Only this first record
            ' is used.
            vRtn = AxJVLink1.JVRead(dsPub01, 110000, dsPub04)

            ' No branch takes any action, so the parsing below runs whatever code JVRead returned.
            Select Case True
                Case vRtn = 0   '全データ読み込み済み
                Case vRtn > 0   'Key
                Case vRtn = -1 'ファイルの切り替わり
                Case vRtn = -3 'ダウンロード中
                Case vRtn < 1   'エラー
                Case Else       'そのた
            End Select

            ' mBuf holds the parsed record. The three grids are emptied before rows are appended,
            ' so each call replaces earlier rows instead of adding to them.
            mBuf.SetData(dsPub01)
            frm_Oz.Spr_Tan.ActiveSheet.RowCount = 0
            frm_Oz.Spr_Fuku.ActiveSheet.RowCount = 0
            frm_Oz.Spr_Waku.ActiveSheet.RowCount = 0

            ' vJyoCD, vRace and vDsyori are computed once and written into every row, so all rows
            ' from one call share a single timestamp.
            vJyoCD = objCDCv.GetCodeName("2001", mBuf.id.JyoCD, 4)
            vDsyori = Now
            vRace = mBuf.id.RaceNum

            ' When TansyoFlag is "0", no win or place rows are added and both grids stay empty.
            If mBuf.TansyoFlag <> "0" Then
                ' All 28 slots are scanned. A slot whose Umaban is two spaces is empty and gets no
                ' row.
                For i = 0 To 27
                    '単勝オッズ
                    If mBuf.OddsTansyoInfo(i).Umaban <> "  " Then
                        '取得済みデータをスプレッドに出力 馬番をキーに気配情報を更新してみる
                        Dim j As Int16
                        With frm_Oz.Spr_Tan
                            j = i
                            ' Appends a row by taking the current count as the new index and then
                            ' growing the sheet by one.
                            Dim row As Int16 = .ActiveSheet.RowCount
                            .ActiveSheet.RowCount += 1
                            ' A popularity of "--" or "**" is stored as 9999, so those rows fall
                            ' after ranked ones under the ascending sort at the end.
                            If mBuf.OddsTansyoInfo(j).Ninki = "--" Or mBuf.OddsTansyoInfo(j).Ninki = "**" Then
                                .ActiveSheet.SetValue(row, 0, 9999)
                            Else
                                .ActiveSheet.SetValue(row, 0, mBuf.OddsTansyoInfo(j).Ninki)
                            End If
                            ' Odds text is in tenths, so "0153" becomes 15.3. "----" or "****" is
                            ' written as 0.
                            If mBuf.OddsTansyoInfo(j).Odds = "----" Or mBuf.OddsTansyoInfo(j).Odds = "****" Then
                                .ActiveSheet.SetValue(row, 2, 0)
                            Else
                                .ActiveSheet.SetValue(row, 2, CDbl(mBuf.OddsTansyoInfo(j).Odds) / 10)
                            End If
                            .ActiveSheet.SetValue(row, 1, mBuf.OddsTansyoInfo(j).Umaban)
                            .ActiveSheet.SetValue(row, 3, vJyoCD)
                            .ActiveSheet.SetValue(row, 4, vRace)
                            .ActiveSheet.SetValue(row, 5, vDsyori)
                            ' Column 6 labels the bet type for win and place rows. Bracket rows
                            ' leave it unset.
                            .ActiveSheet.SetValue(row, 6, "単")
                        End With
                    End If

                    '複勝オッズ
                    If mBuf.OddsFukusyoInfo(i).Umaban <> "  " Then
                        '取得済みデータをスプレッドに出力 馬番をキーに気配情報を更新してみる
                        Dim j As Int16
                        With frm_Oz.Spr_Fuku
                            j = i
                            Dim row As Int16 = .ActiveSheet.RowCount
                            .ActiveSheet.RowCount += 1
                            If mBuf.OddsFukusyoInfo(j).Ninki = "--" Or mBuf.OddsFukusyoInfo(j).Ninki = "**" Then
                                .ActiveSheet.SetValue(row, 0, 9999)
                            Else
                                .ActiveSheet.SetValue(row, 0, mBuf.OddsFukusyoInfo(j).Ninki)
                            End If
                            ' Only the low end of the place odds range is stored, scaled by ten
                            ' like win odds.
                            If mBuf.OddsFukusyoInfo(j).OddsLow = "----" Or mBuf.OddsFukusyoInfo(j).OddsLow = "****" Then
                                .ActiveSheet.SetValue(row, 2, 0)
                            Else
                                .ActiveSheet.SetValue(row, 2, CDbl(mBuf.OddsFukusyoInfo(j).OddsLow) / 10)
                            End If
                            .ActiveSheet.SetValue(row, 1, mBuf.OddsFukusyoInfo(j).Umaban)
                            .ActiveSheet.SetValue(row, 3, vJyoCD)
                            .ActiveSheet.SetValue(row, 4, vRace)
                            .ActiveSheet.SetValue(row, 5, vDsyori)
                            .ActiveSheet.SetValue(row, 6, "複")
                        End With
                    End If
                Next
            End If

            ' The bracket loop is also gated by TansyoFlag. It covers 36 combination slots, skips
            ' any slot whose Kumi is two spaces, and uses five-character odds markers.
            If mBuf.TansyoFlag <> "0" Then
                For i = 0 To 35
                    If mBuf.OddsWakurenInfo(i).Kumi <> "  " Then
                        Dim j As Int16
                        With frm_Oz.Spr_Waku
                            j = i
                            Dim row As Int16 = .ActiveSheet.RowCount
                            .ActiveSheet.RowCount += 1
                            If mBuf.OddsWakurenInfo(j).Ninki = "--" Or mBuf.OddsWakurenInfo(j).Ninki = "**" Then
                                .ActiveSheet.SetValue(row, 0, 9999)
                            Else
                                .ActiveSheet.SetValue(row, 0, mBuf.OddsWakurenInfo(j).Ninki)
                            End If
                            If mBuf.OddsWakurenInfo(j).Odds = "-----" Or mBuf.OddsWakurenInfo(j).Odds = "*****" Then
                                .ActiveSheet.SetValue(row, 2, 0)
                            Else
                                .ActiveSheet.SetValue(row, 2, CDbl(mBuf.OddsWakurenInfo(j).Odds) / 10)
                            End If
                            .ActiveSheet.SetValue(row, 1, mBuf.OddsWakurenInfo(j).Kumi)
                            .ActiveSheet.SetValue(row, 3, vJyoCD)
                            .ActiveSheet.SetValue(row, 4, vRace)
                            .ActiveSheet.SetValue(row, 5, vDsyori)
                        End With
                    End If
                Next
            End If

            'ソート
            ReDim SortD(2)
            ' Rows sort ascending by popularity, then by horse number or combination, then by
            ' odds.
            SortD(0) = New FarPoint.Win.Spread.SortInfo(0, True)
            SortD(1) = New FarPoint.Win.Spread.SortInfo(1, True)
            SortD(2) = New FarPoint.Win.Spread.SortInfo(2, True)
            ' All eight grids on frm_Oz are sorted here on their current rows, including grids
            ' this routine did not fill.
            frm_Oz.Spr_Tan.ActiveSheet.SortRows(0, frm_Oz.Spr_Tan.ActiveSheet.RowCount, SortD)
            frm_Oz.Spr_Fuku.ActiveSheet.SortRows(0, frm_Oz.Spr_Fuku.ActiveSheet.RowCount, SortD)
            frm_Oz.Spr_Waku.ActiveSheet.SortRows(0, frm_Oz.Spr_Waku.ActiveSheet.RowCount, SortD)
            frm_Oz.Spr_Wide.ActiveSheet.SortRows(0, frm_Oz.Spr_Wide.ActiveSheet.RowCount, SortD)
            frm_Oz.Spr_UMA.ActiveSheet.SortRows(0, frm_Oz.Spr_UMA.ActiveSheet.RowCount, SortD)
            frm_Oz.Spr_UTAN.ActiveSheet.SortRows(0, frm_Oz.Spr_UTAN.ActiveSheet.RowCount, SortD)
            frm_Oz.Spr_3RF.ActiveSheet.SortRows(0, frm_Oz.Spr_3RF.ActiveSheet.RowCount, SortD)
            frm_Oz.Spr_3RT.ActiveSheet.SortRows(0, frm_Oz.Spr_3RT.ActiveSheet.RowCount, SortD)

        Catch
            ' Any exception is logged with Err.Description and not rethrown. The Finally block
            ' closes the link either way.
            Call pfnc_ErrLog(Err.Description, "sub_Get_ODDS_TANFUKUWAKU")
        Finally
            vRtn = AxJVLink1.JVClose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills Spr_UMA from one record of spec "0B32", using the same open, read and sort pattern as
    ''' the win/place routine.
    ''' </summary>
    Private Sub sub_Get_ODDS_ODDS_UMAREN(ByVal pstrDateBashoKai As String, ByVal pstrRace As String)
        Dim vRtn As Long
        Dim SortD() As FarPoint.Win.Spread.SortInfo
        Try
            Dim vBuf As String
            Dim DataSpec As String
            Dim Key As String

            vBuf = String.Empty
            DataSpec = "0B32"
            Key = pstrDateBashoKai & pstrRace

            vRtn = AxJVLink1.JVRTOpen(DataSpec, Key)
            ' Unlike the win/place routine, any nonzero code enters this block. A code other than
            ' -202 that is not below -3, positive ones included, closes the link and leaves.
            If vRtn <> 0 Then
                Call pfnc_ErrLog("JVOpenエラー：UMAREN " & vRtn, "sub_Get_ODDS_ODDS_UMAREN")
                Call pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, "JVOpenエラー：UMAREN " & vRtn, Nothing)
                Dim i As Int16
                i = 0
                If vRtn = -202 Then
                    '前回JVRTOpen処理を強制中断された場合
                    Do
                        i += 1
                        If i > 3 Then
                            Exit Do
                        End If
                        vRtn = AxJVLink1.JVClose()
                        vRtn = AxJVLink1.JVRTOpen(DataSpec, Key)
                        If vRtn = 0 Then
                            Exit Do
                        End If
                        Application.DoEvents()
                    Loop
                ElseIf vRtn < -3 Then
                    MsgBox("JVOpenエラー：" & vRtn)
                    Call pfnc_ErrLog("JVOpenエラー：UMAREN " & vRtn, "sub_Get_ODDS_ODDS_UMAREN")
                    Call pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, "JVOpenエラー：UMAREN " & vRtn, Nothing)
                Else
                    vRtn = AxJVLink1.JVClose()
                    Exit Sub
                End If
                If vRtn <> 0 Then Exit Sub
            End If

            'データ出力(デバッグ確認用・・・実データでは出力しない)
            Dim dsPub01 As String = Nothing
            Dim dsPub04 As String = Nothing

            ' Only one record is read, and the Select Case that follows acts on no code, so uBuf
            ' parses dsPub01 whatever vRtn is.
            vRtn = AxJVLink1.JVRead(dsPub01, 110000, dsPub04)

            Select Case True
                Case vRtn = 0   '全データ読み込み済み
                Case vRtn > 0   'Key
                Case vRtn = -1 'ファイルの切り替わり
                Case vRtn = -3 'ダウンロード中
                Case vRtn < 1   'エラー
                Case Else       'そのた
            End Select

            uBuf.SetData(dsPub01)

            ' When UmarenFlag is "0" the grid is cleared and left empty.
            If uBuf.UmarenFlag = "0" Then
                ' Both branches clear the grid, so no rows from an earlier call survive.
                frm_Oz.Spr_UMA.ActiveSheet.RowCount = 0
            Else

                frm_Oz.Spr_UMA.ActiveSheet.RowCount = 0
                Dim vJyoCD As String = objCDCv.GetCodeName("2001", uBuf.id.JyoCD, 4)
                Dim vDsyori As DateTime = Now
                Dim vRace As String = uBuf.id.RaceNum

                ' 153 combination slots are scanned. A Kumi of four spaces marks an empty slot.
                For i As Int16 = 0 To 152
                    If uBuf.OddsUmarenInfo(i).Kumi <> "    " Then

                        ''取得済みデータをスプレッドに出力 馬番をキーに気配情報を更新してみる
                        Dim j As Int16
                        With frm_Oz.Spr_UMA
                            j = i
                            Dim row As Int16 = .ActiveSheet.RowCount
                            .ActiveSheet.RowCount += 1
                            ' Popularity uses three-character markers and odds use six-character
                            ' markers, mapped to 9999 and 0 as in the win grid; e.g. "001234"
                            ' becomes 123.4.
                            If uBuf.OddsUmarenInfo(j).Ninki = "---" Or uBuf.OddsUmarenInfo(j).Ninki = "***" Then
                                .ActiveSheet.SetValue(row, 0, 9999)
                            Else
                                .ActiveSheet.SetValue(row, 0, uBuf.OddsUmarenInfo(j).Ninki)
                            End If
                            If uBuf.OddsUmarenInfo(j).Odds = "------" Or uBuf.OddsUmarenInfo(j).Odds = "******" Then
                                .ActiveSheet.SetValue(row, 2, 0)
                            Else
                                .ActiveSheet.SetValue(row, 2, CDbl(uBuf.OddsUmarenInfo(j).Odds) / 10)
                            End If
                            .ActiveSheet.SetValue(row, 1, uBuf.OddsUmarenInfo(j).Kumi)
                            .ActiveSheet.SetValue(row, 3, vJyoCD)
                            .ActiveSheet.SetValue(row, 4, vRace)
                            .ActiveSheet.SetValue(row, 5, vDsyori)
                        End With
                    End If
                Next
            End If

            'ソート
            ReDim SortD(2)
            SortD(0) = New FarPoint.Win.Spread.SortInfo(0, True)
            SortD(1) = New FarPoint.Win.Spread.SortInfo(1, True)
            SortD(2) = New FarPoint.Win.Spread.SortInfo(2, True)

            ' Only Spr_UMA is re-sorted here, with the same three ascending keys.
            frm_Oz.Spr_UMA.ActiveSheet.SortRows(0, frm_Oz.Spr_UMA.ActiveSheet.RowCount, SortD)

        Catch
            Call pfnc_ErrLog(Err.Description, "sub_Get_ODDS_UMAREN")
        Finally
            vRtn = AxJVLink1.JVClose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills Spr_Wide from one record of spec "0B33". Its open, retry, read and sort steps match
    ''' the quinella routine.
    ''' </summary>
    Private Sub sub_Get_ODDS_WIDE_HEAD(ByVal pstrDateBashoKai As String, ByVal pstrRace As String)
        Dim vRtn As Long
        Dim SortD() As FarPoint.Win.Spread.SortInfo
        Try
            Dim vBuf As String
            Dim DataSpec As String
            Dim Key As String

            vBuf = String.Empty
            DataSpec = "0B33"
            Key = pstrDateBashoKai & pstrRace

            vRtn = AxJVLink1.JVRTOpen(DataSpec, Key)
            ' Any nonzero open code is logged first. Then -202 retries, codes below -3 show a
            ' message, and any other code closes the link and leaves.
            If vRtn <> 0 Then
                Call pfnc_ErrLog("JVOpenエラー：WIDE " & vRtn, "sub_Get_ODDS_WIDE_HEAD")
                Call pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, "JVOpenエラー：WIDE " & vRtn, Nothing)
                Dim i As Int16
                If vRtn = -202 Then
                    '前回JVRTOpen処理を強制中断された場合
                    i = 0
                    Do
                        i += 1
                        If i > 3 Then
                            Exit Do
                        End If
                        vRtn = AxJVLink1.JVClose()
                        vRtn = AxJVLink1.JVRTOpen(DataSpec, Key)
                        If vRtn = 0 Then
                            Exit Do
                        End If
                        Application.DoEvents()
                    Loop
                ElseIf vRtn < -3 Then
                    MsgBox("JVOpenエラー：" & vRtn)
                    Call pfnc_ErrLog("JVOpenエラー：WIDE " & vRtn, "sub_Get_ODDS_ODDS_WIDE")
                    Call pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, "JVOpenエラー：WIDE " & vRtn, Nothing)
                Else
                    vRtn = AxJVLink1.JVClose()
                    Exit Sub
                End If
                If vRtn <> 0 Then Exit Sub
            End If

            'データ出力(デバッグ確認用・・・実データでは出力しない)
            Dim dsPub01 As String = Nothing
            Dim dsPub04 As String = Nothing

            vRtn = AxJVLink1.JVRead(dsPub01, 110000, dsPub04)

            Select Case True
                Case vRtn = 0   '全データ読み込み済み
                Case vRtn > 0   'Key
                Case vRtn = -1 'ファイルの切り替わり
                Case vRtn = -3 'ダウンロード中
                Case vRtn < 1   'エラー
                Case Else       'そのた
            End Select
            ' wBuf keeps the parsed record after this routine returns, like uBuf and mBuf.
            wBuf.SetData(dsPub01)

            ' When WideFlag is "0" the grid is cleared and left empty.
            If wBuf.WideFlag = "0" Then
                frm_Oz.Spr_Wide.ActiveSheet.RowCount = 0
            Else
                frm_Oz.Spr_Wide.ActiveSheet.RowCount = 0
                Dim i As Int16
                Dim vJyoCD As String = objCDCv.GetCodeName("2001", wBuf.id.JyoCD, 4)
                Dim vDsyori As DateTime = Now
                Dim vRace As String = wBuf.id.RaceNum
                For i = 0 To 152
                    ' Continue For skips blank slots, whose Kumi is four spaces, before any row is
                    ' added.
                    If wBuf.OddsWideInfo(i).Kumi = "    " Then Continue For

                    '取得済みデータをスプレッドに出力 馬番をキーに気配情報を更新してみる
                    Dim j As Int16
                    With frm_Oz.Spr_Wide
                        j = i
                        Dim row As Int16 = .ActiveSheet.RowCount
                        .ActiveSheet.RowCount += 1
                        If wBuf.OddsWideInfo(j).Ninki = "---" Or wBuf.OddsWideInfo(j).Ninki = "***" Then
                            .ActiveSheet.SetValue(row, 0, 9999)
                        Else
                            .ActiveSheet.SetValue(row, 0, wBuf.OddsWideInfo(j).Ninki)
                        End If
                        ' Five-character markers become 0. Only OddsLow, the low end of the range,
                        ' is stored; e.g. "00452" becomes 45.2.
                        If wBuf.OddsWideInfo(j).OddsLow = "-----" Or wBuf.OddsWideInfo(j).OddsLow = "*****" Then
                            .ActiveSheet.SetValue(row, 2, 0)
                        Else
                            .ActiveSheet.SetValue(row, 2, CDbl(wBuf.OddsWideInfo(j).OddsLow) / 10)
                        End If
                        .ActiveSheet.SetValue(row, 1, wBuf.OddsWideInfo(j).Kumi)
                        .ActiveSheet.SetValue(row, 3, vJyoCD)
                        .ActiveSheet.SetValue(row, 4, vRace)
                        .ActiveSheet.SetValue(row, 5, vDsyori)
                    End With
                Next
            End If

            'ソート
            ReDim SortD(2)
            SortD(0) = New FarPoint.Win.Spread.SortInfo(0, True)
            SortD(1) = New FarPoint.Win.Spread.SortInfo(1, True)
            SortD(2) = New FarPoint.Win.Spread.SortInfo(2, True)
            ' Only Spr_Wide is re-sorted here.
            frm_Oz.Spr_Wide.ActiveSheet.SortRows(0, frm_Oz.Spr_Wide.ActiveSheet.RowCount, SortD)
        Catch
            ' Exceptions are logged and swallowed. The Finally block then closes the link.
            Call pfnc_ErrLog(Err.Description, "sub_Get_ODDS_WIDE")
        Finally
            vRtn = AxJVLink1.JVClose()
        End Try
    End Sub
End Class
