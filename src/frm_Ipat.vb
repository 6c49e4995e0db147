''' <summary>
''' Fills four text boxes with IPAT login values from the current user's JraJvGetString registry key
''' on load, passing the password and PARS values through fnc_Unprotect first; Button1 just closes
''' the form.
''' </summary>
Public Class frm_Ipat

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub frm_Ipat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A missing value falls back to the empty-string default, and CStr turns a missing key's
        ' Nothing into an empty string.
        Me.txt_INET.Text = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_NETID", ""))
        Me.txt_KBANGO.Text = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_KBANGO", ""))
        Me.txt_PassNo.Text = fnc_Unprotect(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_PassNo", ""))
        Me.txt_PARS.Text = fnc_Unprotect(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\JraJvGetString", "IPATGO_PARS", ""))
    End Sub
End Class

Public Structure IpatLogin
    Dim InetID As String
    Dim UserNo As String
    Dim PassNo As String
    Dim ParsNo As String
End Structure
