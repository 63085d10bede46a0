Option Strict On
Option Explicit On


Namespace My

    ''' <summary>
    ''' The start: Splash is the main form; its timer opens EULA, EULA opens Main, and Main_Load
    ''' closes EULA and Splash, so the program ends only when every form is closed.
    ''' </summary>
    Partial Friend Class MyApplication

        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Doctor.Splash
        End Sub
    End Class
End Namespace
