' Imports employees and their clock punches from a password-protected Access file into the
' application database, using two BackgroundWorkers. Both import buttons build the same Jet OLEDB
' connection string from the path and password boxes and pass it to a worker as its argument. The
' worker reads the source rows and inserts them one by one through SytaToDatabase. After each row
' it reports an object array, which the ProgressChanged handler reads by fixed index to move the
' progress bar and append a line to the status box. The Completed handler then prints the final
' counts or the error the worker rethrew.
Imports System
Imports System.Data
Imports System.Text
Imports System.Data.OleDb
Public Class FormDelegateMDB
    ''' <summary>
    ''' Filled by GetTable2 with the USERINFO rows of the Access file.
    ''' </summary>
    Private DT_Att2000Uinfo As System.Data.DataTable
    Private DT_Att2000UinfoFlag As Boolean
    ''' <summary>
    ''' Filled by GetTable with ALL_Department rows. Only the first row is ever read, and it
    ''' supplies the default department and company.
    ''' </summary>
    Private DT_FirstDept As System.Data.DataTable
    ''' <summary>
    ''' The department rows are read only while this flag is False after GetTable returns.
    ''' </summary>
    Private DT_FirstDeptFlag As Boolean

    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click
        ' The path box changes only when the dialog is confirmed, so cancelling keeps the earlier
        ' path.
        If OFD1.ShowDialog = DialogResult.OK Then
            txtFilePath.Text = OFD1.FileName()
        End If
    End Sub

    Private Sub btnSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSync.Click
        pgStatus.Value = 0
        ' The path and password are placed into the string exactly as typed. The same string is
        ' built in btnAtt_Click.
        Dim strCon As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                            "Data Source=" & txtFilePath.Text & ";Jet OLEDB:Database Password=" & txtPassWord.Text & ";"
        lblStatus.Text = "Checking"
        ' RunWorkerAsync raises InvalidOperationException if bgUser is still busy, so a second
        ' click during an import is rejected.
        bgUser.RunWorkerAsync(strCon)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

