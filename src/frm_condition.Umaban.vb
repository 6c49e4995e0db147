' Rebuilds the number dropdowns of the condition form when RadioButton2 is turned on. The handler
' first enables GroupBox7. It then clears and disables the CheckOzsa option and its combo box, and
' hides the row of bet-type check boxes and their group boxes. A Select Case True over
' RadioButton16 down to RadioButton9 picks one branch. That branch sets its caption label and
' refills one, two or three combo boxes with fixed number lists, then shows them. The result
' depends on which of those radio buttons is already checked when RadioButton2 changes, since the
' form's controls are the only state involved.
Option Strict Off
Option Explicit On

Partial Public Class frm_condition
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Wired through Handles, so this runs on every change of RadioButton2, both when it becomes
	''' checked and when it becomes unchecked. Only the first statement runs on the uncheck. Nothing
	''' in this handler reverses the hiding or the list rebuilding done below when RadioButton2 is
	''' later cleared.
	''' </summary>
	Private Sub RadioButton2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton2.CheckedChanged
		
		' This sits before the Checked test, so GroupBox7 ends up enabled after either transition
		' of RadioButton2, including the uncheck.
		GroupBox7.Enabled = True
		
		' On the uncheck event everything below is skipped. The combo lists and control visibility
		' stay as the previous run or other code left them.
		If RadioButton2.Checked Then
			
			' The box is unchecked while it is still enabled. If it was checked, setting Checked
			' to False raises its CheckedChanged event, so any handler on that box runs here,
			' before the hiding below.
			CheckOzsa.Checked = False
			' The box and cmb_OzSa are both disabled, so the option cannot be turned back on while
			' this mode is active. The lines just below also hide the pair.
			CheckOzsa.Enabled = False
			cmb_OzSa.Enabled = False
			
			' The Ozsa pair and all eight Check bet-type boxes are hidden, whichever radio button
			' the Select below goes on to match.
			CheckOzsa.Visible = False
			cmb_OzSa.Visible = False
			CheckFUKU.Visible = False
			CheckTAN.Visible = False
			CheckUMA.Visible = False
			CheckUT.Visible = False
			CheckWAKU.Visible = False
			CheckWIDE.Visible = False
			Check3R.Visible = False
			Check3T.Visible = False
			
			' These six group boxes are hidden unconditionally. The branches below only set
			' Visible on individual combo boxes and never set it on any of these groups.
			Group3R.Visible = False
			Group3RT.Visible = False
			GroupU.Visible = False
			GroupUT.Visible = False
			GroupWAKU.Visible = False
			GroupWIDE.Visible = False
			
			' Select Case True tests each Case expression from the top and runs only the first one
			' that is True. If several of these radio buttons were checked, the earliest listed
			' wins, starting with RadioButton16. If none is checked, no list is filled and only
			' the disabling and hiding above has taken effect.
			Select Case True
				' Single-pick branch: one combo, cmb_Tan, gets the horse-number range 1 to 18.
				Case RadioButton16.Checked
					
					
					' The caption is set to the horse-number text "馬番" each time the branch runs,
					' whatever the label held before.
					labelTan.Text = "馬番"
					' Clearing first keeps the refill repeatable. Toggling RadioButton2 off and on
					' again rebuilds the same 18 entries instead of appending a second set, which
					' would leave 36.
					cmb_Tan.Items.Clear()
					' Entries go in ascending order, so in this list SelectedIndex plus one equals
					' the number shown; picking "7" gives SelectedIndex 6. Each entry is a
					' ComboItemComboItemcmb_baban1 built from the number's text, not a bare
					' string.
					cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("1"))
					cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("2"))
					cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("3"))
					cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("4"))
					cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("5"))
					cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("6"))
					cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("7"))
					cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("8"))
					cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("9"))
					cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("10"))
					cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("11"))
					cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("12"))
					cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("13"))
					cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("14"))
					cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("15"))
					cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("16"))
					cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("17"))
					cmb_Tan.Items.Add(New ComboItemComboItemcmb_baban1("18"))
					
					' The combo is made visible only after its 18 entries are in place.
					cmb_Tan.Visible = True
					
				' Same 18-entry pattern as the branch above, applied to cmb_Fuku with its caption
				' LabelFuku.
				Case RadioButton15.Checked
					
					LabelFuku.Text = "馬番"
					cmb_Fuku.Items.Clear()
					cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("1"))
					cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("2"))
					cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("3"))
					cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("4"))
					cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("5"))
					cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("6"))
					cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("7"))
					cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("8"))
					cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("9"))
					cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("10"))
					cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("11"))
					cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("12"))
					cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("13"))
					cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("14"))
					cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("15"))
					cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("16"))
					cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("17"))
					cmb_Fuku.Items.Add(New ComboItemComboItemcmb_baban1("18"))
					cmb_Fuku.Visible = True
					
					
				' Two-pick branch. cmb_Wide1 and cmb_Wide2 each receive the full 1 to 18 range, so
				' the lists themselves allow the same number in both boxes.
				Case RadioButton14.Checked
					
					LabelWIDE.Text = "馬番"
					
					' Both lists are emptied before either is filled. A repeat run therefore
					' starts each box from zero entries.
					cmb_Wide1.Items.Clear()
					cmb_Wide2.Items.Clear()
					
					Group3RT.Visible = False
					
					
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
					' Each combo in the multi-box branches is shown as soon as its own list is
					' built, before the next list is filled.
					cmb_Wide1.Visible = True
					
					
					' cmb_Wide2 gets exactly the same values as cmb_Wide1, so index i in either
					' box refers to the same number, i plus one.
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
					cmb_Wide2.Visible = True
					
				' This is the only branch with an eight-value range. Its caption is the
				' frame-number text "枠番" rather than the horse-number text used by every other
				' branch.
				Case RadioButton13.Checked
					
					LabelWAKU.Text = "枠番"
					
					cmb_WaKu1.Items.Clear()
					cmb_Waku2.Items.Clear()
					
					
					' Eight entries, so SelectedIndex runs from 0 to 7 here, against 0 to 17 in
					' the horse-number lists. Code that reads these two boxes must not expect 18
					' items.
					cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("1"))
					cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("2"))
					cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("3"))
					cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("4"))
					cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("5"))
					cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("6"))
					cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("7"))
					cmb_WaKu1.Items.Add(New ComboItemComboItemcmb_baban1("8"))
					cmb_WaKu1.Visible = True
					
					
					' cmb_Waku2 repeats the same eight values. Index 7 is "8" in both boxes.
					cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("1"))
					cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("2"))
					cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("3"))
					cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("4"))
					cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("5"))
					cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("6"))
					cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("7"))
					cmb_Waku2.Items.Add(New ComboItemComboItemcmb_baban1("8"))
					
					
					cmb_Waku2.Visible = True
					
				' Pair branch laid out like the wide branch, with two independent full lists in
				' cmb_Uma1 and cmb_Uma2 under LabelUMA.
				Case RadioButton12.Checked
					
					LabelUMA.Text = "馬番"
					cmb_Uma1.Items.Clear()
					cmb_Uma2.Items.Clear()
					
					' The first box gets 1 to 18 in order, so index 17 is "18".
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
					cmb_Uma1.Visible = True
					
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
					cmb_Uma2.Visible = True
					
				' Same two-list layout for cmb_Utan1 and cmb_Utan2. Both boxes include every
				' number from 1 to 18, so either number can be placed in either box.
				Case RadioButton11.Checked
					
					LabelUTAN.Text = "馬番"
					
					cmb_Utan1.Items.Clear()
					cmb_Utan2.Items.Clear()
					
					
					' The ascending fill keeps the index-to-number rule of SelectedIndex plus one
					' for both Utan boxes.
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
					cmb_Utan1.Visible = True
					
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
					cmb_Utan2.Visible = True
					
				' The three lists in this branch start at different numbers and all end at 18:
				' cmb_3Rfu1 starts at 1, cmb_3Rfu2 at 2 and cmb_3Rfu3 at 3.
				Case RadioButton10.Checked
					
					Label3ren.Text = "馬番"
					
					' All three boxes are cleared up front. Each one is rebuilt from empty even
					' though the three have different lengths.
					cmb_3Rfu1.Items.Clear()
					cmb_3Rfu2.Items.Clear()
					cmb_3Rfu3.Items.Clear()
					
					
					' The first list holds the full 18 entries, so its shown number is
					' SelectedIndex plus one.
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
					cmb_3Rfu1.Visible = True
					
					' This list starts at "2", so it holds 17 entries and the shown number is
					' SelectedIndex plus two. Index 0 is 2 and index 16 is 18.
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
					cmb_3Rfu2.Visible = True
					
					' This list starts at "3": 16 entries, with the shown number equal to
					' SelectedIndex plus three. Choosing "5" gives index 2, and the last entry,
					' "18", is index 15.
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
					cmb_3Rfu3.Visible = True
					
				' Unlike the branch above, all three cmb_3Rtan lists carry the full 1 to 18 range.
				' Here the shown number is SelectedIndex plus one in every box.
				Case RadioButton9.Checked
					
					Label3Tan.Text = "馬番"
					
					cmb_3Rtan1.Items.Clear()
					cmb_3Rtan2.Items.Clear()
					cmb_3Rtan3.Items.Clear()
					
					
					' First of three identical 18-entry fills under the caption Label3Tan.
					cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("1"))
					cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("2"))
					cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("3"))
					cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("4"))
					cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("5"))
					cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("6"))
					cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("7"))
					cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("8"))
					cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("9"))
					cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("10"))
					cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("11"))
					cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("12"))
					cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("13"))
					cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("14"))
					cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("15"))
					cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("16"))
					cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("17"))
					cmb_3Rtan1.Items.Add(New ComboItemComboItemcmb_baban1("18"))
					cmb_3Rtan1.Visible = True
					
					
					' The second box repeats the full range. It does not start at 2 the way
					' cmb_3Rfu2 does.
					cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("1"))
					cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("2"))
					cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("3"))
					cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("4"))
					cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("5"))
					cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("6"))
					cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("7"))
					cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("8"))
					cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("9"))
					cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("10"))
					cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("11"))
					cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("12"))
					cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("13"))
					cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("14"))
					cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("15"))
					cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("16"))
					cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("17"))
					cmb_3Rtan2.Items.Add(New ComboItemComboItemcmb_baban1("18"))
					cmb_3Rtan2.Visible = True
					
					' The third box also starts at 1, so the same number can appear in all three
					' boxes.
					cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("1"))
					cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("2"))
					cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("3"))
					cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("4"))
					cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("5"))
					cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("6"))
					cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("7"))
					cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("8"))
					cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("9"))
					cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("10"))
					cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("11"))
					cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("12"))
					cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("13"))
					cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("14"))
					cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("15"))
					cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("16"))
					cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("17"))
					cmb_3Rtan3.Items.Add(New ComboItemComboItemcmb_baban1("18"))
					' This is the last branch, and the Select has no Case Else. If none of the
					' radio buttons matched, every combo keeps whatever items and visibility it
					' already had; only the hiding above has happened.
					cmb_3Rtan3.Visible = True
			End Select
		End If
	End Sub
End Class
