' Stores text-import layout settings, time-rounding rules and rule steps in database tables
' through three classes of shared functions that add, update and delete rows. Each function builds
' one SQL statement, creates a fresh OleDbConnection from App_strConnection, runs the statement
' once and closes the connection in a Finally block. No connection or command is kept between
' calls, so callers need no set-up order. Values travel as OleDb parameters bound by position,
' while record IDs are appended to the WHERE clause as integer digits. Every function turns any
' exception into False and returns True otherwise, whether or not a row was affected.
Imports System
Imports System.Text
Imports System.Data.OleDb
Imports System.Windows.Forms

Namespace SytaToDatabase

#Region "แฟ้มนำเข้าข้อมูลจากข้อความ"

    ''' <summary>
    ''' แฟ้มนำเข้าข้อมูลจากข้อความ
    ''' </summary>
    Public Class QueryTextImport

#Region "New - เพิ่มแฟ้มนำเข้าข้อมูลจากข้อความ"

        ''' <summary>
        ''' เพิ่มแฟ้มนำเข้าข้อมูลจากข้อความ
        ''' </summary>
        ''' <param name="txtName">ชื่อแฟ้ม</param>
        ''' <param name="txtFileType">ประเภทแฟ้ม [กำหนดความยาว/ข้อความกำหนดเอง]</param>
        ''' <param name="txtArrString">String Split ข้อมูลเพื่อเก็บลงฐานข้อมูล</param>
        ''' <returns>บันทึกเสร็จสิ้น True / บันทึกไม่สำเร็จ [Error] False</returns>
        Public Shared Function AddNew(ByVal txtName As String, ByVal txtFileType As String, _
                                      ByVal txtArrString() As String) As Boolean
            ' Everything from building the SQL to executing it sits inside this Try. A missing
            ' connection string, an unreachable database, a short array or a rejected value all
            ' end in the Catch and come back as False instead of an exception.
            Try
                '------------------------------------------
                'ประกาศกำหนดตัวแปร
                Dim appCommand As OleDbCommand
                ' The column list and the VALUES list must stay the same length. Two header
                ' columns plus twenty numbered P/C pairs give 42 columns, matched by 42 question
                ' marks below. Adding a column means adding a marker and a parameter in the same
                ' position.
                Dim strEmpSQL As StringBuilder = New StringBuilder()
                'ประกาศกำหนดตัวแปร เป็น Command SQL (StringBuilder)
                strEmpSQL.Append("INSERT INTO App_ImportSetting(txt_Name,txt_FileType,txt_No01_P,txt_No01_C,")
                strEmpSQL.Append("txt_No02_P,txt_No02_C,txt_No03_P,txt_No03_C,txt_No04_P,txt_No04_C,")
                strEmpSQL.Append("txt_No05_P,txt_No05_C,txt_No06_P,txt_No06_C,txt_No07_P,txt_No07_C,")
                strEmpSQL.Append("txt_No08_P,txt_No08_C,txt_No09_P,txt_No09_C,txt_No10_P,txt_No10_C,")
                strEmpSQL.Append("txt_No11_P,txt_No11_C,txt_No12_P,txt_No12_C,txt_No13_P,txt_No13_C,")
                strEmpSQL.Append("txt_No14_P,txt_No14_C,txt_No15_P,txt_No15_C,txt_No16_P,txt_No16_C,")
                strEmpSQL.Append("txt_No17_P,txt_No17_C,txt_No18_P,txt_No18_C,txt_No19_P,txt_No19_C,")
                strEmpSQL.Append("txt_No20_P,txt_No20_C")
                ' Count the markers when editing: 2 + 20 × 2 = 42. If markers and parameters do
                ' not match, ExecuteNonQuery throws, and this method turns that into False.
                strEmpSQL.Append(") VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)")
                '------------------------------------------
                'กำหนด Connectionsting และ ทำการ Insert ข้อมูล
                Dim strAcc = New OleDbConnection(App_strConnection)
                ' The connection is only created here and stays closed until the inner Try opens
                ' it. If a parameter line throws, no open connection is left behind.
                appCommand = New OleDbCommand(strEmpSQL.ToString, strAcc)
                ' OleDb fills question-mark placeholders by position, not by the names given here.
                ' These Add calls must therefore follow the column order of the INSERT exactly,
                ' and the names act only as labels. Every value is sent as OleDbType.Char.
                appCommand.Parameters.Add("@txt_Name", OleDbType.Char).Value = txtName
                appCommand.Parameters.Add("@txt_FileType", OleDbType.Char).Value = txtFileType
                ' The array is read in pairs: element 2k goes to the P column and element 2k+1 to
                ' the C column of slot k+1. For example, index 6 is 2×3, so it fills txt_No04_P,
                ' and index 7 fills txt_No04_C.
                appCommand.Parameters.Add("@txt_No01_P", OleDbType.Char).Value = txtArrString(0)
                appCommand.Parameters.Add("@txt_No01_C", OleDbType.Char).Value = txtArrString(1)
                appCommand.Parameters.Add("@txt_No02_P", OleDbType.Char).Value = txtArrString(2)
                appCommand.Parameters.Add("@txt_No02_C", OleDbType.Char).Value = txtArrString(3)
                appCommand.Parameters.Add("@txt_No03_P", OleDbType.Char).Value = txtArrString(4)
                appCommand.Parameters.Add("@txt_No03_C", OleDbType.Char).Value = txtArrString(5)
                appCommand.Parameters.Add("@txt_No04_P", OleDbType.Char).Value = txtArrString(6)
                appCommand.Parameters.Add("@txt_No04_C", OleDbType.Char).Value = txtArrString(7)
                appCommand.Parameters.Add("@txt_No05_P", OleDbType.Char).Value = txtArrString(8)
                appCommand.Parameters.Add("@txt_No05_C", OleDbType.Char).Value = txtArrString(9)
                appCommand.Parameters.Add("@txt_No06_P", OleDbType.Char).Value = txtArrString(10)
                appCommand.Parameters.Add("@txt_No06_C", OleDbType.Char).Value = txtArrString(11)
                appCommand.Parameters.Add("@txt_No07_P", OleDbType.Char).Value = txtArrString(12)
                appCommand.Parameters.Add("@txt_No07_C", OleDbType.Char).Value = txtArrString(13)
                appCommand.Parameters.Add("@txt_No08_P", OleDbType.Char).Value = txtArrString(14)
                appCommand.Parameters.Add("@txt_No08_C", OleDbType.Char).Value = txtArrString(15)
                appCommand.Parameters.Add("@txt_No09_P", OleDbType.Char).Value = txtArrString(16)
                appCommand.Parameters.Add("@txt_No09_C", OleDbType.Char).Value = txtArrString(17)
                appCommand.Parameters.Add("@txt_No10_P", OleDbType.Char).Value = txtArrString(18)
                appCommand.Parameters.Add("@txt_No10_C", OleDbType.Char).Value = txtArrString(19)

                ' Slots 11 to 15 take indices 20 to 29 under the same rule; for example, index 24
                ' = 2×12 goes to txt_No13_P.
                appCommand.Parameters.Add("@txt_No11_P", OleDbType.Char).Value = txtArrString(20)
                appCommand.Parameters.Add("@txt_No11_C", OleDbType.Char).Value = txtArrString(21)
                appCommand.Parameters.Add("@txt_No12_P", OleDbType.Char).Value = txtArrString(22)
                appCommand.Parameters.Add("@txt_No12_C", OleDbType.Char).Value = txtArrString(23)
                appCommand.Parameters.Add("@txt_No13_P", OleDbType.Char).Value = txtArrString(24)
                appCommand.Parameters.Add("@txt_No13_C", OleDbType.Char).Value = txtArrString(25)
                appCommand.Parameters.Add("@txt_No14_P", OleDbType.Char).Value = txtArrString(26)
                appCommand.Parameters.Add("@txt_No14_C", OleDbType.Char).Value = txtArrString(27)
                appCommand.Parameters.Add("@txt_No15_P", OleDbType.Char).Value = txtArrString(28)
                appCommand.Parameters.Add("@txt_No15_C", OleDbType.Char).Value = txtArrString(29)

                ' The last slots read up to index 39, so the caller must pass at least 40
                ' elements. With fewer, the first missing index raises an exception before the
                ' connection is opened, and the method returns False. A Nothing array fails the
                ' same way on its first access, and elements past index 39 are ignored.
                appCommand.Parameters.Add("@txt_No16_P", OleDbType.Char).Value = txtArrString(30)
                appCommand.Parameters.Add("@txt_No16_C", OleDbType.Char).Value = txtArrString(31)
                appCommand.Parameters.Add("@txt_No17_P", OleDbType.Char).Value = txtArrString(32)
                appCommand.Parameters.Add("@txt_No17_C", OleDbType.Char).Value = txtArrString(33)
                appCommand.Parameters.Add("@txt_No18_P", OleDbType.Char).Value = txtArrString(34)
                appCommand.Parameters.Add("@txt_No18_C", OleDbType.Char).Value = txtArrString(35)
                appCommand.Parameters.Add("@txt_No19_P", OleDbType.Char).Value = txtArrString(36)
                appCommand.Parameters.Add("@txt_No19_C", OleDbType.Char).Value = txtArrString(37)
                appCommand.Parameters.Add("@txt_No20_P", OleDbType.Char).Value = txtArrString(38)
                appCommand.Parameters.Add("@txt_No20_C", OleDbType.Char).Value = txtArrString(39)

                ' The inner Try/Finally exists to guarantee Close. Whether ExecuteNonQuery
                ' succeeds or throws, the connection is closed before control reaches Return True
                ' or the outer Catch.
                Try
                    ' Opening inside the Try means a failed Open also passes through the Finally.
                    ' Closing a connection that never opened does nothing, and the error then
                    ' reaches the outer Catch.
                    appCommand.Connection.Open()
                    ' The number of inserted rows returned here is not checked; success is judged
                    ' only by the absence of an exception.
                    appCommand.ExecuteNonQuery()
                Finally
                    appCommand.Connection.Close()
                End Try
                '------------------------------------------
                Return True
            Catch ex As Exception
                '------------------------------------------
                'ผิดพลาดให้แสดง False
                Return False
                '------------------------------------------
            End Try
        End Function

