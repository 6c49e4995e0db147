' The form wipes the local race tables, reloads race records from JV-Link, then shows the newest
' race dates and lays out the chosen day's races in two spreadsheet grids. sub_DBinit asks for
' confirmation, empties RACE, UMA_RACE and UMA, resets the stored from-time, opens "RACERCOV" with
' JVOpen and loops on JVGets, handing each RA record to ImportRA. It then refills cmbYear through
' getRaceYMDList and paints the grids. cmbYear_SelectedIndexChanged rebuilds the same grids for
' the selected date and passes up to three venue names to frm_Race. The methods share gCon, the
' ImportRA/SE/UM objects, structRA, strFromTime and bCancelFlag, which the download loop checks on
' each pass.
Imports System.Data.Odbc
Imports System.Text
Imports JRAKJGET.JRA
Imports JRAKJGET.JVLink_Stluct
Imports JRAKJGET.COMMON
Imports JRAKJGET.ML

Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------------
    ' JV_RA_RACEのインスタンスを生成（可変長になるため）
    '---------------------------------------------------------------------

    '****************************************************************************
    '* [ProcName]   sub_DBinit
    '* 
    '* [Arguments]  
    '* 
    '* [ReturnCode] 
    '* 
    '* [Description]　ＤＢの初期化
    '* 
    '* [Create]     11/04/15
    '*      [Update]     
    '****************************************************************************
    Private Sub sub_DBinit()

        ' The steps run in a fixed order: confirm, clear the tables, recreate the importers, reset
        ' the from-time, download, then display. When JVOpen fails the method returns early. When
        ' an exception is caught it does not return early, so the display part below still runs
        ' against whatever cmbYear holds at that point.
        Dim intCtr As Integer
        Dim intCtr1 As Integer
        Dim intCtrRaceRow As Integer
        Dim intCtrRaceCol As Integer
        Dim intCtr2 As Integer
        Dim intCtr3 As Integer
        Dim intret As Long

        Dim lngBuffsize As Long
        Dim lngFilecount As Long
        Dim lngDownloadCount As Long
        Dim lngOption As Long
        Dim strFilename As String
        Dim strbuff As String
        Dim strErrmessage As String

        ' JVGets fills this array with one record per call. It is shrunk back to one element after
        ' each record is handled.
        Dim bytBuff(0) As Byte
        ' False means the record went to ImportRA and counts toward the read-size bar. True means
        ' the rest of the current file is skipped with JVSkip.
        Dim bInsertOK As Boolean

        Dim lngReadsizeCommulative As Long
        Dim lngReadCount As Long

        Dim strSQL As String
        Dim strWHERE As String
        Dim strORDERBY As String

        Dim strTuukaName1 As String
        Dim strTuukaName2 As String

        Dim strText As String

        Dim strDataYear As String
        Dim strDataMonth As String

        Dim iDLgRet As Long

        ' The flag is cleared before the question is asked, so a cancel left over from an earlier
        ' run cannot end the new download loop on its first pass.
        bCancelFlag = False
        iDLgRet = MsgBox("ＤＢを初期化しますか？", vbYesNo + vbQuestion, "確認")

        '' NO
        If iDLgRet = vbNo Then
            ' Answering No leaves the tables, the importers and the stored from-time untouched.
            Exit Sub
        End If

        ' 砂時計表示
        Me.Cursor = Cursors.WaitCursor

        ' While the tables are cleared, the file-count bar works as a percentage: 30, 60 and 90
        ' after each DELETE, then 100 once the combo is refilled.
        barFileCount.Value = 0
        barFileCount.Maximum = 100

        'READ処理途中で終了してしまった場合閉じる
        If ImportRA IsNot Nothing Then
            ' Importers left open by an interrupted read are closed before their tables are
            ' emptied. New ones are created once all three DELETEs have run.
            ImportRA.Close()
            ImportRA = Nothing
        End If
        If ImportSE IsNot Nothing Then
            ImportSE.Close()
            ImportSE = Nothing
        End If
        If ImportUM IsNot Nothing Then
            ImportUM.Close()
            ImportUM = Nothing
        End If


        ' The three tables are emptied one after another through gCon, each in its own statement.
        gCon.Execute("DELETE FROM RACE")
        barFileCount.Value = 30

        gCon.Execute("DELETE FROM UMA_RACE")
        barFileCount.Value = 60

        gCon.Execute("DELETE FROM UMA")
        barFileCount.Value = 90

        ' The importers are recreated only after the tables are empty, so they start against empty
        ' tables.
        ImportRA = New clsImportRA
        ImportSE = New clsImportSE
        ImportUM = New clsImportUM
        ' The from-time is reset along with the tables, so JVOpen below reads this week's data
        ' again from the start; after the loop the setting is overwritten with the final value.
        strFromTime = "00000000000000"
        ' Saving right away keeps the reset from-time even if the download below fails before the
        ' final save.
        My.Settings.FormTime_JVlink = "00000000000000"
        My.Settings.Save()

        ' RACE is empty at this point, so this only clears cmbYear. The combo stays disabled until
        ' the download ends.
        getRaceYMDList(cmbYear)
        cmbYear.Enabled = False

        barFileCount.Value = 100

        ' 砂時計表示
        Me.Cursor = Cursors.Default

        ' An exception anywhere in the download closes JV-Link, turns the buttons back on and is
        ' shown; the grid filling below still runs.
        Try
            ' ファイルカウントバーの初期化
            barFileCount.Value = 0

            ' リードサイズバーの初期化
            barReadSize.Value = 0

            ' オープン(RACE情報のみ)
            strFilename = "RACERCOV"
            ' lngBuffsize is passed both to JVGets as the read size and to ImportRA.Add with each
            ' RA record.
            lngOption = 2
            lngBuffsize = 110000

            ' JVOpen reads from strFromTime and fills lngFilecount, lngDownloadCount and
            ' strErrmessage. Only lngFilecount is used afterwards, as the file bar's maximum.
            intret = AxJVLink1.JVOpen(strFilename, strFromTime, _
            lngOption, lngFilecount, lngDownloadCount, strErrmessage)


            ' JVOpen returning -1 is treated as nothing new to read, and other negatives as
            ' errors. Both return with the tables already emptied and nothing loaded, and the date
            ' combo turned back on.
            If intret = -1 Then
                ' 砂時計表示
                Me.Cursor = Cursors.Default
                cmbYear.Enabled = True

                ' At this point the tables were already emptied above, so the message appears over
                ' an empty database.
                MessageBox.Show("データベースは最新の状態です。")
                Exit Sub

            ElseIf intret < 0 Then
                ' 砂時計表示
                Me.Cursor = Cursors.Default
                cmbYear.Enabled = True

                MessageBox.Show("JVOpenエラー コード：" & intret & "：", "ERR")
                Exit Sub
            End If

            ' ボタン制御状態の変更
            btn_Ipat.Enabled = False
            btnSettingJVLink.Enabled = False
            cmbYear.Enabled = False
            btnStopJVData.Enabled = True

            ' プログレスバーにファイル数を設定
            barFileCount.Maximum = lngFilecount

            lngReadsizeCommulative = 0
            lngReadCount = 0

            ' カレントメッセージの表示
            lbl_Msg.Text = "JV_LINKよりデータをダウンロードしています。"

            ' As this loop handles them, JVGets returns a positive value for a record, -1 at the
            ' end of a file, 0 when everything is read, -3 while still downloading, and any other
            ' negative for an error.
            While (True)
                ' On cancel the four side buttons are turned back on before leaving the loop.
                ' JVClose, saving the from-time and restoring the controls still run after the
                ' loop.
                If bCancelFlag = True Then
                    If bCancelFlag = True Then
                        ''ボタンの消し込みが解除されない為追加
                        Button10.Enabled = True
                        Button1.Enabled = True
                        Button6.Enabled = True
                        Button7.Enabled = True
                        Exit While
                    Else

                    End If
                End If

                ' ファイルの読み込み()
                intret = AxJVLink1.JVGets(bytBuff, lngBuffsize, strFilename)

                ' A positive return means bytBuff now holds one record.
                If intret > 0 Then
                    ' ここで S JIS から UNICODE に変換してあげないと文字化けしますよ
                    strbuff = System.Text.Encoding.GetEncoding(932).GetString(bytBuff)

                    ' レコード識別ごとの分岐
                    Select Case strbuff.Substring(0, 2)

                        ' RA(レース詳細)
                        Case "RA"

                            bInsertOK = False ' 初期化
                            ImportRA.Add(strbuff, lngBuffsize)

                        Case Else
                            bInsertOK = True
                    End Select

                    ' テーブルに不要データを登録しようとした場合（バッファクリア）
                    If bInsertOK = True Then
                        'イレギュラーのデータはSkipdataする
                        AxJVLink1.JVSkip()
                        ' ファイルサイズの累計を取得
                        barReadSize.Value = barReadSize.Maximum
                        ' A skipped file counts as finished. The read bar jumps to full and the
                        ' file bar advances by one.
                        lngReadCount = lngReadCount + 1
                        barFileCount.Value = lngReadCount
                    Else
                        ' リードサイズバーの値を設定
                        barReadSize.Maximum = AxJVLink1.m_CurrentReadFilesize
                        ' ファイルサイズの累計を取得
                        lngReadsizeCommulative = lngReadsizeCommulative + bytBuff.Length - 1
                        barReadSize.Value = lngReadsizeCommulative

                    End If

                    ' バッファの初期化
                    ReDim bytBuff(0)


                ElseIf intret = -1 Then
                    ' 少し仮の処理

                    ' ダウンロードファイル数の加算
                    lngReadCount = lngReadCount + 1
                    ' At a file end, the file count advances and the per-file size total restarts.
                    ' strFromTime then takes that file's timestamp, so the value saved after the
                    ' loop is the stamp of the last file completed.
                    barFileCount.Value = lngReadCount
                    lngReadsizeCommulative = 0

                    ' MAX:1000件（1時間分）でタイムスタンプに更新がかかる
                    ' データを区別するキーとしても使えるのは後で利用（例えば開催日付）
                    strFromTime = AxJVLink1.m_CurrentFileTimeStamp

                ElseIf intret = 0 Then
                    ' 全レコード読み込み終了
                    Exit While

                ElseIf intret = -3 Then
                    'ダウンロード中
                    System.Threading.Thread.Sleep(1000)

                ElseIf intret <= -2 Then
                    ' エラー処理 ここでファイルクローズとかは後でOK
                    MessageBox.Show("JVGetsエラー コード：" & intret & "：", "ERR")
                    ' An error stops the loop, but the from-time of the last completed file is
                    ' still stored and saved below.
                    Exit While
                End If
            End While

            ' 読み込んだデータの中で最後となるtimestampに置き換えてあげる
            My.Settings.FormTime_JVlink = strFromTime

            ' クローズ
            intret = AxJVLink1.JVClose()

            'save my.settings
            My.Settings.Save()

            ' エラー処理
            If intret <> 0 Then
                ' A JVClose failure is only reported. The settings were already saved before this
                ' check.
                MessageBox.Show("JVCloseエラー コード：" & intret & "：", "ERR")
            End If

            ' カレントメッセージの表示
            If bCancelFlag <> True Then
                ' The two messages depend only on bCancelFlag, so an error exit is also reported
                ' as finished.
                lbl_Msg.Text = "開催情報の取得が終了しました。"
            End If

            If bCancelFlag = True Then
                lbl_Msg.Text = "開催情報の取得を中止しました。"
            End If


            ' Setting the first entry selected inside getRaceYMDList raises
            ' cmbYear_SelectedIndexChanged, which rebuilds both grids for the newest date before
            ' the code below paints them again.
            getRaceYMDList(cmbYear)

            ' ボタン制御状態の変更
            btn_Ipat.Enabled = True
            ' The same controls that were turned off for the download are restored here, and the
            ' two bars are reset to empty.
            btnSettingJVLink.Enabled = True
            cmbYear.Enabled = True
            btnStopJVData.Enabled = False
            barFileCount.Value = 0
            barReadSize.Value = 0
            Button10.Enabled = True
            Button1.Enabled = True
            Button6.Enabled = True
            Button7.Enabled = True
        Catch ex As Exception
            ' After an exception JV-Link is closed and the main controls are restored. The four
            ' side buttons are not touched here.
            AxJVLink1.JVClose()
            btn_Ipat.Enabled = True
            btnSettingJVLink.Enabled = True
            cmbYear.Enabled = True
            btnStopJVData.Enabled = False
            MessageBox.Show("開催情報の取得でエラーが発生しました：" & ex.Message, "ERR")
        End Try

        '---------------------------------------------------------------------

        strText = Nothing

        ' A cmbYear entry is a 4-character Year followed by a 4-character MonthDay.
        strDataYear = Strings.Left(cmbYear.Text, 4)
        ' A cmbYear entry is built in getRaceYMDList as Year followed by MonthDay. Characters 1 to
        ' 4 and 5 to 8 rebuild the two WHERE values.
        strDataMonth = Strings.Mid(cmbYear.Text, 5, 4)

        '-------------------------------------------------------
        'SELECT文作成

        ' WHERE文の作成
        strSQL = "SELECT * FROM RACE WHERE "
        ' Column names are wrapped in SS and SE. Single quotes in the values are doubled so that
        ' they stay inside the SQL literal.
        strWHERE = SS & "Year" & SE & "='" & strDataYear.Replace("'", "''") & "' AND "
        strWHERE &= SS & "MonthDay" & SE & "='" & strDataMonth.Replace("'", "''") & "' AND "
        strWHERE &= SS & "DataKubun" & SE & " not in ('A', 'B') "

        ' ORDER BY句の作成
        strORDERBY = "ORDER BY "
        ' Sorting by JyoCD first keeps each venue's races next to each other. The venue-change
        ' test in the loop below relies on this.
        strORDERBY &= SS & "JyoCD" & SE & " ASC, "
        strORDERBY &= SS & "RaceNum" & SE & " ASC "

        '-------------------------------------------------------
        ' SELECT実行

        structRA = ImportRA.SelectDB(strSQL & strWHERE & strORDERBY)

        '-----------------------------------------------
        ' レースコードから 競馬場を表示

        intCtr2 = 0
        intCtr1 = 0

        ' Spr_Kaisai holds one row per venue: column 1 is the name, 2 is Kaiji and 3 is Nichiji.
        ' FpSpread2 uses four columns per venue: +0 is the race text, +1 the runner count and +2
        ' the post time, with the venue heading in the header cell of the first column.
        With Me.Spr_Kaisai.ActiveSheet

            ' 隠し領域にレースが無くなるまでループ
            intCtr1 = 0

            ' 4行目のレースの日付取得
            ' 競馬場とポートの名称も
            For intCtr1 = 0 To 2
                ' Only rows 0 to 2 are cleared here, with column 0 set to 0. The selection handler
                ' instead clears every row and resets the row count.
                .SetValue(intCtr1, 0, 0)
                .SetValue(intCtr1, 1, "")
                .SetValue(intCtr1, 2, "")
                .SetValue(intCtr1, 3, "")
            Next

            intCtr1 = 0
            For intCtr = 0 To structRA.Length - 1

                ' A new venue moves one row down in Spr_Kaisai and four columns right in
                ' FpSpread2. For example, JyoCD values X, X, Y put the third race in row 1 and
                ' column group 4.
                If intCtr <> 0 AndAlso
                    structRA(intCtr).id.JyoCD.Equals(structRA(intCtr - 1).id.JyoCD) = False Then
                    intCtr2 = intCtr2 + 4
                    intCtr1 = intCtr1 + 1
                End If

                ' objCDCv.GetCodeName with table "2001" supplies the venue name. The same name is
                ' written again for every race of that venue.
                strTuukaName1 = objCDCv.GetCodeName("2001", structRA(intCtr).id.JyoCD, 4)
                .SetValue(intCtr1, 1, strTuukaName1)
                intCtrRaceRow = structRA(intCtr).id.Kaiji
                .SetValue(intCtr1, 2, intCtrRaceRow)
                intCtr3 = structRA(intCtr).id.Nichiji
                .SetValue(intCtr1, 3, intCtr3)

                ' For example, Kaiji 3 and Nichiji 5 give the venue name followed by " 3回" and "
                ' 5日", because each number is padded to two places.
                FpSpread2.ActiveSheet.ColumnHeader.Cells(0, intCtr2).Text = _
                                        strTuukaName1 & _
                                        intCtrRaceRow.ToString.PadLeft(2) & "回" & _
                                        intCtr3.ToString.PadLeft(2) & "日"

                ' RaceNum selects the grid row after subtracting one, so race 11 is written to row
                ' 10 of its column group.
                intCtrRaceCol = structRA(intCtr).id.RaceNum
                strTuukaName1 = TrimSP(structRA(intCtr).RaceInfo.Ryakusyo6) & _
                                GRAD3(structRA(intCtr).GradeCD)
                ' strText starts as Nothing, so the leading space added here is removed by the
                ' Trim on the next step.
                strText = strText & " " & bPadR(strTuukaName1, 18)

                ' 条件表示
                strTuukaName1 = KSSB7(structRA(intCtr).JyokenInfo.SyubetuCD)
                strText = Trim(strText) & " " & strTuukaName1
                ' 条件⑤
                strText = strText & KSJK4(structRA(intCtr).JyokenInfo.JyokenCD(4))

                strText = strText & ""

                strTuukaName2 = Nothing
                ' CInt drops a leading zero from the hour, so HassoTime "0950" becomes " 9:50 ".
                intCtrRaceRow = CInt(structRA(intCtr).HassoTime.Substring(0, 2))
                strTuukaName2 = strTuukaName2 & intCtrRaceRow.ToString.PadLeft(2) & ":"
                strTuukaName2 = strTuukaName2 & structRA(intCtr).HassoTime.Substring(2, 2) & " "
                With FpSpread2.ActiveSheet
                    ' The post time goes into the third column of the venue's group.
                    .SetValue(intCtrRaceCol - 1, intCtr2 + 2, strTuukaName2)
                End With

                ' 芝・ダ表示
                strText = strText & bPadR(objCDCv.GetCodeName("2009", structRA(intCtr).TrackCD, 2), 18) & " "

                ' 出走頭数セット
                Select Case structRA(intCtr).head.DataKubun
                    ' DataKubun 6 to 7 show SyussoTosu and any other TorokuTosu, padded to two
                    ' places, for example " 8頭".
                    Case "1"
                        intCtrRaceRow = CInt(structRA(intCtr).TorokuTosu)
                    Case "2"
                        intCtrRaceRow = CInt(structRA(intCtr).TorokuTosu)
                    Case "3"
                        intCtrRaceRow = CInt(structRA(intCtr).TorokuTosu)
                    Case "4"
                        intCtrRaceRow = CInt(structRA(intCtr).TorokuTosu)
                    Case "5"
                        intCtrRaceRow = CInt(structRA(intCtr).TorokuTosu)
                    Case "6"
                        intCtrRaceRow = CInt(structRA(intCtr).SyussoTosu)
                    Case "7"
                        intCtrRaceRow = CInt(structRA(intCtr).SyussoTosu)
                    Case Else
                        intCtrRaceRow = CInt(structRA(intCtr).TorokuTosu)
                End Select

                ' 距離
                strText = Trim(strText) & structRA(intCtr).Kyori & "m "

                With Me.FpSpread2.ActiveSheet
                    ' For example, a count of 8 becomes " 8頭". It is written to the second column
                    ' of the group, and the race text to the first.
                    strTuukaName2 = intCtrRaceRow.ToString.PadLeft(2) & "頭"
                    .SetValue(intCtrRaceCol - 1, intCtr2 + 1, strTuukaName2)
                    .SetValue(intCtrRaceCol - 1, intCtr2, Trim(strText))
                End With

                ' The text is reset so the next race starts from an empty string.
                strText = Nothing

                ' DoEvents lets the form repaint while each race is written.
                Application.DoEvents()
            Next

        End With
        Me.Cursor = Cursors.Default
        MessageBox.Show("ＤＢの初期化が終了しました。")
    End Sub

    '****************************************************************************
    '* [ProcName]   getRaceYMDList()
    '* 
    '* [Arguments]  cmbYMD : コンボボックス
    '* 
    '* [ReturnCode] Boolean
    '* 
    '* [Description]　ＤＢの条件をセット
    '* 
    '* [Create]     
    '*      [Update]     
    '****************************************************************************
    Public Function getRaceYMDList(ByVal cmbYMD As ComboBox) As Boolean
        ' Control reaches the close and the True result whether the query succeeds or fails, so
        ' callers cannot tell the two cases apart.
        On Error GoTo ErrorHandle

        Dim flds As ADODB.Fields
        Dim rs As ADODB.Recordset
        Dim sSQL As String

        getRaceYMDList = False

        'DBセット
        sSQL = "SELECT  distinct TOP 6 Year, MonthDay FROM RACE WHERE not DataKubun in ('A','B') ORDER BY Year desc, MonthDay desc"

        ' The text and the items are both cleared, so an empty RACE table leaves an empty combo
        ' with nothing selected.
        cmbYMD.Text = ""
        cmbYMD.Items.Clear()

        rs = New ADODB.Recordset

        '取得クエリ実行
        rs.Open(sSQL, gCon)

        'セットクエリまでループ
        While Not rs.EOF

            flds = rs.Fields

            ' Year and MonthDay are joined into the eight-character value that both grid builders
            ' split at characters 4 and 8. Newest first, with at most six distinct dates.
            cmbYMD.Items.Add(flds("Year").Value + flds("MonthDay").Value)
            rs.MoveNext()
        End While

        ' Selecting index 0 picks the newest date and raises cmbYear_SelectedIndexChanged.
        If cmbYear.Items.Count > 0 Then
            cmbYear.SelectedIndex = 0
        End If

        '取得クエリエンド
