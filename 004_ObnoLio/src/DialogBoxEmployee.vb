' Declares the controls and private state of an employee dialog form. The DesignerGenerated
' attribute marks the class for the Windows Forms designer, and Partial lets other declarations of
' DialogBoxEmployee add members to the same type. Every control field here is Friend WithEvents,
' so handlers can bind to it with Handles and other code in the assembly can reach it. The private
' fields after the controls hold data tables, Boolean flags, current rows, a selected list item
' and two integer IDs that the class's methods share.
Imports System
Imports System.Management
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports System.Drawing.Image
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports DirectShowLib
Imports System.Data
Imports System.Data.SqlClient


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DialogBoxEmployee
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents means that assigning a new control to one of these fields moves any Handles-bound
    ''' event handlers to the new control. Leaving a field as Nothing means no handler for it runs.
    ''' </summary>
    Friend WithEvents Emp_Driver_CarLabel As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Emp_Graduate2Label As System.Windows.Forms.Label
    Friend WithEvents Emp_GPA2Label As System.Windows.Forms.Label
    Friend WithEvents Emp_Major2Label As System.Windows.Forms.Label
    Friend WithEvents Emp_Faculty2Label As System.Windows.Forms.Label
    Friend WithEvents Emp_Degree2Label As System.Windows.Forms.Label
    Friend WithEvents Emp_University2Label As System.Windows.Forms.Label
    Friend WithEvents Emp_GraduateLabel As System.Windows.Forms.Label
    Friend WithEvents Emp_GPALabel As System.Windows.Forms.Label
    Friend WithEvents Emp_MajorLabel As System.Windows.Forms.Label
    Friend WithEvents Emp_FacultyLabel As System.Windows.Forms.Label
    Friend WithEvents Emp_DegreeLabel As System.Windows.Forms.Label
    Friend WithEvents Emp_UniversityLabel As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Emp_CoutLabel As System.Windows.Forms.Label
    Friend WithEvents Emp_Cal_LateLabel As System.Windows.Forms.Label
    Friend WithEvents Emp_Cal_EarlyLabel As System.Windows.Forms.Label
    Friend WithEvents Emp_CinLabel As System.Windows.Forms.Label
    Friend WithEvents Emp_Cal_OTLabel As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite its name, this field is typed as a TextBox. Code that uses it must go through
    ''' TextBox members such as Text; combo-box members like Items or SelectedIndex do not exist on
    ''' it.
    ''' </summary>
    Friend WithEvents Emp_Bank_Acc_BankComboBox As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnSaveCapture As System.Windows.Forms.Button
    Friend WithEvents ComboCam As System.Windows.Forms.ComboBox
    Friend WithEvents CMS_Pic As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMI_SelectPic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_DelPic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnModifyPassword As System.Windows.Forms.Button
    Friend WithEvents dgvOnlineFp As System.Windows.Forms.DataGridView
    Friend WithEvents btnOnEnrollDel As System.Windows.Forms.Button
    Friend WithEvents btnOnEnrollAdd As System.Windows.Forms.Button
    ''' <summary>
    ''' These three fields are the grid's column objects. Code can use them to find a column by
    ''' reference instead of by index or header text. FpFlag is a check box column, while the other
    ''' two hold text.
    ''' </summary>
    Friend WithEvents FpFlag As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents FpDetail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FpTempID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cbDelMC As System.Windows.Forms.CheckBox
    Friend WithEvents cbDelDB As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' These three pickers are ObnoLio.thDateTimePicker, not the standard DateTimePicker. Any code
    ''' that creates or casts them must use that type.
    ''' </summary>
    Friend WithEvents DTP_Emp_Turnpro As ObnoLio.thDateTimePicker
    Friend WithEvents DTP_Emp_Startjob As ObnoLio.thDateTimePicker
    Friend WithEvents Emp_BirthdayDateTimePicker As ObnoLio.thDateTimePicker
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents btnModifyPrivilege As System.Windows.Forms.Button
    Friend WithEvents cbbPriv As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents txtRFID As System.Windows.Forms.TextBox
    Friend WithEvents btnModifyCard As System.Windows.Forms.Button

    ''' <summary>
    ''' Stays Nothing until code assigns a SnapShot.Capture instance. Any member access before that
    ''' raises a NullReferenceException.
    ''' </summary>
    Private cam As SnapShot.Capture

    ''' <summary>
    ''' Each DataTable starts as Nothing when the form is constructed. Code must assign a table
    ''' before reading its Rows or Columns.
    ''' </summary>
    Private DT_EmpTable As DataTable
    Private DT_EmpBankTable As DataTable
    Private DT_EmpIncomeTable As DataTable
    Private DT_EmpResumeTable As DataTable
    Private DT_EmpTempTable As DataTable
    Private DT_EmpSpecialFixTable As DataTable

    Private DT_Company As DataTable
    Private DT_Department As DataTable
    ''' <summary>
    ''' Each of these Booleans starts as False when the form is constructed. Nothing in this
    ''' declaration ties a flag to a table; only the names pair them.
    ''' </summary>
    Private EmpNFlag As Boolean
    Private EmpBankNFlag As Boolean
    Private EmpIncomeNFlag As Boolean
    Private EmpResumeNFlag As Boolean
    Private EmpTempNFlag As Boolean
    Private EmpSpecialFixNFlag As Boolean
    Private DT_CompanyFlag As Boolean
    Private DT_DepartmentFlag As Boolean

    ''' <summary>
    ''' These current-row references start as Nothing. A DataRow belongs to one DataTable, so a row
    ''' held here must be used with the table it came from.
    ''' </summary>
    Private RowEmply As DataRow
    Private RowEmpBk As DataRow
    Private RowEmpRe As DataRow
    Private RowEmpTe As DataRow

    ''' <summary>
    ''' Starts as Nothing; reading its properties before an item is stored raises a
    ''' NullReferenceException.
    ''' </summary>
    Private selectItem As ListViewItem
    ''' <summary>
    ''' Although named as a flag, this is a String rather than a Boolean. It starts as Nothing until
    ''' assigned.
    ''' </summary>
    Private EditTxtFlag As String
    ''' <summary>
    ''' Both IDs start at 0 when the form is constructed. Code that reads them before assigning a
    ''' value gets 0, not a missing marker.
    ''' </summary>
    Private NowSpecialFixID As Integer
    Private NowSalaryID As Integer

End Class
