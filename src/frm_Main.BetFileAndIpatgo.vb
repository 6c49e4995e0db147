' Turns the rows of a bet sheet into one text record per bet and deducts each bet from a running
' ledger sheet. sub_BetFile and sub_IPATGO each walk the rows of the sheet passed in. Each
' converts venue and bet-type names into the codes of its output format, joins the combination
' digits with hyphens and rounds the stake to a multiple of 100. Each then appends a line through
' Sub_Writer and subtracts that stake from column 8 of every matching row of FpSpread1's active
' sheet. Vote_file and Get_Stat start ipatgo.exe with the credentials in an IpatLogin and block
' until it exits; Get_Stat then reads stat.ini into a StatInfo. Both writers take the date and
' folder from lbl_Date and lbl_Path, so those labels must be filled before either runs.
Option Strict Off
Option Explicit On

Imports JRAKJGET.ML.ML
Imports System.IO
Imports FarPoint.Win.Spread.CellType

Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes one CSV line per bet row of PFpRead for the race pintRace at venue pstrBasho, and
    ''' deducts the written amount from the ledger in FpSpread1. Rows whose combination is zero
    ''' produce no line and no deduction.
    ''' </summary>
    Private Sub sub_BetFile(ByVal PFpRead As FarPoint.Win.Spread.SheetView, _
                            ByVal pstrBasho As String, ByVal pintRace As Short)

        Dim strFileName As String = Nothing

        Try

            ' The name is the folder label plus characters 2–3, 5–6 and 8–9 of the date label. A
            ' label laid out as four-digit year, separator, month, separator, day therefore gives
            ' a six-digit stem, then the venue name and ".csv". Every race at a venue appends to
            ' the same file.
            strFileName = lbl_Path.Text & "\"
            strFileName = strFileName & lbl_Date.Text.Substring(2, 2)
            strFileName = strFileName & lbl_Date.Text.Substring(5, 2)
            strFileName = strFileName & lbl_Date.Text.Substring(8, 2)
            strFileName = strFileName & pstrBasho
            strFileName = strFileName & ".csv"

            Dim strBetForm As String = Nothing
            Dim strBetFormW As String = Nothing
            Dim strOutPara As String = Nothing
            Dim lngPayment As Long = 0, lngPayment_temp As Long = 0
            Dim strBasho As String = Nothing
            Dim strShiki As String = Nothing
            Dim shttmrow As Short = 0
            Dim shttmlow As Short = 0
            Dim intRound As Integer
            ' The date label text goes into the record unchanged, unlike the file name, which
            ' keeps only six of its digits.
            strBetForm = lbl_Date.Text & ","

            ' Each of the ten venue names maps to a numeric code. Any other name matches no Case,
            ' so neither a code nor its comma is appended.
            Select Case pstrBasho
                Case "札幌"
                    strBetForm = strBetForm & "1,"
                Case "函館"
                    strBetForm = strBetForm & "2,"
                Case "福島"
                    strBetForm = strBetForm & "3,"
                Case "新潟"
                    strBetForm = strBetForm & "4,"
                Case "東京"
                    strBetForm = strBetForm & "5,"
                Case "中山"
                    strBetForm = strBetForm & "6,"
                Case "中京"
                    strBetForm = strBetForm & "7,"
                Case "京都"
                    strBetForm = strBetForm & "8,"
                Case "阪神"
                    strBetForm = strBetForm & "9,"
                Case "小倉"
                    strBetForm = strBetForm & "10,"
            End Select

            ' strBetForm now holds the prefix shared by every row; strBetFormW is rebuilt from it
            ' on each pass so that one row's fields never carry into the next.
            strBetForm = strBetForm & pintRace & ","
            strBetFormW = strBetForm

            With PFpRead
                For shttmrow = 0 To .RowCount - 1
                    strBetFormW = strBetForm
                    strShiki = .GetValue(shttmrow, 2)

                    ' The bet-type name in column 2 becomes a code from 1 to 8. An unlisted name
                    ' adds nothing, the same as for venues.
                    Select Case strShiki
                        Case "単勝"
                            strBetFormW = strBetFormW & "1,"
                        Case "複勝"
                            strBetFormW = strBetFormW & "2,"
                        Case "枠連"
                            strBetFormW = strBetFormW & "3,"
                        Case "馬連"
                            strBetFormW = strBetFormW & "4,"
                        Case "ワイド"
                            strBetFormW = strBetFormW & "5,"
                        Case "馬単"
                            strBetFormW = strBetFormW & "6,"
                        Case "３連複"
                            strBetFormW = strBetFormW & "7,"
                        Case "３連単"
                            strBetFormW = strBetFormW & "8,"
                    End Select
                    ' Column 5 holds the combination digits, column 11 the stake and column 1 the
                    ' value later matched against column 3 of the ledger.
                    strOutPara = .GetValue(shttmrow, 5)
                    lngPayment = .GetValue(shttmrow, 11)
                    strBasho = .GetValue(shttmrow, 1)
                    ' With Option Strict Off, the combination text is compared numerically, so a
                    ' row holding "0" or "00" counts as zero and is skipped.
                    If Not strOutPara = 0 Then
                        ' Four digits become two pairs and six become three; for example, "0512"
                        ' gives "05-12" and "010203" gives "01-02-03". Any other length is written
                        ' as it stands.
                        Select Case Len(strOutPara)
                            Case 4
                                strOutPara = strOutPara.Substring(0, 2) & "-" & strOutPara.Substring(2, 2)
                            Case 6
                                strOutPara = strOutPara.Substring(0, 2) & "-" & strOutPara.Substring(2, 2) & "-" & strOutPara.Substring(4, 2)
                        End Select
                        strBetFormW = strBetFormW & strOutPara & ","
                        ' When column 15 reads "ON" and column 16 is below the stake, the stake is
                        ' replaced by column 17. The flag cell turns red either way, and columns
                        ' 11 and 12 receive the stake that is finally used.
                        If .GetValue(shttmrow, 15) = "ON" Then
                            If .GetValue(shttmrow, 16) < lngPayment Then
                                lngPayment = .GetValue(shttmrow, 17)
                            End If
                            .Cells(shttmrow, 15).ForeColor = Color.Red
                            .SetValue(shttmrow, 11, lngPayment)
                            .SetValue(shttmrow, 12, lngPayment)
                        End If

                        ' Assigning the result of / to an Integer rounds half to even, so the
                        ' stake ends on the nearest hundred. For example, 1234 gives 12.34, then
                        ' 12, then 1200; 250 gives 2.5, then 2, then 200; 350 gives 3.5, then 4,
                        ' then 400.
                        intRound = 0
                        intRound = Convert.ToInt32(Math.Round(lngPayment, 0, MidpointRounding.AwayFromZero))
                        intRound = intRound / 100
                        intRound = intRound * 100

                        strBetFormW = strBetFormW & CStr(Math.Round(intRound, 0, MidpointRounding.AwayFromZero))
                        pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, "strBetForm " & strBetFormW, Nothing)
                        ' The record is appended before the ledger is touched. An exception in the
                        ' ledger loop therefore leaves this line written but not deducted, and the
                        ' remaining rows are abandoned.
                        Sub_Writer(strFileName, strBetFormW)
                        strBetFormW = Nothing

                        Dim strtmpBattleNo As String

                        ' Every ledger row matching on bet number (column 0), venue (column 2) and
                        ' the column 1 value (column 3) is reduced. The loop does not stop at the
                        ' first match.
                        strtmpBattleNo = .GetValue(shttmrow, 0)
                        With FpSpread1.ActiveSheet
                            For shttmlow = 0 To .RowCount - 1
                                If .GetValue(shttmlow, 0) = strtmpBattleNo Then
                                    If .GetValue(shttmlow, 2) = pstrBasho Then
                                        If .GetValue(shttmlow, 3) = strBasho Then
                                            ' Val turns an empty or non-numeric cell into 0, so
                                            ' the first deduction starts from zero and goes
                                            ' negative.
                                            lngPayment_temp = CLng(Val(.GetValue(shttmlow, 8))) ' 当日投票額データ（累計）
                                            lngPayment_temp = lngPayment_temp + intRound * -1
                                            .SetValue(shttmlow, 8, lngPayment_temp)

                                            pfnc_MsgLog(enmMsgLogKbn.EvtNBatchEnd, Nothing, "BEFILE " & strtmpBattleNo & ":" & pstrBasho & ":" & strBasho & " " & CStr(shttmrow) & ":" & CStr(lngPayment_temp), Nothing)

                                        End If
                                    End If
                                End If
                            Next shttmlow
                        End With
                    Else
                        strBetFormW = Nothing
                    End If

                Next shttmrow
            End With

            Exit Sub


        Catch ex As Exception
            ' Only the error is logged here. Lines already appended for earlier rows stay in the
            ' file.
            pfnc_ErrLog(Err.Description, "sub_BetFile ")
        End Try

    End Sub

    ''' <summary>
    ''' Builds one bet record per row in a second text format, appends it to a per-race file under
    ''' lbl_Path and deducts the stake from the same ledger that sub_BetFile updates. Unlike
    ''' sub_BetFile, it writes zero-combination rows too and ignores the "ON" override columns.
    ''' </summary>
    Private Sub sub_IPATGO(ByVal PFpRead As FarPoint.Win.Spread.SheetView, _
                    ByVal pstrBasho As String, ByVal pintRace As Short)
        ' IPATGOへの連続投票登録処理
        Dim shttmrow As Short
        Dim IL As IpatLogin
        Dim lngPayment As Long = 0
        ' IPATGOメイン処理
        gboIPATGO = True
        ' The login fields come from the current user's registry key, with an empty string as the
        ' default for any value that is absent.
        IL.InetID = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_NETID", "")
        IL.PassNo = fnc_Unprotect(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_PassNo", ""))
        IL.ParsNo = fnc_Unprotect(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_PARS", ""))
        IL.UserNo = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_KBANGO", "")
        Dim strBasho As String = Nothing
        Dim strBattleNo As String
        Dim ipatgoFilepath As String
        Dim stripatgoFilepath As String
        Dim strIpatgoDir As String = Nothing
        Dim strShiki As String
        Dim strOutPara As String
        Dim lngPayment_tmp As Long
        Dim shttmlow As Integer
        Dim lngPayment_temp As Long

        Dim strtmpBattleDT As String = Nothing


        Try

            ' The date is packed as eight digits from characters 0–3, 5–6 and 8–9 of the date
            ' label, followed by the romanized venue name.
            strtmpBattleDT = lbl_Date.Text.Substring(0, 4)
            strtmpBattleDT = strtmpBattleDT & lbl_Date.Text.Substring(5, 2)
            strtmpBattleDT = strtmpBattleDT & lbl_Date.Text.Substring(8, 2)

            strtmpBattleDT = strtmpBattleDT & ","

            Select Case pstrBasho
                Case "札幌"
                    strtmpBattleDT = strtmpBattleDT & "SAPPORO"
                Case "函館"
                    strtmpBattleDT = strtmpBattleDT & "HAKODATE"
                Case "福島"
                    strtmpBattleDT = strtmpBattleDT & "FUKUSHIMA"
                Case "新潟"
                    strtmpBattleDT = strtmpBattleDT & "NIIGATA"
                Case "東京"
                    strtmpBattleDT = strtmpBattleDT & "TOKYO"
                Case "中山"
                    strtmpBattleDT = strtmpBattleDT & "NAKAYAMA"
                Case "中京"
                    strtmpBattleDT = strtmpBattleDT & "CHUKYO"
                Case "京都"
                    strtmpBattleDT = strtmpBattleDT & "KYOTO"
                Case "阪神"
                    strtmpBattleDT = strtmpBattleDT & "HANSHIN"
                Case "小倉"
                    strtmpBattleDT = strtmpBattleDT & "KOKURA"
            End Select
            ' The prefix now reads date, venue, race and a trailing comma, and every row of this
            ' race reuses it.
            strtmpBattleDT = strtmpBattleDT & "," & pintRace & ","

            Dim strIpatgoBetForm As String = Nothing

            With PFpRead
                For shttmrow = 0 To .RowCount - 1
                    ' This first pass only logs each row's bet type and combination, before any
                    ' line is written.
                    pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, "BETTBL " & CStr(shttmrow) & .GetValue(shttmrow, 2) & ":" & .GetValue(shttmrow, 5), Nothing)
                Next shttmrow
            End With

            With PFpRead
                For shttmrow = 0 To .RowCount - 1

                    ' Here column 1 is treated as the value matched against ledger column 3, and
                    ' the venue match uses pstrBasho directly.
                    strBattleNo = .GetValue(shttmrow, 0)
                    strBasho = pstrBasho
                    strShiki = .GetValue(shttmrow, 1)
                    strIpatgoBetForm = strtmpBattleDT

                    strOutPara = .GetValue(shttmrow, 2)
                    Select Case strOutPara
                        Case "単勝"
                            strIpatgoBetForm = strIpatgoBetForm & "TANSYO,"
                        Case "複勝"
                            strIpatgoBetForm = strIpatgoBetForm & "FUKUSYO,"
                        Case "枠連"
                            strIpatgoBetForm = strIpatgoBetForm & "WAKUREN,"
                        Case "馬連"
                            strIpatgoBetForm = strIpatgoBetForm & "UMAREN,"
                        Case "ワイド"
                            strIpatgoBetForm = strIpatgoBetForm & "WIDE,"
                        Case "馬単"
                            strIpatgoBetForm = strIpatgoBetForm & "UMATAN,"
                        Case "３連複"
                            strIpatgoBetForm = strIpatgoBetForm & "SANRENPUKU,"
                        Case "３連単"
                            strIpatgoBetForm = strIpatgoBetForm & "SANRENTAN,"
                    End Select
                    ' After the bet-type keyword come a fixed "NORMAL" field and an empty field,
                    ' then the combination and the amount. A full line has the shape date, venue,
                    ' race, type, NORMAL, empty, combination, amount.
                    strIpatgoBetForm = strIpatgoBetForm & "NORMAL,,"
                    strOutPara = PFpRead.GetValue(shttmrow, 5)

                    lngPayment = PFpRead.GetValue(shttmrow, 11)

                    ' The combination is hyphenated the same way as in sub_BetFile: four digits
                    ' give two pairs and six give three.
                    Select Case Len(strOutPara)
                        Case 4
                            strOutPara = strOutPara.Substring(0, 2) & "-" & strOutPara.Substring(2, 2)
                        Case 6
                            strOutPara = strOutPara.Substring(0, 2) & "-" & strOutPara.Substring(2, 2) & "-" & strOutPara.Substring(4, 2)
                    End Select
                    strIpatgoBetForm = strIpatgoBetForm & strOutPara & ","
                    ' Assigning a division result to a Long rounds half to even, so the stake
                    ' becomes the nearest hundred; for example, 1260 gives 12.6, then 13, then
                    ' 1300.
                    lngPayment_tmp = Convert.ToInt64(Math.Round(lngPayment, 0, MidpointRounding.AwayFromZero))
                    lngPayment_tmp = lngPayment_tmp / 100
                    lngPayment_tmp = lngPayment_tmp * 100
                    strIpatgoBetForm = strIpatgoBetForm & CStr(Math.Round(lngPayment_tmp, 0, MidpointRounding.AwayFromZero))

                    pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, "IPAT " & strIpatgoBetForm, Nothing)

                    ' Today is converted to text by the current culture, and only "/" characters
                    ' are removed. The file name therefore follows the machine's short-date
                    ' format, not lbl_Date, and every row of a race goes to the same file.
                    ipatgoFilepath = Replace(Today, "/", "")
                    stripatgoFilepath = lbl_Path.Text & "\IPATGO" & ipatgoFilepath & pintRace & ".txt"
                    pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, "IPAT " & strIpatgoBetForm & "FILEPATH " & stripatgoFilepath, Nothing)

                    Sub_Writer(stripatgoFilepath, strIpatgoBetForm)

                    ' The ledger row must match on bet number, venue and the column 1 value. Each
                    ' match loses the rounded stake from column 8.
                    With FpSpread1.ActiveSheet
                        For shttmlow = 0 To .RowCount - 1
                            If .GetValue(shttmlow, 0) = strBattleNo Then
                                If .GetValue(shttmlow, 2) = strBasho Then
                                    If .GetValue(shttmlow, 3) = strShiki Then
                                        lngPayment_temp = CLng(Val(.GetValue(shttmlow, 8)))
                                        lngPayment_temp = lngPayment_temp + lngPayment_tmp * -1
                                        .SetValue(shttmlow, 8, lngPayment_temp)
                                        pfnc_MsgLog(enmMsgLogKbn.EvtNBatchEnd, Nothing, "IPATGO " & strBattleNo & ":" & strBasho & ":" & strShiki & " " & CStr(shttmrow) & ":" & CStr(lngPayment_temp), Nothing)
                                    End If
                                End If
                            End If
                        Next shttmlow
                    End With

                    strIpatgoBetForm = Nothing

                Next shttmrow
            End With

            strtmpBattleDT = Nothing
            strIpatgoDir = lbl_IPATGOPATH.Text

            Exit Sub

        Catch ex As Exception

            ' The dialog shows strIpatgoDir, which is only set after the loop, so it is empty when
            ' the failure happens inside the loop.
            MsgBox("sub_IPATGO " & Err.Description & " " & strIpatgoDir, MsgBoxStyle.OkOnly)
            pfnc_ErrLog(Err.Description, "sub_IPATGO ")

        End Try

    End Sub

    ''' <summary>
    ''' Runs ipatgo.exe in file mode on vf and returns its exit code. filepath must end with a
    ''' separator because the exe name is appended directly. If starting the process throws, it
    ''' returns -1.
    ''' </summary>
    Function Vote_file(ByVal filepath As String, ByVal IL As IpatLogin, ByVal vf As String) As Long

        Dim stPs As New System.Diagnostics.ProcessStartInfo
        Dim NpIP As System.Diagnostics.Process

        Try

            ' The file mode passes the internet ID, user number, password, PARS number and record
            ' file as separate arguments, in that order.
            stPs.FileName = filepath & "ipatgo.exe"
            stPs.CreateNoWindow = True
            stPs.UseShellExecute = False
            stPs.Arguments = " file " & IL.InetID & " " & IL.UserNo & " " & IL.PassNo & " " & IL.ParsNo & " " & vf
            pfnc_MsgLog(enmMsgLogKbn.EvtOnly, Nothing, stPs.FileName & " file " & vf, Nothing)
            ' WaitForExit blocks the calling thread until ipatgo.exe ends, so the form does not
            ' respond while it runs.
            NpIP = System.Diagnostics.Process.Start(stPs)
            NpIP.WaitForExit()
            Vote_file = NpIP.ExitCode

        Catch ex As Exception
            MsgBox("Vote_file " & Err.Description & " " & filepath & "ipatgo.exe * " & stPs.Arguments, MsgBoxStyle.OkOnly)
            pfnc_ErrLog(Err.Description, "Vote_file ")
            Vote_file = -1

        End Try


    End Function

    ''' <summary>
    ''' Runs ipatgo.exe in stat mode. A non-zero exit code is returned unchanged; otherwise eight
    ''' values are read from stat.ini into ST and 0 is returned.
    ''' </summary>
    Function Get_Stat(ByVal filepath As String, ByVal IL As IpatLogin, ByRef ST As StatInfo) As Long

        ' A single 1024-character buffer is reused for every key. Each call writes the value at
        ' the start of the buffer followed by a NUL, and cutting at the first NUL keeps only the
        ' value just read.
        Dim txt_data As New String(" "c, 1024)
        Dim stPs As New System.Diagnostics.ProcessStartInfo
        Dim NpRet As Integer
        Dim statFilepath As String
        Dim NpIP As System.Diagnostics.Process

        Try


            stPs.FileName = filepath & "ipatgo.exe"
            stPs.CreateNoWindow = True
            stPs.UseShellExecute = False
            stPs.Arguments = "stat " & IL.InetID & " " & IL.UserNo & " " & IL.PassNo & " "

            NpIP = System.Diagnostics.Process.Start(stPs)
            NpIP.WaitForExit()

            ' stat.ini is read only after a zero exit code. On any other code, ST keeps whatever
            ' it held on entry.
            If NpIP.ExitCode <> 0 Then
                Get_Stat = NpIP.ExitCode
                Exit Function
            End If


            ' The ini path inserts a backslash after filepath, whereas the exe path is formed by
            ' plain concatenation.
            statFilepath = filepath & "\stat.ini"

            ' Every key is read from the "stat" section, with no default value. ST is filled field
            ' by field, so an exception part-way through leaves the earlier fields set.
            NpRet = GetPrivateProfileString("stat", "date", Nothing, txt_data, txt_data.Length, statFilepath)
            ST.stat_date = txt_data.Substring(0, txt_data.IndexOf(Chr(0)))

            NpRet = GetPrivateProfileString("stat", "time", Nothing, txt_data, txt_data.Length, statFilepath)
            ST.stat_time = txt_data.Substring(0, txt_data.IndexOf(Chr(0)))

            NpRet = GetPrivateProfileString("stat", "total_vote_amount", Nothing, txt_data, txt_data.Length, statFilepath)
            ST.total_vote_amount = txt_data.Substring(0, txt_data.IndexOf(Chr(0)))

            NpRet = GetPrivateProfileString("stat", "total_repayment", Nothing, txt_data, txt_data.Length, statFilepath)
            ST.total_repayment = txt_data.Substring(0, txt_data.IndexOf(Chr(0)))

            NpRet = GetPrivateProfileString("stat", "daily_vote_amount", Nothing, txt_data, txt_data.Length, statFilepath)
            ST.daily_vote_amount = txt_data.Substring(0, txt_data.IndexOf(Chr(0)))

            NpRet = GetPrivateProfileString("stat", "daily_repayment", Nothing, txt_data, txt_data.Length, statFilepath)
            ST.daily_repayment = txt_data.Substring(0, txt_data.IndexOf(Chr(0)))

            NpRet = GetPrivateProfileString("stat", "limit_vote_amount", Nothing, txt_data, txt_data.Length, statFilepath)
            ST.limit_vote_amount = txt_data.Substring(0, txt_data.IndexOf(Chr(0)))

            NpRet = GetPrivateProfileString("stat", "limit_vote_count", Nothing, txt_data, txt_data.Length, statFilepath)
            ST.limit_vote_count = txt_data.Substring(0, txt_data.IndexOf(Chr(0)))

            ' Zero is returned only after all eight fields have been read.
            Get_Stat = 0

        Catch ex As Exception
            ' An exception returns -1, so it is not mistaken for a completed read.
            MsgBox("Get_Stat " & Err.Description & " " & filepath & "ipatgo.exe * " & stPs.Arguments, MsgBoxStyle.OkOnly)
            pfnc_ErrLog(Err.Description, "Get_Stat ")
            Get_Stat = -1

        End Try
    End Function

End Class
