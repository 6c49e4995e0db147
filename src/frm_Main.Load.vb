' Sets up the main window when it loads and closes the program from its exit button. Load puts
' registry values into frm_ini and shows it as a modal dialog. It then starts the clock, the code
' converter, JV-Link and the database, and refreshes the RACE, UMA_RACE and UMA tables from
' JV-Link when the race-day list is empty or the saved day is older than today. Next it lays out
' the chosen day's races in Spr_Kaisai and FpSpread2, fills the group combo and starts JV-Link
' event watching. Form-wide state such as gCon, SS/SE, strFromTime, structRA and the Import
' objects is shared with the rest of the form class.
Option Strict Off
Option Explicit On

Imports System
Imports System.IO
Imports System.Text
Imports JVLink_Stluct
Imports ADODB

Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in a fixed order. The settings dialog runs before anything else, JVInit runs before any
    ''' other JV-Link call, and the race list is read only after any refresh. Several early Returns
    ''' leave later steps undone.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lngRet As Long
        Dim strDBMSG As String
        Dim strFileName As String

        Dim rec_Race As Recordset
        Dim strDate As String

        Dim Syoki As TimeSpan

        Dim intJyo As Short

        Dim intLoopCount As Integer
        Dim intPtr As Integer

        Dim lngByteSize As Long
        Dim lngDownloadCount As Long
        Dim lngReadFileCount As Long

        Dim strDateBuff As String
        Dim strBuff As String

        Dim strYear As String
        Dim strNen As String
        Dim strDateTmp As String
        Dim strSQL As String

        Dim strRACEWhere As String
        Dim strRACEOrderBy As String

        Dim strDataSpec As String
        Dim lngOption As Long
        Dim lngLen As Long

        Dim intBuff As Integer
        Dim inIBuff As Integer
        Dim intRace As Integer

        '---------------------------------------------
        '開催情報
        Dim i As Integer
        Dim intRow As Integer
        '---------------------------------------------
        With frm_ini
            ' Registry.GetValue returns the My.Settings default when the value name is absent.
            ' Under Option Strict Off the result is assigned straight to Text.
            .txt_DbPath.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "DbPath", My.Settings.DataDb_Path)
            .txt_CodeTable.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "CodeTable", My.Settings.CodeTable_Path)

            .lbl_LogPath.Text = Application.StartupPath
            .lbl_ErrLogPath.Text = Application.StartupPath

            ' Drops a "\EXE" segment so logs go to the parent folder, for example "C:\App\EXE"
            ' becomes "C:\App". The match is case-sensitive.
            .lbl_LogPath.Text = Replace(.lbl_LogPath.Text, "\EXE", "")
            .lbl_ErrLogPath.Text = Replace(.lbl_ErrLogPath.Text, "\EXE", "")

            ' Comparing a String with Nothing in VB is true for an empty string too, so a blank
            ' path also falls back to the current directory.
            If .txt_DbPath.Text = Nothing Then
                .txt_DbPath.Text = System.IO.Directory.GetCurrentDirectory
            End If

            If .txt_CodeTable.Text = Nothing Then
                .txt_CodeTable.Text = System.IO.Directory.GetCurrentDirectory
            End If

            .txt_IPATGOPATH.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_PATH", My.Settings.IPATGO_PATH)

            ' These saved paths are read again by Button7_Click when it writes the log workbook on
            ' exit.
            My.Settings.JraGetLog_Path = .lbl_LogPath.Text
            My.Settings.JraGetErrLog_Path = .lbl_ErrLogPath.Text
            My.Settings.Save()

            .txt_INET.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_NETID", "")
            .txt_KBANGO.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_KBANGO", "")
            ' The password and PARS values are stored in protected form and go through
            ' fnc_Unprotect before they are shown.
            .txt_PassNo.Text = fnc_Unprotect(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_PassNo", ""))
            .txt_PARS.Text = fnc_Unprotect(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_PARS", ""))
        End With

        frm_ini.ShowDialog()
        frm_ini.Dispose()
        ' Mono leaves the owner disabled when a modal dialog ends by Hide, as frm_ini's 「設定」 does.
        Me.Enabled = True

        Dim structLogin As IpatLogin

        ' Login values are read again from the registry after the dialog closes, not from
        ' frm_ini's text boxes.
        structLogin.InetID = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_NETID", "")
        structLogin.PassNo = fnc_Unprotect(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_PassNo", ""))
        structLogin.ParsNo = fnc_Unprotect(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_PARS", ""))
        structLogin.UserNo = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_KBANGO", "")

        lbl_Date.Text = Now.Date
        Syoki = Now.TimeOfDay

        lbl_Time.Text = Syoki.ToString
        ' TimeSpan.ToString can add a fractional part. Keeping 8 characters turns
        ' "09:05:03.1234567" into "09:05:03".
        lbl_Time.Text = lbl_Time.Text.Substring(0, 8)

        Timer1.Interval = 1000
        Timer1.Enabled = True

        ToolStripStatusLabel1.Text = Now
        ToolStripStatusLabel3.Text = "Version : " & Application.ProductVersion.ToString
        ToolStripStatusLabel2.Text = ""

        '●データベース接続設定
        lbl_Msg.Text = "データベースに接続しています。"
        lbl_Path.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "BetPath", My.Settings.JraBet_Path)
        Dim strBETDir As String
        strBETDir = lbl_Path.Text

        ' A blank path label is left when the stored bet folder does not exist.
        If Directory.Exists(strBETDir) = False Then
            lbl_Path.Text = ""
        End If

        ' strDBMSG is always "0", so SS/SE become "[" and "]". The SQL below then quotes column
        ' names, giving "[Year]" from SS & "Year" & SE.
        strDBMSG = CStr(0)

        If strDBMSG = "0" Then
            SS = "["
            SE = "]"
        Else
            SS = ""
            SE = ""
        End If

        ' The saved timestamp is used as JVOpen's starting point. An empty setting falls back to
        ' the 14-digit zero value.
        strFromTime = My.Settings.FormTime_JVlink

        If strFromTime = "" Then
            strFromTime = "00000000000000"
        End If

        'コード変換クラス
        objCDCv = New clsCodeConv
        ' The code table path comes from My.Settings, not from the registry value shown in
        ' frm_ini.
        strFileName = My.Settings.CodeTable_Path

        Debug.Print("strFileName:" & strFileName)
        objCDCv.FileName = strFileName

        '●JRA_JVLinkに接続
        lbl_Msg.Text = "JRA_JVLINKに接続しています。"
        ' A nonzero result ends Load here, before the database connection, grids and event watch
        ' are set up.
        lngRet = AxJVLink1.JVInit("YOUR_SOFTWARE_ID")

        '戻り値のチェック
        If lngRet <> 0 Then
            MessageBox.Show("JV-LINKkey-を設定してください。" & "JVInitエラー コード：" & CStr(lngRet) & "：", "ERR")
            Me.Cursor = Cursors.Default
            Return
        End If

        lbl_Link.ForeColor = Color.YellowGreen

        '親ウィンドウハンドルをセット
        AxJVLink1.ParentHWnd = Me.Handle.ToInt32()

        '●データベースの状態をチェック
        If ConnectDB() = True Then
            'インスタンス作成
            ImportRA = New clsImportRA
            ImportSE = New clsImportSE
            ImportUM = New clsImportUM

            Call getRaceYMDList(cmbYear)

            btn_Ipat.Enabled = True

            If cmbYear.Items.Count > 0 Then
                cmbYear.Enabled = True
            Else
                cmbYear.Enabled = False
            End If

        Else
            gCon = Nothing
            btn_Ipat.Enabled = False
        End If

        ' The combo is refilled and enabled here whether or not the connection succeeded.
        Call getRaceYMDList(cmbYear)

        cmbYear.Enabled = True

        strDateBuff = Today.Date
        ' Keeps the first ten characters of today's date text for the comparison below.
        strDateBuff = strDateBuff.Substring(0, 10)

        ' Refreshes when no race days are listed or the saved Now_Date is less than today's text.
        ' Or evaluates both sides.
        If cmbYear.Items.Count < 1 Or My.Settings.Now_Date < strDateBuff Then

            '●開催情報の取得
            Try
                lbl_Msg.Text = "DB初期化しています。"
                Application.DoEvents()

                Button10.Enabled = False
                Button1.Enabled = False
                Button4.Enabled = False
                Button6.Enabled = False
                Button7.Enabled = False

                'クラス解放
                If ImportRA IsNot Nothing Then
                    'クラスの終了処理
                    ImportRA.Close()
                    ImportRA = Nothing
                End If

                If ImportSE IsNot Nothing Then
                    'クラスの終了処理
                    ImportSE.Close()
                    ImportSE = Nothing
                End If

                If ImportUM IsNot Nothing Then
                    'クラスの終了処理
                    ImportUM.Close()
                    ImportUM = Nothing
                End If

                gCon.Execute("DELETE FROM RACE")
                ' The file-count bar is used here as a coarse three-step progress marker for the
                ' deletes.
                barFileCount.Value = 30
                gCon.Execute("DELETE FROM UMA_RACE")
                barFileCount.Value = 60
                gCon.Execute("DELETE FROM UMA")
                barFileCount.Value = 90

                'インスタンス作成
                ImportRA = New clsImportRA
                ImportSE = New clsImportSE
                ImportUM = New clsImportUM
                ' After the tables are emptied, the start timestamp is reset to zeros and saved,
                ' so the open below begins from that value.
                strFromTime = "00000000000000"
                My.Settings.FormTime_JVlink = strFromTime

                Dim byt_JVData() As Byte
                ' JVGets fills this buffer. It starts as a one-element array and is replaced with
                ' a new one after each record.
                ReDim byt_JVData(0)
                Dim strBuffer As String = Nothing
                Dim strReadFileName As String

                '中止フラグをOFFにする
                bCancelFlag = False

                Me.Cursor = Cursors.WaitCursor
                Me.Show()

                barFileCount.Value = 0
                barReadSize.Value = 0

                strDataSpec = "RACERCOV"
                lngOption = CLng("2") '1:通常データ, 2:今週データ
                ' The buffer size handed to each JVGets call.
                lngLen = 110000

                ' JVOpen gives back the number of files to read and the download size through its
                ' ByRef arguments.
                lngRet = AxJVLink1.JVOpen(strDataSpec, strFromTime, lngOption, lngReadFileCount, lngByteSize, strReadFileName)

                '戻り値のチェック
                Select Case lngRet
                    Case -1 '-1= 全ファイル読込終了（読込対象が存在しなかった場合も含む）
                        Me.Cursor = Cursors.Default
                        MessageBox.Show("データベースは最新の状態です。")

                        ' Here the refresh is left and Load goes on. At the Return below, Load
                        ' ends, so the grids, the group list and JVWatchEvent are not reached and
                        ' the buttons disabled above stay disabled.
                        Exit Try
                    ' Any other negative result shows the code and ends Load, leaving the buttons
                    ' disabled.
                    Case Is < 0
                        Me.Cursor = Cursors.Default

                        ' -3= ダウンロードの実行中（セットアップダイアログでの進捗表示中）
                        ' -2= ダウンロードが必要（セットアップダイアログで「キャンセル」が押された場合）
                        MessageBox.Show("JVOpenエラー コード：" & CStr(lngRet) & "：-413の場合はJRAVANに連絡してください。", "ERR")

                        Return
                End Select

                btn_Ipat.Enabled = False
                btnSettingJVLink.Enabled = False
                cmbYear.Enabled = False
                btnStopJVData.Enabled = True

                ' The file count from JVOpen becomes the bar maximum. The same variable is then
                ' reused as the count of finished files, and a value above the maximum makes the
                ' ProgressBar throw into the Catch.
                barFileCount.Maximum = lngReadFileCount

                lngDownloadCount = 0
                lngReadFileCount = 0

                lbl_Msg.Text = "JV_LINKよりデータをダウンロードしています。"
                Application.DoEvents()

                Do
                    ' Re-enables four of the five buttons disabled earlier; Button4 is not among
                    ' them.
                    If bCancelFlag Then
                        Button10.Enabled = True
                        Button1.Enabled = True
                        Button6.Enabled = True
                        Button7.Enabled = True
                        Exit Do
                    End If

                    ' Return codes: above 0 is a record length, -1 is the end of one file, 0 is
                    ' the end of all data, -3 means a download is in progress, and other negatives
                    ' are errors.
                    lngRet = AxJVLink1.JVGets(byt_JVData, lngLen, strBuffer)

                    Select Case lngRet
                        Case Is > 0
                            ' Code page 932 is Shift_JIS. The first two characters are the record
                            ' type.
                            strDateBuff = Encoding.GetEncoding(932).GetString(byt_JVData)

                            'レコード区分
                            strBuff = strDateBuff.Substring(0, 2)

                            '未処理フラグOFF
                            Dim bSkip As Boolean
                            bSkip = False

                            ' Only "RA" records are imported. Any other type skips the rest of the
                            ' current file with JVSkip and counts that file as read.
                            Select Case strBuff
                                Case "RA"
                                    ImportRA.Add(strDateBuff, CInt(lngLen))
                                Case Else
                                    bSkip = True
                            End Select

                            If bSkip Then
                                AxJVLink1.JVSkip()
                                barReadSize.Value = barReadSize.Maximum
                                lngReadFileCount = lngReadFileCount + 1
                                barFileCount.Value = lngReadFileCount
                            Else
                                ' The size bar is scaled to the current file. Each record adds its
                                ' array length minus one, so three 1001-byte arrays give 3000.
                                barReadSize.Maximum = AxJVLink1.m_CurrentReadFilesize
                                lngDownloadCount = lngDownloadCount + byt_JVData.Length - 1
                                barReadSize.Value = lngDownloadCount
                            End If

                            ReDim byt_JVData(0)

                        ' At a file boundary the per-file byte count resets and strFromTime takes
                        ' the finished file's timestamp, so the saved start point moves forward.
                        Case -1
                            lngReadFileCount = lngReadFileCount + 1
                            barFileCount.Value = lngReadFileCount
                            lngDownloadCount = 0
                            strFromTime = AxJVLink1.m_CurrentFileTimeStamp

                        Case 0
                            Exit Do

                        ' Case -3 is listed before Is <= -2 and Select Case takes the first match,
                        ' so -3 waits a second and retries instead of reporting an error.
                        Case -3
                            Threading.Thread.Sleep(1000)

                        Case Is <= -2
                            MessageBox.Show("JVGetsエラー コード：" & CStr(lngRet) & "：", "ERR")
                            Exit Do
                    End Select
                Loop

                ' Saved whether the loop ended normally, by cancel or on an error code.
                My.Settings.FormTime_JVlink = strFromTime

                'JVLinkを終了する
                lngRet = AxJVLink1.JVClose()
                My.Settings.Save()

                '戻り値のチェック
                If lngRet <> 0 Then
                    MessageBox.Show("JVCloseエラー コード：" & CStr(lngRet) & "：", "ERR")
                End If


                If bCancelFlag = False Then
                    lbl_Msg.Text = "開催情報の取得が終了しました。"
                Else
                    lbl_Msg.Text = "開催情報の取得を中止しました。"
                End If

                ' Storing today's date keeps the refresh from running again today unless the combo
                ' is empty.
                My.Settings.Now_Date = Now.Date
                My.Settings.Save()

                Call getRaceYMDList(cmbYear)

                btn_Ipat.Enabled = True
                btnSettingJVLink.Enabled = True
                cmbYear.Enabled = True
                btnStopJVData.Enabled = False

                barFileCount.Value = 0
                barReadSize.Value = 0

            Catch ex As Exception
                ' After the Catch, Load goes on to the race list. Button10, Button1 and Button7
                ' are enabled again by the group step below.
                AxJVLink1.JVClose()
                Me.Cursor = Cursors.Default
                btn_Ipat.Enabled = True
                btnSettingJVLink.Enabled = True
                cmbYear.Enabled = True
                btnStopJVData.Enabled = False
                MessageBox.Show("開催情報の取得でエラーが発生しました：" & ex.Message, "ERR")
            End Try
        End If

        '●開催情報の一覧作成

        strDateTmp = Nothing

        ' In the combo text the first four characters are the year and the next four the
        ' MonthDay.
        strYear = Strings.Left(cmbYear.Text, 4)
        strNen = Strings.Mid(cmbYear.Text, 5, 4)

        ' Builds, for example, "[Year]='yyyy' AND [MonthDay]='MMdd' AND [DataKubun] not in ('A',
        ' 'B') ORDER BY [JyoCD] ASC, [RaceNum] ASC" from the combo text.
        strSQL = "SELECT * FROM RACE WHERE "
        strRACEWhere = SS & "Year" & SE & "='" & strYear & "' AND "
        strRACEWhere = strRACEWhere & SS & "MonthDay" & SE & "='" & strNen & "' AND "
        strRACEWhere = strRACEWhere & SS & "DataKubun" & SE & " not in ('A', 'B') "

        strRACEOrderBy = "ORDER BY " & SS & "JyoCD" & SE & " ASC, "
        strRACEOrderBy &= SS & "RaceNum" & SE & " ASC "

        '今日の開催を取得
        structRA = ImportRA.SelectDB(strSQL & strRACEWhere & strRACEOrderBy)

        'スプレッドにRAを張る
        intPtr = 0
        intRow = 0

        frm_Race.lbl_Basho1.Text = Nothing
        frm_Race.lbl_Basho2.Text = Nothing
        frm_Race.lbl_Basho3.Text = Nothing

        ' Each venue takes one row in Spr_Kaisai and a block of four FpSpread2 columns:
        ' description, head count, post time and the before-race-day marker. A race goes to row
        ' RaceNum-1, so race 11 of the second venue lands in row 10, columns 4 to 7.
        With Spr_Kaisai.ActiveSheet
            ' ------------------------------------------------------
            'データセットする
            For intLoopCount = 0 To structRA.Length - 1
                '場所が変わったら
                If intLoopCount <> 0 Then
                    ' Because the rows are sorted by venue, a JyoCD different from the previous
                    ' record starts a new venue row and column block. Every race of a venue
                    ' rewrites that venue's row.
                    If structRA(intLoopCount).id.JyoCD.Equals(structRA(intLoopCount - 1).id.JyoCD) = False Then
                        intPtr = intPtr + 4
                        intRow = intRow + 1
                    End If
                End If

                .SetValue(intRow, 4, structRA(intLoopCount).id.JyoCD)

                strBuff = objCDCv.GetCodeName("2001", structRA(intLoopCount).id.JyoCD, 4) '場所
                .SetValue(intRow, 1, strBuff)

                '開催
                intBuff = structRA(intLoopCount).id.Kaiji
                .SetValue(intRow, 2, intBuff)
                '日次
                inIBuff = structRA(intLoopCount).id.Nichiji
                .SetValue(intRow, 3, inIBuff)


                ' The header is the venue name, then Kaiji and Nichiji padded to two characters.
                ' Kaiji 3 and Nichiji 8 give name & " 3回 8日".
                FpSpread2.ActiveSheet.ColumnHeader.Cells(0, intPtr).Text = strBuff & intBuff.ToString.PadLeft(2) & "回" & inIBuff.ToString.PadLeft(2) & "日"

                '第x競走
                intRace = structRA(intLoopCount).id.RaceNum


                '競走名
                strBuff = basUtility.TrimSP(structRA(intLoopCount).RaceInfo.Ryakusyo6) & basUtility.GRAD3(structRA(intLoopCount).GradeCD)

                ' strDateTmp starts as Nothing, so this adds a leading space that the Trim calls
                ' below remove. The race name plus grade is padded to 18 by bPadR.
                strDateTmp = strDateTmp & " " & basUtility.bPadR(strBuff, 18)

                '条件
                strBuff = basUtility.KSSB7(structRA(intLoopCount).JyokenInfo.SyubetuCD)
                strDateTmp = Trim(strDateTmp) & " " & strBuff
                strDateTmp = strDateTmp & basUtility.KSJK4(structRA(intLoopCount).JyokenInfo.JyokenCD(4))
                strDateTmp = strDateTmp

                '発走時刻
                strBuff = Nothing
                ' The hour is converted to an integer to drop a leading zero. HassoTime "0935"
                ' gives " 9:35 ".
                intBuff = structRA(intLoopCount).HassoTime.Substring(0, 2)
                strBuff = strBuff & intBuff.ToString.PadLeft(2) & ":"
                strBuff = strBuff & structRA(intLoopCount).HassoTime.Substring(2, 2) & " "
                FpSpread2.ActiveSheet.SetValue(intRace - 1, intPtr + 2, strBuff)

                '開催日前
                If Replace(lbl_Date.Text, "/", "") < cmbYear.Text Then
                    FpSpread2.ActiveSheet.SetValue(intRace - 1, intPtr + 3, "開催日前")
                End If

                strDateTmp = strDateTmp & basUtility.bPadR(basUtility.objCDCv.GetCodeName("2009", structRA(intLoopCount).TrackCD, 2), 18) & " "

                ' ===============================================
                '   データ区分によって格納する項目が異なる
                ' ===============================================
                Select Case structRA(intLoopCount).head.DataKubun
                    Case "1"
                        intBuff = structRA(intLoopCount).TorokuTosu
                        '登録
                    Case "2"
                        intBuff = structRA(intLoopCount).TorokuTosu
                        '登録
                    Case "3"
                        intBuff = structRA(intLoopCount).TorokuTosu
                        '登録
                    Case "4"
                        intBuff = structRA(intLoopCount).TorokuTosu
                        '登録
                    Case "5"
                        intBuff = structRA(intLoopCount).TorokuTosu
                        '登録
                    Case "6"
                        intBuff = structRA(intLoopCount).SyussoTosu
                        '出走
                    Case "7"
                        intBuff = structRA(intLoopCount).SyussoTosu
                        '出走
                    Case Else
                        intBuff = structRA(intLoopCount).TorokuTosu
                        '登録
                End Select

                strDateTmp = Trim(strDateTmp) & structRA(intLoopCount).Kyori & "m "
                FpSpread2.ActiveSheet.SetValue(intRace - 1, intPtr + 1, intBuff.ToString.PadLeft(2) & "頭")
                FpSpread2.ActiveSheet.SetValue(intRace - 1, intPtr, Trim(strDateTmp))
                strDateTmp = Nothing
            Next intLoopCount
            ' With no races the loop does not run and RowCount still becomes 1.
            .RowCount = intRow + 1
        End With

        'グループコンボの選択
        cmb_Group.Items.Clear()

        rec_Race = New Recordset
        i = 0

        strSQL = "SELECT * FROM TM_Group Where GroupNo <> 0 "

        ' Reads TM_Group forward-only and read-only, skipping GroupNo 0. Each row becomes a combo
        ' item holding the name and the number.
        rec_Race.Open(strSQL, gCon, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

        ' Both branches enable the same three buttons. An empty table only adds the message.
        If rec_Race.EOF Then
            MessageBox.Show("投票グループがありません。作成してください。")
            Button10.Enabled = True
            Button1.Enabled = True
            Button7.Enabled = True
        Else

            Do Until rec_Race.EOF

                Dim obj_ComboItem As ComboItemComboItemcmb_Group
                obj_ComboItem = New ComboItemComboItemcmb_Group(rec_Race.Fields("GroupName").Value, rec_Race.Fields("GroupNo").Value)
                cmb_Group.Items.Add(obj_ComboItem)
                rec_Race.MoveNext()
                Application.DoEvents()
            Loop

            Button10.Enabled = True
            Button1.Enabled = True
            Button7.Enabled = True
        End If

        rec_Race.Close()


        ' A nonzero result ends Load, skipping the venue labels, the combo selection and chk_Ipat.
        lngRet = AxJVLink1.JVWatchEvent()
        If lngRet <> 0 Then
            'JRA-VANから一定時間おきに送られてくるイベントを受信するための関数を呼び出す。
            MessageBox.Show("JVWatchEventエラーエラー コード：" & CStr(lngRet) & "：", "ERR")
            Me.Cursor = Cursors.Default
            Return
        End If

        lbl_Link.Text = "接続 Event監視中"

        ' The first three Spr_Kaisai venue names fill the empty labels in order. A fourth or later
        ' row overwrites lbl_Basho3.
        For intRow = 0 To Spr_Kaisai.ActiveSheet.RowCount - 1
            If frm_Race.lbl_Basho1.Text = Nothing Then
                frm_Race.lbl_Basho1.Text = Spr_Kaisai.ActiveSheet.GetValue(intRow, 1)
            ElseIf frm_Race.lbl_Basho2.Text = Nothing Then
                frm_Race.lbl_Basho2.Text = Spr_Kaisai.ActiveSheet.GetValue(intRow, 1)
            Else
                frm_Race.lbl_Basho3.Text = Spr_Kaisai.ActiveSheet.GetValue(intRow, 1)
            End If
        Next

        strDate = Now.Date
        intJyo = 0

        ' FindString returns -1 when no item starts with today's digits, and a SelectedIndex of -1
        ' clears the selection.
        intJyo = cmbYear.FindString(Replace(strDate, "/", ""))
        cmbYear.SelectedIndex = intJyo

        Me.Cursor = Cursors.Default

        Me.ToolStripStatusLabel2.Text = "処理を選択して下さい。"

        gintRow = 0
        FpSpread1.ActiveSheet.RowCount = 0
        frm_Race.spr_job.ActiveSheet.RowCount = 0

        With FpSpread2.ActiveSheet
            ' Compares row 0, column 5 with the three venue labels in order. The first match sets
            ' that venue's race label from column 8 and empties its grid; no match changes
            ' nothing.
            Select Case .GetValue(gintRow, 5)
                Case frm_Race.lbl_Basho1.Text

                    frm_Race.lbl_Race1.Text = .GetValue(gintRow, 8) & "R"
                    frm_Race.FpSpread1.ActiveSheet.RowCount = 0
                Case frm_Race.lbl_Basho2.Text
                    frm_Race.lbl_Race2.Text = .GetValue(gintRow, 8) & "R"
                    frm_Race.FpSpread2.ActiveSheet.RowCount = 0
                Case frm_Race.lbl_Basho3.Text
                    frm_Race.lbl_Race3.Text = .GetValue(gintRow, 8) & "R"
                    frm_Race.FpSpread3.ActiveSheet.RowCount = 0
            End Select
        End With

        chk_Ipat.Checked = True
        gboStart = False

    End Sub

    ''' <summary>
    ''' Any exception is swallowed.
    ''' </summary>
    Private Sub btnSettingJVLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettingJVLink.Click
        Try
            'JVSetUiProperties は、Windowsの管理者権限が必要であることから 
            '一般ユーザで起動した場合にはエラーが発生します。

            'ＪＶ－Ｌｉｎｋのユーザー設定ダイアログを呼び出し、ユーザー設定を行なう 
            ' 引数:なし
            ' 戻り値:
            '   0:正常終了
            '   -999:想定外のエラー
            Dim lngRet As Long
            ' Any exception, including from this call, is dropped by the empty Catch.
            lngRet = AxJVLink1.JVSetUIProperties()
            '戻り値のチェック
            If lngRet <> 0 Then
                MessageBox.Show("JVSetUIPropertiesエラー コード：" & CStr(lngRet) & "：", "ERR")
            End If
            Return
        Catch

        End Try

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frm_condition.Show()
    End Sub

    Private Sub ButtonLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLog.Click
        frm_Log.Show()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        ' Button2 as the default makes "No" the default answer.
        If MessageBox.Show("終了します。よろしいですか?", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2, MessageBoxOptions.DefaultDesktopOnly) = Windows.Forms.DialogResult.Yes Then
            Dim lngRet As Integer

            lngRet = AxJVLink1.JVWatchEventClose()

            Timer1.Stop()

            ' The workbook goes to the saved log path, named with today's date without slashes
            ' followed by "log.xls".
            frm_Log.spr_Log.SaveExcel(My.Settings.JraGetLog_Path & "\" & Replace(Now.Date, "/", "") & "log.xls", CType(6, FarPoint.Excel.ExcelSaveFlags))

            ' Application.Exit asks the forms to close, and End then stops the process at once.
            System.Windows.Forms.Application.Exit()

            End

        End If
    End Sub

End Class
