Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports ADODB
Partial Public Class frm_condition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles both checking and unchecking RadioButton1, because CheckedChanged fires on each. The
    ''' If below picks the branch from the new Checked value. Each run must leave the screen fully
    ''' consistent for that state.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged

        ' Set before the If, so GroupBox7 is enabled whether selection by popularity rank is being
        ' switched on or off.
        GroupBox7.Enabled = True
        ' On-branch. It relabels the bet-type fields, swaps the single-type check boxes for the
        ' ETC ones, shows every rank picker, and then fills only the pickers of the bet type
        ' chosen by RadioButton9 to RadioButton16.
        If RadioButton1.Checked Then
            ' Every bet type gets the horse-number popularity label except the bracket field,
            ' which gets 人気枠番 instead.
            labelTan.Text = "人気馬番"
            ' LabelFuku and the five labels after it are written only in this branch. The Else
            ' branch leaves all eight labels as they are, so after switching off they still read
            ' 人気馬番 or 人気枠番. Elsewhere, only labelTan and LabelFuku are blanked, by the
            ' RadioButton16 and RadioButton15 handlers.
            LabelFuku.Text = "人気馬番"
            LabelWIDE.Text = "人気馬番"
            LabelWAKU.Text = "人気枠番"
            ' LabelUMA, LabelUTAN, Label3ren and Label3Tan get the same text as labelTan,
            ' LabelFuku and LabelWIDE. That makes seven of the eight labels read 人気馬番, with
            ' LabelWAKU the only exception.
            LabelUMA.Text = "人気馬番"
            LabelUTAN.Text = "人気馬番"
            Label3ren.Text = "人気馬番"
            ' Label3Tan is the last of the eight labels. The Select Case below changes none of
            ' them, so all eight read the same whichever bet type is selected.
            Label3Tan.Text = "人気馬番"
            ' RichTextBox1 is shown only in this branch and hidden in the Else branch, so its
            ' visibility tracks RadioButton1.
            RichTextBox1.Visible = True
            ' CheckOzsa and cmb_OzSa are enabled and shown together here, and disabled and hidden
            ' together in the Else branch. Keep the pair in step if either side changes.
            CheckOzsa.Enabled = True
            ' Nothing in this handler adds to or clears the items of cmb_OzSa. It is only switched
            ' on and shown, so the user sees whatever list it already held.
            cmb_OzSa.Enabled = True
            CheckOzsa.Visible = True
            ' The pair sits outside the Select Case, so it is shown for every bet type, including
            ' when no bet-type radio button is checked.
            cmb_OzSa.Visible = True
            ' Of the three ETC boxes hidden by the Else branch, only CheckWAKUETC is shown here.
            ' CheckUMAETC and CheckURETC are enabled further down but stay hidden.
            CheckUMAETC.Visible = False
            CheckURETC.Visible = False
            CheckWAKUETC.Visible = True
            ' Check3R and Check3T are hidden here, yet they are enabled a few lines below. A
            ' hidden control cannot be clicked, so their Checked values, which pick the path in
            ' the two three-leg cases, stay fixed while this mode is on. Nothing in the Else
            ' branch shows them again.
            Check3R.Visible = False
            Check3T.Visible = False
            ' Disabling a check box does not change its Checked value. The Select Case below still
            ' branches on whatever these boxes held before this line ran.
            CheckFUKU.Enabled = False
            CheckTAN.Enabled = False
            ' These six boxes stay disabled for as long as the mode is on. The group-or-picker
            ' choice, and the T/F choice for cmb_Tan and cmb_Fuku, are therefore fixed at the
            ' moment RadioButton1 is checked. The Else branch does not enable them again.
            CheckUMA.Enabled = False
            CheckUT.Enabled = False
            CheckWAKU.Enabled = False
            CheckWIDE.Enabled = False
            ' The ETC boxes and the trifecta boxes are enabled in this branch while the
            ' single-type boxes above are disabled.
            CheckUMAETC.Enabled = True
            CheckURETC.Enabled = True
            ' After this branch, CheckUMAETC and CheckURETC are enabled but invisible. The Else
            ' branch hides all three ETC boxes without touching Enabled, so within this handler
            ' their Enabled state only changes here.
            CheckWAKUETC.Enabled = True
            Check3R.Enabled = True
            ' Check3T ends this branch enabled but hidden. Its Checked value decides the path
            ' taken in the RadioButton9 case below.
            Check3T.Enabled = True
            ' Every picker is made visible first. Some Case branches below then hide a bet type's
            ' pickers again and show its group box instead. That override works only because it
            ' runs after this block, so moving these lines below the Select Case would undo it.
            cmb_Tan.Visible = True
            ' The sixteen pickers shown here are the same sixteen the Else branch hides. That is
            ' one each for cmb_Tan and cmb_Fuku, two each for the Wide, WaKu, Uma and Utan sets,
            ' and three each for the 3Rfu and 3Rtan sets, giving 1 + 1 + 8 + 6.
            cmb_Uma1.Visible = True
            cmb_Uma2.Visible = True
            cmb_Utan1.Visible = True
            cmb_Utan2.Visible = True
            cmb_WaKu1.Visible = True
            cmb_Waku2.Visible = True
            cmb_Wide1.Visible = True
            cmb_Wide2.Visible = True
            cmb_Fuku.Visible = True
            ' Only the pickers of the bet type matched by the Select Case are later hidden or
            ' refilled. The rest stay visible with whatever items they held, which is empty if
            ' they were never filled, or stale entries from an earlier switch-on.
            cmb_3Rfu1.Visible = True
            cmb_3Rfu2.Visible = True
            cmb_3Rfu3.Visible = True
            cmb_3Rtan1.Visible = True
            cmb_3Rtan2.Visible = True
            ' cmb_3Rtan3 closes the blanket show. With all sixteen visible, each Case only has to
            ' undo visibility for its own bet type.
            cmb_3Rtan3.Visible = True

            ' Select Case True runs only the first Case whose radio button is checked, tested from
            ' RadioButton16 down to RadioButton9. If none is checked, no picker is filled, yet all
            ' of them stay visible from the block above.
            Select Case True
                ' Single-leg case: cmb_Tan gets 18 items of one kind only, never both kinds. No
                ' group box is toggled in this case.
                Case RadioButton16.Checked
                    ' When CheckTAN is unchecked, cmb_Tan gets the T codes. When it is checked,
                    ' cmb_Tan gets the F codes. cmb_Fuku below uses the opposite pairing.
                    If CheckTAN.Checked = False Then
                        ' Clear comes first because this handler runs on every toggle of
                        ' RadioButton1. Without it, each switch-on would append another 18 items
                        ' to the list.
                        cmb_Tan.Items.Clear()
                        ' Each entry is built from one code string. The list runs from T1 at index
                        ' 0 to T18 at index 17, so SelectedIndex n holds T followed by n + 1; for
                        ' example, index 4 is T5.
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("T1"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("T2"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("T3"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("T4"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("T5"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("T6"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("T7"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("T8"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("T9"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("T10"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("T11"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("T12"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("T13"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("T14"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("T15"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("T16"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("T17"))
                        ' After this line cmb_Tan holds exactly 18 entries. Because CheckTAN is
                        ' disabled while the mode is on, this list stays until the next switch-on,
                        ' or until the RadioButton16 handler clears it.
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("T18"))
                    Else
                        ' Cleared again in this branch for the same reason. Only one of the two
                        ' lists is ever present in cmb_Tan at a time.
                        cmb_Tan.Items.Clear()
                        ' The F codes take the same positions as the T codes: index 0 is F1 and
                        ' index 17 is F18. A given index therefore carries the same number
                        ' whichever list was loaded, and only the letter differs.
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("F1"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("F2"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("F3"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("F4"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("F5"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("F6"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("F7"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("F8"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("F9"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("F10"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("F11"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("F12"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("F13"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("F14"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("F15"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("F16"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("F17"))
                        cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("F18"))
                    End If
                    '複勝版
                Case RadioButton15.Checked
                    ' For cmb_Fuku, an unchecked CheckFUKU gives the F codes and a checked one
                    ' gives the T codes, the reverse of cmb_Tan above.
                    If CheckFUKU.Checked = False Then
                        ' Every switch-on reruns this case, and without Clear a second run would
                        ' leave 36 entries. The RadioButton15 handler also empties this list
                        ' whenever that radio button changes state.
                        cmb_Fuku.Items.Clear()
                        ' F1 is index 0 and F18 is index 17, so a selection at index 9 reads F10.
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("F1"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("F2"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("F3"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("F4"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("F5"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("F6"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("F7"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("F8"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("F9"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("F10"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("F11"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("F12"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("F13"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("F14"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("F15"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("F16"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("F17"))
                        ' cmb_Fuku now holds 18 entries. Unlike the multi-leg pickers, it never
                        ' holds both letters at once.
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("F18"))
                    Else
                        ' Clear before refilling, so switching the mode on again never leaves both
                        ' the F and T lists in cmb_Fuku.
                        cmb_Fuku.Items.Clear()
                        ' T1 to T18 sit at indexes 0 to 17, so index 12 is T13, the same number
                        ' that index holds in the F list.
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("T1"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("T2"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("T3"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("T4"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("T5"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("T6"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("T7"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("T8"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("T9"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("T10"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("T11"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("T12"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("T13"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("T14"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("T15"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("T16"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("T17"))
                        cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("T18"))

                    End If


                ' Two-leg case. CheckWIDE decides between showing GroupWIDE and showing the two
                ' rank pickers. The two never appear at the same time.
                Case RadioButton14.Checked
                    ' With CheckWIDE unchecked, the pickers made visible above are hidden again
                    ' and keep whatever items they already had. Nothing is filled on this path.
                    If CheckWIDE.Checked = False Then
                        ' GroupWIDE is shown only on this path and hidden only on the other. The
                        ' Else branch of RadioButton1 never touches it, so after the mode is
                        ' switched off it keeps the state last set here.
                        GroupWIDE.Visible = True
                        cmb_Wide1.Visible = False
                        cmb_Wide2.Visible = False

                    Else
                        ' The group box is hidden before the pickers are filled, so only the
                        ' pickers stand for this bet type.
                        GroupWIDE.Visible = False
                        ' These two lines repeat what the blanket block already set, so the
                        ' pickers are visible on this path either way.
                        cmb_Wide1.Visible = True
                        cmb_Wide2.Visible = True
                        ' Each two-leg picker holds 36 items: T1 to T18 at indexes 0 to 17, then
                        ' F1 to F18 at indexes 18 to 35. For example, SelectedIndex 20 is "F3".
                        ' Any code that maps an index back to a code relies on this order.
                        cmb_Wide1.Items.Clear()
                        ' For indexes 0 to 17 the code is T followed by index + 1; for example,
                        ' index 11 is T12.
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

                        ' The F codes follow the T codes in the same list. Inserting or reordering
                        ' entries here shifts every F index.
                        cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("F1"))
                        ' For indexes 18 to 35 the code is F followed by index - 17. For example,
                        ' index 35 is F18, the last entry.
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
                        ' When this line runs, cmb_Wide1 holds 36 entries and has no selection,
                        ' because the Clear above dropped the earlier one.
                        cmb_Wide1.Items.Add(New ComboItemComboItemcmb_baban1("F18"))


                        ' cmb_Wide2 is cleared and filled on its own with the same 36 codes, so
                        ' both legs offer the same choices.
                        cmb_Wide2.Items.Clear()
                        ' cmb_Wide2 starts empty after Clear, so any second-leg selection made
                        ' before this switch-on is lost. SelectedIndex stays at -1 until the user
                        ' picks again.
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

                        ' The F block of cmb_Wide2 starts at index 18, as in cmb_Wide1, so both
                        ' legs map an index to the same code. For example, index 25 is F8 in
                        ' either.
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

                    End If

                ' Bracket case. CheckWAKU switches between GroupWAKU and the two bracket pickers
                ' in the same way as the wide case above.
                Case RadioButton13.Checked
                    ' Unchecked path: the group is shown and both bracket pickers are hidden
                    ' without being refilled.
                    If CheckWAKU.Checked = False Then
                        ' Like GroupWIDE, GroupWAKU keeps the state set here after the mode is
                        ' switched off. The Else branch changes only the pickers, RichTextBox1,
                        ' the CheckOzsa and cmb_OzSa pair, and the ETC boxes.
                        GroupWAKU.Visible = True
                        cmb_WaKu1.Visible = False
                        cmb_Waku2.Visible = False

                    Else
                        ' On this path both bracket pickers are visible and refilled, while
                        ' LabelWAKU, set above, reads 人気枠番 rather than 人気馬番.
                        GroupWAKU.Visible = False
                        cmb_WaKu1.Visible = True
                        cmb_Waku2.Visible = True

                        ' cmb_WaKu1 gets T1 to T18 followed by F1 to F18, cleared first so
                        ' repeated switch-ons do not duplicate them.
                        cmb_WaKu1.Items.Clear()
                        ' Although LabelWAKU reads differently, the bracket pickers hold the same
                        ' T and F codes as the other multi-leg pickers. For example, index 3 is T4
                        ' and index 21 is F4.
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

                        ' The F half mirrors the T half, so index n and index n + 18 carry the
                        ' same number with different letters. For example, index 5 is T6 and index
                        ' 23 is F6.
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


                        ' cmb_Waku2 is cleared and refilled separately from cmb_WaKu1.
                        cmb_Waku2.Items.Clear()
                        ' After this run cmb_Waku2 holds 36 entries in the same layout as
                        ' cmb_WaKu1, with index 0 at T1 and index 18 at F1.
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

                        ' This is the last block of the bracket case. When it ends, control leaves
                        ' the Select Case and the handler returns without touching any other bet
                        ' type's pickers.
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

                    End If

                ' Two-leg case for the UMA pickers. CheckUMA chooses between GroupU and cmb_Uma1
                ' and cmb_Uma2.
                Case RadioButton12.Checked
                    ' CheckUMA was disabled above, so the path taken here depends only on how it
                    ' was set before RadioButton1 was checked.
                    If CheckUMA.Checked = False Then
                        ' On this path cmb_Uma1 and cmb_Uma2 keep any items from an earlier
                        ' switch-on. The blanket block shows them on every run and only this case
                        ' hides them, so under a different bet type those old entries are visible
                        ' again.
                        GroupU.Visible = True
                        cmb_Uma1.Visible = False
                        cmb_Uma2.Visible = False
                    Else
                        ' GroupU is hidden only here within this handler, so this path is the only
                        ' one that undoes the group display set by the unchecked path.
                        GroupU.Visible = False
                        cmb_Uma1.Visible = True
                        cmb_Uma2.Visible = True
                        ' Cleared before the 36 codes are added, T1 to T18 then F1 to F18. For
                        ' example, index 17 is "T18" and index 18 is "F1".
                        cmb_Uma1.Items.Clear()

                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("T1"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("T2"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("T3"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("T4"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("T5"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("T6"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("T7"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("T8"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("T9"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("T10"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("T11"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("T12"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("T13"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("T14"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("T15"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("T16"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("T17"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("T18"))

                        ' The F codes continue from index 18, so index 27 is F10.
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("F1"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("F2"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("F3"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("F4"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("F5"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("F6"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("F7"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("F8"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("F9"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("F10"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("F11"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("F12"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("F13"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("F14"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("F15"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("F16"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("F17"))
                        cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("F18"))


                        ' cmb_Uma2 mirrors cmb_Uma1. After this Clear and the 36 Adds below, any
                        ' index valid in one picker is valid in the other and names the same code.
                        cmb_Uma2.Items.Clear()

                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("T1"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("T2"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("T3"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("T4"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("T5"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("T6"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("T7"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("T8"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("T9"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("T10"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("T11"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("T12"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("T13"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("T14"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("T15"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("T16"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("T17"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("T18"))

                        ' This is the F block of cmb_Uma2, at indexes 18 to 35; for example, index
                        ' 35 is F18.
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("F1"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("F2"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("F3"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("F4"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("F5"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("F6"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("F7"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("F8"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("F9"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("F10"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("F11"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("F12"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("F13"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("F14"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("F15"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("F16"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("F17"))
                        cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("F18"))

                    End If

                ' Two-leg case for the UTAN pickers. CheckUT chooses between GroupUT and cmb_Utan1
                ' and cmb_Utan2.
                Case RadioButton11.Checked
                    ' With CheckUT unchecked, the Utan pickers keep their earlier items and
                    ' GroupUT is shown. As with the other group boxes, switching the mode off does
                    ' not hide GroupUT again.
                    If CheckUT.Checked = False Then
                        GroupUT.Visible = True
                        cmb_Utan1.Visible = False
                        cmb_Utan2.Visible = False

                    Else
                        GroupUT.Visible = False
                        cmb_Utan1.Visible = True
                        cmb_Utan2.Visible = True

                        ' Both UTAN pickers get the same 36 codes in the same order, each cleared
                        ' first.
                        cmb_Utan1.Items.Clear()
                        ' The T codes come first, from index 0 (T1) to index 17 (T18). For
                        ' example, index 7 is T8.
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

                        ' Index 18 + k - 1 holds Fk, so F12 sits at index 29.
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


                        ' cmb_Utan2 is cleared on its own. After this run it holds the same 36
                        ' entries as cmb_Utan1.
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

                        ' Both Utan pickers place F16 at index 33, since 33 - 17 = 16.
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

                    End If

                ' Three-leg case. Check3R chooses between Group3R and the three cmb_3Rfu pickers.
                Case RadioButton10.Checked
                    ' Check3R was enabled above, unlike the single-type boxes. Its Checked value
                    ' is still whatever it held before this handler ran.
                    If Check3R.Checked = False Then
                        ' With Check3R unchecked, Group3R is shown and all three 3Rfu pickers are
                        ' hidden. Group3R stays shown after the mode is switched off, because the
                        ' Else branch does not reset it.
                        Group3R.Visible = True
                        cmb_3Rfu1.Visible = False
                        cmb_3Rfu2.Visible = False
                        cmb_3Rfu3.Visible = False

                    Else
                        ' Check3R is hidden while this mode is on, so this path is reached only if
                        ' Check3R was already checked when RadioButton1 was checked.
                        Group3R.Visible = False
                        cmb_3Rfu1.Visible = True
                        cmb_3Rfu2.Visible = True
                        cmb_3Rfu3.Visible = True

                        ' Each of the three legs is cleared and filled with the same 36 codes, T1
                        ' to T18 then F1 to F18.
                        cmb_3Rfu1.Items.Clear()
                        ' Each leg gets 36 codes, so the three 3Rfu pickers hold 108 entries
                        ' together, all added one by one on each switch-on that takes this path.
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("T1"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("T2"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("T3"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("T4"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("T5"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("T6"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("T7"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("T8"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("T9"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("T10"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("T11"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("T12"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("T13"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("T14"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("T15"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("T16"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("T17"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("T18"))

                        ' This is the F half of leg one; for example, index 19 is F2.
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("F1"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("F2"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("F3"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("F4"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("F5"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("F6"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("F7"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("F8"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("F9"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("F10"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("F11"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("F12"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("F13"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("F14"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("F15"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("F16"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("F17"))
                        cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("F18"))


                        ' Leg two gets its own Clear, so its selection also resets to none.
                        cmb_3Rfu2.Items.Clear()
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("T1"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("T2"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("T3"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("T4"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("T5"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("T6"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("T7"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("T8"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("T9"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("T10"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("T11"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("T12"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("T13"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("T14"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("T15"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("T16"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("T17"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("T18"))

                        ' Index 18 of leg two is F1, as in leg one.
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("F1"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("F2"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("F3"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("F4"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("F5"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("F6"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("F7"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("F8"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("F9"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("F10"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("F11"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("F12"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("F13"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("F14"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("F15"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("F16"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("F17"))
                        cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("F18"))


                        ' The third leg repeats the same list. All three 3Rfu pickers share index
                        ' positions, so index 0 is "T1" in each of them.
                        cmb_3Rfu3.Items.Clear()
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("T1"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("T2"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("T3"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("T4"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("T5"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("T6"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("T7"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("T8"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("T9"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("T10"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("T11"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("T12"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("T13"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("T14"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("T15"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("T16"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("T17"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("T18"))

                        ' This is the F block of leg three; F7 sits at index 24.
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("F1"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("F2"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("F3"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("F4"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("F5"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("F6"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("F7"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("F8"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("F9"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("F10"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("F11"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("F12"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("F13"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("F14"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("F15"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("F16"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("F17"))
                        cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("F18"))
                    End If
                ' Three-leg case for the 3Rtan pickers. Check3T chooses between Group3RT and
                ' cmb_3Rtan1 to cmb_3Rtan3.
                Case RadioButton9.Checked
                    ' Unchecked path: the group is shown and the three pickers are hidden again
                    ' after the blanket show above.
                    If Check3T.Checked = False Then
                        ' The Else branch never touches Group3RT, so if it is shown here it
                        ' remains visible after the mode is switched off.
                        Group3RT.Visible = True
                        cmb_3Rtan1.Visible = False
                        cmb_3Rtan2.Visible = False
                        cmb_3Rtan3.Visible = False
                    Else
                        ' Check3T is hidden during this mode, so this path depends on the value
                        ' Check3T held before RadioButton1 was checked.
                        Group3RT.Visible = False
                        cmb_3Rtan1.Visible = True
                        cmb_3Rtan2.Visible = True
                        cmb_3Rtan3.Visible = True

                        ' Each 3Rtan picker is cleared and given the 36 codes in the same T-then-F
                        ' order as the other multi-leg pickers.
                        cmb_3Rtan1.Items.Clear()
                        ' Leg one of 3Rtan runs from T1 at index 0 to T18 at index 17; for
                        ' example, index 14 is T15.
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T1"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T2"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T3"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T4"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T5"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T6"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T7"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T8"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T9"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T10"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T11"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T12"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T13"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T14"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T15"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T16"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T17"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T18"))

                        ' Index 22 of leg one is F5, since 22 - 17 = 5.
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F1"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F2"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F3"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F4"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F5"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F6"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F7"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F8"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F9"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F10"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F11"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F12"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F13"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F14"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F15"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F16"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F17"))
                        cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F18"))


                        ' Leg two holds no items between this Clear and the Adds below.
                        cmb_3Rtan2.Items.Clear()
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T1"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T2"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T3"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T4"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T5"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T6"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T7"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T8"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T9"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T10"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T11"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T12"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T13"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T14"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T15"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T16"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T17"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T18"))

                        ' F1 to F18 occupy indexes 18 to 35 of leg two.
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F1"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F2"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F3"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F4"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F5"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F6"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F7"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F8"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F9"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F10"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F11"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F12"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F13"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F14"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F15"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F16"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F17"))
                        cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F18"))


                        ' The last leg is filled the same way. Selections in any of these pickers
                        ' are lost on each refill, because Clear drops the items along with the
                        ' selected entry.
                        cmb_3Rtan3.Items.Clear()
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T1"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T2"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T3"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T4"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T5"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T6"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T7"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T8"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T9"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T10"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T11"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T12"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T13"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T14"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T15"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T16"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T17"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T18"))

                        ' This is the last Add block of the handler. When it finishes, cmb_3Rtan1
                        ' to cmb_3Rtan3 each hold 36 entries.
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F1"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F2"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F3"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F4"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F5"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F6"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F7"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F8"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F9"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F10"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F11"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F12"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F13"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F14"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F15"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F16"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F17"))
                        cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F18"))
                    End If
            End Select
        Else
            ' Off-branch. It only hides controls. The picker items stay in place and are rebuilt
            ' from scratch, through Clear, the next time the mode is switched on.
            RichTextBox1.Visible = False
            ' cmb_Tan and cmb_Fuku may already be empty when hidden here. The RadioButton16 and
            ' RadioButton15 handlers clear them right after setting RadioButton1 to False, and
            ' that change is what runs this branch.
            cmb_Tan.Visible = False
            ' Every bet-type handler, RadioButton9 to RadioButton16, sets RadioButton1.Checked to
            ' False. If the mode was on, choosing another bet type lands here and hides all
            ' pickers, and RadioButton1 must be checked again to fill the new type's pickers.
            cmb_Uma1.Visible = False
            cmb_Uma2.Visible = False
            cmb_Utan1.Visible = False
            cmb_Utan2.Visible = False
            ' The group boxes, such as GroupWAKU, are not in this list. Whichever group box the
            ' on-branch showed for an unchecked case stays visible.
            cmb_WaKu1.Visible = False
            cmb_Waku2.Visible = False
            cmb_Wide1.Visible = False
            cmb_Wide2.Visible = False
            cmb_Fuku.Visible = False
            cmb_3Rfu1.Visible = False
            cmb_3Rfu2.Visible = False
            cmb_3Rfu3.Visible = False
            cmb_3Rtan1.Visible = False
            cmb_3Rtan2.Visible = False
            cmb_3Rtan3.Visible = False
            ' CheckOzsa and cmb_OzSa are both hidden and disabled, mirroring the on-branch where
            ' both are shown and enabled.
            CheckOzsa.Visible = False
            cmb_OzSa.Visible = False
            ' Disabling comes after hiding, the reverse of the on-branch, which enables before
            ' showing. Both orders leave the pair in the same end state.
            CheckOzsa.Enabled = False
            cmb_OzSa.Enabled = False
            ' All three ETC boxes are hidden here, although only CheckWAKUETC is shown in the
            ' on-branch.
            CheckUMAETC.Visible = False
            ' Enabled is not changed here, so the three ETC boxes stay enabled from the last
            ' switch-on. Check3R and Check3T, hidden by the on-branch, are not touched at all.
            CheckURETC.Visible = False
            ' This is the handler's last step. The single-type check boxes disabled in the
            ' on-branch, and the labels set there, are left as they are.
            CheckWAKUETC.Visible = False
        End If

    End Sub
End Class
