' Switches the three combo boxes cmb_3Rfu1, cmb_3Rfu2 and cmb_3Rfu3 between two entry lists,
' depending on whether Check3R is ticked, and swaps which controls are visible to match. When
' ticked, each combo is cleared and refilled with 36 entries, T1 to T18 followed by F1 to F18. The
' combos and Label3ren are then shown and Group3RT is hidden. When unticked, each combo is
' refilled with the plain numbers 1 to 18, the combos and the label are hidden, and Group3RT is
' shown. Every entry is a ComboItemComboItemcmb_baban1 built from its display string.
Option Strict Off
Option Explicit On
Imports adodb
Partial Public Class frm_condition
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' The Handles clause runs this on every change of Check3R.Checked. That includes changes made
	''' from code, not only user clicks, so setting Checked programmatically also rebuilds all three
	''' lists and flips visibility.
	''' </summary>
	Private Sub Check3R_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check3R.CheckedChanged
		
		' Only the new state matters, so the two branches fully rebuild the same three combos and
		' never depend on what they held before.
		If Check3R.Checked = True Then
			'3連ワイド頭指定(複数指定可)
			cmb_3Rfu1.Items.Clear()
			' Order fixes the index layout in this mode: index 0 is T1 and index 17 is T18.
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
			' The F entries continue straight after the T entries, so index 18 is F1 and index 35
			' is F18. Code that reads the combo by index must allow for this 36-slot layout rather
			' than the 18-slot numeric one.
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
			'3連ワイド2列め指定(複数指定可)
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
			'3連ワイド3列め指定(複数指定可)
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
			' The lists are filled before the visibility switch, so the combos already hold their
			' new entries when they appear. Group3RT and the combos are made mutually exclusive
			' here: only one of the two input forms is visible at a time.
			Group3RT.Visible = False
			cmb_3Rfu1.Visible = True
			cmb_3Rfu2.Visible = True
			cmb_3Rfu3.Visible = True
			' Label3ren gets its fixed caption in this branch only; the unticked branch hides it
			' without resetting the text.
			Label3ren.Text = "人気馬番"
			Label3ren.Visible = True
		Else
			'3連ワイド頭指定(複数指定可)
			cmb_3Rfu1.Items.Clear()
			cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("1"))
			cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("2"))
			cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("3"))
			cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("4"))
			cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("5"))
			cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("6"))
			cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("7"))
			cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("8"))
			cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("9"))
			cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("10"))
			cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("11"))
			cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("12"))
			cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("13"))
			cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("14"))
			cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("15"))
			cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("16"))
			cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("17"))
			cmb_3Rfu1.Items.Add(New ComboItemComboItemcmb_baban1("18"))
			'3連ワイド2列め指定(複数指定可)
			cmb_3Rfu2.Items.Clear()
			' Same 1 to 18 layout as the first combo, again cleared first so repeated unticking
			' does not duplicate entries.
			cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("1"))
			cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("2"))
			cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("3"))
			cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("4"))
			cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("5"))
			cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("6"))
			cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("7"))
			cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("8"))
			cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("9"))
			cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("10"))
			cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("11"))
			cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("12"))
			cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("13"))
			cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("14"))
			cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("15"))
			cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("16"))
			cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("17"))
			cmb_3Rfu2.Items.Add(New ComboItemComboItemcmb_baban1("18"))
			'3連ワイド3列め指定(複数指定可)
			cmb_3Rfu3.Items.Clear()
			' The third combo mirrors the other two, keeping all three at 18 entries with matching
			' indexes.
			cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("1"))
			cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("2"))
			cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("3"))
			cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("4"))
			cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("5"))
			cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("6"))
			cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("7"))
			cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("8"))
			cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("9"))
			cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("10"))
			cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("11"))
			cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("12"))
			cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("13"))
			cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("14"))
			cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("15"))
			cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("16"))
			cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("17"))
			cmb_3Rfu3.Items.Add(New ComboItemComboItemcmb_baban1("18"))
			' These lines undo the ticked state's visibility exactly: Group3RT reappears, and the
			' three combos are hidden even though they were just refilled with numbers.
			Group3RT.Visible = True
			cmb_3Rfu1.Visible = False
			cmb_3Rfu2.Visible = False
			cmb_3Rfu3.Visible = False
			' Hiding the label is the last step, so after either branch the label's visibility
			' matches the combos' visibility.
			Label3ren.Visible = False
		End If
	End Sub
End Class