#End Region 'New - เพิ่มแฟ้มนำเข้าข้อมูลจากข้อความ

#Region "Update - บันทึกแฟ้มนำเข้าข้อมูลจากข้อความ"

        ''' <summary>
        ''' บันทึกแฟ้มนำเข้าข้อมูลจากข้อความ
        ''' </summary>
        ''' <param name="txtid">ID</param>
        ''' <param name="txtName">ชื่อแฟ้ม</param>
        ''' <param name="txtFileType">ประเภทแฟ้ม [กำหนดความยาว/ข้อความกำหนดเอง]</param>
        ''' <param name="txtArrString">String Split ข้อมูลเพื่อเก็บลงฐานข้อมูล</param>
        ''' <returns>บันทึกเสร็จสิ้น True / บันทึกไม่สำเร็จ [Error] False</returns>
        Public Shared Function Update(ByVal txtid As Integer, ByVal txtName As String, ByVal txtFileType As String, _
                                      ByVal txtArrString() As String) As Boolean
            ' Error handling is the same as in AddNew: any failure while building, binding or
            ' executing ends in the Catch and gives False.
            Try
                '------------------------------------------
                'ประกาศกำหนดตัวแปร
                Dim appCommand As OleDbCommand
                ' The SET list mirrors the AddNew column list, with 42 assignments in the same
                ' order. This lets the parameter block below stay identical to the one in AddNew.
                Dim strEmpSQL As StringBuilder = New StringBuilder()
                'ประกาศกำหนดตัวแปร เป็น Command SQL (StringBuilder)
                strEmpSQL.Append("UPDATE App_ImportSetting SET txt_Name=?,txt_FileType=?,txt_No01_P=?,txt_No01_C=?,")
                strEmpSQL.Append("txt_No02_P=?,txt_No02_C=?,txt_No03_P=?,txt_No03_C=?,txt_No04_P=?,txt_No04_C=?,")
                strEmpSQL.Append("txt_No05_P=?,txt_No05_C=?,txt_No06_P=?,txt_No06_C=?,txt_No07_P=?,txt_No07_C=?,")
                strEmpSQL.Append("txt_No08_P=?,txt_No08_C=?,txt_No09_P=?,txt_No09_C=?,txt_No10_P=?,txt_No10_C=?,")

                strEmpSQL.Append("txt_No11_P=?,txt_No11_C=?,txt_No12_P=?,txt_No12_C=?,txt_No13_P=?,txt_No13_C=?,")
                strEmpSQL.Append("txt_No14_P=?,txt_No14_C=?,txt_No15_P=?,txt_No15_C=?,txt_No16_P=?,txt_No16_C=?,")
                strEmpSQL.Append("txt_No17_P=?,txt_No17_C=?,txt_No18_P=?,txt_No18_C=?,txt_No19_P=?,txt_No19_C=?,")
                ' The last assignment has no trailing comma because the WHERE clause is appended
                ' directly after it with its own leading space.
                strEmpSQL.Append("txt_No20_P=?,txt_No20_C=?")


                ' The Integer ID is appended as plain digits, so for txtid = 7 the statement ends
                ' with ' WHERE txt_id =7'. Because no parameter is added for it, the 42 parameters
                ' below map one-to-one onto the 42 SET markers.
                strEmpSQL.Append(" WHERE txt_id =" & txtid)
                '------------------------------------------
                'กำหนด Connectionsting และ ทำการ Update ข้อมูล
                Dim strAcc = New OleDbConnection(App_strConnection)
                ' A new connection is made for each call and closed again in the Finally below.
                ' Nothing is shared with the other methods except the connection string
                ' App_strConnection.
                appCommand = New OleDbCommand(strEmpSQL.ToString, strAcc)
                ' Binding is positional, so txtName and txtFileType must come first to match
                ' txt_Name=? and txt_FileType=? at the start of the SET list.
                appCommand.Parameters.Add("@txt_Name", OleDbType.Char).Value = txtName
                appCommand.Parameters.Add("@txt_FileType", OleDbType.Char).Value = txtFileType
                ' The array mapping is the same as in AddNew: index 2k goes to txt_No(k+1)_P and
                ' 2k+1 to txt_No(k+1)_C. At least 40 elements are required.
                appCommand.Parameters.Add("@txt_No01_P", OleDbType.Char).Value = txtArrString(0)
                appCommand.Parameters.Add("@txt_No01_C", OleDbType.Char).Value = txtArrString(1)
                appCommand.Parameters.Add("@txt_No02_P", OleDbType.Char).Value = txtArrString(2)
                appCommand.Parameters.Add("@txt_No02_C", OleDbType.Char).Value = txtArrString(3)
                appCommand.Parameters.Add("@txt_No03_P", OleDbType.Char).Value = txtArrString(4)
                appCommand.Parameters.Add("@txt_No03_C", OleDbType.Char).Value = txtArrString(5)
                appCommand.Parameters.Add("@txt_No04_P", OleDbType.Char).Value = txtArrString(6)
                appCommand.Parameters.Add("@txt_No04_C", OleDbType.Char).Value = txtArrString(7)
                appCommand.Parameters.Add("@txt_No05_P", OleDbType.Char).Value = txtArrString(8)
                appCommand.Parameters.Add("@txt_No05_C", OleDbType.Char).Value = txtArrString(9)
                appCommand.Parameters.Add("@txt_No06_P", OleDbType.Char).Value = txtArrString(10)
                appCommand.Parameters.Add("@txt_No06_C", OleDbType.Char).Value = txtArrString(11)
                appCommand.Parameters.Add("@txt_No07_P", OleDbType.Char).Value = txtArrString(12)
                appCommand.Parameters.Add("@txt_No07_C", OleDbType.Char).Value = txtArrString(13)
                appCommand.Parameters.Add("@txt_No08_P", OleDbType.Char).Value = txtArrString(14)
                appCommand.Parameters.Add("@txt_No08_C", OleDbType.Char).Value = txtArrString(15)
                appCommand.Parameters.Add("@txt_No09_P", OleDbType.Char).Value = txtArrString(16)
                appCommand.Parameters.Add("@txt_No09_C", OleDbType.Char).Value = txtArrString(17)
                appCommand.Parameters.Add("@txt_No10_P", OleDbType.Char).Value = txtArrString(18)
                appCommand.Parameters.Add("@txt_No10_C", OleDbType.Char).Value = txtArrString(19)

                appCommand.Parameters.Add("@txt_No11_P", OleDbType.Char).Value = txtArrString(20)
                appCommand.Parameters.Add("@txt_No11_C", OleDbType.Char).Value = txtArrString(21)
                appCommand.Parameters.Add("@txt_No12_P", OleDbType.Char).Value = txtArrString(22)
                appCommand.Parameters.Add("@txt_No12_C", OleDbType.Char).Value = txtArrString(23)
                appCommand.Parameters.Add("@txt_No13_P", OleDbType.Char).Value = txtArrString(24)
                appCommand.Parameters.Add("@txt_No13_C", OleDbType.Char).Value = txtArrString(25)
                appCommand.Parameters.Add("@txt_No14_P", OleDbType.Char).Value = txtArrString(26)
                appCommand.Parameters.Add("@txt_No14_C", OleDbType.Char).Value = txtArrString(27)
                appCommand.Parameters.Add("@txt_No15_P", OleDbType.Char).Value = txtArrString(28)
                appCommand.Parameters.Add("@txt_No15_C", OleDbType.Char).Value = txtArrString(29)

                appCommand.Parameters.Add("@txt_No16_P", OleDbType.Char).Value = txtArrString(30)
                appCommand.Parameters.Add("@txt_No16_C", OleDbType.Char).Value = txtArrString(31)
                appCommand.Parameters.Add("@txt_No17_P", OleDbType.Char).Value = txtArrString(32)
                appCommand.Parameters.Add("@txt_No17_C", OleDbType.Char).Value = txtArrString(33)
                appCommand.Parameters.Add("@txt_No18_P", OleDbType.Char).Value = txtArrString(34)
                appCommand.Parameters.Add("@txt_No18_C", OleDbType.Char).Value = txtArrString(35)
                appCommand.Parameters.Add("@txt_No19_P", OleDbType.Char).Value = txtArrString(36)
                appCommand.Parameters.Add("@txt_No19_C", OleDbType.Char).Value = txtArrString(37)
                appCommand.Parameters.Add("@txt_No20_P", OleDbType.Char).Value = txtArrString(38)
                ' Index 39 is the last element read; a shorter array throws here or earlier, and
                ' the update is skipped with False.
                appCommand.Parameters.Add("@txt_No20_C", OleDbType.Char).Value = txtArrString(39)

                ' Open, execute and close follow the AddNew pattern, with Close guaranteed by the
                ' Finally.
                Try
                    appCommand.Connection.Open()
                    ' If no row has the given txt_id, the statement affects zero rows. That count
                    ' is ignored, so the method still returns True.
                    appCommand.ExecuteNonQuery()
                Finally
                    appCommand.Connection.Close()
                End Try
                '------------------------------------------
                Return True
            Catch ex As Exception
                '------------------------------------------
                'ผิดพลาดให้แสดง False
                Return False
                '------------------------------------------
            End Try
        End Function

