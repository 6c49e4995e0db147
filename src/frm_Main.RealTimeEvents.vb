' Handles real-time data events from the AxJVLink1 control, and separately appends text lines to
' files. Each event handler opens a real-time feed with JVRTOpen for its data spec and the event's
' key, shows progress in txt_RealMsg, and passes the open feed to ReadData. After each read it
' tests the bolError flag. Return codes -202 and -1 lead to a JVClose and a fresh JVRTOpen, and
' failures are logged with ML.pfnc_ErrLog. Sub_Writer is an unrelated helper that appends one
' Shift_JIS line per call.
Imports System.Text

Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

#Region "競馬場ﾃﾞｰﾀ"
    Private Sub Sub_Writer(ByVal pstrFileNm As String, ByVal pstrText As String)
        Try
            Dim Obj_Enc As Encoding
            Dim objSWRI As System.IO.StreamWriter
            Obj_Enc = System.Text.Encoding.GetEncoding("Shift_JIS")
            ' The True argument appends, so repeated calls add lines to the end of an existing
            ' file, and a missing file is created.
            objSWRI = New System.IO.StreamWriter(pstrFileNm, True, Obj_Enc)

            ' ML.pfnc_MsgLog is called before the write, so it runs even when WriteLine then
            ' throws.
            ML.pfnc_MsgLog(ML.enmMsgLogKbn.EvtOnly, Nothing, "BETFILE * " + pstrFileNm + " : " + pstrText, Nothing)
            objSWRI.WriteLine(pstrText)    ' 書込
            objSWRI.Close()
        Catch ex As Exception
            ' The error text joins lbl_Path.Text, a backslash and the file name, while the writer
            ' opened pstrFileNm exactly as passed.
            MessageBox.Show("エラー発生 :" + lbl_Path.Text + "\" + pstrFileNm + Err.Description)
            ML.pfnc_ErrLog(lbl_Path.Text + "\" + pstrFileNm + Err.Description, "Sub_Writer ")
        End Try

    End Sub

#End Region

#Region " リアルデータ時関連処理 "

#Region " リアルデータ処理 "
    ''人気投票配当情報
    Private Sub AxJVLink1_JVEvtPay1(ByVal sender As Object, ByVal e As AxJVDTLabLib._IJVLinkEvents_JVEvtPayEvent) Handles AxJVLink1.JVEvtPay


        Dim ret_code As Integer
        Dim bolError As Boolean


        ' The first open of spec "0B12" picks one of three branches. A result of 0 reads straight
        ' away, -202 or -1 closes and reopens, and any other code enters a reopen-and-read loop.
        ret_code = AxJVLink1.JVRTOpen("0B12", e.bstr)
        System.Media.SystemSounds.Exclamation.Play()
        txt_RealMsg.AppendText("【速報レース情報(払戻速報) dataspec = 0B12 key = " & e.bstr & "】" & vbCrLf)
        ' Assigning Text replaces the whole box, including the line AppendText just added.
        txt_RealMsg.Text = "【速報レース情報(払戻速報】"
        If ret_code <> 0 Then
            txt_RealMsg.Text = "JVRTOpenエラー:" & ret_code & vbCrLf
            ML.pfnc_ErrLog("JVEvtPay JVRTOpenエラー:" & ret_code, "AxJVLink1_JVEvtPay1")

            ' For example, a first result of -1 goes close, reopen, and on 0 a single ReadData,
            ' whose bolError decides whether the handler exits.
            If ret_code = -202 Or ret_code = -1 Then
                '遅い、JVClose()してから、再度JVRTOpen()する
                txt_RealMsg.Text = "再読込evt"
                ret_code = AxJVLink1.JVClose()
' Ends on a good read, a second -202/-1, or any other result, which closes the feed.
RE_JVRTOpen2:
                ret_code = AxJVLink1.JVRTOpen("0B12", e.bstr)
                txt_RealMsg.Text = "再読inv" & "　結果:" & ret_code
                If ret_code = 0 Then
                    ReadData(bolError)
                    If bolError = False Then
                        Exit Sub
                    End If
                Else
                    If ret_code = -202 Or ret_code = -1 Then
                        ret_code = AxJVLink1.JVClose()
                        ret_code = AxJVLink1.JVRTOpen("0B12", e.bstr)
                        If ret_code <> 0 Then
                            ret_code = AxJVLink1.JVClose()
                            Exit Sub
                        Else
                            ReadData(bolError)
                            ret_code = AxJVLink1.JVClose()
                            Exit Sub
                        End If
                    Else
                        ' Any other error closes the feed and ends the handler.
                        ret_code = AxJVLink1.JVClose()
                        Exit Sub
                    End If
                End If
            Else
' Retries until JVRTOpen fails or the read reports an error.
RE_JVRTOpenNochu:
                txt_RealMsg.Text = "人気無再読" & "　結果:" & ret_code
                ret_code = AxJVLink1.JVRTOpen("0B12", e.bstr)
                If ret_code <> 0 Then
                    ret_code = AxJVLink1.JVClose()
                    Exit Sub
                Else
                    ReadData(bolError)
                    If bolError = True Then
                        Exit Sub
                    End If
                    ' DoEvents lets the form process queued messages between passes, since this
                    ' loop runs on the UI thread until an open fails or a read reports an error.
                    Application.DoEvents()
                    GoTo RE_JVRTOpenNochu
                End If
            End If
        Else
            ' bolError is cleared first, so only a failure from this ReadData call ends the
            ' handler.
            bolError = False
            ReadData(bolError)
            If bolError = True Then
                Exit Sub
            End If
RE_JVRTOpenFulKurikaesi:
            ' After the first good read the feed is opened again with no JVClose in between. A
            ' result of -202 or -1 triggers close, reopen and one more read. A result of 0 or any
            ' other code goes straight to ReadData without closing.
            ret_code = AxJVLink1.JVRTOpen("0B12", e.bstr)
            If ret_code = -202 Or ret_code = -1 Then
                '遅い、JVClose()してから、再度JVRTOpen()する
                ret_code = AxJVLink1.JVClose()

                ret_code = AxJVLink1.JVRTOpen("0B12", e.bstr)

                If ret_code <> 0 Then
                    ' A failed reopen after close closes the feed and ends here.
                    ret_code = AxJVLink1.JVClose()
                Else

                    ReadData(bolError)
                    ''一度クローズする
                    ret_code = AxJVLink1.JVClose()

                End If
            Else
                ReadData(bolError)
            End If

        End If


    End Sub

    ''時間変更通知速報データ
    Private Sub AxJVLink1JVEvtTimeChange(ByVal sender As Object, ByVal e As AxJVDTLabLib._IJVLinkEvents_JVEvtTimeChangeEvent) _
                Handles AxJVLink1.JVEvtTimeChange

        Dim ret_code As Integer
        Dim bolError As Boolean


        ' This is the same open-and-retry pattern for spec "0B16", but with a single retry and no
        ' loop.
        ret_code = AxJVLink1.JVRTOpen("0B16", e.bstr)
        txt_RealMsg.AppendText("【速報レース情報(時間変更速報) dataspec = 0B16 key = " & e.bstr & "】" & vbCrLf)
        If ret_code <> 0 Then
            txt_RealMsg.Text = "JVRTOpenエラー:" & ret_code & vbCrLf
            ML.pfnc_ErrLog("JVRTOpenエラー:" & ret_code, "AxJVLink1JVEvtTimeChange")

            If ret_code = -202 Or ret_code = -1 Then
                '遅い、JVClose()してから、再度JVRTOpen()する
                txt_RealMsg.Text = "再読み込み"
                ret_code = AxJVLink1.JVClose()
                ret_code = AxJVLink1.JVRTOpen("0B16", e.bstr)
                If ret_code = 0 Then
                    ReadData(bolError)
                End If
            End If
        Else
            ' After a successful first open the feed is closed and reopened before reading, and
            ' ReadData runs whatever the reopen returns.
            ret_code = AxJVLink1.JVClose()
            ret_code = AxJVLink1.JVRTOpen("0B16", e.bstr)

            ReadData(bolError)
        End If
        ' Every path reaches this JVClose, since the handler has no early exit.
        ret_code = AxJVLink1.JVClose()


    End Sub


#End Region


#End Region


End Class
