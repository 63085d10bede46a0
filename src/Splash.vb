''' <summary>
''' Writes "none" to Family.txt when the file is missing. On the first timer tick it stops and
''' disposes the timer for good, then shows EULA.
''' </summary>
Public Class Splash

    Private Sub tmrSplash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSplash.Tick
        tmrSplash.Stop()
        tmrSplash.Dispose()
        EULA.Show()

    End Sub

    Private Sub Splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' SurH opens this file with FileMode.Open, which throws if the file is absent.
        If Not System.IO.File.Exists("Family.txt") Then
            Dim fs As New System.IO.FileStream("Family.txt", IO.FileMode.Create, IO.FileAccess.Write)
            Dim sr As New System.IO.StreamWriter(fs)
            sr.Write("none")
            sr.Close()
        End If
    End Sub
End Class
