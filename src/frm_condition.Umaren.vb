' Responds to one checkbox by switching the form between two ways of entering a pair of values.
' When CheckUMA is checked, the two drop-downs cmb_Uma1 and cmb_Uma2 are refilled with entries
' prefixed "T" and "F" and shown with a caption, while GroupU is hidden. When it is cleared, the
' same drop-downs get plain numbers 1 to 18 and are hidden, and GroupU is shown instead. Each
' refill clears the lists first, so any earlier selection in the drop-downs is gone after every
' toggle.
Imports ADODB

Partial Public Class frm_condition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every change of CheckUMA.Checked, in both directions, so the branch taken depends
    ''' only on the new state and not on what was shown before. Both drop-downs always end with
    ''' identical lists, each built from its own ComboItemComboItemcmb_baban1 instances.
    ''' </summary>
    Private Sub CheckUMA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckUMA.CheckedChanged
        ' Checked mode gives each drop-down 36 entries: T1 to T18 at indexes 0 to 17, then F1 to
        ' F18 at indexes 18 to 35. Index k gives "T" followed by k+1 when k is below 18, and "F"
        ' followed by k-17 otherwise. For example, index 20 gives F3.
        If CheckUMA.Checked Then
            ' Clearing before adding keeps repeated toggles from piling up duplicate entries. It
            ' also drops the current selection, so code that reads the drop-downs must allow for
            ' no item being selected after a toggle.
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
            ' The F series starts here at index 18. Code that turns a SelectedIndex into a value
            ' has to take the 18-entry offset into account.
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

            ' The second drop-down gets exactly the same sequence as the first, so equal indexes
            ' in the two lists always mean the same entry.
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

            ' Checked mode gives input to the two drop-downs. Hiding GroupU and showing the
            ' drop-downs keeps only one input area visible at a time.
            GroupU.Visible = False
            cmb_Uma1.Visible = True
            cmb_Uma2.Visible = True
            ' The caption is set on every check rather than once, so this handler alone decides
            ' what LabelUMA shows while it is visible.
            LabelUMA.Text = "人気馬番"
            LabelUMA.Visible = True
        Else
            ' Unchecked mode refills the first drop-down with 1 to 18 at indexes 0 to 17, so index
            ' k maps to k+1. For example, index 4 holds "5". The drop-downs are refilled even
            ' though this branch hides them, so their lists already hold the numeric form whenever
            ' other code reads them.
            cmb_Uma1.Items.Clear()
            cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("1"))
            cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("2"))
            cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("3"))
            cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("4"))
            cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("5"))
            cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("6"))
            cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("7"))
            cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("8"))
            cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("9"))
            cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("10"))
            cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("11"))
            cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("12"))
            cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("13"))
            cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("14"))
            cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("15"))
            cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("16"))
            cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("17"))
            cmb_Uma1.Items.Add(New ComboItemComboItemcmb_baban1("18"))

            ' The second drop-down mirrors the first again, this time with the 18 plain numbers.
            cmb_Uma2.Items.Clear()
            cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("1"))
            cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("2"))
            cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("3"))
            cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("4"))
            cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("5"))
            cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("6"))
            cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("7"))
            cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("8"))
            cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("9"))
            cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("10"))
            cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("11"))
            cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("12"))
            cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("13"))
            cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("14"))
            cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("15"))
            cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("16"))
            cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("17"))
            cmb_Uma2.Items.Add(New ComboItemComboItemcmb_baban1("18"))

            ' This reverses the visibility set in the checked branch. GroupU becomes the visible
            ' input, and the two drop-downs and their caption are hidden.
            GroupU.Visible = True
            cmb_Uma1.Visible = False
            cmb_Uma2.Visible = False
            LabelUMA.Visible = False

        End If
    End Sub

End Class
