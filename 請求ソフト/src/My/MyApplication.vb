' Sets up the app as a single-instance, Windows-authenticated program that opens the login form
' first, saves the user's calendar name at startup and then forces the thread culture to Japanese.
Option Strict On
Option Explicit On

Namespace My
    Partial Friend Class MyApplication

        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = True
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            ' The process ends only after every open form closes, so closing the login form alone
            ' does not quit.
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = My.Forms.Frm_Login
        End Sub

        Private Sub MyApplication_Startup(ByVal sender As Object, _
            ByVal e As Microsoft.VisualBasic.ApplicationServices. _
            StartupEventArgs) Handles Me.Startup
            ' This is read before the culture change below, so it keeps the original culture's
            ' calendar name rather than the ja-JP one.
            Global.請求ソフト.Module1.DefaultCalendarName = System.Threading.Thread.CurrentThread. _
                CurrentCulture.DateTimeFormat.NativeCalendarName
            Dim ci As System.Globalization.CultureInfo = _
                System.Globalization.CultureInfo.GetCultureInfo("ja-JP")
            System.Threading.Thread.CurrentThread.CurrentCulture = ci
            System.Threading.Thread.CurrentThread.CurrentUICulture = ci
        End Sub

    End Class
End Namespace
