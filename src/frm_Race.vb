''' <summary>
''' Race form that refuses closes started by the user and is dismissed only by hiding it through
''' Button1, so the same instance can be shown again.
''' </summary>
Public Class frm_Race

    Private structRA As JVLink_Stluct.JV_RA_RACE()
    Private index(2, 11) As String
    Private Sub frm_Race_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Select Case e.CloseReason

            Case CloseReason.UserClosing

                MessageBox.Show("このボタンでフォームを閉じることは出来ません。")
                ' Setting Cancel keeps the form open; only the UserClosing reason is caught, so
                ' closes from Application.Exit or a Windows shutdown still go ahead.
                e.Cancel = True

                Exit Sub

        End Select

    End Sub
    Private Sub frm_Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Select Case e.CloseReason

            Case CloseReason.UserClosing

                MessageBox.Show("このボタンでメニューを終了することは出来ません。")
                e.Cancel = True

                Exit Sub

        End Select

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Hiding rather than closing keeps this form object and its fields alive for the next
        ' Show.
        Me.Hide()
    End Sub
End Class
