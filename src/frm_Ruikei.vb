' Lets the user push edited cumulative figures from the spr_Ruikei grid into the race job grid on
' frm_Race and into the database. Button1_Click walks each grid row whose column 2 and column 3
' differ. For each one it lowers the group total (G累計賭金) of matching pending race rows and
' replaces the condition's 累計賭金1 where it still holds the old value. It then writes both figures
' to TT_Condition and TM_Group in one transaction per row. Option Strict Off lets the Object
' values from GetValue be compared and assigned to typed variables without casts.
Option Strict Off
Option Explicit On

Public Class frm_Ruikei

    ''' <summary>
    ''' Column indices into frm_Race.spr_job, in declaration order: ACTION is 2, GROUP 9, 条件 10,
    ''' 累計賭金1 27 and G累計賭金 28.
    ''' </summary>
    Private Enum enmSPCol_Race    'RACEのスプレッドカラム列挙
        日付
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

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim SheetView1 As FarPoint.Win.Spread.SheetView
        Dim s As Short
        Dim sValName As String, sValCond As String
        Dim vVal As Double, vRuiVal As Double, vGetRuiVal As Double, vTotal As Double
        Dim bFlg As Boolean, gFlg As Boolean
        Dim i As Integer
        Dim rs As ADODB.Recordset
        Dim strSQL As String

        SheetView1 = Me.spr_Ruikei.ActiveSheet

        sValName = vbNullString
        sValCond = vbNullString
        vVal = 0
        vRuiVal = 0
        vGetRuiVal = 0
        vTotal = 0

        ' Answering No leaves both grids and the database untouched.
        If MessageBox.Show("累計賭金を変更しますか?", " ", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        bFlg = False
        gFlg = False
        For i = 0 To SheetView1.RowCount - 1

            ' Only rows whose new value (column 3) differs from the current one (column 2) are
            ' processed.
            If SheetView1.GetValue(i, 2) <> SheetView1.GetValue(i, 3) Then

                sValName = SheetView1.GetValue(i, 0)    'グループ
                sValCond = SheetView1.GetValue(i, 1)    '条件名
                vVal = SheetView1.GetValue(i, 2)        '累計損益
                ' Val turns blank or non-numeric text into 0, so an emptied cell writes 0.
                vRuiVal = Val(SheetView1.GetValue(i, 3))     '累計損益マイナス換算値

                With frm_Race.spr_job.ActiveSheet
                    For s = 0 To .RowCount - 1
                        ' Only race rows whose ACTION column is 取得 or 投票待機 are adjusted; other
                        ' rows keep their totals.
                        If .GetValue(s, 2) = "取得" Or .GetValue(s, 2) = "投票待機" Then
                            If .GetValue(s, enmSPCol_Race.GROUP) = sValName Then

                                ' Both branches subtract the old value from the group total: for
                                ' example, G累計賭金 5000 and vVal 1200 give 3800.
                                If vVal = .GetValue(s, enmSPCol_Race.累計賭金1) Then
                                    vGetRuiVal = .GetValue(s, enmSPCol_Race.G累計賭金) - .GetValue(s, enmSPCol_Race.累計賭金1)
                                    .SetValue(s, enmSPCol_Race.G累計賭金, vGetRuiVal)
                                Else
                                    vGetRuiVal = .GetValue(s, enmSPCol_Race.G累計賭金) - vVal
                                    .SetValue(s, enmSPCol_Race.G累計賭金, vGetRuiVal)
                                End If
                                ' vTotal keeps the figure from the last matching race row, and
                                ' that figure is what TM_Group receives.
                                vTotal = vGetRuiVal

                                If .GetValue(s, enmSPCol_Race.条件) = sValCond Then
                                    ' Only a row that still holds the old value is replaced, and
                                    ' it is coloured to show the change.
                                    If vVal = .GetValue(s, enmSPCol_Race.累計賭金1) Then
                                        .SetValue(s, enmSPCol_Race.累計賭金1, vRuiVal)
                                        .Cells(s, enmSPCol_Race.累計賭金1).BackColor = Color.YellowGreen
                                        bFlg = True
                                    End If


                                End If
                            End If
                        End If
                    Next


                    rs = New ADODB.Recordset
                    strSQL = vbNullString

                    ' Both UPDATEs are committed together; quotes in names are doubled so they
                    ' stay inside the SQL string literal.
                    gCon.BeginTrans()
                    strSQL = "UPDATE  TT_Condition SET 累計損益金額 = " & vRuiVal & "  Where 条件名 = '" & Replace(sValCond, "'", "''") & "'"
                    gCon.Execute(strSQL)

                    strSQL = "UPDATE  TM_Group SET 累計賭金 = " & vTotal & "  Where GroupName = '" & Replace(sValName, "'", "''") & "'"
                    gCon.Execute(strSQL)
                    gCon.CommitTrans()

                    MessageBox.Show(sValName & ":" & sValCond & ":" & vRuiVal & "に変更しました。")
                End With
            End If
        Next

        SheetView1 = Nothing

        Me.Close()
    End Sub

End Class
