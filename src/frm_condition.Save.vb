' Saves one betting condition from the form into TT_Condition, then reloads the condition grid
' from the table. The save handler builds one INSERT by string concatenation. It appends one value
' per column in the exact order of the column list, taking each value from the radio buttons,
' check boxes, combos and text boxes, and numeric text goes through fnc_SqlNumber. In edit mode
' the selected grid row's record is deleted and re-inserted under the next free number, and
' TT_Group rows that pointed at the old number are moved to the new record. After either path the
' grid and the max-number label are rebuilt from the database and the mode label is cleared.
Imports ADODB

Partial Public Class frm_condition
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Handles the save button for both modes. Both branches emit the same 36-column INSERT. They
	''' differ in where the race-time, method and money values come from, and the edit branch adds a
	''' delete before the insert and a TT_Group re-link after it. Whichever branch runs, the code
	''' after End Select refreshes the grid and lbl_MaxNo, and the +1 numbering used by the next
	''' save depends on that refresh.
	''' </summary>
	Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        '新規登録の場合と編集更新を同じボタンで･･･条件も確かに新規登録より簡単
        Dim wRace As Integer
        Dim wSQL As String = Nothing
        ' One Recordset variable is reused for the ID lookup, the grid reload and the MAX query;
        ' each use opens it and closes it in turn.
        Dim tajireco As ADODB.Recordset
        ' wKiJin holds the one-character type prefix and wNum the number left after it; together
        ' they form the pair written into each 馬式n/馬番n column.
        Dim wNum As Integer
        Dim wKiJin As String
        ' The 条件NO of the grid row being edited, kept so that TT_Group rows still pointing at it
        ' can be moved after the record is re-inserted.
        Dim wgrconID As Integer
        tajireco = New ADODB.Recordset

        ' The label text picks the mode; text that matches neither case writes nothing and falls
        ' through to the grid refresh below.
        Select Case lbl_Kubun.Text
            Case "新規登録"
                ' Button2 is the default button, so pressing Enter answers No and nothing is
                ' saved.
                If MessageBox.Show("登録しますか?", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                ' Validation runs after the confirmation and before the transaction opens, so a
                ' failed check exits with nothing begun.
                If Not fnc_InputCheck() Then Exit Sub

                ' The transaction wraps only the single INSERT executed at the end of this branch.
                gCon.BeginTrans()
                '条件データを取得し新規に設定条件登録
                wSQL = "INSERT INTO TT_Condition (条件NO,条件名,全レース,StartRace,EndRace,オッズ取得TIMENO,オッズ取得時間,馬法定式,投票式別,馬番人気,他式別,馬式1,馬番1,馬式2,馬番2,馬式3,馬番3,式別変更,"
                wSQL = wSQL + "オッズ制限,OZLIMIT,初期金額,利益金額,累計損益金額,投票金額制限,投票金額制限1,投票金額制限2,利益終了,利益終了金額,損終了,損終了金額,"
                wSQL = wSQL + "的中後,継続そのまま,継続再設定,オッズ差,オッズ差値,登録日付) VALUES ("

                ' + binds tighter than &, so the number is computed before concatenation: with
                ' lbl_MaxNo showing 7 the new row gets 条件NO 8.
                wSQL = wSQL & Val(lbl_MaxNo.Text) + 1 & ","
                ' Single quotes in the name are doubled so the text stays inside its SQL string
                ' literal.
                wSQL = wSQL & "'" & Replace(txt_Name.Text, "'", "''") & "',"
                ' Booleans are written as bare Yes/No literals, not quoted strings.
                If CheckBox6.Checked = True Then
                    wSQL = wSQL & "Yes,"
                Else
                    wSQL = wSQL & "No,"
                End If
                wSQL = wSQL & "'" & Replace(cmb_Race1.Text, "'", "''") & "',"
                wSQL = wSQL & "'" & Replace(cmb_Race2.Text, "'", "''") & "',"
                ' In this branch the time number and the time text are always written as 0 and
                ' '0'; the edit branch takes them from cmb_CloseTime instead.
                wSQL = wSQL & 0 & ","
                wSQL = wSQL & "'" & 0 & "',"
                ' Here the method combo goes through fnc_SqlNumber and is written unquoted, so its
                ' text must parse as a number; the edit branch writes the same column as quoted
                ' text.
                wSQL = wSQL & fnc_SqlNumber(cmb_Mahou.Text) & ","

                '投票式別
                Select Case True
                    Case RadioButton16.Checked
                        wSQL = wSQL & "'単勝',"
                    Case RadioButton15.Checked
                        wSQL = wSQL & "'複勝',"
                    Case RadioButton14.Checked
                        wSQL = wSQL & "'ワイド',"
                    Case RadioButton13.Checked
                        wSQL = wSQL & "'枠連',"
                    Case RadioButton12.Checked
                        wSQL = wSQL & "'馬連',"
                    Case RadioButton11.Checked
                        wSQL = wSQL & "'馬単',"
                    Case RadioButton10.Checked
                        wSQL = wSQL & "'３連複',"
                    Case RadioButton9.Checked
                        wSQL = wSQL & "'３連単',"
                End Select

                'チェックボックス消去　ここをチェックした分の式別を変更する為のトリガー
                Select Case True
                    ' RadioButton1 writes 人気 and leaves the 他式別 check boxes as the user set them.
                    Case RadioButton1.Checked
                        wSQL = wSQL & "'人気',"
                    Case RadioButton2.Checked
                        wSQL = wSQL & "'馬番',"
                        ' In 馬番 mode the eight 他式別 check boxes are cleared before the next block
                        ' reads them. The flag written there is therefore No, and the single-combo
                        ' or fixed-letter paths are taken. This clearing must stay ahead of the
                        ' next Select, and it also changes what the form shows. The ETC boxes that
                        ' feed 式別変更 are not touched.
                        CheckTAN.Checked = False
                        CheckFUKU.Checked = False
                        CheckWIDE.Checked = False
                        CheckWAKU.Checked = False
                        CheckUMA.Checked = False
                        CheckUT.Checked = False
                        Check3T.Checked = False
                        Check3R.Checked = False
                End Select

                '式別変更投票式別による
                Select Case True
                    Case RadioButton16.Checked  '単勝
                        If CheckTAN.Checked = True Then
                            wSQL = wSQL & "Yes,"
                        Else
                            wSQL = wSQL & "No,"
                        End If
                        ' Substring(0, 1) needs a non-empty combo text; an empty text raises
                        ' ArgumentOutOfRangeException.
                        wKiJin = cmb_Tan.Text.Substring(0, 1)
                        ' Replace with count -1 removes every occurrence of the first character,
                        ' not only the leading one, and the remaining text is converted to Integer
                        ' on assignment. For a combo text "A12", wKiJin is "A" and wNum is 12. A
                        ' remainder that is empty or not numeric raises a conversion error.
                        wNum = Replace(cmb_Tan.Text, wKiJin, "", 1, -1)
                        wSQL = wSQL & "'" & wKiJin & "',"
                        wSQL = wSQL & "'" & wNum & "',"
                        ' 単勝 uses only the first pair, so pairs 2 and 3 are padded with '0'.
                        wSQL = wSQL & "'0','0',"
                        wSQL = wSQL & "'0','0',"
                        ' 式別変更 is always No for 単勝, and likewise for 複勝 below.
                        wSQL = wSQL & "No,"
                    Case RadioButton15.Checked  '複勝
                        If CheckFUKU.Checked = True Then
                            wSQL = wSQL & "Yes,"
                        Else
                            wSQL = wSQL & "No,"
                        End If
                        ' Same prefix/number split as for 単勝, applied to the 複勝 combo.
                        wKiJin = cmb_Fuku.Text.Substring(0, 1)
                        wNum = Replace(cmb_Fuku.Text, wKiJin, "", 1, -1)
                        wSQL = wSQL & "'" & wKiJin & "',"
                        wSQL = wSQL & "'" & wNum & "',"
                        wSQL = wSQL & "'0','0',"
                        wSQL = wSQL & "'0','0',"
                        wSQL = wSQL & "No,"
                    Case RadioButton14.Checked  'ワイド
                        If CheckWIDE.Checked = True Then
                            wSQL = wSQL & "Yes,"
                            ' With 他式別 checked, two combos supply pairs 1 and 2, and pair 3 is
                            ' padded.
                            wKiJin = cmb_Wide1.Text.Substring(0, 1)
                            wNum = Replace(cmb_Wide1.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wKiJin = cmb_Wide2.Text.Substring(0, 1)
                            wNum = Replace(cmb_Wide2.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wSQL = wSQL & "'0','0',"
                        Else
                            ' Without 他式別 the type is the fixed letter D and the number comes from
                            ' the text box through Val. Val reads leading digits and gives 0 for
                            ' non-numeric or empty text, and assigning its Double to Integer
                            ' rounds half to even, so 2.5 becomes 2.
                            wSQL = wSQL & "No,"
                            wKiJin = "D"
                            wNum = Val(txt_Wide.Text)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wSQL = wSQL & "'0','0',"
                            wSQL = wSQL & "'0','0',"
                        End If
                        ' 式別変更 is always No for ワイド.
                        wSQL = wSQL & "No,"
                    Case RadioButton13.Checked  '枠連
                        If CheckWAKU.Checked = True Then
                            wSQL = wSQL & "Yes,"
                            wKiJin = cmb_WaKu1.Text.Substring(0, 1)
                            wNum = Replace(cmb_WaKu1.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wKiJin = cmb_Waku2.Text.Substring(0, 1)
                            wNum = Replace(cmb_Waku2.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wSQL = wSQL & "'0','0',"
                        Else
                            wSQL = wSQL & "No,"
                            '枠連軸流し設定
                            wKiJin = "W"
                            ' The number for the W entry comes from txt_Waku through Val, so an
                            ' empty box is written as '0'.
                            wNum = Val(txt_Waku.Text)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wSQL = wSQL & "'0','0',"
                            wSQL = wSQL & "'0','0',"
                        End If
                        ' For 枠連, 馬連 and 馬単 the 式別変更 flag comes from a separate ETC check box,
                        ' which the 馬番 branch above leaves as it is.
                        If CheckWAKUETC.Checked = True Then
                            wSQL = wSQL & "Yes,"
                        Else
                            wSQL = wSQL & "No,"
                        End If
                    Case RadioButton12.Checked  '馬連
                        If CheckUMA.Checked = True Then
                            wSQL = wSQL & "Yes,"
                            wKiJin = cmb_Uma1.Text.Substring(0, 1)
                            wNum = Replace(cmb_Uma1.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wKiJin = cmb_Uma2.Text.Substring(0, 1)
                            wNum = Replace(cmb_Uma2.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wSQL = wSQL & "'0','0',"
                        Else
                            wSQL = wSQL & "No,"
                            ' 馬連 and 馬単 both use the letter U in this fallback, so the type letter
                            ' alone does not tell them apart; the 投票式別 column does.
                            wKiJin = "U"
                            wNum = Val(txt_Uma.Text)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wSQL = wSQL & "'0','0',"
                            wSQL = wSQL & "'0','0',"
                        End If
                        If CheckUMAETC.Checked = True Then
                            wSQL = wSQL & "Yes,"
                        Else
                            wSQL = wSQL & "No,"
                        End If
                    Case RadioButton11.Checked '馬単
                        If CheckUT.Checked = True Then
                            wSQL = wSQL & "Yes,"
                            wKiJin = cmb_Utan1.Text.Substring(0, 1)
                            wNum = Replace(cmb_Utan1.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wKiJin = cmb_Utan2.Text.Substring(0, 1)
                            wNum = Replace(cmb_Utan2.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wSQL = wSQL & "'0','0',"
                        Else
                            wSQL = wSQL & "No,"
                            wKiJin = "U"
                            wNum = Val(txt_UTAN.Text)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wSQL = wSQL & "'0','0',"
                            wSQL = wSQL & "'0','0',"
                        End If
                        If CheckURETC.Checked = True Then
                            wSQL = wSQL & "Yes,"
                        Else
                            wSQL = wSQL & "No,"
                        End If
                    ' When 他式別 is checked, the three-horse types fill all three pairs with no
                    ' padding, and 式別変更 is always No.
                    Case RadioButton10.Checked '３連複
                        If Check3R.Checked = True Then
                            wSQL = wSQL & "Yes,"
                            wKiJin = cmb_3Rfu1.Text.Substring(0, 1)
                            wNum = Replace(cmb_3Rfu1.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wKiJin = cmb_3Rfu2.Text.Substring(0, 1)
                            wNum = Replace(cmb_3Rfu2.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wKiJin = cmb_3Rfu3.Text.Substring(0, 1)
                            wNum = Replace(cmb_3Rfu3.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wSQL = wSQL & "No,"
                        Else
                            wSQL = wSQL & "No,"
                            ' Fallback letters: X here for 3連複 and Y below for 3連単, each writing
                            ' one pair and two padded pairs.
                            wKiJin = "X"
                            wNum = Val(txt_3RF.Text)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wSQL = wSQL & "'0','0',"
                            wSQL = wSQL & "'0','0',"
                            wSQL = wSQL & "No,"
                        End If
                    Case RadioButton9.Checked '３連単
                        If Check3T.Checked = True Then
                            wSQL = wSQL & "Yes,"
                            wKiJin = cmb_3Rtan1.Text.Substring(0, 1)
                            wNum = Replace(cmb_3Rtan1.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wKiJin = cmb_3Rtan2.Text.Substring(0, 1)
                            wNum = Replace(cmb_3Rtan2.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wKiJin = cmb_3Rtan3.Text.Substring(0, 1)
                            wNum = Replace(cmb_3Rtan3.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wSQL = wSQL & "No,"
                        Else
                            wSQL = wSQL & "No,"
                            wKiJin = "Y"
                            wNum = Val(txt_3Rt.Text)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wSQL = wSQL & "'0','0',"
                            wSQL = wSQL & "'0','0',"
                            wSQL = wSQL & "No,"
                        End If
                End Select
                'オッズ制限は最終的に制限値をLimtOzに格納しNULLは0として扱う
                If CheckBox1.Checked = True Then
                    wSQL = wSQL & "Yes,"
                    wSQL = wSQL & fnc_SqlNumber(txt_LimtOz.Text) & ","
                Else
                    wSQL = wSQL & "No,"
                    wSQL = wSQL & "0,"
                End If
                ' fnc_SqlNumber throws on empty text, so an empty money box is set to 0 first. The
                ' assignment also puts 0 into the box the user sees.
                If (txt_IniMoney.Text = "") Then
                    txt_IniMoney.Text = 0
                    ' Commas are stripped because fnc_SqlNumber accepts no group separators:
                    ' "1,000" becomes "1000".
                    wSQL = wSQL & fnc_SqlNumber(Replace(txt_IniMoney.Text, ",", "")) & ","
                Else
                    wSQL = wSQL & fnc_SqlNumber(Replace(txt_IniMoney.Text, ",", "")) & ","
                End If

                If (txt_Profits.Text = "") Then
                    txt_Profits.Text = 0
                    wSQL = wSQL & fnc_SqlNumber(Replace(txt_Profits.Text, ",", "")) & ","
                Else
                    wSQL = wSQL & fnc_SqlNumber(Replace(txt_Profits.Text, ",", "")) & ","
                End If

                ' txt_RukeiMoney gets no empty default, so it must hold a number in both branches.
                wSQL = wSQL & fnc_SqlNumber(Replace(txt_RukeiMoney.Text, ",", "")) & ","
                '投票金額制限 
                If CheckBox11.Checked = True Then
                    wSQL = wSQL & "Yes,"
                    wSQL = wSQL & fnc_SqlNumber(Replace(txt_KaiMoney1.Text, ",", "")) & ","
                    wSQL = wSQL & fnc_SqlNumber(Replace(txt_KaiMoney2.Text, ",", "")) & ","
                Else
                    wSQL = wSQL & "No,"
                    wSQL = wSQL & "0,"
                    wSQL = wSQL & "0,"
                End If
                '利益終了 
                If CheckBox12.Checked = True Then
                    wSQL = wSQL & "Yes,"
                    wSQL = wSQL & fnc_SqlNumber(Replace(txt_LmtMouke.Text, ",", "")) & ","
                Else
                    wSQL = wSQL & "No,"
                    wSQL = wSQL & "0,"
                End If
                '損終了 
                If CheckBox13.Checked = True Then
                    wSQL = wSQL & "Yes,"
                    wSQL = wSQL & fnc_SqlNumber(Replace(txt_lmtSon.Text, ",", "")) & ","
                Else
                    wSQL = wSQL & "No,"
                    wSQL = wSQL & "0,"
                End If
                ' These three radios set 的中後, 継続そのまま and 継続再設定 by position in the column list.
                ' RadioButton3 gives Yes,No,No, RadioButton5 gives No,Yes,No and RadioButton6
                ' gives No,No,Yes. Exactly one must be checked to keep the value count at 36.
                Select Case True
                    Case RadioButton3.Checked
                        wSQL = wSQL & "Yes," 'そのまま
                        wSQL = wSQL & "No," '再設定
                        wSQL = wSQL & "No,"
                    Case RadioButton5.Checked
                        wSQL = wSQL & "No," 'そのまま
                        wSQL = wSQL & "Yes," '再設定
                        wSQL = wSQL & "No,"
                    Case RadioButton6.Checked
                        wSQL = wSQL & "No," 'そのまま
                        wSQL = wSQL & "No," '再設定
                        wSQL = wSQL & "Yes,"
                End Select

                '0.2 14/01/13 変更 オッズ差　桁溢れ対策
                If CheckOzsa.Checked = True Then
                    wSQL = wSQL & "Yes,"
                    wSQL = wSQL & fnc_SqlNumber(cmb_OzSa.Text) & ","
                Else
                    wSQL = wSQL & "No,"
                    wSQL = wSQL & "0,"
                End If
                ' Today's date is turned into text using the current culture's date format and
                ' written quoted as 登録日付, which also closes the VALUES list.
                wSQL = wSQL & "'" & DateValue(Today.Date) & "')"
                ' The whole row reaches the database as one statement, which is committed straight
                ' away.
                Call gCon.Execute(wSQL)
                gCon.CommitTrans()
                MessageBox.Show(txt_Name.Text & "は正常に登録されました。")
            Case "編集更新"
                If MessageBox.Show("編集更新しますか?", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                If Not fnc_InputCheck() Then Exit Sub
                gCon.BeginTrans()

                ' Column 0 of the active grid row holds 条件NO, as the refresh below fills it. The
                ' same value drives the delete here and the TT_Group update further down.
                With FpSpread1.ActiveSheet
                    wgrconID = .GetValue(.ActiveRowIndex, 0)
                    wSQL = "DELETE FROM TT_Condition WHERE 条件NO = " & .GetValue(.ActiveRowIndex, 0)
                End With
                ' The old row is deleted inside the same transaction as the re-insert, so both are
                ' committed together.
                Call gCon.Execute(wSQL)
                wSQL = "INSERT INTO TT_Condition (条件NO,条件名,全レース,StartRace,EndRace,オッズ取得TIMENO,オッズ取得時間,馬法定式,投票式別,馬番人気,他式別,馬式1,馬番1,馬式2,馬番2,馬式3,馬番3,式別変更,"
                wSQL = wSQL + "オッズ制限,OZLIMIT,初期金額,利益金額,累計損益金額,投票金額制限,投票金額制限1,投票金額制限2,利益終了,利益終了金額,損終了,損終了金額,"
                wSQL = wSQL + "的中後,継続そのまま,継続再設定,オッズ差,オッズ差値,登録日付) VALUES ("

                ' An edit re-inserts under the next free number, not the old one. Editing 条件NO 3
                ' while lbl_MaxNo shows 7 deletes row 3 and inserts row 8, and TT_Group rows for 3
                ' are then moved to 8.
                wSQL = wSQL & Val(lbl_MaxNo.Text) + 1 & ","
                wSQL = wSQL & "'" & Replace(txt_Name.Text, "'", "''") & "',"
                If CheckBox6.Checked = True Then
                    wSQL = wSQL & "Yes,"
                Else
                    wSQL = wSQL & "No,"
                End If
                wSQL = wSQL & "'" & Replace(cmb_Race1.Text, "'", "''") & "',"
                wSQL = wSQL & "'" & Replace(cmb_Race2.Text, "'", "''") & "',"
                ' SelectedIndex is -1 when nothing is selected in cmb_CloseTime, and that -1 is
                ' written as the time number.
                wSQL = wSQL & cmb_CloseTime.SelectedIndex & ","
                wSQL = wSQL & "'" & Replace(cmb_CloseTime.Text, "'", "''") & "',"
                ' Written quoted as text here, unlike the new-registration branch, which parses it
                ' as a number.
                wSQL = wSQL & "'" & Replace(cmb_Mahou.Text, "'", "''") & "',"
                '投票式別
                Select Case True
                    Case RadioButton16.Checked
                        wSQL = wSQL & "'単勝',"
                    Case RadioButton15.Checked
                        wSQL = wSQL & "'複勝',"
                    Case RadioButton14.Checked
                        wSQL = wSQL & "'ワイド',"
                    Case RadioButton13.Checked
                        wSQL = wSQL & "'枠連',"
                    Case RadioButton12.Checked
                        wSQL = wSQL & "'馬連',"
                    Case RadioButton11.Checked
                        wSQL = wSQL & "'馬単',"
                    Case RadioButton10.Checked
                        wSQL = wSQL & "'３連複',"
                    Case RadioButton9.Checked
                        wSQL = wSQL & "'３連単',"
                End Select

                'チェックボックス消去　ここをチェックした分の式別を変更する為のトリガー
                Select Case True
                    Case RadioButton1.Checked
                        wSQL = wSQL & "'人気',"
                    Case RadioButton2.Checked
                        wSQL = wSQL & "'馬番',"
                        CheckTAN.Checked = False
                        CheckFUKU.Checked = False
                        CheckWIDE.Checked = False
                        CheckWAKU.Checked = False
                        CheckUMA.Checked = False
                        CheckUT.Checked = False
                        Check3T.Checked = False
                        Check3R.Checked = False
                End Select

                '式別変更投票式別による
                Select Case True
                    Case RadioButton16.Checked  '単勝
                        If CheckTAN.Checked = True Then
                            wSQL = wSQL & "Yes,"
                        Else
                            wSQL = wSQL & "No,"
                        End If
                        wKiJin = cmb_Tan.Text.Substring(0, 1)
                        wNum = Replace(cmb_Tan.Text, wKiJin, "", 1, -1)
                        wSQL = wSQL & "'" & wKiJin & "',"
                        wSQL = wSQL & "'" & wNum & "',"
                        wSQL = wSQL & "'0','0',"
                        wSQL = wSQL & "'0','0',"
                        wSQL = wSQL & "No,"
                    Case RadioButton15.Checked  '複勝
                        If CheckFUKU.Checked = True Then
                            wSQL = wSQL & "Yes,"
                        Else
                            wSQL = wSQL & "No,"
                        End If
                        wKiJin = cmb_Fuku.Text.Substring(0, 1)
                        wNum = Replace(cmb_Fuku.Text, wKiJin, "", 1, -1)
                        wSQL = wSQL & "'" & wKiJin & "',"
                        wSQL = wSQL & "'" & wNum & "',"
                        wSQL = wSQL & "'0','0',"
                        wSQL = wSQL & "'0','0',"
                        wSQL = wSQL & "No,"
                    Case RadioButton14.Checked  'ワイド
                        If CheckWIDE.Checked = True Then
                            wSQL = wSQL & "Yes,"
                            wKiJin = cmb_Wide1.Text.Substring(0, 1)
                            wNum = Replace(cmb_Wide1.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wKiJin = cmb_Wide2.Text.Substring(0, 1)
                            wNum = Replace(cmb_Wide2.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wSQL = wSQL & "'0','0',"
                        Else
                            wSQL = wSQL & "No,"
                            wKiJin = "D"
                            wNum = Val(txt_Wide.Text)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wSQL = wSQL & "'0','0',"
                            wSQL = wSQL & "'0','0',"
                        End If
                        wSQL = wSQL & "No,"
                    Case RadioButton13.Checked  '枠連
                        If CheckWAKU.Checked = True Then
                            wSQL = wSQL & "Yes,"
                            wKiJin = cmb_WaKu1.Text.Substring(0, 1)
                            wNum = Replace(cmb_WaKu1.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wKiJin = cmb_Waku2.Text.Substring(0, 1)
                            wNum = Replace(cmb_Waku2.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wSQL = wSQL & "'0','0',"
                        Else
                            wSQL = wSQL & "No,"
                            '枠連軸流し設定
                            wKiJin = "W"
                            wNum = Val(txt_Waku.Text)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wSQL = wSQL & "'0','0',"
                            wSQL = wSQL & "'0','0',"
                        End If
                        If CheckWAKUETC.Checked = True Then
                            wSQL = wSQL & "Yes,"
                        Else
                            wSQL = wSQL & "No,"
                        End If
                    Case RadioButton12.Checked  '馬連
                        If CheckUMA.Checked = True Then
                            wSQL = wSQL & "Yes,"
                            wKiJin = cmb_Uma1.Text.Substring(0, 1)
                            wNum = Replace(cmb_Uma1.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wKiJin = cmb_Uma2.Text.Substring(0, 1)
                            wNum = Replace(cmb_Uma2.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wSQL = wSQL & "'0','0',"
                        Else
                            wSQL = wSQL & "No,"
                            wKiJin = "U"
                            wNum = Val(txt_Uma.Text)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wSQL = wSQL & "'0','0',"
                            wSQL = wSQL & "'0','0',"
                        End If
                        If CheckUMAETC.Checked = True Then
                            wSQL = wSQL & "Yes,"
                        Else
                            wSQL = wSQL & "No,"
                        End If
                    Case RadioButton11.Checked '馬単
                        If CheckUT.Checked = True Then
                            wSQL = wSQL & "Yes,"
                            wKiJin = cmb_Utan1.Text.Substring(0, 1)
                            wNum = Replace(cmb_Utan1.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wKiJin = cmb_Utan2.Text.Substring(0, 1)
                            wNum = Replace(cmb_Utan2.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wSQL = wSQL & "'0','0',"
                        Else
                            wSQL = wSQL & "No,"
                            wKiJin = "U"
                            wNum = Val(txt_UTAN.Text)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wSQL = wSQL & "'0','0',"
                            wSQL = wSQL & "'0','0',"
                        End If
                        If CheckURETC.Checked = True Then
                            wSQL = wSQL & "Yes,"
                        Else
                            wSQL = wSQL & "No,"
                        End If
                    Case RadioButton10.Checked '３連複
                        If Check3R.Checked = True Then
                            wSQL = wSQL & "Yes,"
                            wKiJin = cmb_3Rfu1.Text.Substring(0, 1)
                            wNum = Replace(cmb_3Rfu1.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wKiJin = cmb_3Rfu2.Text.Substring(0, 1)
                            wNum = Replace(cmb_3Rfu2.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wKiJin = cmb_3Rfu3.Text.Substring(0, 1)
                            wNum = Replace(cmb_3Rfu3.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wSQL = wSQL & "No,"
                        Else
                            wSQL = wSQL & "No,"
                            wKiJin = "X"
                            wNum = Val(txt_3RF.Text)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wSQL = wSQL & "'0','0',"
                            wSQL = wSQL & "'0','0',"
                            wSQL = wSQL & "No,"
                        End If
                    Case RadioButton9.Checked '３連単
                        If Check3T.Checked = True Then
                            wSQL = wSQL & "Yes,"
                            wKiJin = cmb_3Rtan1.Text.Substring(0, 1)
                            wNum = Replace(cmb_3Rtan1.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wKiJin = cmb_3Rtan2.Text.Substring(0, 1)
                            wNum = Replace(cmb_3Rtan2.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wKiJin = cmb_3Rtan3.Text.Substring(0, 1)
                            wNum = Replace(cmb_3Rtan3.Text, wKiJin, "", 1, -1)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wSQL = wSQL & "No,"
                        Else
                            wSQL = wSQL & "No,"
                            wKiJin = "Y"
                            wNum = Val(txt_3Rt.Text)
                            wSQL = wSQL & "'" & wKiJin & "',"
                            wSQL = wSQL & "'" & wNum & "',"
                            wSQL = wSQL & "'0','0',"
                            wSQL = wSQL & "'0','0',"
                            wSQL = wSQL & "No,"
                        End If
                End Select
                'オッズ制限は最終的に制限値をLimtOzに格納しNULLは0として扱う
                If CheckBox1.Checked = True Then
                    wSQL = wSQL & "Yes,"
                    wSQL = wSQL & fnc_SqlNumber(txt_LimtOz.Text) & ","
                Else
                    wSQL = wSQL & "No,"
                    wSQL = wSQL & "0,"
                End If
                ' Unlike the new-registration branch, empty money boxes are not defaulted here, so
                ' all three must hold numbers or fnc_SqlNumber throws.
                wSQL = wSQL & fnc_SqlNumber(Replace(txt_IniMoney.Text, ",", "")) & ","
                wSQL = wSQL & fnc_SqlNumber(Replace(txt_Profits.Text, ",", "")) & ","
                wSQL = wSQL & fnc_SqlNumber(Replace(txt_RukeiMoney.Text, ",", "")) & ","
                '投票金額制限 
                If CheckBox11.Checked = True Then
                    wSQL = wSQL & "Yes,"
                    wSQL = wSQL & fnc_SqlNumber(Replace(txt_KaiMoney1.Text, ",", "")) & ","
                    wSQL = wSQL & fnc_SqlNumber(Replace(txt_KaiMoney2.Text, ",", "")) & ","
                Else
                    wSQL = wSQL & "No,"
                    wSQL = wSQL & "0,"
                    wSQL = wSQL & "0,"
                End If
                '利益終了 
                If CheckBox12.Checked = True Then
                    wSQL = wSQL & "Yes,"
                    wSQL = wSQL & fnc_SqlNumber(Replace(txt_LmtMouke.Text, ",", "")) & ","
                Else
                    wSQL = wSQL & "No,"
                    wSQL = wSQL & "0,"
                End If
                '損終了 
                If CheckBox13.Checked = True Then
                    wSQL = wSQL & "Yes,"
                    wSQL = wSQL & fnc_SqlNumber(Replace(txt_lmtSon.Text, ",", "")) & ","
                Else
                    wSQL = wSQL & "No,"
                    wSQL = wSQL & "0,"
                End If
                Select Case True
                    Case RadioButton3.Checked
                        wSQL = wSQL & "Yes," 'そのまま
                        wSQL = wSQL & "No," '再設定
                        wSQL = wSQL & "No,"
                    Case RadioButton5.Checked
                        wSQL = wSQL & "No," 'そのまま
                        wSQL = wSQL & "Yes," '再設定
                        wSQL = wSQL & "No,"
                    Case RadioButton6.Checked
                        wSQL = wSQL & "No," 'そのまま
                        wSQL = wSQL & "No," '再設定
                        wSQL = wSQL & "Yes,"
                End Select
                'オッズ差　桁溢れ対策
                If CheckOzsa.Checked = True Then
                    wSQL = wSQL & "Yes,"
                    wSQL = wSQL & fnc_SqlNumber(cmb_OzSa.Text) & ","
                Else
                    wSQL = wSQL & "No,"
                    wSQL = wSQL & "0,"
                End If
                wSQL = wSQL & "'" & DateValue(Today.Date) & "')"
                Call gCon.Execute(wSQL)
                gCon.CommitTrans()


                ' Condition_ID is not in the INSERT column list, so the table supplies it, and it
                ' is read back by name. If several rows share the name, the first row returned by
                ' the forward-only cursor is used.
                wSQL = "SELECT Condition_ID FROM TT_Condition WHERE 条件名 = '" & Replace(txt_Name.Text, "'", "''") & "'"
                tajireco = New ADODB.Recordset
                tajireco.Open(wSQL, gCon, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockPessimistic)

                ' The group update runs in its own transaction, after the condition insert has
                ' been committed.
                gCon.BeginTrans()
                ' Field 0 is Condition_ID, the only column selected.
                wRace = tajireco(0).Value
                tajireco.Close()
                ' Every TT_Group row linked to the old 条件NO is moved to the new Condition_ID and
                ' number. The +1 reproduces the number used in the INSERT, because lbl_MaxNo has
                ' not been refreshed yet.
                wSQL = "Update  TT_Group SET Condition_ID = " & wRace & ",条件NO= " & Val(lbl_MaxNo.Text) + 1 & " WHERE 条件NO= " & wgrconID
                Call gCon.Execute(wSQL)
                gCon.CommitTrans()

                MessageBox.Show("更新しました。", "", MessageBoxButtons.OK)
                ' DoEvents lets pending window messages run after the dialog closes and before the
                ' grid reload starts.
                System.Windows.Forms.Application.DoEvents()
        End Select
        ' The save button is disabled after either branch, and the end of the refresh disables it
        ' again.
        Button5.Enabled = False

        '条件テーブル抽出データ何時もながら少しキモい　テーブルは何処までフォーマットしていいか
        wSQL = "SELECT * FROM TT_Condition"
        tajireco = New ADODB.Recordset
        tajireco.Open(wSQL, gCon, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockPessimistic)

        With Me.FpSpread1.ActiveSheet
            ' The rows are cleared first, so an empty table leaves an empty grid. Button2 and
            ' Button3 are enabled only inside the loop, so they keep their previous state when no
            ' row exists.
            .RowCount = 0
            Do Until tajireco.EOF = True
                Button2.Enabled = True
                Button3.Enabled = True
                .RowCount = .RowCount + 1
                ' Each record adds one row and fills its columns by fixed index. Column 0 must
                ' stay 条件NO, because the edit branch reads the selected record's number from
                ' there.
                .SetValue(.RowCount - 1, 0, tajireco.Fields("条件NO").Value)
                .SetValue(.RowCount - 1, 1, tajireco.Fields("条件名").Value)
                If tajireco.Fields("全レース").Value = True Then
                    .SetValue(.RowCount - 1, 2, "有")
                Else
                    .SetValue(.RowCount - 1, 2, "無")
                End If
                .SetValue(.RowCount - 1, 3, tajireco.Fields("StartRace").Value)
                .SetValue(.RowCount - 1, 4, tajireco.Fields("EndRace").Value)
                .SetValue(.RowCount - 1, 5, tajireco.Fields("オッズ取得時間").Value)
                .SetValue(.RowCount - 1, 6, tajireco.Fields("馬法定式").Value)
                .SetValue(.RowCount - 1, 7, tajireco.Fields("投票式別").Value)
                .SetValue(.RowCount - 1, 8, tajireco.Fields("馬番人気").Value)
                ' A null 初期金額 is shown as 100, and a stored value is shown multiplied by 100, so a
                ' stored 5 appears as 500.
                If IsDBNull(tajireco.Fields("初期金額").Value) = True Then
                    .SetValue(.RowCount - 1, 13, 100)
                Else
                    .SetValue(.RowCount - 1, 13, tajireco.Fields("初期金額").Value * 100)
                End If
                If tajireco.Fields("他式別").Value = True Then
                    .SetValue(.RowCount - 1, 9, "有")
                Else
                    .SetValue(.RowCount - 1, 9, "無")
                End If
                ' Type and number joined, and 利益金額 in column 14, as frm_condition_Load fills them
                ' for the edit branch.
                .SetValue(.RowCount - 1, 10, tajireco.Fields("馬式1").Value & tajireco.Fields("馬番1").Value)
                .SetValue(.RowCount - 1, 11, tajireco.Fields("馬式2").Value & tajireco.Fields("馬番2").Value)
                .SetValue(.RowCount - 1, 12, tajireco.Fields("馬式3").Value & tajireco.Fields("馬番3").Value)
                ' 利益金額 is scaled the same way as 初期金額, so a stored 3 shows as 300.
                .SetValue(.RowCount - 1, 14, tajireco.Fields("利益金額").Value * 100)

                If tajireco.Fields("オッズ制限").Value = True Then
                    .SetValue(.RowCount - 1, 16, "有")
                Else
                    .SetValue(.RowCount - 1, 16, "無")
                End If
                ' OZLIMIT is shown with one decimal place: a stored 12 becomes "12.0", and a null
                ' becomes "0.0".
                If IsDBNull(tajireco.Fields("OZLIMIT").Value) = True Then
                    .SetValue(.RowCount - 1, 17, String.Format("{0:0.0}", 0))
                Else
                    .SetValue(.RowCount - 1, 17, String.Format("{0:0.0}", Val(tajireco.Fields("OZLIMIT").Value)))
                End If
                ' When a flag is off, the amount columns show 0 whatever amounts are stored.
                If tajireco.Fields("投票金額制限").Value = True Then
                    .SetValue(.RowCount - 1, 18, "有")
                    .SetValue(.RowCount - 1, 19, tajireco.Fields("投票金額制限1").Value)
                    .SetValue(.RowCount - 1, 20, tajireco.Fields("投票金額制限2").Value)
                Else
                    .SetValue(.RowCount - 1, 18, "無")
                    .SetValue(.RowCount - 1, 19, 0)
                    .SetValue(.RowCount - 1, 20, 0)
                End If
                If tajireco.Fields("利益終了").Value = True Then
                    .SetValue(.RowCount - 1, 21, "有")
                    .SetValue(.RowCount - 1, 22, tajireco.Fields("利益終了金額").Value)
                Else
                    .SetValue(.RowCount - 1, 21, "無")
                    .SetValue(.RowCount - 1, 22, 0)
                End If
                If tajireco.Fields("損終了").Value = True Then
                    .SetValue(.RowCount - 1, 23, "有")
                    .SetValue(.RowCount - 1, 24, tajireco.Fields("損終了金額").Value)
                Else
                    .SetValue(.RowCount - 1, 23, "無")
                    .SetValue(.RowCount - 1, 24, 0)
                End If

                '25　式別変更
                If tajireco.Fields("式別変更").Value = True Then
                    .SetValue(.RowCount - 1, 25, "有")
                Else
                    .SetValue(.RowCount - 1, 25, "無")
                End If
                ' 的中後 True shows 終了; any other value shows 継続.
                If tajireco.Fields("的中後").Value = True Then
                    .SetValue(.RowCount - 1, 26, "終了")
                Else
                    .SetValue(.RowCount - 1, 26, "継続")
                End If
                ' Columns 27 and 28 hold either the label text or an empty string.
                If tajireco.Fields("継続そのまま").Value = True Then
                    .SetValue(.RowCount - 1, 27, "そのまま")
                Else
                    .SetValue(.RowCount - 1, 27, "")
                End If
                If tajireco.Fields("継続再設定").Value = True Then
                    .SetValue(.RowCount - 1, 28, "再設定")
                Else
                    .SetValue(.RowCount - 1, 28, "")
                End If
                tajireco.MoveNext()
                ' DoEvents on each record keeps the form repainting during a long load. It also
                ' lets other events, including clicks, be handled before the loop finishes.
                System.Windows.Forms.Application.DoEvents()
            Loop
        End With
        ' The same Recordset object is closed here and then reopened for the MAX query.
        tajireco.Close()

        '最大番号取得処理
        wSQL = "SELECT MAX(条件NO) FROM TT_Condition"
        ' The largest 条件NO goes into lbl_MaxNo, and both insert paths use it plus one. With a
        ' maximum of 7 the label shows 7 and the next save uses 8.
        tajireco.Open(wSQL, gCon, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        If tajireco(0).Value Is Nothing Then
            lbl_MaxNo.Text = 0
        Else
            lbl_MaxNo.Text = tajireco(0).Value

        End If
        tajireco.Close()

        ' With the mode label cleared, a later run of this handler takes neither branch until the
        ' label is set again.
        lbl_Kubun.Text = ""
        Button5.Enabled = False
        Button1.Enabled = False

    End Sub

    ''' <summary>
    ''' Turns a number typed as text into an invariant-culture numeric literal for the SQL string.
    ''' NumberStyles.Float allows surrounding spaces, a leading sign, a decimal point and an
    ''' exponent, but no thousands separators, which is why callers strip commas first. Decimal
    ''' keeps the written scale, so "1.50" comes back as "1.50" and "1e3" as "1000". Empty or
    ''' non-numeric text throws FormatException, and the save stops at that point.
    ''' </summary>
    Private Function fnc_SqlNumber(ByVal pText As String) As String
        Return Decimal.Parse(pText, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
