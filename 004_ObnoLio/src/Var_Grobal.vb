Imports System.Data.OleDb
Imports System.Globalization
Imports System.IO
Imports System.Data
Imports TeamNet.Data.FileExport

''' <summary>
''' Application-wide fields shared by forms and dialogs. Because this is a Module, each field is a
''' single shared instance, so a value set by one screen is what every other screen reads until it
''' is overwritten.
''' </summary>
Module Var_Grobal

#Region "var grobal time and language"
    ''' <summary>
    ''' All three culture fields are created as en-US whatever their names, and Var_Year holds the
    ''' same text.
    ''' </summary>
    Public Var_thCultureInfo As New CultureInfo("en-US")
    Public Var_enCultureInfo As New CultureInfo("en-US")
    Public Var_AppCultureInfo As New CultureInfo("en-US")
    Public Var_Language As String = "en-US" 'eng,th_TH "th-TH"
    ''' <summary>
    ''' Var_ComCultureInfo has no initializer here. Deletelog formats its dates with it, and when
    ''' the provider is Nothing, DateTime.ToString uses the current thread culture.
    ''' </summary>
    Public Var_ComCultureInfo As System.Globalization.CultureInfo
    Public Var_SoftCultureInfo As System.Globalization.CultureInfo
    ''' <summary>
    ''' These are custom format patterns: dd and MM give a two-digit day and month, and MMMM gives
    ''' the full month name from whichever culture formats the value.
    ''' </summary>
    Public Var_ShortDate As String = "dd/MM/yyyy"
    Public Var_LongDate As String = "dd MMMM yyyy"
    Public Var_Year As String = "en-US"

    Public Var_CheckLogOff As Boolean = True
    Public Var_BackUpCall As Boolean = True
#End Region

#Region "var grobal activated"
    Public Var_Reg_TrialFlag As Boolean
    Public Var_Reg_DateExpire As Date

#End Region

#Region "Var grobal machine attendance"

    Public McColorConnect As Color = Color.Lime
    Public McColorDisConnect As Color = Color.Red
    ''' <summary>
    ''' StatusImage and AdviseImage each keep the one Image read from My.Resources when the module
    ''' initialises, so every user of these fields shares that same object.
    ''' </summary>
    Public StatusImage As Image = My.Resources.Refresh32
    Public AdviseImage As Image = My.Resources.Information32
    ''' <summary>
    ''' These LangText calls run once, when the module is first touched, so the strings keep the
    ''' text returned at that moment.
    ''' </summary>
    Public StatusTopicText As String = LangText("Status :")
    Public StatusDefaultText As String = LangText("Ready")
    Public AdviseTopicText As String = LangText("Status :")

    'Department Var global
    Public Var_Department_DepartID, Var_Department_DepartName As String
    ''' <summary>
    ''' In VB.NET a shared As clause types every name before it, so the department ID and name above
    ''' are both String and these two are both Integer.
    ''' </summary>
    Public Var_Department_DepartParent, Var_Department_CompanyID As Integer
    Public Var_Department_AddEditFlag As String

    'Employee Var global
    Public Var_Employee_SN, Var_Employee_Name, Var_Employee_McId As String
    Public Var_DlgNewEmp_Dept As Integer


    Public Var_DlgMoveEmp_DeptID As Integer
    Public Var_DlgMoveEmp_DeptName As String

    Public Var_VirifyCode As Integer


    Public Var_Holiday_Status As String
    Public Var_Holiday_ID As Integer
    Public Var_Holiday_NowYear As Integer

    'DlgMachineSearch Var global
    Public NowMachineNumber As Integer
    Public NowMachineName As String
    Public NowMachineSeries As String
    Public NowConnectionType As String
    Public NowIPAddress As String
    Public USB_User As Boolean
    Public USB_Template As Boolean
    Public USB_AttLog As Boolean
    Public NowMachineStatus As System.Drawing.Color
    Public SelectDeviceDirection As String
    Public Var_NowAdmin As String
    Public Var_ReadAttLogDGV As DataGridView
    Public Var_DGVConnection As DataGridView

    Public Var_WeekTable_ID As Integer
    Public Var_WeekTable_Name As String
    Public Var_WeekTable_Flag As String
    Public Var_DayDialogFlag As Boolean
    Public Var_DayID As Integer
    Public Var_DayName As String
    Public Var_DayAuto() As Integer
    Public Var_ScheduleID As Integer
    Public Var_ScheduleDialogFlag As Boolean

    Public Var_EmpLeave_ID, Var_EmpLeave_EmpID As Integer
    Public Var_EmpNameLeave As String
    Public Var_EmpLeaveFlag As String

    Public Var_EmpLeaveTreeNode As TreeNodeCollection
    Public Var_EmpLeaveUserCount As Integer
    Public Var_EmpLeaveUserEditCount As Integer
    Public Var_EmpLeavedgv As DataGridView
    Public Var_EmpNewUserDept, Var_EmpNewUsercomp As Integer

    'Dlg Schedule Var Global
    Public Var_ScheduleDateBegin As Date = Date.Today
    ''' <summary>
    ''' Both schedule dates take Date.Today once at module initialisation, so they do not move
    ''' forward if the application keeps running past midnight.
    ''' </summary>
    Public Var_ScheduleDateEnd As Date = Date.Today

    'Show EmployeeLeave all DLG
    Public Var_LeaveHeaderWidth As Boolean

    Public Var_ColumnHerder_DBName As String
    Public Var_ColumnHerder_TextName As String

    Public Var_dqDlgCmbText As String
    Public Var_dqDlgCmbID As String
    Public Var_dqDlgCmbHeader As String
    ''' <summary>
    ''' The DataTable is created once and shared, so rows added by one caller stay visible to the
    ''' next unless they are cleared.
    ''' </summary>
    Public Var_dqDlgCmbDT As New DataTable

    'Dlg Employee Leave Grobal var
    Public Var_LeaveNamePopup(3) As Object

    'Dlg Schedule Var Global
    Public DlgWorkTime(6) As String

    'administrator and login
    Public Var_Admin_ID As Integer
    Public Var_Admin_Name As String
    Public Var_Admin_Password As String
    ''' <summary>
    ''' These have the same Boolean-array and String-array shapes that QueryAllAdministrator
    ''' serialises into Admin_Privilege and Admin_Viewer.
    ''' </summary>
    Public Var_AppPrivilege() As Boolean
    Public Var_AppAdminViewer() As String
    Public Var_CompanyRight() As String
    ''' <summary>
    ''' The Var_EditAdmin fields keep a second ID, name and password apart from the Var_Admin fields
    ''' above.
    ''' </summary>
    Public Var_EditAdmin_ID As Integer
    Public Var_EditAdmin_Name As String
    Public Var_EditAdmin_Password As String

    'Export Value
    Public Var_DTNowExport As DataTable
    Public Var_ExportID As Integer
    Public Var_ExportTableID As Integer
    Public Var_ExportDBName As String
    Public Var_ExportNewName As String
    Public Var_ExportNewType As String
    Public Var_ExportCultureinfo As String
    ''' <summary>
    ''' Var_ExportDate and Var_SuggestString are declared without bounds, so they are Nothing until
    ''' assigned with ReDim or an array.
    ''' </summary>
    Public Var_ExportDate() As Date
    Public Var_SuggestString() As String

    Public Var_DlgTz As Integer
    Public Var_DlgGz As Integer
    Public Var_DgvDeviceTz As DataGridView
    Public Var_UTZFilter() As Integer

    Public Calendar_Showdate As Date
    Public Calendar_x, Calendar_y, Calendar_Select As Integer

    Public VarUnKnowDB As Boolean

    Public Var_TimeRuleID As Integer
    Public Var_TimeRuleDlgFlag As String

    Public Var_DlgTmRule As String
    Public DlgSelectTimeRule As DataTable
    Public Var_ReturnRuleID As Integer

    Public Var_AttPageOn As Boolean
    Public Var_AttOnFinger As Boolean

    Public Var_AttTransactionExport As String 'Finger Att Export file
    Public Var_AttTransactionExportPath As String
    Public Var_TextTreeviewSearch As String

    Public Var_AutoConnect As Boolean
    Public Var_AutoConnectTime As String
    Public Var_AutoConnectClearAtt As Integer
    Public Var_AutoConnectDayLoad As Integer
    Public Var_AutoConnectExport As Boolean
    Public Var_AutoConnectExportID As Integer
    Public Var_AutoConnectExportNameF As String
    Public Var_AutoConnectExportFileNameID As Integer
    Public Var_AutoConnectExportAppendID As Integer
    Public Var_AutoConnectAlarm As Boolean
    ''' <summary>
    ''' Declared with upper bound 7, which gives eight elements, indexes 0 to 7.
    ''' </summary>
    Public Var_AutoConnectDayofWeek(7) As Boolean

#End Region

End Module
