Imports System.Data.OleDb
Imports System.Math
Partial Public Class FormShiftTime
    Inherits System.Windows.Forms.Form

    Private Sub TSMI_TimeShiftExport_Click(sender As System.Object, e As System.EventArgs) Handles TSMI_TimeShiftExport.Click
        ' Set all three shared values before ShowDialog, so the dialog does not get values left
        ' from another export.
        Var_Grobal.Var_DTNowExport = DT_ShiftTable
        Var_Grobal.Var_ExportTableID = 6
        Var_Grobal.Var_ExportDBName = "ATT_Header_ShiftTable"
        FormExportFile.ShowDialog()
    End Sub

    Private Sub TSMI_DayShiftExport_Click(sender As System.Object, e As System.EventArgs) Handles TSMI_DayShiftExport.Click
        Var_Grobal.Var_DTNowExport = DT_ShiftDaily
        Var_Grobal.Var_ExportTableID = 7
        Var_Grobal.Var_ExportDBName = "ATT_Header_ShiftDaily"
        FormExportFile.ShowDialog()
    End Sub

    Private Sub TSMI_AllShiftExport_Click(sender As System.Object, e As System.EventArgs) Handles TSMI_AllShiftExport.Click
        Var_Grobal.Var_DTNowExport = DT_ShiftSum
        Var_Grobal.Var_ExportTableID = 8
        Var_Grobal.Var_ExportDBName = "ATT_Header_ShiftSum"
        FormExportFile.ShowDialog()
    End Sub

    Private Sub ButtonHide3View_Click(sender As System.Object, e As System.EventArgs) Handles ButtonHide3View.Click

        ' The caption is the only record of the toggle state, so both captions must keep these
        ' exact literals.
        If ButtonHide3View.Text = "<<<<" Then
            TreeViewEmployee.Visible = False
            ButtonHide3View.Text = ">>>>"
        Else
            TreeViewEmployee.Visible = True
            ButtonHide3View.Text = "<<<<"
        End If
        Me.Refresh()
    End Sub

    Private Sub TSMI_Timetablefilter_Click(sender As System.Object, e As System.EventArgs) Handles TSMI_Timetablefilter.Click, TSMI_DayFilter.Click
        FormRowFiltering.ShowDialog()
    End Sub

    ''' <summary>
    ''' AllFlag True redraws both grids from the full tables and ignores both filter strings.
    ''' Otherwise each filter applies to its own table, and ToTable returns a copy, so the stored
    ''' tables stay whole for a later unfiltered view.
    ''' </summary>
    Sub RowFiltering(AllFlag As Boolean, StrFilter As String, StrDayFilter As String)
        If AllFlag = False Then

            Dim DTViewShift_Table As New DataView(DT_ShiftTable)
            DTViewShift_Table.RowFilter = StrFilter
            Dim DT_ShiftTableFilter As DataTable = DTViewShift_Table.ToTable
            CreateCellStypeShift(DT_ShiftTableFilter)


            Dim DTView_DayShift As New DataView(DT_ShiftDaily)
            DTView_DayShift.RowFilter = StrDayFilter
            Dim DT_DayShiftFilter As DataTable = DTView_DayShift.ToTable
            CreateCellStypeShiftDaily(DT_DayShiftFilter)

        Else
            CreateCellStypeShift(DT_ShiftTable)
            CreateCellStypeShiftDaily(DT_ShiftDaily)
        End If

    End Sub

End Class
