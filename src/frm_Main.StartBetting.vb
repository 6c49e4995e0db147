' Starts and stops betting from the main form by toggling Button6 and rewriting status cells in
' FpSpread1's active sheet and in frm_Race.spr_job's active sheet. On start it also replaces each
' race row's time with a close time derived from the BET sheet (FpSpread2) and the selected
' close-time index. The race sheet is read and written across several passes, so it must already
' hold rows before Button6 is pressed. Button2 lets the user pick a folder and stores it in both
' My.Settings and the registry.
Option Explicit On
Imports ADODB

Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim strJraRaceNo As Integer
        Dim strTime As String
        Dim strDate As String
        Dim strSEQNO As String
        Dim intGetPoint As Integer '購入済み点数取得先頭列

        Dim shRow As Short 'YOSU
        Dim wk_ary() As String

        Dim intIDX2 As Integer 'INDEX
        Dim intIDX3 As Integer 'JOSU
        Dim shKey1 As Short
        Dim strData As String
        Dim shCloseTime As Long

        Dim oGetSheet1 As FarPoint.Win.Spread.SheetView 'DB1更新
        Dim oSheet2 As FarPoint.Win.Spread.SheetView 'BET SHEET

        Dim shRow1 As Integer
        Dim oRaceSheet As FarPoint.Win.Spread.SheetView 'RACE SHEET

        Dim oGetSheet2 As FarPoint.Win.Spread.SheetView 'DB2更新
        Dim intRCnt As Integer

        Dim oGetSheet3 As FarPoint.Win.Spread.SheetView
        Dim intRCnt3 As Integer


        strTime = "00:00"  '初期化

        ' Checked before the toggle, so the button text and combo state never change while no
        ' close time is chosen.
        If cmb_CloseTime.SelectedIndex = -1 Then
            MessageBox.Show("締切時間を設定してください。")
            Exit Sub
        End If

        'ﾎﾀﾝ文字列更新
        If Button6.Text = "投票開始" Then
            Button6.Text = "投票中止"
            cmb_CloseTime.Enabled = False
        Else
            Button6.Text = "投票開始"
            cmb_CloseTime.Enabled = True
        End If

        ' After the toggle, "投票中止" on the button means betting has just been started; "投票開始" means
        ' it was just stopped.
        If Button6.Text = "投票中止" Then

            'ﾚｰｽsheet設定(DB1)
            oGetSheet1 = FpSpread1.ActiveSheet

            'DB1 update
            For shRow = 0 To oGetSheet1.RowCount - 1
                ' Every row gets the close time as text in column 5 and as index in column 9;
                ' column 6 becomes the 取得 status.
                oGetSheet1.SetValue(shRow, 5, cmb_CloseTime.Text)
                oGetSheet1.SetValue(shRow, 9, cmb_CloseTime.SelectedIndex)
                oGetSheet1.SetValue(shRow, 6, "取得")  '取得状況
            Next
            oGetSheet1 = Nothing

            'ﾚｰｽsheet設定(DB3)
            oRaceSheet = frm_Race.spr_job.ActiveSheet

            'DB3 Update
            For shRow = 0 To oRaceSheet.RowCount - 1
                strData = Trim(oRaceSheet.GetValue(shRow, 1)) & ":00"

                ' Both sides are zero-padded "HH:MM:SS" strings, so string comparison orders them
                ' by time: at "10:15:00" a race at "10:30" gets 取得, while a race at "10:00" gets
                ' 終了 and 締切.
                If lbl_Time.Text < strData Then
                    ' Rows change only when cmbYear equals lbl_Date with its slashes removed, so
                    ' races of other dates keep their status.
                    If cmbYear.Text = Replace(lbl_Date.Text, "/", "") Then '**### 2010/03/23
                        oRaceSheet.SetValue(shRow, 2, "取得")  '取得状況
                    End If ''**### 2010/03/23
                Else
                    '2010/01/03 前日以前のレースは終了にUpdateできないように条件付け
                    If cmbYear.Text = Replace(lbl_Date.Text, "/", "") Then '**### 2010/03/23
                        oRaceSheet.SetValue(shRow, 2, "終了")
                        oRaceSheet.SetValue(shRow, 3, "締切")
                    End If ''**### 2010/03/23
                End If
            Next

            oRaceSheet = Nothing
        Else
            'ﾚｰｽsheet設定(DB1)
            oGetSheet1 = FpSpread1.ActiveSheet

            'DB 1 update
            For intRCnt = 0 To oGetSheet1.RowCount - 1
                ' Stopping flips only rows that are currently 取得; rows already 終了 or 中止 are left
                ' as they are.
                If oGetSheet1.GetValue(intRCnt, 6) = "取得" Then
                    oGetSheet1.SetValue(intRCnt, 6, "中止")  '取得状況
                End If
            Next
            oGetSheet1 = Nothing

            'ﾚｰｽsheet設定(DB3)
            oGetSheet3 = frm_Race.spr_job.ActiveSheet

            'DB 3 update
            For intRCnt3 = 0 To oGetSheet3.RowCount - 1
                If oGetSheet3.GetValue(intRCnt3, 2) = "取得" Then
                    oGetSheet3.SetValue(intRCnt3, 2, "中止")  '取得状況
                End If
            Next
            oGetSheet3 = Nothing
        End If

        ' Despite its name, strDate holds the clock's "HH:MM" from lbl_Time.
        strDate = lbl_Time.Text.Substring(0, 5)
        cmb_CloseTime.Enabled = (Button6.Text = "投票開始")

        'ﾚｰｽsheet設定(DB3)
        oRaceSheet = frm_Race.spr_job.ActiveSheet

        'なんとかﾚｰｽ更新
        For shRow1 = 0 To oRaceSheet.RowCount - 1
            ' The first race whose time is later than the current minute is stored in gintRow and
            ' scrolled to the top; if none is later, gintRow keeps its old value.
            If strDate < oRaceSheet.GetValue(shRow1, 1) Then
                gintRow = shRow1
                frm_Race.spr_job.SetViewportTopRow(0, gintRow)
                Exit For
            End If
        Next
        oRaceSheet = Nothing

        'BET SHEET
        If Button6.Text = "投票中止" Then  '開始時のみ実行

            'ｽﾌﾟﾚｯﾄﾞ設定(BET)
            oSheet2 = FpSpread2.ActiveSheet

            'ﾚｰｽsheet設定(DB3)
            oRaceSheet = frm_Race.spr_job.ActiveSheet

            For intIDX2 = 0 To oRaceSheet.RowCount - 1
                strSEQNO = oRaceSheet.GetValue(intIDX2, 8)
                ' SEQNO is 1-based and maps to a 0-based BET sheet row, e.g. SEQNO "5" reads row
                ' 4.
                strJraRaceNo = Val(strSEQNO) - 1   '個数取得のためのSEQNO(内部計算用)

                '投票方法
                shKey1 = oRaceSheet.GetValue(intIDX2, 4)

                ' Column 4 selects the BET sheet column to read; any other value keeps intGetPoint
                ' from the previous row, or 0 on the first row.
                Select Case shKey1
                    Case 1   '通常
                        intGetPoint = 2
                    Case 2   'フォーメーション
                        intGetPoint = 6
                    Case 3
                        intGetPoint = 10
                End Select

                'ﾚｰｽsheet設定(BET)
                oGetSheet2 = FpSpread2.ActiveSheet

                ' When the cell is empty nothing is computed, but the row's time is still written
                ' below, so it receives the previous row's strTime or "00:00".
                If oGetSheet2.GetValue(strJraRaceNo, intGetPoint) <> "" Then
                    strData = Trim(oGetSheet2.GetValue(strJraRaceNo, intGetPoint)) & ":00"
                    shCloseTime = cmb_CloseTime.SelectedIndex          'YOSU
                    ' The offset in seconds is -(index+2)*10: index 0 gives -20, index 5 gives
                    ' -70.
                    shCloseTime = (shCloseTime + 2) * 10
                    shCloseTime = shCloseTime * -1
                    wk_ary = Split(strData, ":")
                    shCloseTime = CInt(wk_ary(2)) + shCloseTime

                    ' Each branch takes whole minutes off and adds the same amount back in
                    ' seconds, e.g. "10:30" with index 0: -20 falls in the last case, giving
                    ' "10:28:40"; with index 5: -70 falls in "< -60", giving "10:27:50".
                    Select Case shCloseTime
                        Case Is <= -300
                            strTime = String.Format("{0:00}", CInt(wk_ary(0))) & ":" & String.Format("{0:00}", CInt(wk_ary(1)) - 6) & ":" & String.Format("{0:00}", shCloseTime + 300)

                        Case Is <= -240
                            strTime = String.Format("{0:00}", CInt(wk_ary(0))) & ":" & String.Format("{0:00}", CInt(wk_ary(1)) - 5) & ":" & String.Format("{0:00}", shCloseTime + 240)

                        Case Is <= -180
                            strTime = String.Format("{0:00}", CInt(wk_ary(0))) & ":" & String.Format("{0:00}", CInt(wk_ary(1)) - 4) & ":" & String.Format("{0:00}", shCloseTime + 180)

                        Case Is < -60
                            strTime = String.Format("{0:00}", CInt(wk_ary(0))) & ":" & String.Format("{0:00}", CInt(wk_ary(1)) - 3) & ":" & String.Format("{0:00}", shCloseTime + 120)

                        Case Is >= -60
                            strTime = String.Format("{0:00}", CInt(wk_ary(0))) & ":" & String.Format("{0:00}", CInt(wk_ary(1)) - 2) & ":" & String.Format("{0:00}", shCloseTime + 60)

                    End Select

                    wk_ary = Split(strTime, ":")

                    ' Borrows an hour when the minute goes negative: "10:01" with index 0 gives
                    ' minute -1, which becomes "09:59:40".
                    If CInt(wk_ary(1)) < 0 Then
                        wk_ary(0) = CInt(wk_ary(0)) - 1
                        wk_ary(1) = CInt(wk_ary(1)) + 60
                    End If

                    ' Reassembles the result as zero-padded hours and minutes, with the seconds
                    ' part appended after it.
                    strTime = String.Format("{0:00}", CInt(wk_ary(0))) & ":" & String.Format("{0:00}", CInt(wk_ary(1))) & ":" & String.Format("{0:00}", wk_ary(2))
                    strSEQNO = intIDX3 + 1
                End If
                oGetSheet2 = Nothing    'メモリー解放

                'ﾚｰｽsheet設定
                oRaceSheet.SetValue(intIDX2, 1, strTime)

            Next

            oRaceSheet = Nothing
            oSheet2 = Nothing
        End If

        ' Set on both start and stop.
        gboPay = True

    End Sub

    '今日データフォルダ設定処理
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        'フォルダ選択ダイアログのインスタンスを作成
        Dim fd As New System.Windows.Forms.FolderBrowserDialog

        '上部に表示する説明テキストを指定する
        fd.Description = "フォルダを指定してください。"
        'ルートフォルダを指定する
        fd.RootFolder = System.Environment.SpecialFolder.Desktop
        '初期選択するパスを指定する
        fd.SelectedPath = My.Settings.JraBet_Path

        '「新しいフォルダを作成する」ボタンを表示する
        fd.ShowNewFolderButton = True

        'ダイアログを表示する
        If fd.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            Console.WriteLine(fd.SelectedPath)
            ' The chosen folder is shown in lbl_Path and stored in two places: My.Settings, which
            ' also supplies the dialog's initial path the next time it opens, and the registry.
            lbl_Path.Text = fd.SelectedPath

            '設定を保存する
            My.Settings.JraBet_Path = lbl_Path.Text
            My.Settings.Save()
            ' Writes the BetPath value under HKEY_CURRENT_USER\JraJvGetString, next to the
            ' settings value saved above.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\JraJvGetString", "BetPath", lbl_Path.Text)
        End If

    End Sub
End Class
