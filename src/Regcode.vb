' Compares the entered text with a fixed code; on a match it enables Main's buttons and stores the
' no-limit use value.
Imports System.Data.OleDb
Public Class Regcode
    Private reg As New regcheck
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If tbReg.Text = "REGISTRATION_CODE" Then
            MsgBox("Correct. Thank you")
            Main.enablebuttons()
            reg.regcode()
        Else
            MsgBox("Incorrect. Sorry, please contact support@helpdesk.example for help")
        End If
        Me.Close()
    End Sub
End Class
