''' <summary>
''' Windows form whose button click hides it rather than closing it, so this instance stays alive.
''' </summary>
Public Class frm_PAY

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Hide()
    End Sub
End Class
