' Keeps the condition form's bet-type tabs in step with the bet-type radio buttons and switches
' dependent input groups on and off. When the user picks a tab, the handler checks that the radio
' button paired with that tab is checked. If it is not, it warns and moves the tab control to the
' page of whichever radio button is checked, which raises the same event again for that page. On
' an allowed tab, RadioButton1 decides whether the label reads 人気馬番 with its check box enabled, or
' 馬番 with the check box disabled. Two smaller handlers drive GroupBox6 from RadioButton3 and
' GroupBox2 from CheckBox6, and CheckBox6 also fills a full race range.
Option Strict Off
Option Explicit On

Partial Public Class frm_condition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' cmb_Race2 and cmb_Race1 hold the end and start of the race range as text such as 12R and 1R;
    ''' CheckBox6 overwrites both while it is checked.
    ''' </summary>
    Friend WithEvents cmb_Race2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_Race1 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' While checked, this box disables GroupBox2 and forces the race range to 1R through 12R.
    ''' </summary>
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The tab handler treats RadioButton16 as the bet type that allows the first tab and
    ''' RadioButton15 as the one that allows the second.
    ''' </summary>
    Friend WithEvents RadioButton15 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton16 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The tab handler enables CheckWAKU on the fourth tab when RadioButton1 is checked, and
    ''' disables it otherwise; cmb_WaKu1 and cmb_Waku2 are enabled in both cases.
    ''' </summary>
    Friend WithEvents CheckWAKU As System.Windows.Forms.CheckBox
    Friend WithEvents cmb_Waku2 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelWAKU As System.Windows.Forms.Label
    Friend WithEvents cmb_WaKu1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' CheckUMA follows the same rule as CheckWAKU, but on the fifth tab with cmb_Uma1 and
    ''' cmb_Uma2.
    ''' </summary>
    Friend WithEvents CheckUMA As System.Windows.Forms.CheckBox
    Friend WithEvents cmb_Uma2 As System.Windows.Forms.ComboBox

#Region "イベント処理"

    '★ タブコントロールの選択タブが変わるとき
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' SelectedIndex is zero-based, and cases 0 to 7 pair the tabs in order with RadioButton16
        ' down to RadioButton9. Any other index, including -1 when no tab is selected, matches no
        ' case and changes nothing.
        Select Case TabControl1.SelectedIndex
            Case 0 '単勝
                ' The first tab may stay open only if RadioButton16 is checked; otherwise the user
                ' is sent to the page that matches the checked bet type.
                If Not RadioButton16.Checked Then
                    System.Windows.Forms.MessageBox.Show("式別が違います,選択出来ません。", "警告", System.Windows.Forms.MessageBoxButtons.OK)

                    ' Select Case True takes the first checked button in the listed order.
                    ' Assigning SelectedTab raises SelectedIndexChanged again, so the nested call
                    ' sets up the target page. If none of the listed buttons is checked, the
                    ' warning still appears, the tab stays where the user put it, and no controls
                    ' are updated.
                    Select Case True
                        Case RadioButton15.Checked
                            TabControl1.SelectedTab = TabPage2
                            Exit Sub

                        Case RadioButton14.Checked
                            TabControl1.SelectedTab = TabPage3
                            Exit Sub

                        Case RadioButton13.Checked
                            TabControl1.SelectedTab = TabPage4
                            Exit Sub

                        Case RadioButton12.Checked
                            TabControl1.SelectedTab = TabPage5
                            Exit Sub

                        Case RadioButton11.Checked
                            TabControl1.SelectedTab = TabPage6
                            Exit Sub

                        Case RadioButton10.Checked
                            TabControl1.SelectedTab = TabPage7
                            Exit Sub

                        Case RadioButton9.Checked
                            TabControl1.SelectedTab = TabPage8
                            Exit Sub
                    End Select
                Else
                    ' The combo box is enabled in either mode, but CheckTAN can be used only in
                    ' the 人気馬番 mode. For example, with RadioButton16 and RadioButton1 both
                    ' checked, choosing the first tab sets the label to 人気馬番 and enables cmb_Tan
                    ' and CheckTAN.
                    If RadioButton1.Checked Then
                        labelTan.Text = "人気馬番"
                        cmb_Tan.Enabled = True
                        CheckTAN.Enabled = True
                    Else
                        labelTan.Text = "馬番"
                        cmb_Tan.Enabled = True
                        CheckTAN.Enabled = False
                    End If
                End If

            Case 1 '複勝
                ' Same guard for the second tab, which is paired with RadioButton15. Each case
                ' leaves its own radio button out of the redirect list, because that button is the
                ' one that passes the guard.
                If Not RadioButton15.Checked Then
                    System.Windows.Forms.MessageBox.Show("式別が違います,選択出来ません。", "警告", System.Windows.Forms.MessageBoxButtons.OK)

                    Select Case True
                        Case RadioButton16.Checked
                            TabControl1.SelectedTab = TabPage1
                            Exit Sub

                        Case RadioButton14.Checked
                            TabControl1.SelectedTab = TabPage3
                            Exit Sub

                        Case RadioButton13.Checked
                            TabControl1.SelectedTab = TabPage4
                            Exit Sub

                        Case RadioButton12.Checked
                            TabControl1.SelectedTab = TabPage5
                            Exit Sub

                        Case RadioButton11.Checked
                            TabControl1.SelectedTab = TabPage6
                            Exit Sub

                        Case RadioButton10.Checked
                            TabControl1.SelectedTab = TabPage7
                            Exit Sub

                        Case RadioButton9.Checked
                            TabControl1.SelectedTab = TabPage8
                            Exit Sub
                    End Select
                Else
                    ' Same label switch as on the first tab, applied to LabelFuku, cmb_Fuku and
                    ' CheckFUKU.
                    If RadioButton1.Checked Then
                        LabelFuku.Text = "人気馬番"
                        cmb_Fuku.Enabled = True
                        CheckFUKU.Enabled = True
                    Else
                        LabelFuku.Text = "馬番"
                        cmb_Fuku.Enabled = True
                        CheckFUKU.Enabled = False
                    End If
                End If

            Case 2
                ' The third tab is paired with RadioButton14 and uses the pair cmb_Wide1 and
                ' cmb_Wide2.
                If Not RadioButton14.Checked Then
                    System.Windows.Forms.MessageBox.Show("式別が違います,選択出来ません。", "警告", System.Windows.Forms.MessageBoxButtons.OK)

                    Select Case True
                        Case RadioButton16.Checked
                            TabControl1.SelectedTab = TabPage1
                            Exit Sub

                        Case RadioButton15.Checked
                            TabControl1.SelectedTab = TabPage2
                            Exit Sub

                        Case RadioButton13.Checked
                            TabControl1.SelectedTab = TabPage4
                            Exit Sub

                        Case RadioButton12.Checked
                            TabControl1.SelectedTab = TabPage5
                            Exit Sub

                        Case RadioButton11.Checked
                            TabControl1.SelectedTab = TabPage6
                            Exit Sub

                        Case RadioButton10.Checked
                            TabControl1.SelectedTab = TabPage7
                            Exit Sub

                        Case RadioButton9.Checked
                            TabControl1.SelectedTab = TabPage8
                            Exit Sub
                    End Select
                Else
                    ' Both wide combo boxes are enabled in either mode; only CheckWIDE depends on
                    ' RadioButton1.
                    If RadioButton1.Checked Then
                        LabelWIDE.Text = "人気馬番"
                        cmb_Wide1.Enabled = True
                        cmb_Wide2.Enabled = True
                        CheckWIDE.Enabled = True
                    Else
                        LabelWIDE.Text = "馬番"
                        cmb_Wide1.Enabled = True
                        cmb_Wide2.Enabled = True
                        CheckWIDE.Enabled = False
                    End If
                End If

            Case 3
                ' The fourth tab is paired with RadioButton13 and uses cmb_WaKu1 and cmb_Waku2.
                If Not RadioButton13.Checked Then
                    System.Windows.Forms.MessageBox.Show("式別が違います,選択出来ません。", "警告", System.Windows.Forms.MessageBoxButtons.OK)

                    Select Case True
                        Case RadioButton16.Checked
                            TabControl1.SelectedTab = TabPage1
                            Exit Sub

                        Case RadioButton15.Checked
                            TabControl1.SelectedTab = TabPage2
                            Exit Sub

                        Case RadioButton14.Checked
                            TabControl1.SelectedTab = TabPage3
                            Exit Sub

                        Case RadioButton12.Checked
                            TabControl1.SelectedTab = TabPage5
                            Exit Sub

                        Case RadioButton11.Checked
                            TabControl1.SelectedTab = TabPage6
                            Exit Sub

                        Case RadioButton10.Checked
                            TabControl1.SelectedTab = TabPage7
                            Exit Sub

                        Case RadioButton9.Checked
                            TabControl1.SelectedTab = TabPage8
                            Exit Sub
                    End Select
                Else
                    If RadioButton1.Checked Then
                        LabelWAKU.Text = "人気馬番"
                        cmb_WaKu1.Enabled = True
                        cmb_Waku2.Enabled = True
                        CheckWAKU.Enabled = True
                    Else
                        LabelWAKU.Text = "馬番"
                        cmb_WaKu1.Enabled = True
                        cmb_Waku2.Enabled = True
                        CheckWAKU.Enabled = False
                    End If
                End If

            Case 4 '馬連
                ' The fifth tab is paired with RadioButton12. For example, selecting index 4 while
                ' RadioButton10 is checked shows the warning, jumps to TabPage7, and the nested
                ' event then runs case 6 for that page.
                If Not RadioButton12.Checked Then
                    System.Windows.Forms.MessageBox.Show("式別が違います,選択出来ません。", "警告", System.Windows.Forms.MessageBoxButtons.OK)

                    Select Case True
                        Case RadioButton16.Checked
                            TabControl1.SelectedTab = TabPage1

                        Case RadioButton15.Checked
                            TabControl1.SelectedTab = TabPage2

                        Case RadioButton14.Checked
                            TabControl1.SelectedTab = TabPage3

                        Case RadioButton13.Checked
                            TabControl1.SelectedTab = TabPage4

                        Case RadioButton11.Checked
                            TabControl1.SelectedTab = TabPage6

                        Case RadioButton10.Checked
                            TabControl1.SelectedTab = TabPage7

                        Case RadioButton9.Checked
                            TabControl1.SelectedTab = TabPage8
                    End Select

                End If
                ' Sets the label, the two horse-number combo boxes and CheckUMA for this tab from
                ' RadioButton1, in the same pattern as the earlier tabs.
                If RadioButton1.Checked Then
                    LabelUMA.Text = "人気馬番"
                    cmb_Uma1.Enabled = True
                    cmb_Uma2.Enabled = True
                    CheckUMA.Enabled = True
                Else
                    LabelUMA.Text = "馬番"
                    cmb_Uma1.Enabled = True
                    cmb_Uma2.Enabled = True
                    CheckUMA.Enabled = False
                End If

            Case 5 '馬単
                ' The sixth tab is paired with RadioButton11 and uses cmb_Utan1 and cmb_Utan2.
                If Not RadioButton11.Checked Then
                    System.Windows.Forms.MessageBox.Show("式別が違います,選択出来ません。", "警告", System.Windows.Forms.MessageBoxButtons.OK)

                    Select Case True
                        Case RadioButton16.Checked
                            TabControl1.SelectedTab = TabPage1

                        Case RadioButton15.Checked
                            TabControl1.SelectedTab = TabPage2

                        Case RadioButton14.Checked
                            TabControl1.SelectedTab = TabPage3

                        Case RadioButton13.Checked
                            TabControl1.SelectedTab = TabPage4

                        Case RadioButton12.Checked
                            TabControl1.SelectedTab = TabPage5

                        Case RadioButton10.Checked
                            TabControl1.SelectedTab = TabPage7

                        Case RadioButton9.Checked
                            TabControl1.SelectedTab = TabPage8
                    End Select

                End If
                ' CheckUT is enabled in the 人気馬番 mode and disabled in the 馬番 mode; both combo
                ' boxes are enabled either way.
                If RadioButton1.Checked Then
                    LabelUTAN.Text = "人気馬番"
                    cmb_Utan1.Enabled = True
                    cmb_Utan2.Enabled = True
                    CheckUT.Enabled = True
                Else
                    LabelUTAN.Text = "馬番"
                    cmb_Utan1.Enabled = True
                    cmb_Utan2.Enabled = True
                    CheckUT.Enabled = False
                End If

            Case 6 '３連複
                ' The seventh tab is paired with RadioButton10. It takes three combo boxes instead
                ' of two.
                If Not RadioButton10.Checked Then
                    System.Windows.Forms.MessageBox.Show("式別が違います,選択出来ません。", "警告", System.Windows.Forms.MessageBoxButtons.OK)
                    Select Case True
                        Case RadioButton16.Checked
                            TabControl1.SelectedTab = TabPage1

                        Case RadioButton15.Checked
                            TabControl1.SelectedTab = TabPage2

                        Case RadioButton14.Checked
                            TabControl1.SelectedTab = TabPage3

                        Case RadioButton13.Checked
                            TabControl1.SelectedTab = TabPage4

                        Case RadioButton12.Checked
                            TabControl1.SelectedTab = TabPage5

                        Case RadioButton11.Checked
                            TabControl1.SelectedTab = TabPage6

                        Case RadioButton9.Checked
                            TabControl1.SelectedTab = TabPage8
                    End Select

                End If

                ' All three cmb_3Rfu boxes are enabled in both modes, while Check3R follows
                ' RadioButton1.
                If RadioButton1.Checked Then
                    Label3ren.Text = "人気馬番"
                    cmb_3Rfu1.Enabled = True
                    cmb_3Rfu2.Enabled = True
                    cmb_3Rfu3.Enabled = True
                    Check3R.Enabled = True
                Else
                    Label3ren.Text = "馬番"
                    cmb_3Rfu1.Enabled = True
                    cmb_3Rfu2.Enabled = True
                    cmb_3Rfu3.Enabled = True
                    Check3R.Enabled = False
                End If

            Case 7 '３連単
                ' The last tab is paired with RadioButton9, so its redirect list runs from
                ' RadioButton16 down to RadioButton10.
                If Not RadioButton9.Checked Then
                    System.Windows.Forms.MessageBox.Show("式別が違います,選択出来ません。", "警告", System.Windows.Forms.MessageBoxButtons.OK)
                    Select Case True
                        Case RadioButton16.Checked
                            TabControl1.SelectedTab = TabPage1

                        Case RadioButton15.Checked
                            TabControl1.SelectedTab = TabPage2

                        Case RadioButton14.Checked
                            TabControl1.SelectedTab = TabPage3

                        Case RadioButton13.Checked
                            TabControl1.SelectedTab = TabPage4

                        Case RadioButton12.Checked
                            TabControl1.SelectedTab = TabPage5

                        Case RadioButton11.Checked
                            TabControl1.SelectedTab = TabPage6

                        Case RadioButton10.Checked
                            TabControl1.SelectedTab = TabPage7

                    End Select
                End If

                ' Same three-box setup as the previous tab, using the cmb_3Rtan boxes, Label3Tan
                ' and Check3T.
                If RadioButton1.Checked Then
                    Label3Tan.Text = "人気馬番"
                    cmb_3Rtan1.Enabled = True
                    cmb_3Rtan2.Enabled = True
                    cmb_3Rtan3.Enabled = True
                    Check3T.Enabled = True
                Else
                    Label3Tan.Text = "馬番"
                    cmb_3Rtan1.Enabled = True
                    cmb_3Rtan2.Enabled = True
                    cmb_3Rtan3.Enabled = True
                    Check3T.Enabled = False
                End If
        End Select


    End Sub


    '----- 種類区分のラジオボタンをチェックされた時 -----
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        ' CheckedChanged fires both when RadioButton3 becomes checked and when it is cleared, so
        ' one of these branches runs every time the user moves to or away from it.
        If RadioButton3.Checked Then    '---- 当たり票のみの場合
            GroupBox6.Enabled = False
        Else
            GroupBox6.Enabled = True
            ' Whenever RadioButton3 is cleared, RadioButton5 is forced on, so an earlier choice
            ' among the buttons that share RadioButton5's group is replaced.
            RadioButton5.Checked = True
        End If
    End Sub
    '---- 種類区分の全選択チェックボックスをチェックされたとき ------------------
    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        ' Checking the box selects the whole race range by writing 1R and 12R into the two race
        ' combo boxes and disables GroupBox2.
        If CheckBox6.Checked Then
            GroupBox2.Enabled = False
            cmb_Race1.Text = "1R"
            cmb_Race2.Text = "12R"

        Else
            ' Clearing the box only re-enables GroupBox2; the 1R and 12R text stays until the user
            ' changes it.
            GroupBox2.Enabled = True
        End If

    End Sub
#End Region

End Class
