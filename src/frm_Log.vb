''' <summary>
''' Form whose Button2 hides it rather than closing it, so the same instance is kept and can be
''' shown again.
''' </summary>
Public Class frm_Log

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Hide()
    End Sub
End Class
