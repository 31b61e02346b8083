' Prepares a table for user records read from a selected device and starts a background worker to
' fetch them, with module-level fields holding the shared state. ViewUserInfo rebuilds the table
' schema, shows the progress bar, packs the chosen device row into an argument array and starts
' bwViewUser with it.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Data
Imports System.Math

Namespace SytaToFpDevice
Partial Module DeviceUser
    Private WithEvents bwViewUser As BackgroundWorker
    ''' <summary>
    ''' Recreated on each ViewUserInfo call, so rows from an earlier view do not carry over.
    ''' </summary>
    Private DT_ViewUser As DataTable
    Private WithEvents bwSaveUser As BackgroundWorker
    Private WithEvents bwSetUser As BackgroundWorker
    Private FormNameView As String = ""

    Private ViewMaxValue As Integer = 0
    Private ViewNowValue As Integer = 0
    Private SaveMaxValue As Integer = 0
    Private SaveNowValue As Integer = 0
    Private SetMaxValue As Integer = 0
    Private SetNowValue As Integer = 0
    Private DeviceSetCount As Integer
    Private SetFlag As Boolean
    Private NowDeviceRun As Integer
    Private dgvcheck1 As DataGridView
    Private dgvcheck2 As DataGridView

    Private ArrDeviceTick(0) As Integer

    Private SetUser_Saveflag As Boolean

#Region "Form UI"
    ''' <summary>
    ''' ExcludeFp is passed through to the worker unchanged as the last argument.
    ''' </summary>
    Sub ViewUserInfo(ByVal FormName As String, ByVal ExcludeFp As Boolean, ByVal DgvRowsConnection As DataGridViewRow)
        DT_ViewUser = New DataTable
        DT_ViewUser.Columns.Clear()
        DT_ViewUser.Rows.Clear()
        DT_ViewUser.Columns.Add("ViewUserTick", GetType(Boolean))
        DT_ViewUser.Columns.Add("ViewUserSN", GetType(String))
        DT_ViewUser.Columns.Add("ViewUserMcName", GetType(String))
        DT_ViewUser.Columns.Add("ViewUserFp", GetType(String))
        DT_ViewUser.Columns.Add("ViewUserPw", GetType(String))
        DT_ViewUser.Columns.Add("ViewUserCr", GetType(String))
        DT_ViewUser.Columns.Add("ViewUserPriv", GetType(Integer))

        FormUserMc2Pc.PgStatus.Visible = True
        FormNameView = FormName
        bwViewUser = New BackgroundWorker
        bwViewUser.WorkerReportsProgress = True
        bwViewUser.WorkerSupportsCancellation = True
        ' Seven slots, indexes 0 to 6: slot 0 is the device control object, slots 1 to 5 are the
        ' row's device cells, and slot 6 is ExcludeFp.
        Dim arguments(6) As Object
        arguments(1) = DgvRowsConnection.Cells("DeviceID").Value
        arguments(2) = DgvRowsConnection.Cells("DeviceSN").Value
        arguments(3) = DgvRowsConnection.Cells("DeviceName").Value
        arguments(4) = DgvRowsConnection.Cells("DeviceFpType").Value
        arguments(5) = DgvRowsConnection.Cells("DeviceType").Value
        arguments(6) = ExcludeFp
        ' The DeviceFpType value picks which control getter is called. Any value other than CB, CZ
        ' or FK leaves slot 0 as Nothing.
        If arguments(4) = "CB" Then
            arguments(0) = GetFpControl_CB(arguments(1))
        ElseIf arguments(4) = "CZ" Then
            arguments(0) = GetFpControl_CZ(arguments(1))
        ElseIf arguments(4) = "FK" Then
            arguments(0) = GetFpControl_FK(arguments(1))
        End If
        ' Each call creates a fresh worker before this, so a worker started by an earlier call
        ' does not block this start.
        bwViewUser.RunWorkerAsync(arguments)
    End Sub

#End Region
End Module
End Namespace
