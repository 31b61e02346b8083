' Runs a background countdown to the next scheduled auto-connect moment and opens the auto-connect
' dialog when that moment arrives. The worker reads the slash-separated times of day and the
' weekday flags from Var_Grobal, settles on one target date and time, and then polls once a second
' until that moment or until cancellation. Its only result is Var_Grobal.Var_AutoConnectAlarm,
' which the completion handler reads to decide whether to show FormAutoConnect.
Imports System.IO.Ports
Imports System.Net.WebRequestMethods
Imports System.Threading
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.SystemIcons
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    Private Sub bgWTimer_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgWTimer.DoWork
        Try
            Dim bm_Calculate As Boolean = True
            Dim base_calculate As String
            Dim TempDate As String
            Dim ConnectTimes() As String

            '--เช็คว่าตอนนี้ถึงตอน ทำงานรึยัง----
            ConnectTimes = Split(Var_Grobal.Var_AutoConnectTime, "/")
            If ConnectTimes.Length > 0 Then
                base_calculate = DateTime.Today.ToString("yyyy/MM/dd") & " " & ConnectTimes(0)
                TempDate = DateTime.Now.ToString("yyyy/MM/dd") & " "

                For t As Integer = 0 To ConnectTimes.Length - 1
                    ' The first listed time still ahead of now wins, so list order matters: with
                    ' 08:00/17:00 at 12:00, 08:00 gives a negative difference and 17:00 becomes
                    ' today's target.
                    If DateDiff(DateInterval.Second, DateTime.Now, CDate(TempDate & ConnectTimes(t))) > 0 Then
                        base_calculate = TempDate & ConnectTimes(t)
                        bm_Calculate = False
                        Exit For
                    End If
                Next
                ' No time is left today, so base_calculate still holds today's first listed time
                ' and must move to a later day.
                If bm_Calculate Then
                    ' --xay ว่าวันนี้ทำงานรึยัง--
                    If Var_Grobal.Var_AutoConnectDayofWeek(0) = True Then
                        base_calculate = DateAdd(DateInterval.Day, 1, CDate(base_calculate)).ToString("yyyy/MM/dd HH:mm")
                    Else
                        'หาวันที่จะให้ทำงาน
                        Dim WeekdayNo As Integer = 0
                        Dim bm_CalOK As Boolean = False
                        Dim temp_date As Date = DateAdd(DateInterval.Day, 1, CDate(base_calculate))
                        For loop_time As Integer = 1 To 7
                            ' Weekday with Sunday first returns 1 to 7, so flags 1 to 7 map Sunday
                            ' to Saturday, and flag 0 is handled separately above.
                            WeekdayNo = Weekday(temp_date, FirstDayOfWeek.Sunday)
                            If Var_Grobal.Var_AutoConnectDayofWeek(WeekdayNo) = True Then
                                base_calculate = temp_date.ToString("yyyy/MM/dd HH:mm")
                                bm_CalOK = True
                                Exit For
                            Else
                                temp_date = DateAdd(DateInterval.Day, 1, temp_date)
                            End If
                        Next
                        ' If no weekday flag is set within the seven days checked, the target
                        ' falls back to tomorrow.
                        If bm_CalOK = False Then
                            base_calculate = DateAdd(DateInterval.Day, 1, CDate(base_calculate)).ToString("yyyy/MM/dd HH:mm")
                        End If
                    End If

                End If
                Var_Grobal.Var_AutoConnectAlarm = False
                Do While True
                    ' Cancellation is checked only after each one-second sleep, so stopping the
                    ' worker can take up to a second.
                    If DateDiff(DateInterval.Second, DateTime.Now, CDate(base_calculate)) <= 0 Then
                        Var_Grobal.Var_AutoConnectAlarm = True
                        Exit Do
                    Else
                        Thread.Sleep(1000)
                        If bgWTimer.CancellationPending = True Then Exit Do
                    End If
                Loop
                '------END THREAD -----
            End If
        Catch ex As Exception
            ' A time that CDate cannot parse ends here with the alarm cleared, so no dialog opens.
            Var_Grobal.Var_AutoConnectAlarm = False
        End Try
    End Sub

    Private Sub bgWTimer_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWTimer.RunWorkerCompleted
        If Var_Grobal.Var_AutoConnectAlarm = True Then
            FormAutoConnect.ShowDialog()
        End If
    End Sub
End Class