ErrorHandle:

        rs.Close()
        rs = Nothing

        getRaceYMDList = True

        Exit Function
    End Function

    '****************************************************************************
    '* [ProcTitle]  条件設定ボタン処理  
    '* [ProcName]   Button10_Click
    '* 
    '* [Arguments]  none
    '* 
    '* [ReturnCode] none
    '* 
    '* [Description]　条件設定追加・変更・削除ボタンの処理
    '* 
    '****************************************************************************
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' The clock timer is paused while the condition dialog is open and started again once it
        ' closes.
        Timer1.Enabled = False

        ' マスタメンテナンス条件設定入力フォーム起動
        frm_condition.ShowDialog()

        ' フォームを解放
        frm_condition.Dispose()

        Dim d As System.TimeSpan
        ' 現在の「時刻」どりね
        d = Now.TimeOfDay
        lbl_Time.Text = d.ToString

        ' TimeSpan.ToString gives hh:mm:ss with any fraction after it. The first eight characters
        ' keep only the clock, for example "09:05:03".
        lbl_Time.Text = lbl_Time.Text.Substring(0, 8)

        ' A one-second interval restarts the label updates.
        Timer1.Interval = 1000
        Timer1.Enabled = True

    End Sub

    '****************************************************************************
    '* [ProcTitle]  conditon-select process  
    '* [ProcName]   cmbYear_SelectedIndexChanged
    '* 
    '* [Arguments]  none
    '* 
    '* [ReturnCode] none
    '* 
    '* [Description]　条件コンボ変更処理
    '* 
    '****************************************************************************
    Private Sub cmbYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbYear.SelectedIndexChanged

        Dim strRaceInfo As String = Nothing

        ' The timer is paused during the rebuild and restarted below, even when nothing is
        ' selected.
        Timer1.Enabled = False

        Try
            ' SelectedIndex is -1 after the combo is cleared, so no rebuild happens then. The
            ' clock is still refreshed.
            If cmbYear.SelectedIndex > -1 Then

                Dim strDataYear As String
                Dim strDataMonth As String

                ' Spr_Kaisai is cut back to one row and grows by one row for each new venue below.
                Spr_Kaisai.ActiveSheet.RowCount = 1
                ' 前に表示した日の場とレースが残らないよう、時刻表を空に戻してから埋める
                With FpSpread2.ActiveSheet
                    ' Every cell and every fourth header is cleared, so venues and races from the
                    ' previously shown day do not remain.
                    For intRow As Integer = 0 To .RowCount - 1
                        For intCol As Integer = 0 To .ColumnCount - 1
                            .SetValue(intRow, intCol, Nothing)
                        Next
                    Next
                    For intCol As Integer = 0 To .ColumnCount - 1 Step 4
                        .ColumnHeader.Cells(0, intCol).Text = " "
                    Next
                End With

                ' Text shorter than eight characters makes Substring throw. The catch below
                ' reports that as a race-information error.
                strDataYear = cmbYear.Text.Substring(0, 4)
                strDataMonth = cmbYear.Text.Substring(4, 4)

                ' WHERE文の作成
                Dim strSQL As String
                Dim strWHERE As String
                Dim strORDERBY As String
                strSQL = "SELECT * FROM RACE WHERE "
                strWHERE = SS & "Year" & SE & "='" & strDataYear.Replace("'", "''") & "' AND "
                strWHERE &= SS & "MonthDay" & SE & "='" & strDataMonth.Replace("'", "''") & "' AND "
                strWHERE &= SS & "DataKubun" & SE & " not in ('A', 'B') "

                ' ORDER BY句の作成
                strORDERBY = "ORDER BY "
                strORDERBY &= SS & "JyoCD" & SE & " ASC, "
                strORDERBY &= SS & "RaceNum" & SE & " ASC "

                '-------------------------------------------------------
                ' SELECT実行
                structRA = ImportRA.SelectDB(strSQL & strWHERE & strORDERBY)

                '-----------------------------------------------
                ' レースコードから 競馬場を表示

                Dim intCtr As Integer
                Dim intCtr1 As Integer
                Dim intCtrRaceRow As Integer
                Dim intCtrRaceCol As Integer
                Dim intCtr2 As Integer
                Dim intCtr3 As Integer
                intCtr2 = 0
                intCtr1 = 0
                Dim strTuukaName1 As String
                Dim strTuukaName2 As String

                Dim intCtrCode As Integer

                ' 隠し領域にレースが無くなるまでループ
                intCtr1 = 0

                With Spr_Kaisai.ActiveSheet
                    ' 4行目のレースの日付取得
                    ' 競馬場とポートの名称も
                    For intCtr1 = 0 To .RowCount - 1
                        ' Rows are cleared up to the current row count, which is one after the
                        ' reset above.
                        .SetValue(intCtr1, 0, 0)
                        .SetValue(intCtr1, 1, "")
                        .SetValue(intCtr1, 2, "")
                        .SetValue(intCtr1, 3, "")
                    Next

                    intCtr1 = 0
                    For intCtr = 0 To structRA.Length - 1

                        If intCtr <> 0 AndAlso
                            structRA(intCtr).id.JyoCD.Equals(structRA(intCtr - 1).id.JyoCD) = False Then
                            intCtr2 = intCtr2 + 4
                            intCtr1 = intCtr1 + 1

                            ' A row is added only when the venue changes, so the sheet ends with
                            ' one row per venue.
                            .RowCount = .RowCount + 1

                        End If

                        strTuukaName1 = objCDCv.GetCodeName("2001", structRA(intCtr).id.JyoCD, 4)
                        .SetValue(intCtr1, 1, strTuukaName1)
                        ' Column 4 keeps the raw JyoCD next to the displayed name.
                        .SetValue(intCtr1, 4, structRA(intCtr).id.JyoCD)
                        intCtrRaceRow = structRA(intCtr).id.Kaiji
                        .SetValue(intCtr1, 2, intCtrRaceRow)
                        intCtr3 = structRA(intCtr).id.Nichiji
                        .SetValue(intCtr1, 3, intCtr3)

                        FpSpread2.ActiveSheet.ColumnHeader.Cells(0, intCtr2).Text = _
                                                strTuukaName1 & _
                                                intCtrRaceRow.ToString.PadLeft(2) & "回" & _
                                                intCtr3.ToString.PadLeft(2) & "日"

                        intCtrRaceCol = structRA(intCtr).id.RaceNum
                        ' The race number is padded to four places, so race 11 starts as "  11R ".
                        ' The Trim on the condition step leaves "11R".
                        strRaceInfo = intCtrRaceCol.ToString.PadLeft(4) & "R "
                        strTuukaName1 = TrimSP(structRA(intCtr).RaceInfo.Ryakusyo6) & _
                                        GRAD3(structRA(intCtr).GradeCD)
                        strRaceInfo = strRaceInfo & " " & bPadR(strTuukaName1, 18)

                        ' 条件表示
                        strTuukaName1 = KSSB7(structRA(intCtr).JyokenInfo.SyubetuCD)
                        strRaceInfo = Trim(strRaceInfo) & " " & strTuukaName1
                        ' 条件⑤
                        strRaceInfo = strRaceInfo & KSJK4(structRA(intCtr).JyokenInfo.JyokenCD(4))

                        strRaceInfo = strRaceInfo & ""

                        strTuukaName2 = Nothing
                        intCtrRaceRow = CInt(structRA(intCtr).HassoTime.Substring(0, 2))
                        strTuukaName2 = strTuukaName2 & intCtrRaceRow.ToString.PadLeft(2) & ":"
                        strTuukaName2 = strTuukaName2 & structRA(intCtr).HassoTime.Substring(2, 2) & " "
                        With FpSpread2.ActiveSheet
                            .SetValue(intCtrRaceCol - 1, intCtr2 + 2, strTuukaName2)
                        End With
                        ' 芝・ダ表示
                        strRaceInfo = strRaceInfo & bPadR(objCDCv.GetCodeName("2009", _
                                                                            structRA(intCtr).TrackCD, 2), _
                                                                            18) & " "

                        ' 出走頭数セット
                        Select Case structRA(intCtr).head.DataKubun
                            ' DataKubun "6" and "7" use SyussoTosu. Every other value, including
                            ' ones not listed, uses TorokuTosu.
                            Case "1"
                                intCtrRaceRow = CInt(structRA(intCtr).TorokuTosu)
                            Case "2"
                                intCtrRaceRow = CInt(structRA(intCtr).TorokuTosu)
                            Case "3"
                                intCtrRaceRow = CInt(structRA(intCtr).TorokuTosu)
                            Case "4"
                                intCtrRaceRow = CInt(structRA(intCtr).TorokuTosu)
                            Case "5"
                                intCtrRaceRow = CInt(structRA(intCtr).TorokuTosu)
                            Case "6"
                                intCtrRaceRow = CInt(structRA(intCtr).SyussoTosu)
                            Case "7"
                                intCtrRaceRow = CInt(structRA(intCtr).SyussoTosu)
                            Case Else
                                intCtrRaceRow = CInt(structRA(intCtr).TorokuTosu)
                        End Select

                        ' 距離
                        strRaceInfo = Trim(strRaceInfo) & structRA(intCtr).Kyori & "m "

                        With Me.FpSpread2.ActiveSheet
                            strTuukaName2 = intCtrRaceRow.ToString.PadLeft(2) & "頭"
                            .SetValue(intCtrRaceCol - 1, intCtr2 + 1, strTuukaName2)
                            ' This uses the same column layout as sub_DBinit: runners in +1 and
                            ' race text in +0, on row RaceNum minus one.
                            .SetValue(intCtrRaceCol - 1, intCtr2, Trim(strRaceInfo))
                        End With

                        strRaceInfo = Nothing
                    Next

                End With

                ''''''''''''''''''''''''''''''レース情報フォームに飛ばす用の処理開始'''''''''''''''''''
                For intCtrCode = 0 To Spr_Kaisai.ActiveSheet.RowCount - 1
                    Select Case intCtrCode
                        Case 0
                            ''競馬場の場所ラベルに設定する
                            frm_Race.lbl_Basho1.Text = Spr_Kaisai.ActiveSheet.GetValue(intCtrCode, 1)
                        Case 1
                            frm_Race.lbl_Basho2.Text = Spr_Kaisai.ActiveSheet.GetValue(intCtrCode, 1)
                        Case 2
                            frm_Race.lbl_Basho3.Text = Spr_Kaisai.ActiveSheet.GetValue(intCtrCode, 1)
                    End Select
                Next

                ''''''''''''''''''''''''''''''レース情報フォームに飛ばす用の処理終了'''''''''''''''''''

            End If

            ' The clock label and timer are restarted after every selection change, including one
            ' with no selection.
            Dim d As System.TimeSpan
            ' 現在の「時刻」どりね
            d = Now.TimeOfDay
            lbl_Time.Text = d.ToString

            lbl_Time.Text = lbl_Time.Text.Substring(0, 8)

            Timer1.Interval = 1000
            Timer1.Enabled = True

            ' カーソルライン
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' The message and the log entry both take their text from Err.Description. Nothing is
            ' shown or logged when no exception occurs.
            MessageBox.Show("レース情報取得エラー" & Err.Description)

            'エラー時ログを残す
            pfnc_ErrLog("レース情報取得エラー" & Err.Description, "cmbYear_SelectedIndexChanged")
        End Try

    End Sub

    '****************************************************************************
    '* [ProcTitle]  馬情報セットボタン処理 
    '* [ProcName]   Button1_Click
    '* 
    '* [Arguments]  none
    '* 
    '* [ReturnCode] none
    '* 
    '* [Description]　単複系ボタンの処理
    '* 
    '****************************************************************************
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' frm_Group is shown modally and disposed once it closes, so this handler waits until the
        ' dialog is dismissed.
        frm_Group.ShowDialog()


        ' フォームを解放
        frm_Group.Dispose()

    End Sub

End Class
