' Rebuilds the two cmb_Utan dropdowns and swaps which controls are visible whenever the CheckUT
' check box changes state. When it is checked, each dropdown is refilled with 36 entries, T1 to
' T18 then F1 to F18. GroupU is then hidden and the dropdowns and LabelUTAN are shown. When it is
' unchecked, each dropdown is refilled with the plain numbers 1 to 18, and GroupU is shown again
' while the dropdowns and label are hidden. Both dropdowns are always given identical lists in the
' same order, so an index means the same entry in either one.
Partial Public Class frm_condition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles raises this on every change of CheckUT.Checked, including changes made from code. It
    ''' does not run merely because the form opens, so the dropdowns only get these lists once the
    ''' check state actually changes.
    ''' </summary>
    Private Sub CheckUT_CheckedChanged(sender As Object, e As EventArgs) Handles CheckUT.CheckedChanged
        ' Each branch fully resets both dropdowns and the visibility of all four controls.
        ' Repeated toggling therefore always ends in the same state for a given check value,
        ' whatever the state was before.
        If (CheckUT.Checked = True) Then

            ' Clearing first keeps toggles from stacking lists: without it, checking, unchecking
            ' and checking again would leave 90 items instead of 36. Clearing the items of a
            ' ComboBox also drops its current selection, so the user's earlier pick is lost on
            ' every toggle.
            cmb_Utan1.Items.Clear()
            ' Each entry is a new ComboItemComboItemcmb_baban1 built from its label string; no
            ' entry objects are shared between the two dropdowns. Index 0 here is T1 and index 17
            ' is T18.
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("T1"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("T2"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("T3"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("T4"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("T5"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("T6"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("T7"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("T8"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("T9"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("T10"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("T11"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("T12"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("T13"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("T14"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("T15"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("T16"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("T17"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("T18"))
            ' The F block continues right after T18, so F1 sits at index 18 and F18 at index 35.
            ' Code that reads SelectedIndex in this mode must expect 0 to 35, not 0 to 17.
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("F1"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("F2"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("F3"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("F4"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("F5"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("F6"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("F7"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("F8"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("F9"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("F10"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("F11"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("F12"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("F13"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("F14"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("F15"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("F16"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("F17"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("F18"))
            ' cmb_Utan2 gets exactly the same 36 labels in the same order as cmb_Utan1. Editing
            ' one list without the other would break the index match between them.
            cmb_Utan2.Items.Clear()
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("T1"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("T2"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("T3"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("T4"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("T5"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("T6"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("T7"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("T8"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("T9"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("T10"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("T11"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("T12"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("T13"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("T14"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("T15"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("T16"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("T17"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("T18"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("F1"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("F2"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("F3"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("F4"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("F5"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("F6"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("F7"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("F8"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("F9"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("F10"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("F11"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("F12"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("F13"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("F14"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("F15"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("F16"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("F17"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("F18"))
            ' In checked mode the dropdowns replace GroupU on screen. Only one of the two input
            ' areas is visible at a time, so a value read from the hidden one may be stale.
            GroupU.Visible = False
            cmb_Utan1.Visible = True
            cmb_Utan2.Visible = True
            ' The label text is set only in this branch. The unchecked branch hides the label but
            ' leaves this caption in place.
            LabelUTAN.Text = "人気馬番"
            LabelUTAN.Visible = True
        Else
            ' In unchecked mode each dropdown holds 18 entries, so SelectedIndex ranges over 0 to
            ' 17. Index 0 is "1" and index 17 is "18". The same index meant a T or F label in
            ' checked mode, but the clear resets the selection anyway.
            cmb_Utan1.Items.Clear()
            ' These labels are the digits alone, with no T or F prefix. Code that reads the
            ' selected text sees "1" to "18" in this mode and a prefixed form in the other.
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("1"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("2"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("3"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("4"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("5"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("6"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("7"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("8"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("9"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("10"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("11"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("12"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("13"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("14"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("15"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("16"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("17"))
            cmb_Utan1.Items.Add(New ComboItemComboItemcmb_baban1("18"))
            ' cmb_Utan2 is rebuilt with the same 18 numbers in the same order, so the two
            ' dropdowns match index for index here too.
            cmb_Utan2.Items.Clear()
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("1"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("2"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("3"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("4"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("5"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("6"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("7"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("8"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("9"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("10"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("11"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("12"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("13"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("14"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("15"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("16"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("17"))
            cmb_Utan2.Items.Add(New ComboItemComboItemcmb_baban1("18"))
            ' Here GroupU becomes the visible input and both dropdowns are hidden, even though
            ' they were just refilled. Their contents are kept ready for the next time the box is
            ' checked.
            GroupU.Visible = True
            cmb_Utan1.Visible = False
            cmb_Utan2.Visible = False
            ' Hiding the label without resetting its text is harmless only while every path that
            ' shows it also sets the text first, as the checked branch does.
            LabelUTAN.Visible = False
        End If
    End Sub

End Class
