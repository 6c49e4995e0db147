' Closes the form in response to a click on Button1.
Option Explicit On 

Public Class frm_Oz

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
