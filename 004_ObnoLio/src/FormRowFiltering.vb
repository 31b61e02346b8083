''' <summary>
''' Collects filter choices from the form's controls and turns them into two condition strings,
''' which are handed to FormShiftTime.RowFiltering together with the Show all flag. On load,
''' captions are set through LangText. The time-table combo is filled from the ATT_TimeTable query
''' behind a "*" entry, and every criterion is reset to "*", empty text or unchecked. On clicking
''' Filter, each chosen criterion appends clauses ending in " OR " to sSR (Shift_ columns) and sSW
''' (Name, Emp_No and TP_Status1 to TP_Status10), and then the form closes. DT_TimeTable and its
''' flag are filled by the load query and read only there.
''' </summary>
Public Class FormRowFiltering
    ''' <summary>
    ''' Filled by GetTable in the load handler; its rows supply the time-table choices.
    ''' </summary>
    Dim DT_TimeTable As DataTable
    ''' <summary>
    ''' Set by GetTable; rows are copied into the combo only when it comes back False.
    ''' </summary>
    Dim DT_TimeTableflag As Boolean

    ''' <summary>
    ''' เริ่มทำงาน
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FormRowFiltering_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'ปุ่ม/ป้ายข้อความ ภาษาสากลต่างๆ
        CheckBoxAll.Text = LangText("Show all")
        Button_Filter.Text = LangText("Filter")
        CheckBox_E.Text = LangText("Early")
        CheckBox_OK.Text = LangText("Normal")
        CheckBox_LV2.Text = LangText("Leave +")
        CheckBox_HD.Text = LangText("Holiday")
        CheckBox_L.Text = LangText("Late")
        CheckBox_A.Text = LangText("Absent")
        CheckBox_LV1.Text = LangText("Leave -")
        CheckBox_DF.Text = LangText("Day off")
        Label6.Text = LangText("Status")
        Label5.Text = LangText("Type")
        Label4.Text = LangText("Work Table")
        Label2.Text = LangText("User SN")
        Label1.Text = LangText("User Name")
        Me.Text = LangText("Filter")

        '== ตารางงาน ==   
        '
        ' สร้าง datatable
        Dim Table1 As New DataTable
        ' Combo_ID holds TA_ID and Combo_Text holds TA_Name; they are bound below as ValueMember
        ' and DisplayMember.
        Table1.Columns.Add("Combo_ID", GetType(Integer))
        Table1.Columns.Add("Combo_Text", GetType(String))
        '
        ' ระบุค่าเริ่มต้น
        Dim dr0 As DataRow
        dr0 = Table1.NewRow
        ' This row with ID 0 and text "*" is always the first choice, and Button_Filter_Click
        ' treats "*" as no time-table condition.
        dr0("Combo_ID") = 0
        dr0("Combo_Text") = "*"
        Table1.Rows.Add(dr0)
        '
        ' ใส่ค่าต่อ
        Dim dr1 As DataRow
        ' If the query returns False, or the flag comes back True, the combo holds only the "*"
        ' row.
        If SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_TimeTable", "ORDER By TA_Name ASC", DT_TimeTable, DT_TimeTableflag) Then
            If Not DT_TimeTableflag Then
                For Each dr2 As DataRow In DT_TimeTable.Rows
                    dr1 = Table1.NewRow
                    dr1("Combo_ID") = dr2("TA_ID")
                    dr1("Combo_Text") = dr2("TA_Name")
                    Table1.Rows.Add(dr1)
                Next
            End If
        End If
        '
        ' ระบุ combobox
        ComboBoxTT.DataSource = Table1
        ComboBoxTT.DisplayMember = "Combo_Text"
        ComboBoxTT.ValueMember = "Combo_ID"

        '=== เคลียร์ค่าเริ่มต้น ===  
        '
        ComboBox_EmpName.Text = "*"
        ComboBox_EmpSN.Text = "*"
        TextBox_EmpName.Text = ""
        TextBox_EmpSN.Text = ""
        ComboBox_Type.Text = "*"
        CheckBox_DF.Checked = False
        CheckBox_A.Checked = False
        CheckBox_E.Checked = False
        CheckBox_HD.Checked = False
        CheckBox_L.Checked = False
        CheckBox_LV1.Checked = False
        CheckBox_LV2.Checked = False
        CheckBox_OK.Checked = False
        CheckBoxAll.Checked = False

    End Sub

    ''' <summary>
    ''' คลิกกรองข้อมูล 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button_Filter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Filter.Click

        '=== เริ่มจัดข้อความ ===  
        '
        ' ------- select
        '
        Dim Show_All As Boolean = CheckBoxAll.Checked

        '
        ' ------- Where condition
        '
        Dim sSR, sSW As New Text.StringBuilder

        '
        ' ------- ชื่อพนักงาน
        '
        If ComboBox_EmpName.Text = "=" Then
            ' Single quotes are doubled so the typed text stays inside the quoted literal. The
            ' same value is tested against Shift_Emp_Name in sSR and against Name in sSW.
            sSR.Append("Shift_Emp_Name = '" & TextBox_EmpName.Text.Replace("'", "''") & "' OR ")
            sSW.Append("Name = '" & TextBox_EmpName.Text.Replace("'", "''") & "' OR ")
        ElseIf ComboBox_EmpName.Text = "Like" Then
            ' Like wraps the text in % on both sides, so any value containing it matches.
            sSR.Append("Shift_Emp_Name Like '%" & TextBox_EmpName.Text.Replace("'", "''") & "%' OR ")
            sSW.Append("Name Like '%" & TextBox_EmpName.Text.Replace("'", "''") & "%' OR ")
        Else
            'Nothing
        End If
        '
        ' ------- รหัสพนักงาน
        '
        If ComboBox_EmpSN.Text = "=" Then
            sSR.Append("Shift_Emp_SN = '" & TextBox_EmpSN.Text.Replace("'", "''") & "' OR ")
            sSW.Append("Emp_No = '" & TextBox_EmpSN.Text.Replace("'", "''") & "' OR ")
        ElseIf ComboBox_EmpSN.Text = "Like" Then
            sSR.Append("Shift_Emp_SN Like '%" & TextBox_EmpSN.Text.Replace("'", "''") & "%' OR ")
            sSW.Append("Emp_No Like '%" & TextBox_EmpSN.Text.Replace("'", "''") & "%' OR ")
        Else
            'Nothing
        End If

        '
        ' ------- ตารางงาน
        '
        If ComboBoxTT.Text = "*" Then
            'Nothing
        Else
            ' The displayed TA_Name, not Combo_ID, is the value compared with Shift_TimeTable.
            sSR.Append("Shift_TimeTable = '" & ComboBoxTT.Text.Replace("'", "''") & "' OR ")
        End If

        '
        ' ------- รูปแบบ
        '
        If ComboBox_Type.Text = "*" Then
            'Nothing
        Else
            ' Stays 0 when the text matches none of the cases below.
            Dim ShiftType As Integer = 0

            ' For example, "OT(1.5)" gives 3, so the clause reads Shift_Type = '3' OR.
            Select Case ComboBox_Type.Text
                Case "เวลาทำงาน"
                    ShiftType = 1
                Case "OT(1.0)"
                    ShiftType = 2
                Case "OT(1.5)"
                    ShiftType = 3
                Case "OT(2.0)"
                    ShiftType = 4
                Case "OT(2.5)"
                    ShiftType = 5
                Case "OT(3.0)"
                    ShiftType = 6
                Case "OT(3.5)"
                    ShiftType = 7
            End Select

            ' Only sSR gets a type condition; sSW has no matching column test.
            sSR.Append("Shift_Type = '" & ShiftType & "' OR ")

        End If

        '
        ' ------- สถานะ

        ' === ระบุวันหยุดประจำสัปดาห์
        If CheckBox_DF.Checked Then
            ' Day off, Holiday and the two leave boxes match their code anywhere in the status,
            ' because of the %/…/% pattern.
            sSR.Append("Shift_Status Like '%/DF/%' OR ")
            ' The sSW side repeats each status test for TP_Status1 through TP_Status10, giving ten
            ' OR clauses for each ticked box.
            For i = 1 To 10
                sSW.Append("TP_Status" & i & " Like '%/DF/%' OR ")
            Next
        End If

        ' === ระบุ HD
        If CheckBox_HD.Checked Then
            sSR.Append("Shift_Status Like '%/HD/%' OR ")
            For i = 1 To 10
                sSW.Append("TP_Status" & i & " Like '%/HD/%' OR ")
            Next
        End If

        ' === ระบุ -LV
        If CheckBox_LV1.Checked Then
            sSR.Append("Shift_Status Like '%/-LV/%' OR ")
            For i = 1 To 10
                sSW.Append("TP_Status" & i & " Like '%/-LV/%' OR ")
            Next
        End If

        ' === ระบุ +LV
        If CheckBox_LV2.Checked Then
            sSR.Append("Shift_Status Like '%/+LV/%' OR ")
            For i = 1 To 10
                sSW.Append("TP_Status" & i & " Like '%/+LV/%' OR ")
            Next
        End If

        ' === ระบุ N/NR/
        If CheckBox_A.Checked Then
            ' Absent uses the prefix pattern 'N/NR/%', whereas Normal, Late and Early below
            ' compare whole codes with no wildcard.
            sSR.Append("Shift_Status Like 'N/NR/%' OR ")
            For i = 1 To 10
                sSW.Append("TP_Status" & i & " Like 'N/NR/%' OR ")
            Next
        End If

        ' === ระบุ Y/NR/NN
        If CheckBox_OK.Checked Then
            sSR.Append("Shift_Status Like 'Y/NR/NN' OR ")
            For i = 1 To 10
                sSW.Append("TP_Status" & i & " Like 'Y/NR/NN' OR ")
            Next
        End If

        ' === ระบุ NL
        If CheckBox_L.Checked Then
            sSR.Append("Shift_Status Like 'Y/NR/NL' OR ")
            For i = 1 To 10
                sSW.Append("TP_Status" & i & " Like 'Y/NR/NL' OR ")
            Next
        End If

        ' === ระบุ NE
        If CheckBox_E.Checked Then
            sSR.Append("Shift_Status Like 'Y/NR/NE' OR ")
            For i = 1 To 10
                sSW.Append("TP_Status" & i & " Like 'Y/NR/NE' OR ")
            Next
        End If

        ' === ระบุ LAE
        If CheckBox_L.Checked And CheckBox_E.Checked Then
            ' Only when Late and Early are both ticked is the combined LE code added, on top of
            ' the separate NL and NE clauses.
            sSR.Append("Shift_Status Like 'Y/NR/LE' OR ")
            For i = 1 To 10
                sSW.Append("TP_Status" & i & " Like 'Y/NR/LE' OR ")
            Next
        End If

        '
        ' ------- Where condition
        '

        sSR.Append("Shift_Status = 'None'")
        ' Every clause above ends in " OR ", so closing 'None' tests are always appended to finish
        ' the last OR. With nothing selected, sSR is just Shift_Status = 'None'.
        For i = 1 To 9
            sSW.Append("TP_Status" & i & " = 'None' OR ")
        Next
        ' TP_Status10 is written without a trailing OR, so sSW ends cleanly. For example, with
        ' only Day off ticked, sSW has ten DF clauses followed by ten None tests.
        sSW.Append("TP_Status10 = 'None'")

        '=== ส่งค่า filter ไป shift time
        FormShiftTime.RowFiltering(Show_All, sSR.ToString, sSW.ToString)

        '=== ปิด form
        Me.Close()

    End Sub

End Class
