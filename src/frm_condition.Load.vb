' Loads the condition records from the TT_Condition table into the FpSpread1 grid when the form
' opens, then shows the highest condition number in lbl_MaxNo. Most stored flags are shown as the
' strings 有 or 無, and two amounts are multiplied by 100 for display. The checkbox handlers turn
' their paired text boxes editable or read-only, and the radio-button handlers switch TabControl1
' pages and reset RadioButton1 and RadioButton2. Button4 puts the form into new-entry mode.
' Button6 refills the group combo on frm_Main from TM_Group and then closes this form. Every query
' runs on the shared connection gCon.
Option Strict Off
Option Explicit On
Imports ADODB
Partial Public Class frm_condition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fields declared WithEvents let the handler methods in this class bind to these controls
    ''' through Handles clauses.
    ''' </summary>
    Friend WithEvents RadioButton26 As System.Windows.Forms.RadioButton
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents GroupWIDE As System.Windows.Forms.GroupBox
    Friend WithEvents GroupWAKU As System.Windows.Forms.GroupBox
    Friend WithEvents GroupU As System.Windows.Forms.GroupBox
    Friend WithEvents GroupUT As System.Windows.Forms.GroupBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Group3R As System.Windows.Forms.GroupBox
    Friend WithEvents Group3RT As System.Windows.Forms.GroupBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmb_Mahou As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Load fills one row per TT_Condition record here, using fixed column indexes 0 through 30.
    ''' </summary>
    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents txt_RukeiMoney As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents labelTan As System.Windows.Forms.Label
    Friend WithEvents cmb_Tan As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_KaiMoney2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_KaiMoney1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox

    'マックス条件Noの読み込み


    Private Sub frm_condition_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim Cnt As Integer
        ' One Recordset object serves both queries in Load, so it must be closed before it is
        ' opened again for the MAX query.
        Dim RsTmp As New ADODB.Recordset '140326ADO化
        Dim SqlTmp As String


        Dim wSheet As FarPoint.Win.Spread.SheetView

        'レコードセットを取得

        Cnt = 0
        ' Fields are later read by column name, so each name used below must exist in TT_Condition
        ' or the Fields lookup fails.
        SqlTmp = "SELECT * FROM TT_Condition"

        'データセット   
        RsTmp = New ADODB.Recordset
        ' A forward-only cursor reads the rows once, in order, which is all the EOF/MoveNext loop
        ' below needs.
        RsTmp.Open(SqlTmp, gCon, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockPessimistic)

        ' Every SetValue call writes to whichever sheet is active at this point.
        wSheet = FpSpread1.ActiveSheet '書き込み対象シートをアクティブに

        ' The grid is reset to zero rows so that a reload does not append to rows from an earlier
        ' load.
        wSheet.RowCount = 0

        ' If the table is empty, the loop body never runs: the sheet stays at zero rows and
        ' Button2/Button3 keep their existing Enabled state.
        Do Until RsTmp.EOF

            ' Edit and delete are enabled inside the loop, so they are switched on only when at
            ' least one record exists.
            Button2.Enabled = True '修正・削除を許可
            Button3.Enabled = True

            'スプレッドに追加
            wSheet.RowCount = wSheet.RowCount + 1

            ' Bet条件データセット
            '------------------------
            wSheet.SetValue(wSheet.RowCount - 1, 0, RsTmp.Fields("条件NO").Value) '条件No
            ' RowCount - 1 is the index of the row just added; after the first increment RowCount
            ' is 1, so writes go to row 0.
            wSheet.SetValue(wSheet.RowCount - 1, 1, RsTmp.Fields("条件名").Value) '条件名
            ' For the flags written as 有/無, only a value equal to True shows 有; any other value
            ' shows 無.
            If RsTmp.Fields("全レース").Value = True Then '全レース対象
                wSheet.SetValue(wSheet.RowCount - 1, 2, "有")
            Else
                wSheet.SetValue(wSheet.RowCount - 1, 2, "無")
            End If
            wSheet.SetValue(wSheet.RowCount - 1, 3, RsTmp.Fields("StartRace").Value) 'スタートレース
            wSheet.SetValue(wSheet.RowCount - 1, 4, RsTmp.Fields("EndRace").Value) 'エンドレース
            wSheet.SetValue(wSheet.RowCount - 1, 5, RsTmp.Fields("オッズ取得時間").Value) '締め切り時間
            wSheet.SetValue(wSheet.RowCount - 1, 6, RsTmp.Fields("馬法定式").Value) '馬法定式
            wSheet.SetValue(wSheet.RowCount - 1, 7, RsTmp.Fields("投票式別").Value) '投票式別
            wSheet.SetValue(wSheet.RowCount - 1, 8, RsTmp.Fields("馬番人気").Value) '馬番人気

            ' The stored amount is multiplied by 100 for display, so a stored 15 appears as 1500.
            ' SetValue addresses cells directly, so writing columns 13 and 14 before 9 through 12
            ' does not matter.
            wSheet.SetValue(wSheet.RowCount - 1, 13, RsTmp.Fields("初期金額").Value * 100) '初期金額
            wSheet.SetValue(wSheet.RowCount - 1, 14, RsTmp.Fields("利益金額").Value * 100) '利益金額
            If RsTmp.Fields("他式別").Value = True Then '他式別
                wSheet.SetValue(wSheet.RowCount - 1, 9, "有")
            Else
                wSheet.SetValue(wSheet.RowCount - 1, 9, "無")
            End If
            ' The & operator joins the two fields as text into one cell; for example, values "A"
            ' and 5 would display as "A5".
            wSheet.SetValue(wSheet.RowCount - 1, 10, RsTmp.Fields("馬式1").Value & RsTmp.Fields("馬番1").Value) '馬式1・馬番1
            wSheet.SetValue(wSheet.RowCount - 1, 11, RsTmp.Fields("馬式2").Value & RsTmp.Fields("馬番2").Value) '馬式2・馬番2
            wSheet.SetValue(wSheet.RowCount - 1, 12, RsTmp.Fields("馬式3").Value & RsTmp.Fields("馬番3").Value) '馬式3・馬番3

            If RsTmp.Fields("オッズ制限").Value = True Then 'オッズ制限
                wSheet.SetValue(wSheet.RowCount - 1, 16, "有")
            Else
                wSheet.SetValue(wSheet.RowCount - 1, 16, "無")
            End If
            ' Column 17 always receives the stored limit value, even when column 16 shows 無.
            ' Column 15 is not written anywhere in this loop.
            wSheet.SetValue(wSheet.RowCount - 1, 17, RsTmp.Fields("OZLIMIT").Value) 'オッズ制限

            ' When a flag is off, its paired value column gets 0 instead of the stored value; the
            ' same pattern is used for columns 18–24.
            If RsTmp.Fields("オッズ差").Value = True Then 'オッズ差
                wSheet.SetValue(wSheet.RowCount - 1, 29, "有")
                wSheet.SetValue(wSheet.RowCount - 1, 30, RsTmp.Fields("オッズ差値").Value) 'オッズ差指定値
            Else
                wSheet.SetValue(wSheet.RowCount - 1, 29, "無")
                wSheet.SetValue(wSheet.RowCount - 1, 30, 0) 'オッズ差指定値
            End If

            If RsTmp.Fields("投票金額制限").Value = True Then '投票金額制限
                wSheet.SetValue(wSheet.RowCount - 1, 18, "有")
                wSheet.SetValue(wSheet.RowCount - 1, 19, RsTmp.Fields("投票金額制限1").Value) '投票金額制限1
                wSheet.SetValue(wSheet.RowCount - 1, 20, RsTmp.Fields("投票金額制限2").Value) '投票金額制限2
            Else
                wSheet.SetValue(wSheet.RowCount - 1, 18, "無")
                wSheet.SetValue(wSheet.RowCount - 1, 19, 0) '投票金額制限1
                wSheet.SetValue(wSheet.RowCount - 1, 20, 0) '投票金額制限2
            End If

            If RsTmp.Fields("利益終了").Value = True Then
                wSheet.SetValue(wSheet.RowCount - 1, 21, "有")
                wSheet.SetValue(wSheet.RowCount - 1, 22, RsTmp.Fields("利益終了金額").Value) '利益終了金額
            Else
                wSheet.SetValue(wSheet.RowCount - 1, 21, "無")
                wSheet.SetValue(wSheet.RowCount - 1, 22, 0) '利益終了金額
            End If

            If RsTmp.Fields("損終了").Value = True Then
                wSheet.SetValue(wSheet.RowCount - 1, 23, "有")
                wSheet.SetValue(wSheet.RowCount - 1, 24, RsTmp.Fields("損終了金額").Value) '損終了金額
            Else
                wSheet.SetValue(wSheet.RowCount - 1, 23, "無")
                wSheet.SetValue(wSheet.RowCount - 1, 24, 0) '損終了金額
            End If

            If RsTmp.Fields("式別変更").Value = True Then
                wSheet.SetValue(wSheet.RowCount - 1, 25, "有")
            Else
                wSheet.SetValue(wSheet.RowCount - 1, 25, "無") '式別変更無
            End If

            ' This flag uses different labels: True shows 終了 and anything else shows 継続.
            If RsTmp.Fields("的中後").Value = True Then '的中あと
                wSheet.SetValue(wSheet.RowCount - 1, 26, "終了")
            Else
                wSheet.SetValue(wSheet.RowCount - 1, 26, "継続")
            End If

            ' Columns 27 and 28 are left as empty strings when their flags are off, not 無.
            If RsTmp.Fields("継続そのまま").Value = True Then
                wSheet.SetValue(wSheet.RowCount - 1, 27, "そのまま")
            Else
                wSheet.SetValue(wSheet.RowCount - 1, 27, "")
            End If

            If RsTmp.Fields("継続再設定").Value = True Then
                wSheet.SetValue(wSheet.RowCount - 1, 28, "再設定")
            Else
                wSheet.SetValue(wSheet.RowCount - 1, 28, "")
            End If

            '次の行に
            RsTmp.MoveNext()
            ' Letting the message loop run after each row keeps the form repainting while many
            ' records load.
            Application.DoEvents()
        Loop
        ' Only the local reference is cleared; the sheet and its data stay in FpSpread1.
        wSheet = Nothing
        RsTmp.Close()

        ''最大行を取得
        SqlTmp = "SELECT MAX(条件NO) FROM TT_Condition"
        ' MAX always returns exactly one row, and its value is Null when the table has no rows.
        RsTmp.Open(SqlTmp, gCon, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

        ' An empty table gives Null, and the label shows 0 instead; for condition numbers 1, 3 and
        ' 7, the label shows 7.
        If RsTmp.Fields(0).Value Is Nothing OrElse IsDBNull(RsTmp.Fields(0).Value) Then
            Me.lbl_MaxNo.Text = 0
        Else
            ' Option Strict Off lets the field value be converted implicitly to the label's string
            ' text.
            Me.lbl_MaxNo.Text = RsTmp.Fields(0).Value
        End If
        RsTmp.Close()


    End Sub


    '条件終了

    Private Sub Button6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button6.Click
        ''コンボボックスのクリア

        With frm_Main

            ' The combo is cleared before it is refilled, so closing this form repeatedly does not
            ' duplicate group entries.
            .cmb_Group.Items.Clear()

            Dim RsTmp As New ADODB.Recordset
            Dim Cnt As Integer
            Dim SqlTmp As String
            'ワークテーブルから読み込み

            Cnt = 0

            ' Groups with GroupNo 0 are excluded from the combo.
            SqlTmp = "SELECT * FROM TM_Group Where GroupNo <> 0 "

            RsTmp.Open(SqlTmp, gCon, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            ' Finally closes the Recordset even if adding an item throws. Open sits before the
            ' Try, so a failed Open never reaches this Close.
            Try

            ' With no groups, the user is told to create one, and only Button10, Button1 and
            ' Button7 on frm_Main are enabled. Button6 on frm_Main is enabled only in the branch
            ' where groups exist.
            If RsTmp.EOF Then
                MessageBox.Show("投票グループがありません。作成してください。")
                .Button10.Enabled = True
                .Button1.Enabled = True
                .Button7.Enabled = True
            Else

                Do Until RsTmp.EOF
                    ' CShort requires GroupNo to fit in the Int16 range (-32768 to 32767);
                    ' otherwise the conversion throws.
                    .cmb_Group.Items.Add(New ComboItemComboItemcmb_Group(RsTmp.Fields("GroupName").Value, CShort(RsTmp.Fields("GroupNo").Value)))

                    RsTmp.MoveNext()
                    Application.DoEvents()
                Loop

                .Button10.Enabled = True
                .Button1.Enabled = True
                .Button6.Enabled = True
                .Button7.Enabled = True

            End If
            Finally
                RsTmp.Close()
            End Try
        End With

        ' The form closes only after frm_Main has been updated; if the query throws, this line is
        ' not reached.
        Me.Close()

    End Sub

    Private Sub Button4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button4.Click
        '条件区分
        lbl_Kubun.Text = "新規登録"

        ''入力グループを固定
        GroupBox1.Enabled = True
        ' Button1 and Button5 here belong to this form, not to frm_Main.
        Button1.Enabled = True
        Button5.Enabled = True


        '累計金額を初期化
        txt_RukeiMoney.Text = 0
        ' The running total starts at 0 and is locked, so it cannot be typed in new-entry mode.
        txt_RukeiMoney.ReadOnly = True

        '法定式
        cmb_Mahou.SelectedIndex = 2
        ' Index 2 is the combo's third item, so the list must hold at least three entries or the
        ' assignment throws. The combo is then disabled so the value stays fixed.
        cmb_Mahou.Enabled = False


    End Sub
    '掛金指定
    Private Sub CheckBox11_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox11.CheckedChanged

        ' Checking the box clears both amount fields and makes them editable. Unchecking keeps
        ' whatever was typed but greys the fields out and makes them read-only.
        If CheckBox11.Checked Then
            '入力モード
            txt_KaiMoney1.Text = ""
            txt_KaiMoney2.Text = ""

            txt_KaiMoney1.BackColor = System.Drawing.Color.White
            txt_KaiMoney2.BackColor = System.Drawing.Color.White
            txt_KaiMoney1.ReadOnly = False
            txt_KaiMoney2.ReadOnly = False

        Else
            '入力不可
            txt_KaiMoney1.BackColor = System.Drawing.Color.LightGray
            txt_KaiMoney2.BackColor = System.Drawing.Color.LightGray
            txt_KaiMoney1.ReadOnly = True
            txt_KaiMoney2.ReadOnly = True
        End If

    End Sub
    'オッズ制限
    Private Sub CheckBox1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox1.CheckedChanged

        ' Like CheckBox11, this clears the odds limit when checked and keeps its text when
        ' unchecked.
        If CheckBox1.Checked Then
            '入力モード
            txt_LimtOz.Text = ""
            txt_LimtOz.BackColor = System.Drawing.Color.White
            txt_LimtOz.ReadOnly = False

        Else
            '入力不可
            txt_LimtOz.BackColor = System.Drawing.Color.LightGray
            txt_LimtOz.ReadOnly = True
        End If
    End Sub
    '投票金額制限
    Private Sub CheckBox12_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox12.CheckedChanged

        ' The profit limit box follows the same clear-on-check rule.
        If CheckBox12.Checked Then
            '入力モード
            txt_LmtMouke.Text = ""
            txt_LmtMouke.BackColor = System.Drawing.Color.White
            txt_LmtMouke.ReadOnly = False

        Else
            '入力不可
            txt_LmtMouke.BackColor = System.Drawing.Color.LightGray
            txt_LmtMouke.ReadOnly = True
        End If
    End Sub

    Private Sub CheckBox13_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox13.CheckedChanged

        ' Unlike the three handlers above, this one keeps the text when checked and clears it only
        ' when unchecked.
        If CheckBox13.Checked Then
            '入力モード
            txt_lmtSon.BackColor = System.Drawing.Color.White
            txt_lmtSon.ReadOnly = False

        Else
            '入力不可
            txt_lmtSon.Text = ""
            txt_lmtSon.BackColor = System.Drawing.Color.LightGray
            txt_lmtSon.ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when a button is checked and when it is unchecked. This handler
    ''' and RadioButton15's switch tabs and clear their combo and label on either change, with no
    ''' Checked test. Setting RadioButton1/RadioButton2 to False raises their own CheckedChanged if
    ''' either was checked.
    ''' </summary>
    Private Sub RadioButton16_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton16.CheckedChanged
        GroupBox4.Enabled = True
        TabControl1.SelectedTab = TabPage1
        RadioButton1.Checked = False
        RadioButton2.Checked = False
        cmb_Tan.Items.Clear()
        labelTan.Text = ""
    End Sub
    ''' <summary>
    ''' On either change, this selects TabPage2 and empties cmb_Fuku and LabelFuku.
    ''' </summary>
    Private Sub RadioButton15_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton15.CheckedChanged
        GroupBox4.Enabled = True
        TabControl1.SelectedTab = TabPage2
        RadioButton1.Checked = False
        RadioButton2.Checked = False
        cmb_Fuku.Items.Clear()
        LabelFuku.Text = ""
    End Sub
    ''' <summary>
    ''' Unlike RadioButton15 and RadioButton16, RadioButtons 14 through 9 change the tab only when
    ''' they become checked, so the button being unchecked does not move the tab. Each maps to one
    ''' page: 14→TabPage3 through 9→TabPage8.
    ''' </summary>
    Private Sub RadioButton14_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton14.CheckedChanged
        GroupBox4.Enabled = True
        RadioButton1.Checked = False
        RadioButton2.Checked = False
        If RadioButton14.Checked = True Then TabControl1.SelectedTab = TabPage3
    End Sub
    Private Sub RadioButton13_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton13.CheckedChanged
        GroupBox4.Enabled = True
        RadioButton1.Checked = False
        RadioButton2.Checked = False
        If RadioButton13.Checked = True Then TabControl1.SelectedTab = TabPage4
    End Sub
    Private Sub RadioButton12_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton12.CheckedChanged
        GroupBox4.Enabled = True
        RadioButton1.Checked = False
        RadioButton2.Checked = False
        If RadioButton12.Checked = True Then TabControl1.SelectedTab = TabPage5
    End Sub
    Private Sub RadioButton11_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton11.CheckedChanged
        GroupBox4.Enabled = True
        RadioButton1.Checked = False
        RadioButton2.Checked = False
        If RadioButton11.Checked = True Then TabControl1.SelectedTab = TabPage6
    End Sub
    Private Sub RadioButton10_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton10.CheckedChanged
        GroupBox4.Enabled = True
        RadioButton1.Checked = False
        RadioButton2.Checked = False
        If RadioButton10.Checked = True Then TabControl1.SelectedTab = TabPage7
    End Sub
    Private Sub RadioButton9_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton9.CheckedChanged
        GroupBox4.Enabled = True
        RadioButton1.Checked = False
        RadioButton2.Checked = False
        If RadioButton9.Checked = True Then TabControl1.SelectedTab = TabPage8
    End Sub
End Class