#End Region 'Update - บันทึกแฟ้มนำเข้าข้อมูลจากข้อความ

#Region "Delete - ลบแฟ้มนำเข้าข้อมูลจากข้อความ"

        ''' <summary>
        ''' ลบแฟ้มนำเข้าข้อมูลจากข้อความ
        ''' </summary>
        ''' <param name="txtid">ID</param>
        ''' <returns>ลบเสร็จสิ้น True / ลบไม่สำเร็จ [Error] False</returns>
        Public Shared Function Delete(ByVal txtid As Integer) As Boolean
            ' Any failure to connect or execute is returned as False.
            Try
                '------------------------------------------
                'ประกาศตัวแปร Delete ข้อมูล
                Dim appCommand As OleDbCommand
                Dim strEmpSQL As String
                ' The Integer ID is concatenated as digits; for example, txtid = 12 gives 'DELETE
                ' FROM App_ImportSetting WHERE txt_id =12'. Only rows whose txt_id equals that
                ' value are removed, and an ID with no row still returns True.
                strEmpSQL = "DELETE FROM App_ImportSetting WHERE txt_id =" & txtid
                '------------------------------------------
                'กำหนดตัวแปร Connectionsting และ ทำการ Delete ข้อมูล
                Dim strAcc = New System.Data.OleDb.OleDbConnection(App_strConnection)
                ' The command needs no parameters because the statement is fully built. The
                ' connection is opened inside the Try below, so the Close in the Finally always
                ' runs.
                appCommand = New OleDbCommand(strEmpSQL, strAcc)
                Try
                    appCommand.Connection.Open()
                    appCommand.ExecuteNonQuery()
                Finally
                    appCommand.Connection.Close()
                End Try
                '------------------------------------------
                Return True
            Catch ex As Exception
                '------------------------------------------
                'ผิดพลาดให้แสดง False
                Return False
                '------------------------------------------
            End Try
        End Function

#End Region 'Delete - ลบแฟ้มนำเข้าข้อมูลจากข้อความ

    End Class

#End Region 'แฟ้มนำเข้าข้อมูลจากข้อความ

#Region "หลักเกณฑ์การคำนวณเวลาการทำงาน"

    ''' <summary>
    ''' หลักเกณฑ์การคำนวณเวลาการทำงาน
    ''' </summary>
    Public Class QueryTimeRule

