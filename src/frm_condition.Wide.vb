' Switches the form's two wide selectors between two item sets and handles a confirm-then-lock
' action on Button1. When CheckWIDE is ticked, cmb_Wide1 and cmb_Wide2 are refilled with 36
' labels, T1 to T18 then F1 to F18, and shown with a caption while Group3RT is hidden. When it is
' unticked, both boxes are refilled with the plain numbers 1 to 18 and hidden, and Group3RT is
' shown again. Button1 asks for a Yes/No confirmation and disables GroupBox1, Button5 and itself
' unless the answer is No. Option Strict On makes implicit narrowing conversions and late binding
' compile errors in this file.
Option Strict On

Partial Public Class frm_condition
    Inherits System.Windows.Forms.Form

    'ワイド _chgCheckBox16_CheckStateChangedTimes: :START-------------------------
    'ワイド時

    Private Sub CheckWIDE_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckWIDE.CheckedChanged

        ' Both branches fill the same two combo boxes with different item sets, so an index names
        ' a different label in each mode: index 2 is "T3" while the box is ticked but "3" while it
        ' is unticked.
        If CheckWIDE.Checked Then


            '条件選択時のコンボボックス-----------------
            cmb_Wide1.Items.Clear()

            ' The T entries sit at indexes 0 to 17, so each index is the entry's number minus one.
            ' For example, "T1" is at 0 and "T18" is at 17.
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("T1"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("T2"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("T3"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("T4"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("T5"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("T6"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("T7"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("T8"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("T9"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("T10"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("T11"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("T12"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("T13"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("T14"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("T15"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("T16"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("T17"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("T18"))
            ' The F entries follow at indexes 18 to 35. Index 20 holds "F3" (20 minus 18 is 2,
            ' plus one gives 3), so code that maps an index back to a label must subtract 18 past
            ' this point.
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("F1"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("F2"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("F3"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("F4"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("F5"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("F6"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("F7"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("F8"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("F9"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("F10"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("F11"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("F12"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("F13"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("F14"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("F15"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("F16"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("F17"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("F18"))

            '条件選択時のコンボボックス-----------------
            cmb_Wide2.Items.Clear()

            ' cmb_Wide2 receives exactly the same 36 entries in the same order, so one index names
            ' the same label in both boxes.
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("T1"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("T2"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("T3"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("T4"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("T5"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("T6"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("T7"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("T8"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("T9"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("T10"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("T11"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("T12"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("T13"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("T14"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("T15"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("T16"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("T17"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("T18"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("F1"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("F2"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("F3"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("F4"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("F5"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("F6"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("F7"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("F8"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("F9"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("F10"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("F11"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("F12"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("F13"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("F14"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("F15"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("F16"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("F17"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("F18"))

            ' Group3RT and the two combo boxes are shown alternately. In this mode the combo boxes
            ' replace the group as the visible input.
            Group3RT.Visible = False

            cmb_Wide1.Visible = True
            cmb_Wide2.Visible = True

            ' The caption is set on every tick. The unchecked branch only hides the label and
            ' leaves this text in place, so showing the label elsewhere would reveal the same
            ' caption.
            LabelWIDE.Text = "人気馬番"
            LabelWIDE.Visible = True

        Else

            ' Clearing before adding keeps repeated toggles from appending a second set on top of
            ' the first. Because the selected item is removed, any earlier choice in the box is
            ' lost on every switch.
            cmb_Wide1.Items.Clear()

            ' Plain numbers "1" to "18" occupy indexes 0 to 17. As before, the index is the number
            ' minus one, so index 4 holds "5".
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("1"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("2"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("3"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("4"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("5"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("6"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("7"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("8"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("9"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("10"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("11"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("12"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("13"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("14"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("15"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("16"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("17"))
            cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("18"))

            ' cmb_Wide2 is rebuilt with the same 18 entries so both boxes stay index-aligned in
            ' this mode as well.
            cmb_Wide2.Items.Clear()

            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("1"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("2"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("3"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("4"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("5"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("6"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("7"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("8"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("9"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("10"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("11"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("12"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("13"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("14"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("15"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("16"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("17"))
            cmb_Wide2.Items.Add(New ComboItemComboItemcmb_baban1("18"))


            ' In this mode the lists are still filled, just hidden. They hold the 1 to 18 set
            ' while Group3RT is the visible input, so a later tick replaces these entries rather
            ' than reusing them.
            Group3RT.Visible = True

            cmb_Wide1.Visible = False
            cmb_Wide2.Visible = False

            ' Hiding the label pairs it with the hidden combo boxes. It returns only when the
            ' checked branch runs again.
            LabelWIDE.Visible = False


        End If


    End Sub
    '_chgCheckBox16_CheckStateChangedTimes :_END---------------------------


    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' MessageBoxDefaultButton.Button2 makes No the default, so pressing Enter leaves the form
        ' unchanged. Only an explicit Yes click reaches the disabling steps below.
        Dim result As DialogResult = MessageBox.Show("取消します、よろしいですか", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        ' The check returns early only on No. Any other result falls through to the disabling
        ' lines.
        If result = DialogResult.No Then
            Return
        End If

        ' Disabling GroupBox1 also blocks input to every control inside it, without changing each
        ' child's own Enabled setting.
        GroupBox1.Enabled = False
        Button5.Enabled = False
        ' Button1 disables itself last, so the confirmation dialog cannot be raised again once the
        ' controls are locked.
        Button1.Enabled = False

    End Sub

End Class
