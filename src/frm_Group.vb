' Maintains voting groups (投票グループ) in two tables: TM_Group holds one header row per group with its
' stop rules, and TT_Group holds one row per member condition, linking the group name to a
' TT_Condition row. FpSpread2 lists the groups, FpSpread3 lists every available condition, and
' FpSpread1 is the working set of conditions for the group being created or edited. lbl_Mode
' carries the state the handlers share: 9 while browsing, 0 for a new group started by Button4,
' and 1 for an edit started by Button2. Button7 reads lbl_Mode to decide whether to delete
' existing rows before inserting. lbl_MaxNo carries the running number used for new GroupNo
' values. All queries go through the shared connection gCon, and every Execute call here runs
' between its BeginTrans and CommitTrans.
Imports FarPoint.Win.Spread

''' <summary>
''' 投票グループ作成クラス
''' </summary>
''' <remarks></remarks>
Public Class frm_Group

    ''' <summary>
    ''' Fills FpSpread2 from TM_Group, removes TT_Group rows whose GroupName matches no listed
    ''' group, and sets lbl_MaxNo to one more than the highest TT_Group.GroupNo. frm_Main.Timer1 is
    ''' stopped while this runs and restarted at the end on both the empty and the non-empty path.
    ''' </summary>
    Private Sub frm_Group_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Int32

        ' All three sheets start empty; FpSpread1 and FpSpread3 stay empty until Button2 or
        ' Button4 fills them.
        FpSpread1.ActiveSheet.RowCount = 0
        FpSpread2.ActiveSheet.RowCount = 0
        FpSpread3.ActiveSheet.RowCount = 0

        Dim sql As String
        Dim rs As New ADODB.Recordset
        Dim blnFlg As Boolean
        i = 0
        blnFlg = False

        frm_Main.Timer1.Enabled = False

        ' Mode 9 is the browsing state; Button4 and Button2 switch it to 0 or 1, and Button5
        ' returns it to 9.
        lbl_Mode.Text = 9
        ' GroupNo 0 is excluded here and in the refresh inside Button7, so a group numbered 0
        ' never appears in the list.
        sql = "SELECT * FROM TM_Group Where GroupNo <> 0"
        ' The numeric arguments are ADO constants: cursor type 0 is forward-only and lock type 1
        ' is read-only, so the recordset is walked once from start to end. The same pair is used
        ' for most reads in this form.
        rs.Open(sql, gCon, 0, 1)
        ' When no group is listed, the TT_Group cleanup and the lbl_MaxNo seeding are both
        ' skipped, and lbl_MaxNo is left untouched.
        If rs.EOF Then
            MessageBox.Show("現在投票グループはありません")
            rs.Close()
        Else
            Dim oSheet As SheetView
            oSheet = FpSpread2.ActiveSheet
            Do Until rs.EOF
                ' Rows are appended one at a time, and i is the index of the row just added, so
                ' inside the loop it always equals RowCount - 1.
                oSheet.RowCount = oSheet.RowCount + 1
                oSheet.SetValue(i, enmSPCo2.GroupNo, rs.Fields("GroupNo").Value)
                oSheet.SetValue(i, enmSPCo2.GroupName, rs.Fields("GroupName").Value)
                oSheet.SetValue(i, enmSPCo2.条件数, rs.Fields("条件数").Value)
                oSheet.SetValue(i, enmSPCo2.累計賭金, rs.Fields("累計賭金").Value)


                oSheet.SetValue(i, enmSPCo2.利益終了, rs.Fields("利益終了").Value)
                oSheet.SetValue(i, enmSPCo2.利益終了金額, rs.Fields("利益終了金額").Value)
                oSheet.SetValue(i, enmSPCo2.損終了, rs.Fields("損終了").Value)
                oSheet.SetValue(i, enmSPCo2.損終了金額, rs.Fields("損終了金額").Value)
                oSheet.SetValue(i, enmSPCo2.的中終了, rs.Fields("的中終了").Value)
                oSheet.SetValue(i, enmSPCo2.累計的中回数, rs.Fields("累計的中回数").Value)
                rs.MoveNext()
                i = i + 1
                ' DoEvents lets the form repaint during long reads, and it also lets other queued
                ' UI events run in the middle of the loop.
                System.Windows.Forms.Application.DoEvents()
            Loop 'rs.EOF

            rs.Close()

            'データの不一致を削除
            gCon.BeginTrans()

            ' Each TT_Group row is compared by name against the GroupName column just filled in
            ' FpSpread2. A row whose name matches no listed group is deleted, and the deletes
            ' commit together.
            sql = "SELECT GroupName FROM TT_Group"
            rs.Open(sql, gCon, 0, 1)
            Do Until rs.EOF
                blnFlg = False
                ' i is reused here as the sheet row index, because the fill loop above no longer
                ' needs it.
                For i = 0 To oSheet.RowCount - 1

                    If oSheet.GetValue(i, enmSPCo2.GroupName) = rs.Fields("GroupName").Value Then
                        blnFlg = True
                    End If
                Next
                ' blnFlg is True when at least one listed group has this name; only names with no
                ' match are deleted.
                If blnFlg = False Then
                    sql = "DELETE FROM  TT_Group WHERE GroupName = '" & fnc_SqlStr(rs.Fields("GroupName").Value) & "'"
                    gCon.Execute(sql)

                Else
                    blnFlg = False
                End If
                rs.MoveNext()
            Loop
            oSheet = Nothing
            rs.Close()

            gCon.CommitTrans()

            'MAXのグループNOを取得
            sql = "SELECT MAX(GroupNo) FROM TT_Group"
            rs.Open(sql, gCon, 0, 1)
            ' MAX over an empty table yields one row holding Null, which becomes 0 here, and the
            ' +1 below then makes 1 the next number. Example: a highest TT_Group.GroupNo of 12
            ' gives lbl_MaxNo = 13.
            If IsDBNull(rs.Fields(0).Value) Then
                lbl_MaxNo.Text = 0
            Else
                lbl_MaxNo.Text = rs.Fields(0).Value
            End If
            rs.Close()
            lbl_MaxNo.Text = Val(lbl_MaxNo.Text) + 1

        End If

        frm_Main.Timer1.Enabled = True
        ' Button1 (add condition) stays disabled until Button4 or Button2 loads the condition list
        ' into FpSpread3.
        Button1.Enabled = False

    End Sub

    ''' <summary>
    ''' Starts a new group. The typed name must be non-blank and must not already exist in TM_Group;
    ''' only then does the form switch to mode 0 and load every condition into FpSpread3. lbl_MaxNo
    ''' is then seeded from TM_Group's highest GroupNo without adding 1, because Button7 increments
    ''' it before each use.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        ' The name box is re-enabled first so that a rejected name can be corrected; it is locked
        ' again only after both checks pass.
        txt_GroupName.Enabled = True
        If Trim(txt_GroupName.Text) = "" Then
            MessageBox.Show("グループ名を指定してください。", "確認")
            Exit Sub
        End If


        If fnc_chkGroupName() = False Then
            MessageBox.Show("既にこのグループは登録されています。", "確認")
            Exit Sub
        End If

        txt_GroupName.Enabled = False

        lbl_GroupName.Text = txt_GroupName.Text

        ' Button6 (close) is disabled while a group is being built; Button5 cancels the build and
        ' re-enables it.
        Button6.Enabled = False
        Button5.Enabled = True
        Button8.Enabled = True

        lbl_Mode.Text = 0 '新規

        ' Clears the working set so that a new group starts with no conditions.
        FpSpread1.ActiveSheet.RowCount = 0

        Dim sql As String
        Dim rs As New ADODB.Recordset
        Conditin_Disp()
        FpSpread3.Enabled = True
        FpSpread1.Enabled = True
        sql = "SELECT MAX(GroupNo) FROM TM_Group"
        rs.Open(sql, gCon, 0, 1)
        ' Both Nothing and Null are treated as an empty table, which gives a starting value of 0.
        If rs.Fields(0).Value Is Nothing Then
            lbl_MaxNo.Text = 0
        ElseIf IsDBNull(rs.Fields(0).Value) Then
            lbl_MaxNo.Text = 0
        Else
            lbl_MaxNo.Text = Val(rs.Fields(0).Value)
        End If
        rs.Close()
        Button1.Enabled = True

    End Sub

    ''' <summary>
    ''' Returns True when no TM_Group row already has the typed name, that is, when the name is
    ''' free; TT_Group is not consulted.
    ''' </summary>
    Private Function fnc_chkGroupName() As Boolean
        Dim i As Int32
        Dim sql As String
        Dim rs As New ADODB.Recordset


        i = 0

        sql = "SELECT GroupName FROM TM_Group WHERE GroupName = '" & fnc_SqlStr(txt_GroupName.Text) & "'"
        rs.Open(sql, gCon, 0, 1)
        If rs.EOF Then
            fnc_chkGroupName = True
        Else
            fnc_chkGroupName = False
        End If
        rs.Close()

    End Function

    ''' <summary>
    ''' SQL文字列リテラル用に単一引用符をエスケープする
    ''' </summary>
    Private Function fnc_SqlStr(ByVal value As Object) As String
        ' value & "" turns Nothing into an empty string before CStr, and each single quote is
        ' doubled so the value stays inside the surrounding SQL quotes. For example, a'b becomes
        ' a''b.
        Return Replace(CStr(value & ""), "'", "''")
    End Function

    ''' <summary>
    ''' 条件ファイルから読み込み
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Conditin_Disp()
        ' Reloads FpSpread3 with every TT_Condition row, using the enmSPCol layout it shares with
        ' FpSpread1, so Button1 can copy a row cell by cell. Boolean fields are turned into
        ' display words such as 有/無, and limits that are switched off show 0 instead of their
        ' stored amounts.
        Dim i As Int32
        Dim sql As String
        Dim rs As New ADODB.Recordset

        i = 0

        sql = "SELECT * FROM TT_Condition "
        rs = New ADODB.Recordset
        ' Lock type 2 is ADO's pessimistic lock, unlike the read-only opens elsewhere, but the
        ' rows are still only read.
        rs.Open(sql, gCon, 0, 2)

        ' When the table is empty the sheet is not cleared, so rows from an earlier load stay
        ' visible, and Button2 and Button3 keep their previous enabled state.
        If rs.EOF Then
            MessageBox.Show("投票条件項目が存在しません")
            rs.Close()
            Exit Sub
        Else
            With FpSpread3.ActiveSheet
                .RowCount = 0
                Do Until rs.EOF
                    ' Button2 and Button3 are enabled only once at least one condition exists;
                    ' they are set again on every row, with the same effect.
                    Button2.Enabled = True
                    Button3.Enabled = True
                    .RowCount = .RowCount + 1
                    .SetValue(.RowCount - 1, enmSPCol.条件NO, rs.Fields("条件NO").Value)
                    .SetValue(.RowCount - 1, enmSPCol.条件名, rs.Fields("条件名").Value)
                    If rs.Fields("全レース").Value = True Then
                        .SetValue(.RowCount - 1, enmSPCol.全レース, "有")
                    Else
                        .SetValue(.RowCount - 1, enmSPCol.全レース, "無")
                    End If
                    .SetValue(.RowCount - 1, enmSPCol.StartRace, rs.Fields("StartRace").Value)
                    .SetValue(.RowCount - 1, enmSPCol.EndRace, rs.Fields("EndRace").Value)
                    .SetValue(.RowCount - 1, enmSPCol.オッズ取得時間, rs.Fields("オッズ取得時間").Value)
                    .SetValue(.RowCount - 1, enmSPCol.馬法定式, rs.Fields("馬法定式").Value)
                    .SetValue(.RowCount - 1, enmSPCol.投票式別, rs.Fields("投票式別").Value)

                    'TT_Condition.馬番人気•他式別
                    .SetValue(.RowCount - 1, enmSPCol.馬番人気, rs.Fields("馬番人気").Value)
                    ' 初期金額 and 利益金額 are shown multiplied by 100, so a stored 5 displays as 500.
                    ' 累計損益金額 (column 15) is not filled by this loader.
                    .SetValue(.RowCount - 1, enmSPCol.初期金額, rs.Fields("初期金額").Value * 100)
                    .SetValue(.RowCount - 1, enmSPCol.利益金額, rs.Fields("利益金額").Value * 100)

                    If rs.Fields("他式別").Value = True Then
                        .SetValue(.RowCount - 1, enmSPCol.他式別, "有")
                    Else
                        .SetValue(.RowCount - 1, enmSPCol.他式別, "無")
                    End If

                    ' Each 馬番 cell is the 馬式 value followed by the 馬番 value as one string. For
                    ' example, 馬式1 "A" with 馬番1 3 gives "A3".
                    .SetValue(.RowCount - 1, enmSPCol.馬番1, rs.Fields("馬式1").Value & rs.Fields("馬番1").Value)
                    .SetValue(.RowCount - 1, enmSPCol.馬番2, rs.Fields("馬式2").Value & rs.Fields("馬番2").Value)
                    .SetValue(.RowCount - 1, enmSPCol.馬番3, rs.Fields("馬式3").Value & rs.Fields("馬番3").Value)

                    If rs.Fields("オッズ制限").Value = True Then
                        .SetValue(.RowCount - 1, enmSPCol.オッズ制限, "有")
                    Else
                        .SetValue(.RowCount - 1, enmSPCol.オッズ制限, "無")
                    End If
                    .SetValue(.RowCount - 1, enmSPCol.LmtOz, rs.Fields("OZLIMIT").Value)


                    If rs.Fields("投票金額制限").Value = True Then
                        .SetValue(.RowCount - 1, enmSPCol.投票金額制限, "有")
                        ' The two limit amounts are copied only when 投票金額制限 is on; otherwise both
                        ' cells read 0, whatever the table holds.
                        .SetValue(.RowCount - 1, enmSPCol.投票金額制限1, rs.Fields("投票金額制限1").Value)
                        .SetValue(.RowCount - 1, enmSPCol.投票金額制限2, rs.Fields("投票金額制限2").Value)
                    Else
                        .SetValue(.RowCount - 1, enmSPCol.投票金額制限, "無")
                        .SetValue(.RowCount - 1, enmSPCol.投票金額制限1, 0)
                        .SetValue(.RowCount - 1, enmSPCol.投票金額制限2, 0)
                    End If

                    ' The stop amounts follow the same rule: they are shown only when their flag
                    ' is on and read 0 otherwise.
                    If rs.Fields("利益終了").Value = True Then
                        .SetValue(.RowCount - 1, enmSPCol.利益終了, "有")
                        .SetValue(.RowCount - 1, enmSPCol.利益終了金額, rs.Fields("利益終了金額").Value)

                    Else
                        .SetValue(.RowCount - 1, enmSPCol.利益終了, "無")
                        .SetValue(.RowCount - 1, enmSPCol.利益終了金額, 0)

                    End If

                    If rs.Fields("損終了").Value = True Then
                        .SetValue(.RowCount - 1, enmSPCol.損終了, "有")
                        .SetValue(.RowCount - 1, enmSPCol.損終了金額, rs.Fields("損終了金額").Value)
                    Else
                        .SetValue(.RowCount - 1, enmSPCol.損終了, "無")
                        .SetValue(.RowCount - 1, enmSPCol.損終了金額, 0)
                    End If

                    If rs.Fields("式別変更").Value = True Then
                        .SetValue(.RowCount - 1, enmSPCol.式別変更, "有")
                    Else
                        .SetValue(.RowCount - 1, enmSPCol.式別変更, "無")
                    End If
                    ' 的中後 True shows 終了 and False shows 継続; the two 継続 flags show their word or an
                    ' empty cell.
                    If rs.Fields("的中後").Value = True Then
                        .SetValue(.RowCount - 1, enmSPCol.的中後, "終了")
                    Else
                        .SetValue(.RowCount - 1, enmSPCol.的中後, "継続")
                    End If
                    If rs.Fields("継続そのまま").Value = True Then
                        .SetValue(.RowCount - 1, enmSPCol.継続そのまま, "そのまま")
                    Else
                        .SetValue(.RowCount - 1, enmSPCol.継続そのまま, "")
                    End If
                    If rs.Fields("継続再設定").Value = True Then
                        .SetValue(.RowCount - 1, enmSPCol.継続再設定, "再設定")
                    Else
                        .SetValue(.RowCount - 1, enmSPCol.継続再設定, "")
                    End If

                    ' C_ID is column 29, the last one, and Button7 reads it by that number when it
                    ' writes TT_Group.Condition_ID.
                    .SetValue(.RowCount - 1, enmSPCol.C_ID, rs.Fields("Condition_ID").Value)

                    rs.MoveNext()
                    System.Windows.Forms.Application.DoEvents()
                Loop 'rs.EOF
            End With
            rs.Close()
        End If


    End Sub

    ''' <summary>
    ''' Column indexes of FpSpread2, in the order of the TM_Group fields it shows. GroupNo is 0 and
    ''' GroupName is 1, and Button2, Button3 and Button9 read those columns by number.
    ''' </summary>
    Private Enum enmSPCo2
        GroupNo = 0
        GroupName
        条件数
        累計賭金
        利益終了
        利益終了金額
        損終了
        損終了金額
        的中終了
        累計的中回数
    End Enum

    ''' <summary>
    ''' Column indexes shared by FpSpread1 and FpSpread3. Button7 reads 0 (条件NO), 1 (条件名) and 29
    ''' (C_ID) by number, so adding or moving a member changes what gets saved.
    ''' </summary>
    Private Enum enmSPCol
        条件NO = 0
        条件名
        全レース
        StartRace
        EndRace
        オッズ取得時間
        馬法定式
        投票式別
        馬番人気
        他式別
        馬番1
        馬番2
        馬番3
        初期金額
        利益金額
        累計損益金額
        オッズ制限
        LmtOz
        投票金額制限
        投票金額制限1
        投票金額制限2
        利益終了
        利益終了金額
        損終了
        損終了金額
        式別変更
        的中後
        継続そのまま
        継続再設定
        C_ID
    End Enum

    ''' <summary>
    ''' Opens the group selected in FpSpread2 for editing in mode 1. It reloads the condition list
    ''' and rebuilds FpSpread1 from the group's TT_Group rows, looking up each Condition_ID in
    ''' TT_Condition. It then fills the stop-rule controls from the group's TM_Group row.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click


        Dim i As Int32
        Dim sql As String
        Dim rs_Gr As New ADODB.Recordset
        Dim rs_Gr_Deta As New ADODB.Recordset
        Dim rs_order As New ADODB.Recordset

        i = 0
        FpSpread1.ActiveSheet.RowCount = 0


        txt_GroupName.Enabled = False

        Button6.Enabled = False
        lbl_Mode.Text = 1 '変更
        Button7.Enabled = True

        Button5.Enabled = True
        Button8.Enabled = True

        ' Conditin_Disp runs before the group is read, so that FpSpread3 holds the full list to
        ' add from.
        Conditin_Disp()
        Button1.Enabled = True

        Dim j As Int32

        ' Columns 1 and 0 of the active row are GroupName and GroupNo. The name drives the
        ' TT_Group lookup; the number drives the TM_Group lookup and, later, the header delete in
        ' Button7.
        lbl_GroupName.Text = FpSpread2.ActiveSheet.GetValue(FpSpread2.ActiveSheet.ActiveRowIndex, 1)
        lbl_GroupNo.Text = FpSpread2.ActiveSheet.GetValue(FpSpread2.ActiveSheet.ActiveRowIndex, 0)


        sql = "SELECT * FROM TT_Group WHERE GroupName = '" & fnc_SqlStr(lbl_GroupName.Text) & "'"
        rs_Gr_Deta = New ADODB.Recordset
        rs_Gr_Deta.Open(sql, gCon, 0, 1)

        ' One TT_Condition query runs per member row. A Condition_ID missing from TT_Condition
        ' adds nothing, so FpSpread1 can end up with fewer rows than the group's 条件数.
        Do Until rs_Gr_Deta.EOF
            j = 0
            ' Condition_ID is concatenated without quotes, so it must be a numeric value for this
            ' SQL to parse.
            sql = "SELECT * FROM TT_Condition WHERE Condition_ID = " & rs_Gr_Deta.Fields("Condition_ID").Value
            rs_Gr = New ADODB.Recordset
            rs_Gr.Open(sql, gCon, 0, 2)
            With FpSpread1.ActiveSheet
                Do Until rs_Gr.EOF
                    .RowCount = .RowCount + 1
                    .SetValue(.RowCount - 1, enmSPCol.条件NO, rs_Gr.Fields("条件NO").Value)
                    .SetValue(.RowCount - 1, enmSPCol.条件名, rs_Gr.Fields("条件名").Value)
                    If rs_Gr.Fields("全レース").Value = True Then
                        .SetValue(.RowCount - 1, enmSPCol.全レース, "有")
                    Else
                        .SetValue(.RowCount - 1, enmSPCol.全レース, "無")
                    End If
                    .SetValue(.RowCount - 1, enmSPCol.StartRace, rs_Gr.Fields("StartRace").Value)
                    .SetValue(.RowCount - 1, enmSPCol.EndRace, rs_Gr.Fields("EndRace").Value)
                    .SetValue(.RowCount - 1, enmSPCol.オッズ取得時間, rs_Gr.Fields("オッズ取得時間").Value)
                    .SetValue(.RowCount - 1, enmSPCol.馬法定式, rs_Gr.Fields("馬法定式").Value)
                    .SetValue(.RowCount - 1, enmSPCol.投票式別, rs_Gr.Fields("投票式別").Value)

                    'TT_Condition.馬番人気•他式別
                    .SetValue(.RowCount - 1, enmSPCol.馬番人気, rs_Gr.Fields("馬番人気").Value)
                    ' Same display conversion as Conditin_Disp, including the ×100 amounts, so
                    ' rows loaded here and rows copied from FpSpread3 look alike.
                    .SetValue(.RowCount - 1, enmSPCol.初期金額, rs_Gr.Fields("初期金額").Value * 100)
                    .SetValue(.RowCount - 1, enmSPCol.利益金額, rs_Gr.Fields("利益金額").Value * 100)

                    If rs_Gr.Fields("他式別").Value = True Then
                        .SetValue(.RowCount - 1, enmSPCol.他式別, "有")
                    Else
                        .SetValue(.RowCount - 1, enmSPCol.他式別, "無")
                    End If

                    .SetValue(.RowCount - 1, enmSPCol.馬番1, rs_Gr.Fields("馬式1").Value & rs_Gr.Fields("馬番1").Value)
                    .SetValue(.RowCount - 1, enmSPCol.馬番2, rs_Gr.Fields("馬式2").Value & rs_Gr.Fields("馬番2").Value)
                    .SetValue(.RowCount - 1, enmSPCol.馬番3, rs_Gr.Fields("馬式3").Value & rs_Gr.Fields("馬番3").Value)

                    If rs_Gr.Fields("オッズ制限").Value = True Then
                        .SetValue(.RowCount - 1, enmSPCol.オッズ制限, "有")
                    Else
                        .SetValue(.RowCount - 1, enmSPCol.オッズ制限, "無")
                    End If
                    .SetValue(.RowCount - 1, enmSPCol.LmtOz, rs_Gr.Fields("OZLIMIT").Value)


                    If rs_Gr.Fields("投票金額制限").Value = True Then
                        .SetValue(.RowCount - 1, enmSPCol.投票金額制限, "有")
                        .SetValue(.RowCount - 1, enmSPCol.投票金額制限1, rs_Gr.Fields("投票金額制限1").Value)
                        .SetValue(.RowCount - 1, enmSPCol.投票金額制限2, rs_Gr.Fields("投票金額制限2").Value)
                    Else
                        .SetValue(.RowCount - 1, enmSPCol.投票金額制限, "無")
                        .SetValue(.RowCount - 1, enmSPCol.投票金額制限1, 0)
                        .SetValue(.RowCount - 1, enmSPCol.投票金額制限2, 0)
                    End If

                    If rs_Gr.Fields("利益終了").Value = True Then
                        .SetValue(.RowCount - 1, enmSPCol.利益終了, "有")
                        .SetValue(.RowCount - 1, enmSPCol.利益終了金額, rs_Gr.Fields("利益終了金額").Value)

                    Else
                        .SetValue(.RowCount - 1, enmSPCol.利益終了, "無")
                        .SetValue(.RowCount - 1, enmSPCol.利益終了金額, 0)

                    End If

                    If rs_Gr.Fields("損終了").Value = True Then
                        .SetValue(.RowCount - 1, enmSPCol.損終了, "有")
                        .SetValue(.RowCount - 1, enmSPCol.損終了金額, rs_Gr.Fields("損終了金額").Value)
                    Else
                        .SetValue(.RowCount - 1, enmSPCol.損終了, "無")
                        .SetValue(.RowCount - 1, enmSPCol.損終了金額, 0)
                    End If

                    If rs_Gr.Fields("式別変更").Value = True Then
                        .SetValue(.RowCount - 1, enmSPCol.式別変更, "有")
                    Else
                        .SetValue(.RowCount - 1, enmSPCol.式別変更, "無")
                    End If
                    If rs_Gr.Fields("的中後").Value = True Then
                        .SetValue(.RowCount - 1, enmSPCol.的中後, "終了")
                    Else
                        .SetValue(.RowCount - 1, enmSPCol.的中後, "継続")
                    End If
                    If rs_Gr.Fields("継続そのまま").Value = True Then
                        .SetValue(.RowCount - 1, enmSPCol.継続そのまま, "そのまま")
                    Else
                        .SetValue(.RowCount - 1, enmSPCol.継続そのまま, "")
                    End If
                    If rs_Gr.Fields("継続再設定").Value = True Then
                        .SetValue(.RowCount - 1, enmSPCol.継続再設定, "再設定")
                    Else
                        .SetValue(.RowCount - 1, enmSPCol.継続再設定, "")
                    End If

                    .SetValue(.RowCount - 1, enmSPCol.C_ID, rs_Gr.Fields("Condition_ID").Value)

                    rs_Gr.MoveNext()
                    System.Windows.Forms.Application.DoEvents()
                Loop 'rs.EOF

                rs_Gr.Close()
            End With   'FpSpread1.ActiveSheet
            rs_Gr_Deta.MoveNext()
            System.Windows.Forms.Application.DoEvents()
        Loop

        rs_Gr_Deta.Close()

        ' The header row is found by the GroupNo in column 0, whereas TT_Group is matched by name.
        sql = "SELECT * FROM TM_Group Where GroupNo = " & FpSpread2.ActiveSheet.GetValue(FpSpread2.ActiveSheet.ActiveRowIndex, 0)
        rs_order.Open(sql, gCon, 0, 1)
        If rs_order.EOF Then
            MessageBox.Show("投票グループがありません。作成してください。")
        Else
            ' Checked is set before the text because the CheckedChanged handlers reset the text
            ' box to 0 (or 1); setting the text first would lose the stored value. If the check
            ' state does not change, the handler does not run.
            If rs_order.Fields("利益終了").Value = True Then
                CheckBox12.Checked = True
                txt_lmtMouke.Text = rs_order.Fields("利益終了金額").Value
            Else
                CheckBox12.Checked = False
                txt_lmtMouke.Text = 0
            End If

            If rs_order.Fields("損終了").Value = True Then
                CheckBox13.Checked = True
                txt_lmtSon.Text = rs_order.Fields("損終了金額").Value

            Else
                CheckBox13.Checked = False
                txt_lmtSon.Text = 0
            End If
            If rs_order.Fields("的中終了").Value = True Then
                CheckBox1.Checked = True
                txtimt_Kaisu.Text = rs_order.Fields("累計的中回数").Value
            Else
                CheckBox1.Checked = False
                txtimt_Kaisu.Text = 0
            End If

        End If
        rs_order.Close()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Saves FpSpread1 as the current group inside one transaction. In edit mode it first deletes
    ''' the group's TT_Group rows and its TM_Group row. It then inserts one TT_Group row per sheet
    ''' row plus one TM_Group header, refreshes FpSpread2 and frm_Main.cmb_Group, and commits. Any
    ''' exception rolls all of this back and re-enables the save buttons.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim sql As String

        If FpSpread1.ActiveSheet.RowCount = 0 Then
            MessageBox.Show("投票条件項目が指定されていません")
            Exit Sub
        End If

        txt_GroupName.Enabled = True
        ' Len counts characters, so a seven-character name is refused. The check also applies in
        ' edit mode, where the saved name comes from lbl_GroupName instead.
        If Len(txt_GroupName.Text) > 6 Then
            MessageBox.Show("グループ名は６文字以内です。")
            Exit Sub
        End If


        Dim i As Int16
        Dim rs_Gr As ADODB.Recordset

        sql = Nothing
        rs_Gr = New ADODB.Recordset
        Try

            Button7.Enabled = False
            Button5.Enabled = False

            With FpSpread1.ActiveSheet
                gCon.BeginTrans()

                ' lbl_Mode.Text is a string compared with 0 through VB conversion, so both 1
                ' (edit) and 9 take this delete path.
                If lbl_Mode.Text <> 0 Then '0が新規
                    ' DB内で一旦クリア。現在の画面内容で上書き保存する っていうこと
                    sql = "DELETE FROM  TT_Group WHERE GroupName = '" & fnc_SqlStr(lbl_GroupName.Text) & "'"
                    gCon.Execute(sql)
                End If

                System.Windows.Forms.Application.DoEvents()

                ' Each row takes a fresh number, because lbl_MaxNo is incremented before use.
                ' Example: lbl_MaxNo 5 with three rows gives TT_Group.GroupNo 6, 7 and 8 and
                ' leaves lbl_MaxNo at 8.
                For i = 0 To .RowCount - 1
                    ' ============ 読み込んだデータを.INSERT ===========
                    sql = "INSERT INTO TT_Group (GroupNo,GroupName,Condition_ID,条件NO,条件名,登録日付) VALUES ("
                    lbl_MaxNo.Text = Val(lbl_MaxNo.Text) + 1
                    sql = sql & lbl_MaxNo.Text & ","
                    If lbl_Mode.Text = 0 Then '0が新規

                        sql = sql & "'" & fnc_SqlStr(txt_GroupName.Text) & "',"


                    Else
                        sql = sql & "'" & fnc_SqlStr(lbl_GroupName.Text) & "',"
                    End If
                    ' Column 29 is C_ID and column 0 is 条件NO, and both are written unquoted; Val
                    ' turns an empty C_ID into 0.
                    sql = sql & Val(.GetValue(i, 29)) & ","
                    sql = sql & .GetValue(i, 0) & ","
                    sql = sql & "'" & fnc_SqlStr(.GetValue(i, 1)) & "',"
                    ' The date is converted to text with the current culture's date format and
                    ' written as a quoted literal.
                    sql = sql & "'" & DateValue(Today.Date) & "')"
                    gCon.Execute(sql)
                    System.Windows.Forms.Application.DoEvents()
                Next

                If lbl_Mode.Text <> 0 Then
                    ' DB内で一旦クリア。現在の画面内容で上書き保存する っていうこと
                    sql = "DELETE FROM  TM_Group WHERE GroupNo = " & Val(lbl_GroupNo.Text)
                    gCon.Execute(sql)
                End If

                System.Windows.Forms.Application.DoEvents()

                '.INSERT
                sql = "INSERT INTO TM_Group (GroupNo,GroupName,条件数,利益終了,利益終了金額,損終了,損終了金額,累計賭金,的中終了,累計的中回数,登録日付) VALUES ("
                ' The header takes one more than the last detail number and does not store it
                ' back. Continuing the example, 8 + 1 gives TM_Group.GroupNo 9.
                sql = sql & Val(lbl_MaxNo.Text) + 1 & ","

                If lbl_Mode.Text = 0 Then '0が新規

                    sql = sql & "'" & fnc_SqlStr(txt_GroupName.Text) & "',"
                Else
                    sql = sql & "'" & fnc_SqlStr(lbl_GroupName.Text) & "',"
                End If

                ' 条件数 is the number of rows in FpSpread1 at save time.
                sql = sql & FpSpread1.ActiveSheet.RowCount & ","
                '利益終了

                If CheckBox12.Checked Then
                    ' Flags are written as bare Yes/No literals. Amounts have their thousands
                    ' commas removed before Val, so "1,500" becomes 1500 and non-numeric text
                    ' becomes 0.
                    sql = sql & "Yes" & ","
                    sql = sql & Val(Replace(txt_lmtMouke.Text, ",", "")) & ","

                Else
                    sql = sql & "No" & ","

                    sql = sql & "0" & ","
                End If


                If CheckBox13.Checked Then

                    sql = sql & "Yes" & ","
                    sql = sql & Val(Replace(txt_lmtSon.Text, ",", "")) & ","

                Else
                    sql = sql & "No" & ","

                    sql = sql & "0" & ","

                End If
                ' 累計賭金 is always written as 0, including when an existing group is rewritten.
                sql = sql & 0 & ","

                If CheckBox1.Checked Then

                    sql = sql & "Yes" & ","
                    sql = sql & Val(Replace(txtimt_Kaisu.Text, ",", "")) & ","

                Else
                    sql = sql & "No" & ","

                    sql = sql & "0" & ","

                End If


                sql = sql & "'" & DateValue(Today.Date) & "')"


                gCon.Execute(sql)
                MessageBox.Show(lbl_GroupName.Text & "は正常に登録されました。")
                ' Inside With frm_Main, the dotted names (.cmb_Group, .Button1, .Button7,
                ' .Button10) belong to frm_Main, while the undotted FpSpread2 and Button7 belong
                ' to this form.
                With frm_Main
                    .cmb_Group.Items.Clear()
                    i = 0
                    sql = "SELECT * FROM TM_Group Where GroupNo <> 0 "
                    ' These reads run before CommitTrans on the same connection, so they see the
                    ' rows just inserted.
                    rs_Gr.Open(sql, gCon, 0, 1)

                    If rs_Gr.EOF Then
                        MessageBox.Show("投票グループがありません。作成してください。")
                        .Button10.Enabled = True
                        .Button1.Enabled = True
                        Button7.Enabled = True
                    Else
                        With FpSpread2.ActiveSheet
                            .RowCount = 0
                            Do Until rs_Gr.EOF
                                .RowCount = .RowCount + 1
                                .SetValue(i, enmSPCo2.GroupNo, rs_Gr.Fields("GroupNo").Value)
                                .SetValue(i, enmSPCo2.GroupName, rs_Gr.Fields("GroupName").Value)
                                .SetValue(i, enmSPCo2.条件数, rs_Gr.Fields("条件数").Value)
                                .SetValue(i, enmSPCo2.累計賭金, rs_Gr.Fields("累計賭金").Value)
                                .SetValue(i, enmSPCo2.累計的中回数, rs_Gr.Fields("累計的中回数").Value)

                                .SetValue(i, enmSPCo2.利益終了, rs_Gr.Fields("利益終了").Value)
                                .SetValue(i, enmSPCo2.利益終了金額, rs_Gr.Fields("利益終了金額").Value)
                                .SetValue(i, enmSPCo2.損終了, rs_Gr.Fields("損終了").Value)
                                .SetValue(i, enmSPCo2.損終了金額, rs_Gr.Fields("損終了金額").Value)
                                .SetValue(i, enmSPCo2.的中終了, rs_Gr.Fields("的中終了").Value)
                                rs_Gr.MoveNext()
                                i = i + 1
                                System.Windows.Forms.Application.DoEvents()
                            Loop 'rs.EOF
                        End With

                        ' Requery re-runs the query so the forward-only recordset can be walked a
                        ' second time, this time to rebuild frm_Main.cmb_Group.
                        rs_Gr.Requery()
                        While (rs_Gr.EOF = False)

                            ' Each combo entry is built from GroupName and GroupNo, in that order.
                            Dim i1 As New ComboItemComboItemcmb_Group(rs_Gr.Fields("GroupName").Value, rs_Gr.Fields("GroupNo").Value)
                            .cmb_Group.Items.Add(i1)
                            rs_Gr.MoveNext()
                            Application.DoEvents()
                        End While

                        .Button10.Enabled = True
                        .Button1.Enabled = True
                        .Button7.Enabled = True

                    End If
                    rs_Gr.Close()
                End With

                gCon.CommitTrans()
            End With

            ' After a successful save the working set and the stop-rule boxes are reset. Checking
            ' CheckBox1 makes its handler put 1 into txtimt_Kaisu.
            With FpSpread1.ActiveSheet
                .RowCount = 0
                CheckBox12.Checked = False
                CheckBox13.Checked = False

                CheckBox1.Checked = True

                lbl_GroupName.Text = Nothing

            End With

            ' Button6 is re-enabled, but Button7 and Button5 stay disabled until another group is
            ' opened or started, or a condition is added.
            Button6.Enabled = True

        Catch ex As Exception
            ' RollbackTrans undoes every delete and insert made since BeginTrans, so the group's
            ' previous rows remain.
            gCon.RollbackTrans()
            Button7.Enabled = True
            Button5.Enabled = True
            MessageBox.Show("エラー発生　登録失敗 " & Err.Description, "エラー", MessageBoxButtons.AbortRetryIgnore)

        End Try
    End Sub

    ''' <summary>
    ''' Copies the condition selected in FpSpread3 into FpSpread1, matching cells by column index
    ''' across all of FpSpread1's columns, so both sheets must share the enmSPCol layout. Nothing
    ''' reaches the database until Button7.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        If FpSpread3.ActiveSheet.ActiveRowIndex < 0 Then
            MessageBox.Show("投票条件を選択してください。")
            Exit Sub
        End If

        Button7.Enabled = True
        'グループに去らに追加

        Dim i As Int16
        Dim j As Int16

        Dim Sid As Int16
        i = 0
        Sid = 0

        With FpSpread3.ActiveSheet
            Sid = .GetValue(.ActiveRowIndex, enmSPCol.条件NO)

        End With


        With FpSpread1.ActiveSheet
            ' A duplicate is detected by 条件NO alone, and only the first match matters, since the
            ' handler exits there.
            For i = 0 To .RowCount - 1

                If Sid = .GetValue(i, enmSPCol.条件NO) Then
                    '既に追加されている
                    MessageBox.Show("この投票条件は既にグループに登録されています。")
                    Exit Sub
                End If
            Next

            .RowCount = .RowCount + 1

            For j = 0 To .ColumnCount - 1
                .SetValue(.RowCount - 1, j, FpSpread3.ActiveSheet.GetValue(FpSpread3.ActiveSheet.ActiveRowIndex, j))

                Application.DoEvents()
            Next

        End With

        MessageBox.Show("投票条件はグループに追加されました。" & "登録で正式に登録されます。")
    End Sub

    ''' <summary>
    ''' Closes the form only after confirmation; the default button is No, so pressing Enter keeps
    ''' the form open.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        If MessageBox.Show("閉じますか?", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then

            Exit Sub
        End If
        Me.Close()
    End Sub


    ''' <summary>
    ''' Deletes the selected group from both TT_Group and TM_Group in one transaction, then removes
    ''' its row from FpSpread2 and clears FpSpread1.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click


        If FpSpread2.ActiveSheet.ActiveRowIndex < 0 Then
            MessageBox.Show("グループを選択してください。")
            Exit Sub
        End If

        If MessageBox.Show("グループを削除しますか?", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then

            Exit Sub
        End If

        Dim sql As String

        sql = Nothing
        Dim rs_Gr As New ADODB.Recordset
        Try

            Button3.Enabled = False

            gCon.BeginTrans()


            ' Detail rows are deleted before the header, and both deletes match on the GroupName
            ' in column 1 rather than on GroupNo.
            sql = "DELETE FROM TT_Group WHERE GroupName  = '" & fnc_SqlStr(FpSpread2.ActiveSheet.GetValue(FpSpread2.ActiveSheet.ActiveRowIndex, 1)) & "'"
            gCon.Execute(sql)

            System.Windows.Forms.Application.DoEvents()


            sql = "DELETE FROM TM_Group WHERE GroupName  = '" & fnc_SqlStr(FpSpread2.ActiveSheet.GetValue(FpSpread2.ActiveSheet.ActiveRowIndex, 1)) & "'"
            gCon.Execute(sql)
            System.Windows.Forms.Application.DoEvents()

            gCon.CommitTrans()


            ' The grid row is removed only after the commit, so after a failure the list still
            ' shows the group.
            With FpSpread2.ActiveSheet
                .RemoveRows(.ActiveRowIndex, 1)
            End With


            FpSpread1.ActiveSheet.RowCount = 0
            MessageBox.Show("投票条件はグループから削除されました。")
            Button3.Enabled = True


        Catch ex As Exception
            gCon.RollbackTrans()
            Button3.Enabled = True
            MessageBox.Show(Err.Description)

        End Try

    End Sub

    ''' <summary>
    ''' Switches whether txt_lmtMouke is Enabled and leaves its text alone.
    ''' </summary>
    Private Sub CheckBox12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CheckBox12.Checked = True Then
            txt_lmtMouke.Enabled = True
        Else
            txt_lmtMouke.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Switches whether txt_lmtSon is Enabled and leaves its text alone.
    ''' </summary>
    Private Sub CheckBox13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CheckBox13.Checked = True Then
            txt_lmtSon.Enabled = True
        Else
            txt_lmtSon.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Abandons the group being built. It clears both condition sheets, unlocks the name box and
    ''' returns to browsing mode 9 without touching the database; the stop-rule boxes keep their
    ''' values.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        txt_GroupName.Enabled = True
        Button6.Enabled = True
        Button5.Enabled = False
        Button7.Enabled = False
        Button8.Enabled = False
        lbl_GroupName.Text = Nothing
        FpSpread1.ActiveSheet.RowCount = 0
        FpSpread3.ActiveSheet.RowCount = 0
        lbl_Mode.Text = 9 '一覧画面より入る

    End Sub

    ''' <summary>
    ''' Removes the active row of FpSpread1 from the sheet only. The database changes when Button7
    ''' deletes and rewrites all of the group's TT_Group rows.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click


        If MessageBox.Show("条件を削除しますか?", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then

            Exit Sub
        End If

        With FpSpread1.ActiveSheet
            .RemoveRows(.ActiveRowIndex, 1)
        End With

        MessageBox.Show("投票条件は仮削除されました。" & "登録で正式に削除されます。")


    End Sub

    ''' <summary>
    ''' Turning 利益終了 on or off switches txt_lmtMouke between editable and read-only and resets it to
    ''' 0 either way, discarding any typed amount. This is why Button2 sets Checked before Text.
    ''' </summary>
    Private Sub CheckBox12_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox12.CheckedChanged
        If CheckBox12.Checked = True Then
            txt_lmtMouke.ReadOnly = False
            txt_lmtMouke.Text = 0
        Else
            txt_lmtMouke.ReadOnly = True
            txt_lmtMouke.Text = 0
        End If

    End Sub

    ''' <summary>
    ''' Same behaviour for 損終了: the box becomes editable or read-only and is reset to 0 either way.
    ''' </summary>
    Private Sub CheckBox13_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox13.CheckedChanged
        If CheckBox13.Checked = True Then
            txt_lmtSon.ReadOnly = False
            txt_lmtSon.Text = 0
        Else
            txt_lmtSon.ReadOnly = True
            txt_lmtSon.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Checking 的中終了 makes the count editable and starts it at 1. Unchecking makes it read-only at
    ''' 0, which Button7 then saves.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            txtimt_Kaisu.ReadOnly = False
            txtimt_Kaisu.Text = 1
        Else
            txtimt_Kaisu.ReadOnly = True
            txtimt_Kaisu.Text = 0
        End If

    End Sub

    ''' <summary>
    ''' Exports the group selected in FpSpread2 to a .grf text file as one comma-separated line of
    ''' all its columns.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        '保存ファイル名
        Dim SaveFName As String
        'SaveFileDialogクラスのインスタンスを作成
        Dim sfd As New SaveFileDialog()

        Dim Name As String = Nothing

        Dim sLine As String '書き込まれた行を把握

        With FpSpread2.ActiveSheet
            If .ActiveRowIndex < 0 Then
                Call MessageBox.Show("退避グループを指定されてません。")
                Exit Sub
            Else
                Name = .GetValue(.ActiveRowIndex, 1)

            End If

        End With

        ' The dialog's initial folder is read from the GrfPath registry value, with the working
        ' directory as the default. The chosen folder is written back after the user confirms.
        MessageBox.Show(Name & "出力先を指定します。")

        '最初に表示されるファイル名を指定する
        sfd.FileName = Name & ".grf"

        '初期表示されるフォルダ指定
        sfd.InitialDirectory = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "GrfPath", System.IO.Directory.GetCurrentDirectory)
        '[ファイルの種類]に表示される選択肢を指定する
        sfd.Filter = "grfファイル(*.grf;*.grf)|*.grf;*.grf|すべてのファイル(*.*)|*.*"
        '[ファイルの種類]ではじめに選択されるものを指定する
        '2番目の「すべてのファイル」が選択されているようにする
        sfd.FilterIndex = 2
        'タイトルを設定する
        sfd.Title = "保存先のファイルを選択してください"
        'ダイアログボックスを閉じる前に現在のディレクトリを復元するようにする
        sfd.RestoreDirectory = True
        '既に存在するファイル名を指定したとき警告を表示する
        sfd.OverwritePrompt = True
        '存在しないパスが指定されたとき警告を表示する
        sfd.CheckPathExists = True

        'ダイアログを表示する
        If sfd.ShowDialog() = DialogResult.OK Then

            SaveFName = sfd.FileName()

            Dim dirName As String = System.IO.Path.GetDirectoryName(SaveFName)

            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\JraJvGetString", "GrfPath", dirName)

            '選択グループの各列をカンマ区切りで1行にまとめる
            sLine = Nothing

            With FpSpread2.ActiveSheet
                ' Every column of the active row is joined with commas and no trailing comma. With
                ' the ten enmSPCo2 columns this gives ten values and nine commas, and an empty
                ' cell adds nothing between its commas.
                For j As Int16 = 0 To .ColumnCount - 1

                    sLine = sLine & .GetValue(.ActiveRowIndex, j)
                    If j <> .ColumnCount - 1 Then
                        sLine = sLine & ","
                    End If
                Next
            End With

            'ファイルの書き込み
            Using writerObj As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(SaveFName, False)
                ' OpenTextFileWriter was opened with append set to False, so any existing file
                ' content is replaced by this single line.
                writerObj.WriteLine(sLine) '１行文字列を格納した変数を書き込む
                writerObj.Close()
            End Using

        End If

    End Sub

    Private Sub FpSpread2_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FpSpread2.CellClick

    End Sub
End Class