#Region "New - เพิ่มหลักเกณฑ์การคำนวณเวลาการทำงาน"

        ''' <summary>
        ''' เพิ่มหลักเกณฑ์การคำนวณเวลาการทำงาน
        ''' </summary>
        ''' <param name="txtName">ชื่อ</param>
        ''' <param name="txtRule">กฎปัดเศษเวลา [ปัดเข้า/ออก]</param>
        ''' <param name="txtUpDown">State ปัดเศษทวีคูณ [ขึ้น/ลง]</param>
        ''' <param name="txtValue">ค่าปัดเศษ/่เท่ากับ</param>
        ''' <param name="txtSplit">สำหรับค่าเท่ากับ ข้อมูลจะตกลงตามกฎ "ขึ้น/ลง"</param>
        ''' <returns>บันทึกเสร็จสิ้น True / บันทึกไม่สำเร็จ [Error] False</returns>
        Public Shared Function AddNew(ByVal txtName As String, ByVal txtRule As Integer, ByVal txtUpDown As Integer, _
                                      ByVal txtValue As Double, ByVal txtSplit As Double) As Boolean
            ' Returns False on any exception, including an unreachable or missing database.
            Try
                '------------------------------------------
                'ประกาศกำหนดตัวแปร
                Dim appCommand As OleDbCommand
                ' Five columns take five markers. The parameter order below must follow this
                ' column list because OleDb binds by position.
                Dim strEmpSQL As StringBuilder = New StringBuilder()
                'ประกาศกำหนดตัวแปร เป็น Command SQL (StringBuilder)
                strEmpSQL.Append("INSERT INTO ATT_TimeRule(TimeRule_Name,TimeRule_RoundRule,TimeRule_RoundUpDown,")
                strEmpSQL.Append("TimeRule_DivideValue,TimeRule_UpDownSplit")
                strEmpSQL.Append(") VALUES (?,?,?,?,?)")
                '------------------------------------------
                'กำหนด Connectionsting และ ทำการ Insert ข้อมูล
                Dim strAcc = New OleDbConnection(App_strConnection)
                appCommand = New OleDbCommand(strEmpSQL.ToString, strAcc)
                ' The name is sent as Char, the two rule codes as Integer, and the divide and
                ' split values as Double.
                appCommand.Parameters.Add("@TimeRule_Name", OleDbType.Char).Value = txtName
                appCommand.Parameters.Add("@TimeRule_RoundRule", OleDbType.Integer).Value = txtRule
                appCommand.Parameters.Add("@TimeRule_RoundUpDown", OleDbType.Integer).Value = txtUpDown
                ' txtValue goes to TimeRule_DivideValue and txtSplit to TimeRule_UpDownSplit. No
                ' range check is made, so zero or negative values are stored as given.
                appCommand.Parameters.Add("@TimeRule_DivideValue", OleDbType.Double).Value = txtValue
                appCommand.Parameters.Add("@TimeRule_UpDownSplit", OleDbType.Double).Value = txtSplit
                ' The Close in the Finally runs whether the insert succeeds or throws.
                Try
                    appCommand.Connection.Open()
                    appCommand.ExecuteNonQuery()
                Finally
                    appCommand.Connection.Close()
                End Try
                '------------------------------------------
                Return True
            Catch ex As Exception
                '------------------------------------------
                'ผิดพลาดให้แสดง False
                Return False
                '------------------------------------------
            End Try
        End Function

#End Region 'New - เพิ่มหลักเกณฑ์การคำนวณเวลาการทำงาน

#Region "Update - บันทึกหลักเกณฑ์การคำนวณเวลาการทำงาน"

        ''' <summary>
        ''' บันทึกหลักเกณฑ์การคำนวณเวลาการทำงาน
        ''' </summary>
        ''' <param name="txtid">ID</param>
        ''' <param name="txtName">ชื่อ</param>
        ''' <param name="txtRule">กฎปัดเศษเวลา [ปัดเข้า/ออก]</param>
        ''' <param name="txtUpDown">State ปัดเศษทวีคูณ [ขึ้น/ลง]</param>
        ''' <param name="txtValue">ค่าปัดเศษ/่เท่ากับ</param>
        ''' <param name="txtSplit">สำหรับค่าเท่ากับ ข้อมูลจะตกลงตามกฎ "ขึ้น/ลง"</param>
        ''' <returns>บันทึกเสร็จสิ้น True / บันทึกไม่สำเร็จ [Error] False</returns>
        Public Shared Function Update(ByVal txtid As Integer, ByVal txtName As String, ByVal txtRule As Integer, _
                                      ByVal txtUpDown As Integer, ByVal txtValue As Double, ByVal txtSplit As Double) As Boolean
            ' Returns False on any exception during building, binding or execution.
            Try
                '------------------------------------------
                'ประกาศกำหนดตัวแปร
                Dim appCommand As OleDbCommand
                Dim strEmpSQL As StringBuilder = New StringBuilder()
                'ประกาศกำหนดตัวแปร เป็น Command SQL (StringBuilder)
                strEmpSQL.Append("UPDATE ATT_TimeRule SET TimeRule_Name=@TimeRule_Name,TimeRule_RoundRule=@TimeRule_RoundRule,")
                ' These markers are written as named @ parameters, but OleDb matches parameters by
                ' the order they are added rather than by name. The five Add calls below must keep
                ' the SET order: name, round rule, up/down, divide value, split.
                strEmpSQL.Append("TimeRule_RoundUpDown=@TimeRule_RoundUpDown,")
                strEmpSQL.Append("TimeRule_DivideValue=@TimeRule_DivideValue,TimeRule_UpDownSplit=@TimeRule_UpDownSplit")
                ' TimeRule_ID is appended as digits; for example, txtid = 3 adds ' WHERE
                ' TimeRule_ID =3'. It is not one of the parameters, so only the five SET values
                ' are bound.
                strEmpSQL.Append(" WHERE TimeRule_ID =" & txtid)
                '------------------------------------------
                'กำหนด Connectionsting และ ทำการ Update ข้อมูล
                Dim strAcc = New OleDbConnection(App_strConnection)
                appCommand = New OleDbCommand(strEmpSQL.ToString, strAcc)
                ' The first parameter fills TimeRule_Name; keep this order aligned with the SET
                ' list above.
                appCommand.Parameters.Add("@TimeRule_Name", OleDbType.Char).Value = txtName
                appCommand.Parameters.Add("@TimeRule_RoundRule", OleDbType.Integer).Value = txtRule
                appCommand.Parameters.Add("@TimeRule_RoundUpDown", OleDbType.Integer).Value = txtUpDown
                appCommand.Parameters.Add("@TimeRule_DivideValue", OleDbType.Double).Value = txtValue
                appCommand.Parameters.Add("@TimeRule_UpDownSplit", OleDbType.Double).Value = txtSplit
                Try
                    appCommand.Connection.Open()
                    ' An ID that matches no row changes nothing, yet the method returns True
                    ' because the affected-row count is not examined.
                    appCommand.ExecuteNonQuery()
                Finally
                    appCommand.Connection.Close()
                End Try
                '------------------------------------------
                Return True
            Catch ex As Exception
                '------------------------------------------
                'ผิดพลาดให้แสดง False
                Return False
                '------------------------------------------
            End Try
        End Function

#End Region 'Update - บันทึกหลักเกณฑ์การคำนวณเวลาการทำงาน

#Region "Delete - ลบหลักเกณฑ์การคำนวณเวลาการทำงาน"

        ''' <summary>
        ''' ลบหลักเกณฑ์การคำนวณเวลาการทำงาน
        ''' </summary>
        ''' <param name="txtid">ID</param>
        ''' <returns>ลบเสร็จสิ้น True / ลบไม่สำเร็จ [Error] False</returns>
        Public Shared Function Delete(ByVal txtid As Integer) As Boolean
            ' Returns False on any exception.
            Try
                '------------------------------------------
                'ประกาศตัวแปร Delete ข้อมูล
                Dim appCommand As OleDbCommand
                Dim strEmpSQL As String
                ' Only ATT_TimeRule is touched; for txtid = 5 the statement is 'DELETE FROM
                ' ATT_TimeRule WHERE TimeRule_ID =5'. This statement does not remove rows in
                ' ATT_TimeRuleStep.
                strEmpSQL = "DELETE FROM ATT_TimeRule WHERE TimeRule_ID =" & txtid
                '------------------------------------------
                'กำหนดตัวแปร Connectionsting และ ทำการ Delete ข้อมูล
                Dim strAcc = New System.Data.OleDb.OleDbConnection(App_strConnection)
                appCommand = New OleDbCommand(strEmpSQL, strAcc)
                ' The Close in the Finally runs on success or failure before the result is
                ' returned.
                Try
                    appCommand.Connection.Open()
                    appCommand.ExecuteNonQuery()
                Finally
                    appCommand.Connection.Close()
                End Try
                '------------------------------------------
                Return True
            Catch ex As Exception
                '------------------------------------------
                'ผิดพลาดให้แสดง False
                Return False
                '------------------------------------------
            End Try
        End Function

        ''' <summary>
        ''' ลบหลักเกณฑ์การคำนวณเวลาการทำงงานทั้งหมด
        ''' </summary>
        ''' <returns>ลบเสร็จสิ้น True / ลบไม่สำเร็จ [Error] False</returns>
        Public Shared Function DeleteAll() As Boolean
            ' Returns False on any exception. True does not say how many rows were removed.
            Try
                '------------------------------------------
                'ประกาศตัวแปร Delete ข้อมูล
                Dim appCommand As OleDbCommand
                Dim strEmpSQL As String
                ' Only rows with a positive TimeRule_ID are removed; rows whose ID is 0 or
                ' negative stay. If the table is empty, the statement still succeeds and the
                ' method returns True.
                strEmpSQL = "DELETE FROM ATT_TimeRule WHERE TimeRule_ID > 0"
                '------------------------------------------
                'กำหนดตัวแปร Connectionsting และ ทำการ Delete ข้อมูล
                Dim strAcc = New System.Data.OleDb.OleDbConnection(App_strConnection)
                ' Uses the same connection pattern as Delete: a new connection, opened and closed
                ' within this call.
                appCommand = New OleDbCommand(strEmpSQL, strAcc)
                Try
                    appCommand.Connection.Open()
                    appCommand.ExecuteNonQuery()
                Finally
                    appCommand.Connection.Close()
                End Try
                '------------------------------------------
                Return True
            Catch ex As Exception
                '------------------------------------------
                'ผิดพลาดให้แสดง False
                Return False
                '------------------------------------------
            End Try
        End Function