#Region " Create Users From Att2000 "

    ''' <summary>
    ''' Runs on the worker thread and reads no controls, only e.Argument. Every employee is created
    ''' under the first department found, and each row's outcome is reported as it goes.
    ''' </summary>
    Private Sub bgUser_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgUser.DoWork
        Dim AC_Number As Integer
        Dim defDepID As Integer
        Dim defComID As Integer
        Dim AddOK As Boolean = False
        Dim AddedCount As Integer, FailedCount As Integer
        Dim total As Integer = 0
        ' Slots: 0 total rows, 1 added, 2 failed, 3 badge number, 4 SSN, 5 name, 6 whether this
        ' row was added. Both handlers read these positions.
        Dim sResult(6) As Object
        Dim strOleDbCon As String
        Dim SSN As String = ""
        Dim Name As String = ""
        Dim strTitle As String = ""

        strOleDbCon = CType(e.Argument, String)

        '--------------------
        Try

            ' get first department
            If SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Department", "ORDER BY Depart_ID ASC", DT_FirstDept, DT_FirstDeptFlag) Then
                If Not DT_FirstDeptFlag Then
                    ' Exit For at the end of the body stops this loop after one pass. Only the
                    ' department with the lowest Depart_ID is used.
                    For Each objDataRow As DataRow In DT_FirstDept.Rows
                        defDepID = objDataRow("Depart_ID")
                        defComID = objDataRow("Company_ID")
                        ' get all employee from att2000 
                        If SytaToDatabase.QuerySelectCommand.GetTable2(strOleDbCon, "*", "USERINFO", "ORDER BY USERID ASC", DT_Att2000Uinfo, DT_Att2000UinfoFlag) Then
                            total = DT_Att2000Uinfo.Rows.Count
                            FailedCount = 0
                            AddedCount = 0
                            For Each dtRow2 As DataRow In DT_Att2000Uinfo.Rows
                                Try
                                    AddOK = False
                                    AC_Number = dtRow2("Badgenumber")
                                    ' When SSN is null, the badge number stands in. The attendance
                                    ' import uses the same rule, so its punches carry the same key
                                    ' the employee was created with.
                                    SSN = IIf(IsDBNull(dtRow2("SSN")), dtRow2("Badgenumber"), dtRow2("SSN"))
                                    Name = IIf(IsDBNull(dtRow2("Name")), dtRow2("Badgenumber"), dtRow2("Name"))
                                    ' Only the first 8 characters are kept for the title, e.g.
                                    ' "Alexander" gives "Alexande", while "Tom" stays "Tom".
                                    If (Len(Name) > 8) Then
                                        strTitle = Mid(Name, 1, 8)
                                    Else
                                        strTitle = Name
                                    End If
                                    If SytaToDatabase.QueryAllEmployee.AddNewEmployee(AC_Number, SSN, Name, defDepID, defComID, strTitle, "-1", 0, 0, 1, "1:0:0", 0, True) Then
                                        AddedCount = AddedCount + 1
                                        AddOK = True
                                    Else
                                        FailedCount = FailedCount + 1
                                        AddOK = False
                                    End If
                                Catch ex As Exception
                                    FailedCount = FailedCount + 1
                                    AddOK = False
                                End Try
                                ' The same array object is filled again for every row before it is
                                ' reported.
                                sResult(0) = total
                                sResult(1) = AddedCount
                                sResult(2) = FailedCount
                                sResult(3) = AC_Number
                                sResult(4) = SSN
                                sResult(5) = Name
                                sResult(6) = AddOK
                                ' AddedCount + FailedCount is the number of rows handled so far, so
                                ' it never exceeds total, which becomes the progress bar Maximum.
                                bgUser.ReportProgress(AddedCount + FailedCount, sResult)
                                ' Returning here leaves e.Result unset. RunWorkerCompleted then
                                ' finds Nothing and prints no summary.
                                If bgUser.CancellationPending Then Return
                            Next
                        Else
                            Throw New Exception(LangText("Connection failed"))
                        End If
                        Exit For
                    Next
                End If
                ' If the department flag was True, nothing was stored in sResult, so every slot is
                ' Nothing and the summary shows empty counts.
                e.Result = sResult
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub bgUser_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgUser.ProgressChanged
        ' Maximum is set before Value so that Value never exceeds it. For example, row 3 of 10
        ' sets Maximum 10, then Value 3.
        pgStatus.Maximum = e.UserState(0) ' total
        pgStatus.Value = e.ProgressPercentage
        ' UserState is an Object indexed late-bound, so it must be the seven-slot array built in
        ' bgUser_DoWork.
        lblStatus.Text &= " Status = " & e.UserState(6) & " >> Mid = " & e.UserState(3) & " SN = " & e.UserState(4) & " Name = " & e.UserState(5) & vbCrLf
    End Sub

    Private Sub bgUser_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgUser.RunWorkerCompleted
        ' DoWork rethrows its exceptions, so a failed import arrives here with e.Error set.
        If e.Error IsNot Nothing Then
            lblStatus.Text &= "Import user failed : " & e.Error.Message
            Return
        End If
        Dim AllResults() As Object = e.Result
        ' A Nothing result means the worker returned early or GetTable reported failure.
        If AllResults Is Nothing Then Return
        lblStatus.Text &= "Import user completed : All=" & AllResults(0) & " New=" & AllResults(1) & " Error=" & AllResults(2)
    End Sub

    '--------------------------------------------
    ' THIS ROUTINE ENSURE THAT THE CURSOR ALWAYS IN VIEW
    Private Sub lblStatus_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblStatus.TextChanged
        ' Scrolling only starts once there is a second line. Moving the caret to the end keeps the
        ' newest status line visible.
        If lblStatus.Lines.Length > 1 Then
            lblStatus.SelectionStart = lblStatus.Text.Length
            lblStatus.ScrollToCaret()
        End If
    End Sub

#End Region

