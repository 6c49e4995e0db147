' Loads one saved betting condition from the selected row of the FarPoint spread into the form's
' editing controls, and checks the edited entries before they are used. Button2_Click reads fixed
' column positions of the active row and fills the race range, bet type, pick combos, money fields
' and stop options, then switches the form into edit mode. fnc_InputCheck is a separate validator
' that returns True only when the required pick, limit and mode inputs pass their checks. Option
' Strict Off matters here: cell values come back as Object and are compared to strings, converted
' with Val and cast to combo item types through late binding and implicit conversion.
Option Strict Off
Option Explicit On

Imports ADODB
Partial Public Class frm_condition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the spread's active row into the form. Every value is read by a fixed column index,
    ''' so the sheet's column layout and this method must be changed together. Columns used: 1 name,
    ''' 2 all-races flag, 3–4 race range, 5 close time, 6 cmb_Mahou item, 7 bet type, 8 popularity
    ''' or number mode, 9 extra-picks flag, 10–12 picks, 13–15 amounts, 16–24 limit options, 25 a
    ''' per-bet flag for 枠連, 馬連 and 馬単, and 26–27 continuation settings.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim idx As Integer
        Dim wkMahou As String
        Dim wkCloseTime As String
        Dim wkTan As String
        Dim wkFuku As String
        Dim wkWide As String
        Dim wkWaku As String
        Dim wkUMA As String
        Dim wkUTAN As String
        Dim wk3RF As String
        Dim wk3Rt1 As String
        Dim wk3Rt2 As String
        Dim wk3Rt3 As String
        ' Declared as Long, so the Double results of the divisions below are rounded when stored,
        ' not truncated.
        Dim wk As Long

        ' Puts the form into edit-update mode and enables the input group and buttons before any
        ' field is filled.
        lbl_Kubun.Text = "編集更新"
        GroupBox1.Enabled = True
        Button1.Enabled = True
        Button5.Enabled = True

        ' Every read below uses ActiveRowIndex, so the row loaded is whichever row is active in
        ' the spread when the button is clicked.
        Dim sheet As FarPoint.Win.Spread.SheetView = FpSpread1.ActiveSheet

        txt_Name.Text = sheet.GetValue(sheet.ActiveRowIndex, 1)

        ' A column 2 value of "有" means all races, so the range is forced to 1R–12R and columns 3
        ' and 4 are ignored; any other value takes the range from those columns.
        If (sheet.GetValue(sheet.ActiveRowIndex, 2) = "有") Then
            CheckBox6.Checked = True
            cmb_Race1.Text = "1R"
            cmb_Race2.Text = "12R"
        Else
            CheckBox6.Checked = False
            cmb_Race1.Text = sheet.GetValue(sheet.ActiveRowIndex, 3)
            cmb_Race2.Text = sheet.GetValue(sheet.ActiveRowIndex, 4)
        End If

        wkMahou = sheet.GetValue(sheet.ActiveRowIndex, 6)

        ' Selection is set only on an exact item match. If no item equals the cell value,
        ' cmb_Mahou keeps whatever selection it already had.
        For idx = 0 To cmb_Mahou.Items.Count - 1

            If cmb_Mahou.Items.Item(idx) = wkMahou Then
                cmb_Mahou.SelectedIndex = idx
                Exit For
            End If
        Next idx

        ' Column 13 is stored in hundredths of the displayed amount. For example, 150000 divided
        ' by 100 gives 1500, shown as "1,500". A value such as 12345 gives 123.45, which is
        ' rounded to 123 when stored in the Long.
        wk = Val(sheet.GetValue(sheet.ActiveRowIndex, 13))
        wk = wk / 100
        txt_IniMoney.Text = String.Format("{0:###,##0}", wk)

        ' Column 14 uses the same divide-by-100 scale as column 13.
        wk = Val(sheet.GetValue(sheet.ActiveRowIndex, 14))
        wk = wk / 100
        txt_Profits.Text = String.Format("{0:###,##0}", wk)

        ' Column 15 is shown without scaling. The format inserts thousands separators and always
        ' prints at least one digit, so 0 shows as "0".
        txt_RukeiMoney.Text = String.Format("{0:###,##0}", Val(sheet.GetValue(sheet.ActiveRowIndex, 15)))
        wkCloseTime = sheet.GetValue(sheet.ActiveRowIndex, 5)

        ' Unlike the cmb_Mahou loop, this loop moves the selection on every pass. If nothing
        ' matches, the last item is left selected, and each assignment raises the combo's
        ' SelectedIndexChanged event.
        For idx = 0 To cmb_CloseTime.Items.Count - 1
            cmb_CloseTime.SelectedIndex = idx
            If cmb_CloseTime.SelectedItem = wkCloseTime Then
                Exit For
            End If
        Next idx

        ' Chooses the bet-type radio button from column 7. A value matching none of the eight
        ' cases leaves the radio buttons as they were.
        Select Case sheet.GetValue(sheet.ActiveRowIndex, 7)
            Case "単勝" : RadioButton16.Checked = True
            Case "複勝" : RadioButton15.Checked = True
            Case "ワイド" : RadioButton14.Checked = True
            Case "枠連" : RadioButton13.Checked = True
            Case "馬連" : RadioButton12.Checked = True
            Case "馬単" : RadioButton11.Checked = True
            Case "３連複" : RadioButton10.Checked = True
            Case "３連単" : RadioButton9.Checked = True
        End Select

        ' Column 8 picks between popularity mode ("人気") and horse-number mode, and relabels every
        ' pick caption to match. When the column holds anything other than "人気", number mode is
        ' selected.
        If (sheet.GetValue(sheet.ActiveRowIndex, 8) = "人気") Then
            RadioButton1.Checked = True
            RadioButton2.Checked = False
            labelTan.Text = "人気馬番"
            LabelFuku.Text = "人気馬番"
            LabelWIDE.Text = "人気馬番"
            LabelWAKU.Text = "人気枠番"
            LabelUMA.Text = "人気馬番"
            LabelUTAN.Text = "人気馬番"
            Label3ren.Text = "人気馬番"
            Label3Tan.Text = "人気馬番"
        Else
            RadioButton1.Checked = False
            RadioButton2.Checked = True
            labelTan.Text = "馬番"
            LabelFuku.Text = "馬番"
            LabelWIDE.Text = "馬番"
            LabelWAKU.Text = "馬番"
            LabelUMA.Text = "馬番"
            LabelUTAN.Text = "馬番"
            Label3ren.Text = "馬番"
            Label3Tan.Text = "馬番"
        End If

        ' Cleared so that a branch which does not read columns 10–12 compares against Nothing
        ' rather than a value left over from an earlier use.
        wkTan = Nothing
        wkFuku = Nothing
        wkWide = Nothing
        GroupBox4.Enabled = True
        GroupBox7.Enabled = True
        ' Second pass over column 7 that fills the pick combos for the chosen bet type. For 単勝 and
        ' 複勝, column 10 is read whatever column 9 says. For the other bet types, columns 10–12 are
        ' read only when column 9 is "有".
        Select Case sheet.GetValue(sheet.ActiveRowIndex, 7)
            Case "単勝"
                If (sheet.GetValue(sheet.ActiveRowIndex, 9) = "有") Then
                    CheckTAN.Checked = True
                Else
                    CheckTAN.Checked = False
                End If
                wkTan = sheet.GetValue(sheet.ActiveRowIndex, 10)
                ' Each pick loop walks the combo and stops on the first item whose babanName
                ' equals the stored text. With no match, the last item stays selected, and an
                ' empty combo is left untouched.
                For idx = 0 To cmb_Tan.Items.Count - 1
                    cmb_Tan.SelectedIndex = idx
                    ' SelectedItem is an Object. The implicit cast to ComboItemComboItemcmb_baban1
                    ' depends on every item in these combos being of that type.
                    Dim item As ComboItemComboItemcmb_baban1 = cmb_Tan.SelectedItem
                    If (wkTan = item.babanName) Then
                        Exit For
                    End If
                Next idx

            Case "複勝"
                If (sheet.GetValue(sheet.ActiveRowIndex, 9) = "有") Then
                    CheckFUKU.Checked = True
                Else
                    CheckFUKU.Checked = False
                End If
                wkTan = sheet.GetValue(sheet.ActiveRowIndex, 10)
                For idx = 0 To cmb_Fuku.Items.Count - 1
                    cmb_Fuku.SelectedIndex = idx
                    Dim item As ComboItemComboItemcmb_baban1 = cmb_Fuku.SelectedItem
                    If (wkTan = item.babanName) Then
                        Exit For
                    End If
                Next idx
            Case "ワイド"
                If (sheet.GetValue(sheet.ActiveRowIndex, 9) = "有") Then
                    CheckWIDE.Checked = True
                    ' Two-horse bets store their first pick in column 10 and their second in
                    ' column 11, and these go into the first and second combos in that order.
                    wkTan = sheet.GetValue(sheet.ActiveRowIndex, 10)
                    wkFuku = sheet.GetValue(sheet.ActiveRowIndex, 11)
                    For idx = 0 To cmb_Wide1.Items.Count - 1
                        cmb_Wide1.SelectedIndex = idx
                        Dim item As ComboItemComboItemcmb_baban1 = cmb_Wide1.SelectedItem
                        If (wkTan = item.babanName) Then
                            Exit For
                        End If
                    Next idx
                    For idx = 0 To cmb_Wide2.Items.Count - 1
                        cmb_Wide2.SelectedIndex = idx
                        Dim item As ComboItemComboItemcmb_baban1 = cmb_Wide2.SelectedItem
                        If (wkFuku = item.babanName) Then
                            Exit For
                        End If
                    Next idx
                Else
                    CheckWIDE.Checked = False
                    ' wkFuku is still Nothing at this point, and VB compares Nothing as an empty
                    ' string. The search therefore stops on an item whose babanName is empty, or
                    ' otherwise leaves the last item selected.
                    For idx = 0 To cmb_Wide1.Items.Count - 1
                        cmb_Wide1.SelectedIndex = idx
                        Dim item As ComboItemComboItemcmb_baban1 = cmb_Wide1.SelectedItem
                        If (wkFuku = item.babanName) Then
                            Exit For
                        End If
                    Next idx
                End If

            Case "枠連"
                If (sheet.GetValue(sheet.ActiveRowIndex, 9) = "有") Then
                    CheckWAKU.Checked = True
                    wkTan = sheet.GetValue(sheet.ActiveRowIndex, 10)
                    wkFuku = sheet.GetValue(sheet.ActiveRowIndex, 11)
                    For idx = 0 To cmb_WaKu1.Items.Count - 1
                        cmb_WaKu1.SelectedIndex = idx
                        Dim item As ComboItemComboItemcmb_baban1 = cmb_WaKu1.SelectedItem
                        If (wkTan = item.babanName) Then
                            Exit For
                        End If
                    Next idx
                    For idx = 0 To cmb_Waku2.Items.Count - 1
                        cmb_Waku2.SelectedIndex = idx
                        Dim item As ComboItemComboItemcmb_baban1 = cmb_Waku2.SelectedItem
                        If (wkFuku = item.babanName) Then
                            Exit For
                        End If
                    Next idx
                Else
                    CheckWAKU.Checked = False
                    For idx = 0 To cmb_WaKu1.Items.Count - 1
                        cmb_WaKu1.SelectedIndex = idx
                        Dim item As ComboItemComboItemcmb_baban1 = cmb_WaKu1.SelectedItem
                        If (wkTan = item.babanName) Then
                            Exit For
                        End If
                    Next idx
                End If
                ' Column 25 is read only for 枠連, 馬連 and 馬単, each of which maps it to its own check
                ' box.
                If (sheet.GetValue(sheet.ActiveRowIndex, 25) = "有") Then
                    CheckWAKUETC.Checked = True
                Else
                    CheckWAKUETC.Checked = False
                End If

            Case "馬連"
                If (sheet.GetValue(sheet.ActiveRowIndex, 9) = "有") Then
                    CheckUMA.Checked = True
                    wkTan = sheet.GetValue(sheet.ActiveRowIndex, 10)
                    wkFuku = sheet.GetValue(sheet.ActiveRowIndex, 11)
                    For idx = 0 To cmb_Uma1.Items.Count - 1
                        cmb_Uma1.SelectedIndex = idx
                        Dim item As ComboItemComboItemcmb_baban1 = cmb_Uma1.SelectedItem
                        If (wkTan = item.babanName) Then
                            Exit For
                        End If
                    Next idx
                    For idx = 0 To cmb_Uma2.Items.Count - 1
                        cmb_Uma2.SelectedIndex = idx
                        Dim item As ComboItemComboItemcmb_baban1 = cmb_Uma2.SelectedItem
                        If (wkFuku = item.babanName) Then
                            Exit For
                        End If
                    Next idx
                Else
                    CheckUMA.Checked = False
                    For idx = 0 To cmb_Uma1.Items.Count - 1
                        cmb_Uma1.SelectedIndex = idx
                        Dim item As ComboItemComboItemcmb_baban1 = cmb_Uma1.SelectedItem
                        If (wkTan = item.babanName) Then
                            Exit For
                        End If
                    Next idx
                End If

                If (sheet.GetValue(sheet.ActiveRowIndex, 25) = "有") Then
                    CheckUMAETC.Checked = True
                Else
                    CheckUMAETC.Checked = False
                End If

            Case "馬単"
                If (sheet.GetValue(sheet.ActiveRowIndex, 9) = "有") Then
                    CheckUT.Checked = True
                    wkTan = sheet.GetValue(sheet.ActiveRowIndex, 10)
                    wkFuku = sheet.GetValue(sheet.ActiveRowIndex, 11)
                    For idx = 0 To cmb_Utan1.Items.Count - 1
                        cmb_Utan1.SelectedIndex = idx
                        Dim item As ComboItemComboItemcmb_baban1 = cmb_Utan1.SelectedItem
                        If (wkTan = item.babanName) Then
                            Exit For
                        End If
                    Next idx
                    For idx = 0 To cmb_Utan2.Items.Count - 1
                        cmb_Utan2.SelectedIndex = idx
                        Dim item As ComboItemComboItemcmb_baban1 = cmb_Utan2.SelectedItem
                        If (wkFuku = item.babanName) Then
                            Exit For
                        End If
                    Next idx
                Else
                    CheckUT.Checked = False
                    For idx = 0 To cmb_Utan1.Items.Count - 1
                        cmb_Utan1.SelectedIndex = idx
                        Dim item As ComboItemComboItemcmb_baban1 = cmb_Utan1.SelectedItem
                        If (wkTan = item.babanName) Then
                            Exit For
                        End If
                    Next idx
                End If

                If (sheet.GetValue(sheet.ActiveRowIndex, 25) = "有") Then
                    CheckURETC.Checked = True
                Else
                    CheckURETC.Checked = False
                End If

            Case "３連複"
                If (sheet.GetValue(sheet.ActiveRowIndex, 9) = "有") Then
                    Check3R.Checked = True
                    wkTan = sheet.GetValue(sheet.ActiveRowIndex, 10)
                    wkFuku = sheet.GetValue(sheet.ActiveRowIndex, 11)
                    ' Three-horse bets also read column 12 for the third pick, which goes into the
                    ' third combo.
                    wkWide = sheet.GetValue(sheet.ActiveRowIndex, 12)
                    cmb_3Rfu1.SelectedIndex = 0
                    For idx = 0 To cmb_3Rfu1.Items.Count - 1
                        cmb_3Rfu1.SelectedIndex = idx
                        Dim item As ComboItemComboItemcmb_baban1 = cmb_3Rfu1.SelectedItem
                        If (wkTan = item.babanName) Then
                            Exit For
                        End If
                    Next idx
                    For idx = 0 To cmb_3Rfu2.Items.Count - 1
                        cmb_3Rfu2.SelectedIndex = idx
                        Dim item As ComboItemComboItemcmb_baban1 = cmb_3Rfu2.SelectedItem
                        If (wkFuku = item.babanName) Then
                            Exit For
                        End If
                    Next idx
                    For idx = 0 To cmb_3Rfu3.Items.Count - 1
                        cmb_3Rfu3.SelectedIndex = idx
                        Dim item As ComboItemComboItemcmb_baban1 = cmb_3Rfu3.SelectedItem
                        If (wkWide = item.babanName) Then
                            Exit For
                        End If
                    Next idx
                Else
                    Check3R.Checked = False
                    For idx = 0 To cmb_3Rfu1.Items.Count - 1
                        cmb_3Rfu1.SelectedIndex = idx
                        Dim item As ComboItemComboItemcmb_baban1 = cmb_3Rfu1.SelectedItem
                        If (wkTan = item.babanName) Then
                            Exit For
                        End If
                    Next idx
                    ' When column 9 is not "有", only the first combo is searched, and the second
                    ' and third are cleared to index -1 (no selection).
                    cmb_3Rfu2.SelectedIndex = -1
                    cmb_3Rfu3.SelectedIndex = -1
                End If

            Case "３連単"
                If (sheet.GetValue(sheet.ActiveRowIndex, 9) = "有") Then
                    Check3T.Checked = True
                    wkTan = sheet.GetValue(sheet.ActiveRowIndex, 10)
                    wkFuku = sheet.GetValue(sheet.ActiveRowIndex, 11)
                    wkWide = sheet.GetValue(sheet.ActiveRowIndex, 12)
                    cmb_3Rtan1.SelectedIndex = 0
                    For idx = 0 To cmb_3Rtan1.Items.Count - 1
                        cmb_3Rtan1.SelectedIndex = idx
                        Dim item As ComboItemComboItemcmb_baban1 = cmb_3Rtan1.SelectedItem
                        If (wkTan = item.babanName) Then
                            Exit For
                        End If
                    Next idx
                    For idx = 0 To cmb_3Rtan2.Items.Count - 1
                        cmb_3Rtan2.SelectedIndex = idx
                        Dim item As ComboItemComboItemcmb_baban1 = cmb_3Rtan2.SelectedItem
                        If (wkFuku = item.babanName) Then
                            Exit For
                        End If
                    Next idx
                    For idx = 0 To cmb_3Rtan3.Items.Count - 1
                        cmb_3Rtan3.SelectedIndex = idx
                        Dim item As ComboItemComboItemcmb_baban1 = cmb_3Rtan3.SelectedItem
                        If (wkWide = item.babanName) Then
                            Exit For
                        End If
                    Next idx
                Else
                    Check3T.Checked = False
                    For idx = 0 To cmb_3Rtan1.Items.Count - 1
                        cmb_3Rtan1.SelectedIndex = idx
                        Dim item As ComboItemComboItemcmb_baban1 = cmb_3Rtan1.SelectedItem
                        If (wkTan = item.babanName) Then
                            Exit For
                        End If
                    Next idx
                    ' Same clearing as the 3連複 branch: -1 leaves the second and third picks empty.
                    cmb_3Rtan2.SelectedIndex = -1
                    cmb_3Rtan3.SelectedIndex = -1
                End If
        End Select

        GroupBox4.Enabled = True
        GroupBox7.Enabled = True

        ' Column 17 is copied as raw text without the thousands formatting used for the other
        ' amounts. When the option is off, the text box is emptied.
        If (sheet.GetValue(sheet.ActiveRowIndex, 16) = "有") Then
            CheckBox1.Checked = True
            txt_LimtOz.Text = sheet.GetValue(sheet.ActiveRowIndex, 17)
        Else
            CheckBox1.Checked = False
            txt_LimtOz.Text = ""
        End If

        ' Columns 19 and 20 are a pair that shares one flag in column 18. Both are formatted with
        ' separators when the flag is "有" and both are cleared otherwise.
        If (sheet.GetValue(sheet.ActiveRowIndex, 18) = "有") Then
            CheckBox11.Checked = True
            txt_KaiMoney1.Text = String.Format("{0:###,##0}", Val(sheet.GetValue(sheet.ActiveRowIndex, 19)))
            txt_KaiMoney2.Text = String.Format("{0:###,##0}", Val(sheet.GetValue(sheet.ActiveRowIndex, 20)))
        Else
            CheckBox11.Checked = False
            txt_KaiMoney1.Text = ""
            txt_KaiMoney2.Text = ""
        End If

        ' Each optional limit follows the same pattern: a "有" flag column checks the box and fills
        ' the formatted amount from the next column, and anything else unchecks it and blanks the
        ' text. Column 24 holding 3000, for example, shows as "3,000".
        If (sheet.GetValue(sheet.ActiveRowIndex, 23) = "有") Then
            CheckBox13.Checked = True
            txt_lmtSon.Text = String.Format("{0:###,##0}", Val(sheet.GetValue(sheet.ActiveRowIndex, 24)))
        Else
            CheckBox13.Checked = False
            txt_lmtSon.Text = ""
        End If

        If (sheet.GetValue(sheet.ActiveRowIndex, 21) = "有") Then
            CheckBox12.Checked = True
            txt_LmtMouke.Text = String.Format("{0:###,##0}", Val(sheet.GetValue(sheet.ActiveRowIndex, 22)))
        Else
            CheckBox12.Checked = False
            txt_LmtMouke.Text = ""
        End If

        ' Column 26 "継続" selects RadioButton4, and column 27 then chooses between RadioButton5
        ' ("そのまま") and RadioButton6. Any other column 26 value checks RadioButton3 and leaves
        ' RadioButton5 and RadioButton6 as they were.
        If (sheet.GetValue(sheet.ActiveRowIndex, 26) = "継続") Then
            RadioButton3.Checked = False
            RadioButton4.Checked = True
            If (sheet.GetValue(sheet.ActiveRowIndex, 27) = "そのまま") Then
                RadioButton5.Checked = True
            Else
                RadioButton6.Checked = True
            End If
        Else
            RadioButton3.Checked = True
        End If

        ' Whatever the earlier loop matched, cmb_Mahou ends on index 2 and is disabled, so that
        ' choice cannot be changed while editing.
        cmb_Mahou.SelectedIndex = 2
        cmb_Mahou.Enabled = False

        ' This releases only the local reference. The sheet itself stays with FpSpread1.
        sheet = Nothing

    End Sub

    ''' <summary>
    ''' Validates the form and returns False on the first failed check, after showing a message and
    ''' moving focus to the control at fault. It returns True only when control reaches the last
    ''' line.
    ''' </summary>
    Private Function fnc_InputCheck() As Boolean

        ' Setting False first makes every Exit Function below return False without having to set
        ' it again.
        fnc_InputCheck = False

        ' Select Case True runs only the first case whose radio button is checked, in the order
        ' listed. If no bet type is checked, the pick checks are skipped entirely.
        Select Case True
            Case RadioButton16.Checked
                ' Only -1 (nothing chosen) fails; index 0 is the first pick (T1).
                If Val(cmb_Tan.SelectedIndex) < 0 Then
                    MessageBox.Show("指定されていません。")
                    cmb_Tan.Focus()
                    Exit Function
                End If
            Case RadioButton15.Checked
                If Val(cmb_Fuku.SelectedIndex) < 0 Then
                    MessageBox.Show("指定されていません。")
                    cmb_Fuku.Focus()
                    Exit Function
                End If

            ' The text-box checks apply only while the box is Visible, so a hidden box passes. Val
            ' reads the leading number, so "" gives 0 and fails, while "3" gives 3 and passes.
            Case RadioButton14.Checked
                If txt_Wide.Visible Then
                    If Val(txt_Wide.Text) < 1 Then
                        MessageBox.Show("指定されていません。")
                        txt_Wide.Focus()
                        Exit Function
                    End If
                End If
            Case RadioButton13.Checked
                If txt_Waku.Visible Then
                    If Val(txt_Waku.Text) < 1 Then
                        MessageBox.Show("指定されていません。")
                        txt_Waku.Focus()
                        Exit Function
                    End If
                End If
            Case RadioButton12.Checked
                If txt_Uma.Visible Then
                    If Val(txt_Uma.Text) < 1 Then
                        MessageBox.Show("指定されていません。")
                        txt_Uma.Focus()
                        Exit Function
                    End If
                End If
            Case RadioButton11.Checked
                If txt_UTAN.Visible Then
                    If Val(txt_UTAN.Text) < 1 Then
                        MessageBox.Show("指定されていません。")
                        txt_UTAN.Focus()
                        Exit Function
                    End If
                End If

            Case RadioButton10.Checked
                If txt_3RF.Visible Then
                    If Val(txt_3RF.Text) < 1 Then
                        MessageBox.Show("指定されていません。")
                        txt_3RF.Focus()
                        Exit Function
                    End If
                End If

            Case RadioButton9.Checked
                If txt_3Rt.Visible Then
                    If Val(txt_3Rt.Text) < 1 Then
                        MessageBox.Show("指定されていません。")
                        txt_3Rt.Focus()
                        Exit Function
                    End If
                End If
        End Select

        ' Val stops at the first comma, so "1,500" from the formatting in Button2_Click evaluates
        ' to 1. That still passes the below-1 test; only a blank box or a value under 1 fails.
        If CheckBox12.Checked Then
            If Val(txt_LmtMouke.Text) < 1 Then
                MessageBox.Show("利益金額が指定されていません。")
                txt_LmtMouke.Focus()
                Exit Function
            End If
        End If

        ' The loss-limit amount must also be at least 1 whenever CheckBox13 is ticked, using the
        ' same Val rule as the profit limit.
        If CheckBox13.Checked Then
            If Val(txt_lmtSon.Text) < 1 Then
                MessageBox.Show("損金額が指定されていません。")
                txt_lmtSon.Focus()
                Exit Function
            End If
        End If

        ' Fails only when neither the popularity mode nor the number mode button is checked.
        If (RadioButton1.Checked = False) Then
            If (RadioButton2.Checked = False) Then
                MessageBox.Show("指定されていません。")
                RadioButton1.Focus()
                fnc_InputCheck = False
                Exit Function
            End If
        End If

        fnc_InputCheck = True
    End Function


    Private Function fnc_InsertProc() As Boolean
    End Function
End Class