#End Region 'Delete - ลบหลักเกณฑ์การคำนวณเวลาการทำงาน

    End Class

#End Region 'หลักเกณฑ์การคำนวณเวลาการทำงาน

#Region "หลักเกณฑ์การคำนวณเวลาการทำงาน - เกณฑ์"

    ''' <summary>
    ''' หลักเกณฑ์การคำนวณเวลาการทำงาน - เกณฑ์
    ''' </summary>
    Public Class QueryTimeRuleStep

#Region "New - เพิ่ม เกณฑ์เวลา"

        ''' <summary>
        ''' เพิ่ม เกณฑ์เวลา
        ''' </summary>
        ''' <returns>บันทึกเสร็จสิ้น True / บันทึกไม่สำเร็จ [Error] False</returns>
        Public Shared Function AddNew(ByVal Vid As Integer, ByVal VStart As Double, ByVal VStop As Double, _
                                      ByVal Vcount As Double) As Boolean
            ' Returns False on any exception and True once the insert has run.
            Try
                '------------------------------------------
                'ประกาศกำหนดตัวแปร
                Dim appCommand As OleDbCommand
                Dim strEmpSQL As StringBuilder = New StringBuilder()
                'ประกาศกำหนดตัวแปร เป็น Command SQL (StringBuilder)
                strEmpSQL.Append("INSERT INTO ATT_TimeRuleStep(Tr_RuleID,Tr_Start,Tr_Stop,Tr_Count")
                ' Four columns take four markers. The Add calls below follow the same order
                ' because OleDb binds by position.
                strEmpSQL.Append(") VALUES (?,?,?,?)")
                '------------------------------------------
                'กำหนด Connectionsting และ ทำการ Insert ข้อมูล
                Dim strAcc = New OleDbConnection(App_strConnection)
                appCommand = New OleDbCommand(strEmpSQL.ToString, strAcc)
                ' Vid is stored in Tr_RuleID without any check, so any Integer is written as
                ' given.
                appCommand.Parameters.Add("@Tr_RuleID", OleDbType.Integer).Value = Vid
                ' VStart, VStop and Vcount are written as Double, with no check that VStart is
                ' below VStop.
                appCommand.Parameters.Add("@Tr_Start", OleDbType.Double).Value = VStart
                appCommand.Parameters.Add("@Tr_Stop", OleDbType.Double).Value = VStop
                appCommand.Parameters.Add("@Tr_Count", OleDbType.Double).Value = Vcount
                ' The Close in the Finally runs whether or not the insert succeeds.
                Try
                    appCommand.Connection.Open()
                    appCommand.ExecuteNonQuery()
                Finally
                    appCommand.Connection.Close()
                End Try
                '------------------------------------------
                Return True
            Catch ex As Exception
                '------------------------------------------
                'ผิดพลาดให้แสดง False
                Return False
                '------------------------------------------
            End Try
        End Function

#End Region 'New - เพิ่ม เกณฑ์เวลา

#Region "Update - บันทึกเกณฑ์เวลา"

        ''' <summary>
        ''' บันทึกเกณฑ์เวลา
        ''' </summary>
        ''' <returns>บันทึกเสร็จสิ้น True / บันทึกไม่สำเร็จ [Error] False</returns>
        Public Shared Function Update(ByVal id As Integer, ByVal VStart As Double, ByVal VStop As Double, _
                                      ByVal Vcount As Double) As Boolean
            ' Returns False on any exception.
            Try
                '------------------------------------------
                'ประกาศกำหนดตัวแปร
                Dim appCommand As OleDbCommand
                Dim strEmpSQL As StringBuilder = New StringBuilder()
                'ประกาศกำหนดตัวแปร เป็น Command SQL (StringBuilder)
                strEmpSQL.Append("UPDATE ATT_TimeRuleStep SET Tr_Start=@Tr_Start,Tr_Stop=@Tr_Stop,Tr_Count=@Tr_Count")
                ' Only the start, stop and count columns change, and Tr_RuleID keeps its stored
                ' value. The row is chosen by Tr_id appended as digits; for example, id = 9 gives
                ' ' WHERE Tr_id =9'.
                strEmpSQL.Append(" WHERE Tr_id =" & id)
                '------------------------------------------
                'กำหนด Connectionsting และ ทำการ Update ข้อมูล
                Dim strAcc = New OleDbConnection(App_strConnection)
                appCommand = New OleDbCommand(strEmpSQL.ToString, strAcc)
                ' Binding is positional, so start, stop and count must stay in the same order as
                ' the SET list, whatever names are used.
                appCommand.Parameters.Add("@Tr_Start", OleDbType.Double).Value = VStart
                appCommand.Parameters.Add("@Tr_Stop", OleDbType.Double).Value = VStop
                appCommand.Parameters.Add("@Tr_Count", OleDbType.Double).Value = Vcount
                ' Zero matching rows still yields True because the count from ExecuteNonQuery is
                ' discarded.
                Try
                    appCommand.Connection.Open()
                    appCommand.ExecuteNonQuery()
                Finally
                    appCommand.Connection.Close()
                End Try
                '------------------------------------------
                Return True
            Catch ex As Exception
                '------------------------------------------
                'ผิดพลาดให้แสดง False
                Return False
                '------------------------------------------
            End Try
        End Function

#End Region 'Update - บันทึกเกณฑ์เวลา

#Region "Delete - ลบ เกณฑ์เวลา"

        ''' <summary>
        ''' ลบ เกณฑ์เวลา
        ''' </summary>
        ''' <param name="id">ID</param>
        ''' <returns>ลบเสร็จสิ้น True / ลบไม่สำเร็จ [Error] False</returns>
        Public Shared Function Delete(ByVal id As Integer) As Boolean
            ' Returns False on any exception.
            Try
                '------------------------------------------
                'ประกาศตัวแปร Delete ข้อมูล
                Dim appCommand As OleDbCommand
                Dim strEmpSQL As String
                ' Removes rows whose Tr_id equals id; for id = 9 the statement is 'DELETE FROM
                ' ATT_TimeRuleStep WHERE Tr_id =9'.
                strEmpSQL = "DELETE FROM ATT_TimeRuleStep WHERE Tr_id =" & id
                '------------------------------------------
                'กำหนดตัวแปร Connectionsting และ ทำการ Delete ข้อมูล
                Dim strAcc = New System.Data.OleDb.OleDbConnection(App_strConnection)
                appCommand = New OleDbCommand(strEmpSQL, strAcc)
                ' The Finally closes the connection on success or failure.
                Try
                    appCommand.Connection.Open()
                    appCommand.ExecuteNonQuery()
                Finally
                    appCommand.Connection.Close()
                End Try
                '------------------------------------------
                Return True
            Catch ex As Exception
                '------------------------------------------
                'ผิดพลาดให้แสดง False
                Return False
                '------------------------------------------
            End Try
        End Function

#End Region 'Delete - ลบ เกณฑ์เวลา

    End Class

#End Region 'หลักเกณฑ์การคำนวณเวลาการทำงาน - เกณฑ์

End Namespace