#Region " Create Time and Attendance from Att2000"

    ''' <summary>
    ''' Reads every punch joined to its user and adds each one to the attendance store under the
    ''' employee's SSN or badge number. A running count is reported as in the user import.
    ''' </summary>
    Private Sub bgAtt_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgAtt.DoWork
        Dim io_time As Date
        Dim InOutMode As Integer
        Dim io_type As String
        Dim InOutType As Integer
        Dim io_verify As Integer
        Dim fcCheckInOutDT As System.Data.DataTable = Nothing
        Dim flagcheck As Boolean
        Dim AddedCount As Integer, FailedCount As Integer, total As Integer
        Dim strOleDbCon As String
        Dim AddOK As Boolean = False
        Dim sResult(5) As Object
        Dim DisplayStr As String

        strOleDbCon = CType(e.Argument, String)

        '--------------------
        Try
            Dim sBulSql As New StringBuilder()
            ' The inner join drops punches whose USERID has no USERINFO row, and it supplies the
            ' SSN and Badgenumber columns read below.
            sBulSql.Append("CHECKINOUT inner join USERINFO ")
            sBulSql.Append("on CHECKINOUT.USERID=USERINFO.USERID")
            If SytaToDatabase.QuerySelectCommand.GetTable2(strOleDbCon, "*", sBulSql.ToString(), "ORDER By CHECKINOUT.USERID ASC", fcCheckInOutDT, flagcheck) Then
                total = fcCheckInOutDT.Rows.Count
                FailedCount = 0
                AddedCount = 0
                DisplayStr = ""
                For Each dtRow2 As DataRow In fcCheckInOutDT.Rows
                    Try
                        ' This is the same key rule as bgUser_DoWork, so a punch matches the
                        ' employee created from the same user row.
                        DisplayStr = IIf(IsDBNull(dtRow2("SSN")), dtRow2("Badgenumber"), dtRow2("SSN"))
                        io_time = dtRow2("CHECKTIME")
                        io_verify = dtRow2("VERIFYCODE")
                        io_type = dtRow2("CHECKTYPE")
                        ' Any CHECKTYPE other than "I" or "O" leaves InOutMode as the previous row
                        ' set it, or 0 on the first row.
                        If io_type = "I" Then
                            InOutMode = 0
                        ElseIf io_type = "O" Then
                            InOutMode = 1
                        End If
                        InOutType = 0
                        ' The label "Access Database" is passed with each punch as its last
                        ' argument.
                        If SytaToDatabase.QueryATTInOut.AddNew(DisplayStr, io_time, io_verify, InOutMode, InOutType, "Access Database") Then
                            AddedCount = AddedCount + 1
                            AddOK = True
                        Else
                            FailedCount = FailedCount + 1
                            AddOK = False
                        End If
                    Catch ex As Exception
                        FailedCount = FailedCount + 1
                        AddOK = False
                    End Try

                    sResult(0) = total
                    sResult(1) = AddedCount
                    sResult(2) = FailedCount
                    sResult(3) = DisplayStr
                    ' If this row failed before CHECKTIME was read, io_time still holds the
                    ' previous row's time, and so does this field.
                    sResult(4) = io_time.ToString("dd/MM/yyyy HH:mm:ss")
                    sResult(5) = AddOK
                    bgAtt.ReportProgress(AddedCount + FailedCount, sResult)
                    If bgAtt.CancellationPending Then Return
                Next
                ' Only the last row's array is returned. RunWorkerCompleted reads just its three
                ' counters.
                e.Result = sResult
            Else
                ' A failed read of the joined tables becomes e.Error in bgAtt_RunWorkerCompleted.
                Throw New Exception(LangText("Connection failed"))
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub


    Private Sub bgAtt_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgAtt.ProgressChanged
        pgStatus.Maximum = e.UserState(0) 'Total
        pgStatus.Value = e.ProgressPercentage
        ' This reads slots 3 to 5 of the six-slot array from bgAtt_DoWork, whose layout differs
        ' from the user import's.
        lblStatus.Text &= " Status = " & e.UserState(5) & " >> SN = " & e.UserState(3) & "  Date = " & e.UserState(4) & vbCrLf
    End Sub

    Private Sub bgAtt_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgAtt.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            lblStatus.Text &= "Import Time Attendance failed : " & e.Error.Message
            Return
        End If
        Dim AllResults() As Object = e.Result
        ' A Nothing result means the loop ended through the cancellation check.
        If AllResults Is Nothing Then Return
        lblStatus.Text &= "Import Time Attendance completed : All=" & AllResults(0) & " New=" & AllResults(1) & " Error=" & AllResults(2)
    End Sub

    Private Sub btnAtt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtt.Click
        pgStatus.Value = 0
        Dim strCon As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                            "Data Source=" & txtFilePath.Text & ";Jet OLEDB:Database Password=" & txtPassWord.Text & ";"
        lblStatus.Text = "Checking"
        ' This uses its own worker, so it can run while bgUser is busy, and both append to the
        ' same status box.
        bgAtt.RunWorkerAsync(strCon)
    End Sub

#End Region

    Private Sub FormDelegateMDB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clearing the path and password at load means each import needs a file chosen in this
        ' session.
        lblStatus.Text = ""
        txtFilePath.Text = ""
        txtPassWord.Text = ""

    End Sub

End Class
