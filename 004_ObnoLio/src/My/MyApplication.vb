' Saves the thread's starting culture and picks a year culture from its calendar, switches the
' application to en-US, and restores the saved culture at shutdown.
Imports System.Threading

Namespace My
    Partial Class MyApplication
        Private Sub MyApplication_Startup(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup


            '===== Declare System Culture ======
            Var_ComCultureInfo = Thread.CurrentThread.CurrentCulture 'Declare a System Culture on the Grobal' 
            '====================
            If (Thread.CurrentThread.CurrentCulture.Calendar.GetYear(Now) > 2500) Then
                Var_Year = "th-TH"
            Else
                Var_Year = "en-US"
            End If

            ' This must come after the calendar check, which has to read the original culture
            ' before en-US replaces it.
            Application.ChangeCulture("en-US")
            Application.ChangeUICulture("en-US")

        End Sub

        Private Sub MyApplication_Shutdown(sender As Object, e As System.EventArgs) Handles Me.Shutdown
            Thread.CurrentThread.CurrentCulture = Var_ComCultureInfo
        End Sub
    End Class

End Namespace
