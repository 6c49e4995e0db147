' Switches three drop-down lists and the controls around them between two input modes each time
' the Check3T checkbox is ticked or cleared. When ticked, cmb_3Rtan1, cmb_3Rtan2 and cmb_3Rtan3
' are each rebuilt with 36 coded entries, T1 to T18 followed by F1 to F18. The three lists are
' then shown, Group3RT is hidden, and Label3Tan gets a caption and is shown. When cleared, the
' same lists are rebuilt with the plain numbers 1 to 18 and hidden, while Group3RT is shown and
' Label3Tan hidden. Both branches leave the three lists with identical contents, so a position in
' one stands for the same entry in the others. Every entry is a new ComboItemComboItemcmb_baban1
' built from its text.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frm_condition
	Inherits System.Windows.Forms.Form

	'单选框3Tan
	Private Sub Check3T_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check3T.CheckedChanged
		' The handler runs on every change of Checked in either direction, so each branch must
		' fully set the lists and visibility on its own. Nothing here fills the lists until the
		' first change happens.
		If Check3T.Checked = True Then
			
			' Clearing first keeps repeated toggles from appending a second copy of the entries.
			' The earlier items are removed, so whatever was chosen in this list before the switch
			' no longer points at a listed entry.
			Me.cmb_3Rtan1.Items.Clear()
			' The order of these Adds fixes the index of each entry. Indexes 0 to 17 hold T1 to
			' T18, so index 2 is "T3".
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T1"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T2"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T3"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T4"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T5"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T6"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T7"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T8"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T9"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T10"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T11"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T12"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T13"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T14"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T15"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T16"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T17"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("T18"))
			' The F series starts at index 18, right after the T series. Index 20 therefore holds
			' "F3", and the last index is 35 for "F18".
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F1"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F2"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F3"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F4"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F5"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F6"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F7"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F8"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F9"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F10"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F11"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F12"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F13"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F14"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F15"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F16"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F17"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("F18"))
			
			' The second list gets exactly the same 36 entries in the same order as the first. A
			' given index therefore means the same code in either list.
			Me.cmb_3Rtan2.Items.Clear()
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T1"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T2"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T3"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T4"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T5"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T6"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T7"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T8"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T9"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T10"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T11"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T12"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T13"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T14"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T15"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T16"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T17"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("T18"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F1"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F2"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F3"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F4"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F5"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F6"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F7"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F8"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F9"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F10"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F11"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F12"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F13"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F14"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F15"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F16"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F17"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("F18"))
			
			' The third list repeats the same 36-entry sequence, so all three lists stay aligned
			' index for index.
			Me.cmb_3Rtan3.Items.Clear()
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T1"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T2"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T3"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T4"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T5"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T6"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T7"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T8"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T9"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T10"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T11"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T12"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T13"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T14"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T15"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T16"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T17"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("T18"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F1"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F2"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F3"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F4"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F5"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F6"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F7"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F8"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F9"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F10"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F11"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F12"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F13"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F14"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F15"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F16"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F17"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("F18"))
			
			' The coded lists and Group3RT are shown as alternatives: this branch shows the three
			' lists and hides the group. The cleared branch does the reverse.
			Me.Group3RT.Visible = False
			Me.cmb_3Rtan1.Visible = True
			Me.cmb_3Rtan2.Visible = True
			Me.cmb_3Rtan3.Visible = True
			
			' The caption is set only in this branch. The cleared branch hides the label without
			' touching its text, so this assignment is what restores the caption on every re-tick.
			Me.Label3Tan.Text = "人気馬番"
			
			' The label is made visible together with the three lists so the caption only appears
			' in the coded mode.
			Me.Label3Tan.Visible = True
		Else
			' In the cleared mode the first list is rebuilt with plain numbers only, 18 entries
			' instead of 36. The same index now means a different entry: index 17 is "18" rather
			' than "T18", and indexes 18 to 35 no longer exist.
			Me.cmb_3Rtan1.Items.Clear()
			' Index n holds the number n + 1 in text form, so index 4 is "5". The values are
			' strings, not integers.
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("1"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("2"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("3"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("4"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("5"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("6"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("7"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("8"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("9"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("10"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("11"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("12"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("13"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("14"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("15"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("16"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("17"))
			Me.cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("18"))
			
			' The second list is rebuilt with the same 18 numbered entries so it stays aligned
			' with the first.
			Me.cmb_3Rtan2.Items.Clear()
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("1"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("2"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("3"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("4"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("5"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("6"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("7"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("8"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("9"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("10"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("11"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("12"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("13"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("14"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("15"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("16"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("17"))
			Me.cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("18"))
			
			' The third list gets the same 1 to 18 sequence. All three lists are refilled even
			' though they are hidden just below, so they hold numeric entries while Group3RT is in
			' use.
			Me.cmb_3Rtan3.Items.Clear()
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("1"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("2"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("3"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("4"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("5"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("6"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("7"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("8"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("9"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("10"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("11"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("12"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("13"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("14"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("15"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("16"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("17"))
			Me.cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("18"))
			
			' The reverse of the ticked branch: Group3RT is shown and the three drop-down lists
			' are hidden.
			Me.Group3RT.Visible = True
			Me.cmb_3Rtan1.Visible = False
			Me.cmb_3Rtan2.Visible = False
			Me.cmb_3Rtan3.Visible = False
			
			
			' Only visibility changes here. The label keeps whatever text it last had until the
			' ticked branch sets it again.
			Me.Label3Tan.Visible = False
			
		End If
	End Sub
End Class
