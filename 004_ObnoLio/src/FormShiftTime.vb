' A partial Windows Forms class that holds the shared state for a shift-time screen:
' designer-declared controls, many DataTable fields, most paired by name with a Boolean flag, and
' the current DataRow, cell-edit values, counters and fixed-size date and numeric arrays. The
' constructor runs designer initialization. Dispose releases the component container and then
' defers to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormShiftTime
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is disposed only on an explicit Dispose call, not during
        ' finalization, and only when it exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whether or not the container exists, so the form's own resources are
        ' always released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events with Handles clauses, and the
    ''' controls stay Nothing until the constructor has run.
    ''' </summary>
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ProgressWait As System.Windows.Forms.ProgressBar
    Friend WithEvents DTP_FindStop As ObnoLio.thDateTimePicker
    Friend WithEvents DTP_FindStart As ObnoLio.thDateTimePicker
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TSMI_SearchEmployee As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSP_Progress As System.Windows.Forms.ToolStripProgressBar

#Region "Common Field"

    '*** Common Field !! ***

    Private DT_EmpComTable As DataTable = Nothing
    ''' <summary>
    ''' Every table starts as Nothing, so any code that reads one before it is assigned must test
    ''' for Nothing first.
    ''' </summary>
    Private DT_EmpDeptTable As DataTable = Nothing
    Private DT_EmpTable As DataTable = Nothing
    Private DT_EmpIncTable As DataTable = Nothing
    Private DT_SchDay As DataTable = Nothing
    Private DT_TimeTable As DataTable = Nothing
    Private DT_Day As DataTable = Nothing

    Private DT_Work As DataTable = Nothing
    Private DT_InOut As DataTable = Nothing
    Private DT_Holiday As DataTable = Nothing
    Private DT_Leave As DataTable = Nothing
    Private DT_LeaveName As DataTable = Nothing
    Private DT_NewTT As DataTable = Nothing
    Private DT_NewTTLV As DataTable = Nothing
    Private DT_NewTTSP As DataTable = Nothing
    Private DT_EmpWorkVar As DataTable = Nothing
    Private DT_EmpWorkFix As DataTable = Nothing

    Private DT_ShiftTable As DataTable = Nothing
    Private DT_ShiftDaily As DataTable = Nothing
    Private DT_ShiftSum As DataTable = Nothing

    Private DT_RuleStep As DataTable = Nothing
    Private DT_TimeRule As DataTable = Nothing
    Private DT_ColumnShift As DataTable = Nothing
    Private DT_ColumnShiftDaily As DataTable = Nothing
    Private DT_ColumnShiftSum As DataTable = Nothing
    Private DT_ColumnLeave As DataTable = Nothing
    Private NewLeaveTable As DataTable
    Private DT_Hshift As DataTable = Nothing
    ''' <summary>
    ''' These Booleans start as False because no initializer is given.
    ''' </summary>
    Private DT_ColumnShiftFlag As Boolean
    Private DT_ColumnShiftDailyFlag As Boolean
    Private DT_ColumnShiftSumFlag As Boolean
    Private DT_InOutFlag As Boolean
    Private DT_WorkFlag As Boolean
    Private DT_DayFlag As Boolean
    Private DT_HolidayFlag As Boolean
    Private DT_LeaveFlag As Boolean
    Private DT_LeaveNameFlag As Boolean
    Private DT_EmpWorkVarFlag As Boolean
    Private DT_EmpWorkFixFlag As Boolean
    Private DT_TimeTableFlag As Boolean
    Private DT_HshiftFlag As Boolean
    Private DT_SchDayFlag As Boolean
    Private DT_EmpIncTableFlag As Boolean
    Private DT_TimeRuleFlag As Boolean
    Private DT_RuleStepFlag As Boolean
    Private DT_ColumnLeaveFlag As Boolean

    Private CalDr_Emp As DataRow
    Private CalDr_TimeTable As DataRow
    Private CalDr_Holiday As DataRow
    Private CalDr_Leave As DataRow

    Private CalFlag_Dayoff As Boolean

    Private CellEdit_Date As String
    Private CellEdit_EmpSN As String
    Private CellEdit_Cin As String
    Private CellEdit_COut As String
    Private CellEdit_TestDate As Date
    Private CellEdit_DateBefore As String = ""

    Private FlagCinData As Boolean
    Private FlagCoutData As Boolean

    ''' <summary>
    ''' In VB a declared bound of 0 gives a one-element array, so holding more names needs ReDim.
    ''' </summary>
    Private BgwCal_EmpName(0) As String
    Private BgwCal_EmpCount As Integer = 0
    Private Rp_Count As Integer = 0
    Private DtpDate1 As Date
    Private DtpDate2 As Date
    Private LeaveDate1 As Date
    Private LeaveDate2 As Date
    ''' <summary>
    ''' Bounds are inclusive: ArrDate has 62 slots, indexed 0 to 61, and ArrDay has 62 × 16 = 992
    ''' cells.
    ''' </summary>
    Private ArrDate(61) As Date
    Private ArrDay(61, 15) As Double
    ''' <summary>
    ''' ArrLeave holds 20 values, indexed 0 to 19.
    ''' </summary>
    Private ArrLeave(19) As Double
    Private bOnClick As Boolean
#End Region

    ''' <summary>
    ''' The designer-declared controls are built here, so nothing may touch them before this line
    ''' runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
