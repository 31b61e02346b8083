' Shows the progress and result of a background read of device users on whichever of two forms
' FormNameView names, and starts a background save of users. Progress events clamp the reported
' value to ViewMaxValue and show it as a percentage. The completion handler fills that form's grid
' from DT_ViewUser and then resets the progress bar. SaveUserInfo packs connection details into an
' array, picks a control object by fingerprint type and hands the array to bwSaveUser.
' FormNameView, ViewMaxValue and DT_ViewUser must be set before the workers raise events.
Imports ObnoLio.ConvertDataType
Imports zkemkeeper
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports ObnoLio.SytaToFpDevice

Namespace SytaToFpDevice
Partial Module DeviceUser

    ''' <summary>
    ''' ProgressPercentage is treated as a count out of ViewMaxValue, not as a percent. For example,
    ''' with ViewMaxValue 200 and progress 50, the bar shows 50 and the label shows "25%".
    ''' </summary>
    Private Sub bwViewUser_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwViewUser.ProgressChanged
        If FormNameView = "FormUserMc2Pc" Then
            FormUserMc2Pc.LblStatusPrefix.Text = LangText("Downloading")
            FormUserMc2Pc.PgStatus.Maximum = ViewMaxValue
            ' Setting a ProgressBar Value above its Maximum throws, so a count past ViewMaxValue
            ' is clamped and the label is fixed at 100%.
            If e.ProgressPercentage > ViewMaxValue Then
                FormUserMc2Pc.PgStatus.Value = ViewMaxValue
                FormUserMc2Pc.LblStatusSuffix.Text = (ViewMaxValue / ViewMaxValue * 100).ToString("##0") & "%"
            Else
                FormUserMc2Pc.PgStatus.Value = e.ProgressPercentage
                FormUserMc2Pc.LblStatusSuffix.Text = (e.ProgressPercentage / ViewMaxValue * 100).ToString("##0") & "%"
            End If
        ElseIf FormNameView = "FormUserPc2Mc" Then
            ' This branch mirrors the one above on the other form. A FormNameView matching neither
            ' name updates nothing.
            FormUserPc2Mc.LblStatusPrefix.Text = LangText("Downloading")
            FormUserPc2Mc.PgStatus.Maximum = ViewMaxValue
            If e.ProgressPercentage > ViewMaxValue Then
                FormUserPc2Mc.PgStatus.Value = ViewMaxValue
                FormUserPc2Mc.LblStatusSuffix.Text = (ViewMaxValue / ViewMaxValue * 100).ToString("##0") & "%"
            Else
                FormUserPc2Mc.PgStatus.Value = e.ProgressPercentage
                FormUserPc2Mc.LblStatusSuffix.Text = (e.ProgressPercentage / ViewMaxValue * 100).ToString("##0") & "%"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the grid only after the worker has finished, on the UI thread. Any failure clears the
    ''' grid and shows the message.
    ''' </summary>
    Private Sub bwViewUser_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwViewUser.RunWorkerCompleted
        Try
            ' An error that DoWork passed on (a drive file that does not read) goes to the Catch.
            If e.Error IsNot Nothing Then Throw e.Error
            If FormNameView = "FormUserMc2Pc" Then
                FormUserMc2Pc.dgvViewMcUser.Rows.Clear()
                Dim DgvRows As New DataGridViewRow
                Dim DgvCellTickCheckBox As New DataGridViewCheckBoxCell
                Dim DgvCellTickSN As New DataGridViewTextBoxCell
                Dim DgvCellMcName As New DataGridViewTextBoxCell
                Dim DgvCellFp As New DataGridViewTextBoxCell
                Dim DgvCellPW As New DataGridViewCheckBoxCell
                Dim DgvCellCR As New DataGridViewCheckBoxCell

                For Each DR As DataRow In DT_ViewUser.Rows
                    ' A new row and new cells are made on each pass, because a cell can belong to
                    ' only one row.
                    DgvRows = New DataGridViewRow
                    DgvCellTickCheckBox = New DataGridViewCheckBoxCell
                    DgvCellTickSN = New DataGridViewTextBoxCell
                    DgvCellMcName = New DataGridViewTextBoxCell
                    DgvCellFp = New DataGridViewTextBoxCell
                    DgvCellPW = New DataGridViewCheckBoxCell
                    DgvCellCR = New DataGridViewCheckBoxCell

                    DgvCellTickCheckBox.Value = DR("ViewUserTick")
                    DgvCellTickSN.Value = DR("ViewUserSN")
                    DgvCellMcName.Value = DR("ViewUserMcName")
                    DgvCellFp.Value = DR("ViewUserFp")
                    ' The stored Pw and Cr values are converted with CInt, then passed through
                    ' GetBoolean to give the checkbox values.
                    DgvCellPW.Value = GetBoolean(CInt(DR("ViewUserPw")))
                    DgvCellCR.Value = GetBoolean(CInt(DR("ViewUserCr")))

                    ' The order of these Adds fixes the column positions 0 to 5, which the indexed
                    ' styling below relies on.
                    DgvRows.Cells.Add(DgvCellTickCheckBox)
                    DgvRows.Cells.Add(DgvCellTickSN)
                    DgvRows.Cells.Add(DgvCellMcName)
                    DgvRows.Cells.Add(DgvCellFp)
                    DgvRows.Cells.Add(DgvCellPW)
                    DgvRows.Cells.Add(DgvCellCR)

                    ' A nonzero privilege highlights cells 3 to 5 (fingerprint, PW, CR) in yellow.
                    If CInt(DR("ViewUserPriv")) <> 0 Then
                        DgvRows.Cells(3).Style.BackColor = Color.Yellow
                        DgvRows.Cells(4).Style.BackColor = Color.Yellow
                        DgvRows.Cells(5).Style.BackColor = Color.Yellow
                    End If
                    ' A row starts as not in the database, shown red and ticked. It is reset to
                    ' white and unticked when an employee's Emp_McId equals the row's serial
                    ' number; for example, SN 15 matches Emp_McId 15.
                    DgvRows.Cells(0).Style.BackColor = Color.Red
                    DgvRows.Cells(0).Value = True

                    For Each DREMP As DataRow In FormUserMc2Pc.DT_EmpTable.Rows
                        If DREMP("Emp_McId") = DR("ViewUserSN") Then ' in database
                            DgvRows.Cells(0).Style.BackColor = Color.White
                            DgvRows.Cells(0).Value = False
                            Exit For
                        End If
                    Next

                    FormUserMc2Pc.dgvViewMcUser.Rows.Add(DgvRows)
                Next
                ' ViewMaxValue is shown here as the number of users read.
                FormUserMc2Pc.LblStatusPrefix.Text = LangText("Download successfully") & " ( " & ViewMaxValue & " )"
                ' The bar is reset and hidden so the next run starts from zero.
                FormUserMc2Pc.PgStatus.Maximum = 100
                FormUserMc2Pc.PgStatus.Value = 0
                FormUserMc2Pc.LblStatusSuffix.Text = ""
                FormUserMc2Pc.PgStatus.Visible = False
                FormUserMc2Pc.Cursor = Cursors.Default

            ElseIf FormNameView = "FormUserPc2Mc" Then
                FormUserPc2Mc.dgvViewMcUser.Rows.Clear()
                ' This form gets plain rows built from value arrays, with no privilege colouring
                ' and no database check.
                For Each DR As DataRow In DT_ViewUser.Rows
                    Dim values As Object() = {DR("ViewUserTick"), DR("ViewUserSN"), DR("ViewUserMcName"), DR("ViewUserFp"), GetBoolean(CInt(DR("ViewUserPw"))), GetBoolean(CInt(DR("ViewUserCr")))}
                    FormUserPc2Mc.dgvViewMcUser.Rows.Add(values)
                Next
                FormUserPc2Mc.LblStatusPrefix.Text = LangText("Download successfully") & " ( " & ViewMaxValue & " )"
                FormUserPc2Mc.PgStatus.Maximum = 100
                FormUserPc2Mc.PgStatus.Value = 0
                FormUserPc2Mc.LblStatusSuffix.Text = ""
                FormUserPc2Mc.PgStatus.Visible = False
                FormUserPc2Mc.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            ' The grid is cleared so that no partly built list remains after an error.
            If FormNameView = "FormUserMc2Pc" Then
                FormUserMc2Pc.dgvViewMcUser.Rows.Clear()
                FormUserMc2Pc.PgStatus.Visible = False
                FormUserMc2Pc.Cursor = Cursors.Default
            ElseIf FormNameView = "FormUserPc2Mc" Then
                FormUserPc2Mc.dgvViewMcUser.Rows.Clear()
                FormUserPc2Mc.PgStatus.Visible = False
                FormUserPc2Mc.Cursor = Cursors.Default
            End If
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new save worker on each call, so earlier workers are not reused.
    ''' </summary>
    Public Sub SaveUserInfo(ByVal DgvRowsConnection As DataGridViewRow, ByVal dgvViewUser As DataGridView, ByVal CompanyID As Integer, ByVal DepartID As Integer, ByVal SaveFpFlag As Boolean)
        bwSaveUser = New BackgroundWorker
        bwSaveUser.WorkerReportsProgress = True
        bwSaveUser.WorkerSupportsCancellation = True

        ' The worker receives this array as its argument, so the positions are its contract: 0 is
        ' the control object, 1 DeviceID, 2 DeviceSN, 3 DeviceName, 4 DeviceFpType, 5 DeviceType,
        ' 6 SaveFpFlag, 7 the user grid, 8 DeviceIP, 9 CompanyID and 10 DepartID.
        Dim values As Object() = {Nothing, DgvRowsConnection.Cells("DeviceID").Value, DgvRowsConnection.Cells("DeviceSN").Value, DgvRowsConnection.Cells("DeviceName").Value, DgvRowsConnection.Cells("DeviceFpType").Value,
                                  DgvRowsConnection.Cells("DeviceType").Value, SaveFpFlag, dgvViewUser, DgvRowsConnection.Cells("DeviceIP").Value, CompanyID, DepartID}
        ' The bar is shown on FormUserMc2Pc whichever form started the save.
        FormUserMc2Pc.PgStatus.Visible = True

        ' The fingerprint type "CB", "CZ" or "FK" selects the control getter, keyed by DeviceID.
        ' Any other type leaves index 0 as Nothing.
        If values(4) = "CB" Then
            values(0) = GetFpControl_CB(CInt(values(1)))
        ElseIf values(4) = "CZ" Then
            values(0) = GetFpControl_CZ(CInt(values(1)))
        ElseIf values(4) = "FK" Then
            values(0) = GetFpControl_FK(CInt(values(1)))
        End If

        ' Runs asynchronously, so SaveUserInfo returns before saving is done.
        bwSaveUser.RunWorkerAsync(values)
    End Sub

End Module
End Namespace
