' Handles a form's delete button and three check boxes. The delete path asks for confirmation and
' reads the condition number from the active spread row. It refuses if TT_Group still references
' that number; otherwise it deletes the TT_Condition row in a transaction and then removes the
' grid row. CheckOzsa only toggles whether cmb_OzSa is enabled. CheckTAN and CheckFUKU each
' rebuild their combo list with eighteen items prefixed F or T, depending on the box state.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class frm_condition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the condition shown in the spread's active row. The database delete must succeed
    ''' before the grid row is removed, so the grid and table stay in step. Every early exit still
    ''' runs the Finally block.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim sStrSQL As String = Nothing
        ' Created up front so the Finally block can always test its State, even when the user
        ' cancels before any query is opened.
        Dim RecodeSet As New ADODB.Recordset
        ' Set only between BeginTrans and CommitTrans, so the Catch block rolls back only when a
        ' transaction is actually open. For example, if the reference query fails, no transaction
        ' exists and no rollback is attempted.
        Dim bInTrans As Boolean = False

        Try

            ' Button2 is the default, so pressing Enter answers No and nothing is deleted.
            If MessageBox.Show("削除しますか?", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If

            With FpSpread1.ActiveSheet

                ' Column 0 of the active row holds the condition number. It is concatenated into
                ' the WHERE clause without quotes, so it is read as a numeric literal.
                sStrSQL = "SELECT * FROM TT_Group WHERE 条件NO = " & .GetValue(.ActiveRowIndex, 0)

                RecodeSet = New ADODB.Recordset
                ' A forward-only cursor is enough because only EOF and the first row's GroupName
                ' are read.
                RecodeSet.Open(sStrSQL, gCon, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockPessimistic)

                ' Any matching group row blocks the delete, and only the first group found is
                ' named in the message. Leaving here skips the transaction entirely, and Finally
                ' still closes the recordset.
                If (RecodeSet.EOF = False) Then
                    MessageBox.Show(RecodeSet.Fields("GroupName").Value & "グループで指定されているので削除できません。")
                    Exit Sub
                End If


                ' The transaction starts after the reference check, so a blocked delete never
                ' opens one.
                gCon.BeginTrans()
                bInTrans = True


                ' Removes every TT_Condition row with this condition number. The value is read
                ' from column 0 again, as in the reference query.
                sStrSQL = "DELETE FROM  TT_Condition WHERE 条件NO = " & .GetValue(.ActiveRowIndex, 0)
                gCon.Execute(sStrSQL)

                ' The flag is cleared right after the commit, so a later exception, such as one
                ' from the message box or row removal, does not attempt a rollback of a committed
                ' transaction.
                gCon.CommitTrans()
                bInTrans = False

                ' Column 1 of the same active row supplies the display text for the confirmation
                ' message. This runs before RemoveRows, which would shift the active row.
                MessageBox.Show(.GetValue(.ActiveRowIndex, 1) & "削除しました。")


                ' Removes one grid row at the active index only after the commit, so a failed
                ' delete leaves the grid unchanged.
                .RemoveRows(.ActiveRowIndex, 1)
            End With


        Catch ex As Exception
            ' Err.Description carries the message of the caught exception.
            MessageBox.Show(Err.Description)
            If bInTrans Then
                gCon.RollbackTrans()
            End If
        Finally
            ' Closed only when open: on the cancel path the recordset was never opened, and on the
            ' reference-found path it is still open.
            If RecodeSet.State <> ADODB.ObjectStateEnum.adStateClosed Then
                RecodeSet.Close()
            End If
        End Try

    End Sub

    Private Sub cmb_OzSa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_OzSa.SelectedIndexChanged


    End Sub

    ''' <summary>
    ''' Enables the OzSa list only while CheckOzsa is ticked.
    ''' </summary>
    Private Sub CheckOzsa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckOzsa.CheckedChanged

        If Me.CheckOzsa.Checked = True Then

            Me.cmb_OzSa.Enabled = True
        Else
            Me.cmb_OzSa.Enabled = False
        End If


    End Sub

    Private Sub CheckTAN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckTAN.CheckedChanged
        ' One variable is reused for each item. Every New creates a separate object, so each list
        ' entry is distinct.
        Dim obj As ComboItemComboItemcmb_baban1
        ' Checked fills the list with F1 to F18, and unchecked fills it with T1 to T18. The list
        ' therefore always holds exactly eighteen items after any toggle.
        If Me.CheckTAN.Checked = True Then

            ' Clearing first keeps repeated toggles from appending to the previous list. It also
            ' drops the current selection, so the user must choose again.
            Me.cmb_Tan.Items.Clear()

            obj = New ComboItemComboItemcmb_baban1("F1")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F2")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F3")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F4")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F5")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F6")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F7")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F8")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F9")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F10")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F11")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F12")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F13")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F14")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F15")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F16")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F17")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F18")
            Me.cmb_Tan.Items.Add(obj)


        Else

            ' Same rebuild as the checked branch, but with the T prefix. Clearing here likewise
            ' discards the F items and any selection.
            Me.cmb_Tan.Items.Clear()

            obj = New ComboItemComboItemcmb_baban1("T1")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T2")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T3")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T4")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T5")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T6")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T7")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T8")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T9")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T10")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T11")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T12")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T13")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T14")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T15")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T16")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T17")
            Me.cmb_Tan.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T18")
            Me.cmb_Tan.Items.Add(obj)
        End If


    End Sub

    ''' <summary>
    ''' Mirrors CheckTAN_CheckedChanged but with the mapping reversed: here unchecked gives the F
    ''' list and checked gives the T list.
    ''' </summary>
    Private Sub CheckFUKU_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckFUKU.CheckedChanged
        Dim obj As ComboItemComboItemcmb_baban1
        ' For example, unticking CheckFUKU loads F1 to F18 into cmb_Fuku, while unticking CheckTAN
        ' loads T1 to T18 into cmb_Tan.
        If Me.CheckFUKU.Checked = False Then

            ' The list is cleared before refilling, so cmb_Fuku holds only the eighteen items of
            ' the current state.
            Me.cmb_Fuku.Items.Clear()

            obj = New ComboItemComboItemcmb_baban1("F1")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F2")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F3")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F4")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F5")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F6")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F7")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F8")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F9")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F10")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F11")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F12")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F13")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F14")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F15")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F16")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F17")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("F18")
            Me.cmb_Fuku.Items.Add(obj)


        Else

            ' Checked state: the T1 to T18 list replaces whatever cmb_Fuku held before.
            Me.cmb_Fuku.Items.Clear()

            obj = New ComboItemComboItemcmb_baban1("T1")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T2")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T3")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T4")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T5")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T6")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T7")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T8")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T9")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T10")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T11")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T12")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T13")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T14")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T15")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T16")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T17")
            Me.cmb_Fuku.Items.Add(obj)

            obj = New ComboItemComboItemcmb_baban1("T18")
            Me.cmb_Fuku.Items.Add(obj)
        End If

    End Sub
End Class
