' Swaps the choices in two drop-downs, cmb_WaKu1 and cmb_Waku2, whenever the CheckWAKU box is
' ticked or cleared, and switches which controls are visible. When ticked, both lists hold the
' codes T1 to T18 followed by F1 to F18, and the drop-downs and LabelWAKU are shown while Group3RT
' is hidden. When cleared, both lists hold the plain numbers 1 to 18, and only Group3RT stays
' visible. Option Strict Off allows late binding and implicit narrowing conversions in this
' partial class, while Option Explicit On still forces every variable to be declared.
Option Strict Off
Option Explicit On

Partial Public Class frm_condition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every change of CheckWAKU.Checked, whether the user clicks it or code sets the
    ''' property, so both lists are rebuilt from scratch each time and any earlier choice in either
    ''' drop-down is lost.
    ''' </summary>
    Private Sub CheckWAKU_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckWAKU.CheckedChanged
        ' The ticked state gives 36 entries per list, and the cleared state gives 18.
        If CheckWAKU.Checked Then
            ' Clearing first keeps repeated toggles from stacking copies, since without it a
            ' second tick would leave 72 entries. Clearing also leaves the ComboBox with no
            ' selected item, so anything reading the selection right after a toggle gets nothing
            ' until the user picks again.
            cmb_WaKu1.Items.Clear()
            ' Each entry is a new ComboItemComboItemcmb_baban1 built from its display string. The
            ' T series fills indexes 0 to 17, so index 0 is "T1" and index 17 is "T18".
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("T1"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("T2"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("T3"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("T4"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("T5"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("T6"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("T7"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("T8"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("T9"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("T10"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("T11"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("T12"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("T13"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("T14"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("T15"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("T16"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("T17"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("T18"))
            ' The F series continues at index 18. For example, SelectedIndex 20 in this mode is
            ' "F3", since 20 − 18 + 1 = 3.
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("F1"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("F2"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("F3"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("F4"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("F5"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("F6"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("F7"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("F8"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("F9"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("F10"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("F11"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("F12"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("F13"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("F14"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("F15"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("F16"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("F17"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("F18"))

            ' The second drop-down gets the same 36 codes in the same order, each as its own new
            ' object, so an index means the same code in both boxes.
            cmb_Waku2.Items.Clear()
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("T1"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("T2"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("T3"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("T4"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("T5"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("T6"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("T7"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("T8"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("T9"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("T10"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("T11"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("T12"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("T13"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("T14"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("T15"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("T16"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("T17"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("T18"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("F1"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("F2"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("F3"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("F4"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("F5"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("F6"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("F7"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("F8"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("F9"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("F10"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("F11"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("F12"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("F13"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("F14"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("F15"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("F16"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("F17"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("F18"))
            '新追加2007/5/3 -----------------------------------------------------------
            Group3RT.Visible = False
            ' The two drop-downs are only visible in this mode. Group3RT is hidden on the line
            ' above, so the two groups of controls never show at once.
            cmb_WaKu1.Visible = True
            cmb_Waku2.Visible = True
            ' The label's caption is set here, not in the designer, so this line decides its text
            ' whenever the box is ticked.
            LabelWAKU.Text = "人気馬番"
            LabelWAKU.Visible = True
        Else
            ' In the cleared state each entry is a plain number, and index i holds the text of i +
            ' 1. For example, index 4 is "5" and index 17 is "18".
            cmb_WaKu1.Items.Clear()
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("1"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("2"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("3"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("4"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("5"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("6"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("7"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("8"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("9"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("10"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("11"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("12"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("13"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("14"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("15"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("16"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("17"))
            cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("18"))


            ' The second drop-down is refilled in the same way, so both boxes hold 18 matching
            ' entries again.
            cmb_Waku2.Items.Clear()
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("1"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("2"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("3"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("4"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("5"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("6"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("7"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("8"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("9"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("10"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("11"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("12"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("13"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("14"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("15"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("16"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("17"))
            cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("18"))
            '新追加2007/5/3 -----------------------------------------------------------
            Group3RT.Visible = True
            ' The drop-downs are hidden but keep their 18 numeric entries, so their contents stay
            ' loaded while Group3RT takes their place on screen.
            cmb_WaKu1.Visible = False
            cmb_Waku2.Visible = False
            ' The label is hidden along with the drop-downs. Its caption from the ticked branch
            ' stays set until the next tick assigns it again.
            LabelWAKU.Visible = False
        End If
    End Sub
End Class
