' Extends the frm_condition form with a structure that holds one string and returns it from
' ToString, so its instances can be used as combo box items that show that string as their text.
' It also adds an enum of column positions for a spreadsheet-style list of conditions.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Partial Public Class frm_condition
    Inherits System.Windows.Forms.Form

    Private Sub cmb_3Rtan3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_3Rtan3.SelectedIndexChanged

    End Sub

    Private Sub Label33_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label33.Click

    End Sub

    Private Sub cmb_3Rtan2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_3Rtan2.SelectedIndexChanged

    End Sub

    Private Sub Label34_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label34.Click

    End Sub

    Private Sub cmb_3Rtan1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_3Rtan1.SelectedIndexChanged

    End Sub

#Region "コンボアイテム 変数"
    '// ---------------------------------------------------------------------------------
    '// ComboItemComboItemcmb_baban1
    '// ---------------------------------------------------------------------------------
    Public Structure ComboItemComboItemcmb_baban1
        ''' <summary>
        ''' Dim inside a Structure declares a Public field, so callers can also read or replace the
        ''' displayed text directly.
        ''' </summary>
        Dim babanName As String
        ''' <summary>
        ''' Windows Forms list controls show ToString for items when no DisplayMember is set, so
        ''' this is the text each item displays.
        ''' </summary>
        Overrides Function ToString() As String
            Return babanName
        End Function
        ' コンストラクタ
        Sub New(ByVal pstrbabanName As String)
            ' The implicit parameterless constructor still exists and leaves babanName as Nothing.
            Me.babanName = pstrbabanName
        End Sub
    End Structure

#End Region


#Region "スプレッドカラム定義"
    '// ---------------------------------------------------------------------------------
    '// enmSPCol
    '// 共有SP条件一覧表　列定義
    '// ---------------------------------------------------------------------------------
    Private Enum enmSPCol
        条件NO
        条件名
        全レース
        ''' <summary>
        ''' Members are numbered from zero in declaration order, so 条件NO is 0, StartRace 3 and
        ''' EndRace 4; inserting or reordering members shifts every later index.
        ''' </summary>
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
        ''' <summary>
        ''' Counting from zero puts LmtOz at 17.
        ''' </summary>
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
        オッズ差
        オッズ差値
    End Enum
#End Region
End Class
