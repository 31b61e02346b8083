Imports System
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.DataTable
Imports System.Windows.Forms
Public Class DialogDeviceSeries
    Private ButtonStatus As String
    Private LogoPath As String = ""
    Private DT_Series As DataTable = Nothing
    Private DT_SeriesFlag As Boolean
    Private Sub ButtonStatusFlag(ByVal AddFlag As Boolean, ByVal UpdateFlag As Boolean, ByVal DeleteFlag As Boolean, ByVal SaveFlag As Boolean)

        Add.Enabled = AddFlag
        Edit.Enabled = UpdateFlag
        Delete.Enabled = DeleteFlag
        save.Enabled = SaveFlag

        If SaveFlag = True Then
            DGV_Series.Enabled = False
        Else
            DGV_Series.Enabled = True
        End If
    End Sub

    'Add Button
    Private Sub Add_Click(sender As System.Object, e As System.EventArgs) Handles Add.Click
        ButtonStatus = "Insert"
        txtDeviceID.Text = "0"
        PicDevice.Image = Nothing
        Device_NameTextBox.Text = ""
        Device_SeriesComboBox.Text = ""
        cb_Door.Checked = Nothing
        cbBell.Checked = Nothing
        cb_DeviceVer.Text = ""

        txtDeviceID.ReadOnly = False
        Device_NameTextBox.ReadOnly = False
        Device_SeriesComboBox.Enabled = True
        cb_Door.Enabled = True
        cbBell.Enabled = True
        ReadOnlyCombo.SetReadOnly(cb_DeviceVer, False)

        ButtonStatusFlag(False, False, False, True)

    End Sub

    'Delete Button
    Private Sub Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete.Click
        ButtonStatus = "Delete"
        If MessageBox.Show(LangText("Are you sure to delete yes or no?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            ' Delete Data
            SytaToDatabase.QueryDeviceSeries.Delete(CInt(txtDeviceID.Text))
            RefreshDgv()
            txtDeviceID.Text = ""
            PicDevice.Image = Nothing
            Device_NameTextBox.Text = ""
            Device_SeriesComboBox.Text = ""
            cb_Door.Checked = Nothing
            cbBell.Checked = Nothing
            ReadOnlyCombo.SetReadOnly(cb_DeviceVer, True)

            ButtonStatusFlag(True, True, True, False)

        End If


    End Sub

    'Edit Button
    Private Sub Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Edit.Click
        ButtonStatus = "Update"
        txtDeviceID.ReadOnly = False
        Device_NameTextBox.ReadOnly = False
        Device_SeriesComboBox.Enabled = False
        cb_Door.Enabled = False
        cbBell.Enabled = False
        ReadOnlyCombo.SetReadOnly(cb_DeviceVer, True)

        ButtonStatusFlag(False, False, False, True)

    End Sub

    'save Button
    Private Sub save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save.Click
        Dim Device_Pic As Byte()
        If IsNothing(PicDevice.Image) = False Then
            Device_Pic = convertPicBoxImageToByteArray(PicDevice)
        Else
            Device_Pic = Nothing
        End If

        Select Case ButtonStatus

            Case "Insert"
                If SytaToDatabase.QueryDeviceSeries.AddNew(Device_NameTextBox.Text, Device_SeriesComboBox.Text, Device_Pic, cb_Door.Checked, cbBell.Checked, cb_DeviceVer.Text) = True Then
                    SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Device"), CStr(LangTextID("Add")))
                    MessageBox.Show(LangText("Save successfully"))
                    RefreshDgv()
                Else
                    MessageBox.Show(LangText("Save failed"))
                End If

            Case "Update"

                If SytaToDatabase.QueryDeviceSeries.Update(CInt(txtDeviceID.Text), Device_NameTextBox.Text, Device_SeriesComboBox.Text, Device_Pic) = True Then
                    SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Device"), CStr(LangTextID("Edit")))
                    MessageBox.Show(LangText("Save successfully"))
                    RefreshDgv()
                Else
                    MessageBox.Show(LangText("Save failed"))
                End If
        End Select

        ButtonStatus = ""

        ButtonStatusFlag(True, True, True, False)
    End Sub

    'Form Load
    Private Sub DialogDeviceSeries_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        RefreshDgv()


        'Language

        Device_idLabel.Text = LangText("Door control")
        Device_NameLabel.Text = LangText("Model name")
        Device_SeriesLabel.Text = LangText("Manufacturer")
        TSMI_DelPic.Text = LangText("Delete image")
        TSMI_SelectPic.Text = LangText("Select image")
        Label1.Text = "( " & LangText("Do not edit") & " )"

        Add.Text = LangText("Add")
        Edit.Text = LangText("Edit")
        Delete.Text = LangText("Delete")
        save.Text = LangText("Save")
        Cancel.Text = LangText("Cancel")

        Label2.Text = "( " & LangText("Do not edit") & " )"
        Label3.Text = LangText("Bell setting")
        Label4.Text = LangText("Device type")
        Label5.Text = "( " & LangText("Do not edit") & " )"

        Column3.HeaderText = LangText("image")
        Column1.HeaderText = LangText("Model name")
        Column2.HeaderText = LangText("Manufacturer")
        Column5.HeaderText = LangText("Door control")
        Column6.HeaderText = LangText("Bell setting")

        Text = LangText("Device list")
        ButtonStatusFlag(True, True, True, False)
    End Sub

    'RefreshDgv
    Private Sub RefreshDgv()
        SytaToDatabase.QuerySelectCommand.GetTable("*", "Device_Series", "ORDER By Device_Name ASC", DT_Series, DT_SeriesFlag)

        DGV_Series.Rows.Clear()

        Dim Cell() As Object
        For Each Row As DataRow In DT_Series.Rows
            Cell = {Row.Item("Device_ID"), If(IsDBNull(Row.Item("Device_Picture")), Nothing, Row.Item("Device_Picture")), Row.Item("Device_Name"), Row.Item("Device_Series"), Row.Item("Device_TZ"), Row.Item("Device_Bell"), Row.Item("Device_Bell"), ""}
            DGV_Series.Rows.Add(Cell)
        Next Row

        txtDeviceID.ReadOnly = True
        Device_NameTextBox.ReadOnly = True
        Device_SeriesComboBox.Enabled = False
        cb_Door.Enabled = False
        cbBell.Enabled = False
        ReadOnlyCombo.SetReadOnly(cb_DeviceVer, True)

    End Sub

    'CMS Select Pic
    Private Sub TSMI_SelectPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_SelectPic.Click

        If ButtonStatus = "Update" Or ButtonStatus = "Insert" Then
            OFD02.InitialDirectory = Application.StartupPath
            OFD02.Title = LangText("Select image file")
            OFD02.Filter = "JPEG Files (*.jpg)|*.jpg|GIF Files (*.gif)|*.gif|BMP Files (*.bmp)|*.bmp|PNG Files (*.png)|*.png"
            OFD02.DefaultExt = ".jpeg"
            OFD02.FileName = ""
            OFD02.CheckFileExists = True
            OFD02.CheckPathExists = True
            OFD02.ValidateNames = False
            If OFD02.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim OldImage As Image = PicDevice.Image
                Dim PicStream As New MemoryStream(File.ReadAllBytes(OFD02.FileName))
                PicDevice.Image = Image.FromStream(PicStream)
                If OldImage IsNot Nothing Then OldImage.Dispose()

            End If

            LogoPath = OFD02.FileName
        End If
    End Sub

    'CMS Delete Pic
    Private Sub TSMI_DelPic_Click(sender As System.Object, e As System.EventArgs) Handles TSMI_DelPic.Click

        PicDevice.Image = Nothing

    End Sub

    'Click DataGrid
    Private Sub DGV_Series_CellMouseClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV_Series.CellMouseClick
        If e.RowIndex >= 0 Then

            For Each Row As DataRow In DT_Series.Rows
                If Row("Device_id") = DGV_Series.Rows(e.RowIndex).Cells("Ser_ID").Value Then
                    txtDeviceID.Text = Row("Device_id")

                    Dim MemoryStream As New MemoryStream
                    If IsDBNull(Row("Device_Picture")) = False Then
                        Dim DevicePicturebyte() As Byte = CType(Row("Device_Picture"), Byte())
                        MemoryStream = New MemoryStream(DevicePicturebyte)
                        PicDevice.Image = System.Drawing.Image.FromStream(MemoryStream)
                    Else
                        PicDevice.Image = Nothing
                    End If
                    Device_NameTextBox.Text = Row("Device_Name")
                    Device_SeriesComboBox.Text = Row("Device_Series")
                    cb_Door.Checked = Row("Device_TZ")
                    cbBell.Checked = Row("Device_Bell")
                    cb_DeviceVer.Text = Row("Device_Ver")

                End If
            Next Row
        End If
    End Sub

    'Show picture menu
    Private Sub PicDevice_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PicDevice.MouseDown
        If ButtonStatus = "Update" Or ButtonStatus = "Insert" Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                CMS_Pic.Show(PicDevice, e.X, e.Y)
            End If
        End If

    End Sub

    'Cancel Button
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub
End Class
