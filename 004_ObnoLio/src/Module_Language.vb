Module Module_Language


    Private DT_Language As DataTable
    Private DT_LanguageFlag As Boolean
    Public Function LoadLanguage22() As Boolean
        If ObnoLio.SytaToDatabase.QuerySelectCommand.GetTable("*", "App_Language", "ORDER BY Language_ID ASC", DT_Language, DT_LanguageFlag) = False Then
            Return False
        End If
        Return True
    End Function

    Public Function LangText(ByVal EngText As String) As String
        Dim RES As String = ""
        If Var_Language = "en-US" Then
            RES = EngText
        Else
            RES = ThaiText(EngText)
        End If
        Return RES
    End Function

    Private Function ThaiText(ByVal EngText As String) As String
        Dim RES As String = EngText
        Dim DR As DataRow
        For Each DR In DT_Language.Rows
            If DR("Language_EN") = EngText Then
                RES = DR("Language_TH")
                Exit For
            End If
        Next
        Return RES
    End Function

    Public Function LangTextID(ByVal EngText As String) As Integer
        Dim RES As Integer = 0
        Dim DR As DataRow
        For Each DR In DT_Language.Rows
            If DR("Language_EN") = EngText Then
                RES = DR("Language_ID")
                Exit For
            End If
        Next
        Return RES
    End Function

    Public Function LangTextString(ByVal TextID As String) As String
        Dim RES As String = ""
        Dim DR As DataRow
        For Each DR In DT_Language.Rows
            If DR("Language_ID") = TextID Then
                If Var_Language = "en-US" Then
                    RES = DR("Language_EN")
                Else
                    RES = DR("Language_TH")
                End If
                Exit For
            End If
        Next
        Return RES
    End Function

    Public Function LoadLanguage() As Boolean
        Try
            Dim LoadColumn(,) As String = {
                {"1", "ชื่อผู้ใช้งาน", "Username"}, _
                {"2", "รหัสผ่าน", "Password"}, _
                {"3", "เข้าสู่ระบบ", "Login"}, _
                {"4", "ยกเลิก", "Cancel"}, _
                {"5", "การเชื่อมต่อ", "Connection"}, _
                {"6", "พนักงาน", "Employee"}, _
                {"7", "ข้อมูลเวลา", "Time log"}, _
                {"8", "คำนวณเวลา", "Calculate time"}, _
                {"9", "คำนวณเงินเดือน", "Calculate salary"}, _
                {"10", "รายงานเงินเดือน", "Salary report"}, _
                {"11", "ออกจากระบบ", "LogOff"}, _
                {"12", "เลือกฐานข้อมูล", "Select database"}, _
                {"13", "ผู้ดูและระบบ", "Administrator"}, _
                {"14", "สำรองฐานข้อมูล", "Backup database"}, _
                {"15", "ดึงข้อมูลผู้ใช้งาน", "Download user"}, _
                {"16", "ดึงข้อมูลเวลา", "Download time"}, _
                {"17", "ตั้งค่าปิด-เปิดประตู", "Door setting"}, _
                {"18", "บริษัท", "Company"}, _
                {"19", "แผนก", "Department"}, _
                {"20", "วันหยุดประจำปี", "Holiday"}, _
                {"21", "ลางาน", "Leave"}, _
                {"22", "ตารางเวลา", "Time table"}, _
                {"23", "ตารางวัน", "Day table"}, _
                {"24", "ตารางงาน", "Work table"}, _
                {"25", "งวดการจ่ายเงินเดือน", "Pay period"}, _
                {"26", "รายได้-รายหัก อื่นๆ", "Other revenue"}, _
                {"27", "แสดงรายได้พนักงาน", "Salary viewer"}, _
                {"28", "บันทึกการใช้งานโปรแกรม", "Application log"}, _
                {"29", "&ตั้งค่าโปรแกรม", "&Setting"}, _
                {"30", "กำหนดค่าทั่วไป", "Genaral setting"}, _
                {"31", "จัดเรียงแนวนอน", "Tile horizontal"}, _
                {"32", "จัดเรียงแนวตั้ง", "Tile vertical"}, _
                {"33", "จัดเรียงซ้อนกัน", "Cascade"}, _
                {"34", "จัดเรียงไอคอน", "Arrange icons"}, _
                {"35", "ล้างทั้งหมด", "Clear all"}, _
                {"36", "&เครื่องบันทึกเวลา", "&Device"}, _
                {"37", "ตั้งค่าตัวเครื่อง", "Device setting"}, _
                {"38", "ดูข้อมูลเครื่อง", "Device info"}, _
                {"39", "จัดการผู้ใช้ในตัวเครื่อง", "User info"}, _
                {"40", "&งานบุคคล", "&Personal"}, _
                {"41", "&จัดการเวลาทำงาน", "&Time manage"}, _
                {"42", "แผนการทำงาน", "Work schedule"}, _
                {"43", "การจัดการเงินเดือน", "&Salary manage"}, _
                {"44", "ข้อมูลโปรแกรม", "&Info"}, _
                {"45", "หน้าต่าง", "&Window"}, _
                {"46", "โปรแกรมคำนวณเวลาทำงาน", "SytaTo Attendance Management"}, _
                {"47", "เชื่อมต่อแล้ว", "Connected"}, _
                {"48", "หยุดเชื่อมต่อ", "Disconnect"}, _
                {"49", "บันทึก", "Save"}, _
                {"50", "บันทึกเรียบร้อยแล้ว", "Save successfully"}, _
                {"51", "การเชื่อมต่อล้มเหลว", "Connection failed"}, _
                {"52", "ทดสอบการเชื่อมต่อฐานข้อมูล", "Test database connection"}, _
                {"53", "เปลี่ยนตำแหน่งฐานข้อมูลไปที่", "Change location database"}, _
                {"54", "ปิดโปรแกรม แล้วทำการเปิดโปรแกรมใหม่", "Restart program"}, _
                {"55", "เลือกไฟล์ฐานข้อมูล", "Select the database file"}, _
                {"56", "ที่อยู่ไฟล์", "Location"}, _
                {"57", "ทดสอบ", "Test"}, _
                {"58", "เปิดไฟล์", "Open file"}, _
                {"59", "สำรองฐานข้อมูลไปที่", "Backup database to"}, _
                {"60", "สำรองฐานข้อมูลเรียบร้อย", "Backup database successfully"}, _
                {"61", "สำรองข้อมูล", "Backup"}, _
                {"62", "แฟ้มสำหรับเก็บข้อมูลสำรอง", "Folder backup"}, _
                {"63", "ชื่อฐานข้อมูล", "Database name"}, _
                {"64", "ลบ", "Delete"}, _
                {"65", "จากวันที่", "From date"}, _
                {"66", "ค้นหา", "Search"}, _
                {"67", "สถานะ :", "Status :"}, _
                {"68", "พร้อมใช้งาน", "Ready"}, _
                {"69", "วันที่ - เวลา", "Date and time"}, _
                {"70", "การใช้งาน", "Action"}, _
                {"71", "ถึงวันที่", "To date"}, _
                {"72", "กรุณากรอกข้อมูลให้ครบถ้วน", "Please enter complete information"}, _
                {"73", "ยืนยันสิทธิ", "Verify privilege"}, _
                {"74", "คุณไม่ได้รับสิทธิในส่วนนี้", "You do not have rights in this section"}, _
                {"75", "ลบข้อมูลการเข้าใช้งานโปรแกรม", "Delete application log"}, _
                {"76", "ลบข้อมูลเรียบร้อย", "Delete successfully"}, _
                {"77", "ลบข้อมูลล้มเหลว", "Delete failed"}, _
                {"78", "ใช่หรือไม่ ?", "Yes or No?"}, _
                {"79", "วันที่", "Date"}, _
                {"80", "เวลา", "Time"}, _
                {"81", "ถึง", "To"}, _
                {"82", "ชื่อวันหยุด", "Holiday name"}, _
                {"83", "เพิ่มวันหยุดประจำปี", "Add holiday"}, _
                {"84", "แก้ไขวันหยุดประจำปี", "Edit holiday"}, _
                {"85", "เพิ่ม", "Add"}, _
                {"86", "แก้ไข", "Edit"}, _
                {"87", "รหัส", "Id"}, _
                {"88", "ข้อแนะนำ :", "Suggestion :"}, _
                {"89", "คุณแน่ใจที่จะลบใช่หรือไม่ ?", "Are you sure to delete yes or no?"}, _
                {"90", "สาเหตุ", "Reasons"}, _
                {"91", "แสดงผล", "View"}, _
                {"92", "ขยายแผนกหลัก", "Expand group"}, _
                {"93", "ขยายออกทั้งหมด", "Expand all"}, _
                {"94", "เก็บเข้าทั้งหมด", "Collapse all"}, _
                {"95", "ปรับปรุงผล", "Refresh"}, _
                {"96", "การเลือก", "Selection"}, _
                {"97", "เลือกทั้งหมด", "Select all"}, _
                {"98", "ไม่เลือกทั้งหมด", "Unselect all"}, _
                {"99", "จากเวลา", "Time start"}, _
                {"100", "ถึงเวลา", "Time stop"}, _
                {"101", "รูปแบบ", "Type"}, _
                {"102", "จำนวนวัน", "Day count"}, _
                {"103", "ชั่วโมง/วัน", "Hour/Day"}, _
                {"104", "รวมชั่วโมง", "Sum hour"}, _
                {"105", "วันเริ่มต้น", "Date start"}, _
                {"106", "วันสิ้นสุด", "Date stop"}, _
                {"107", "ลาชั่วโมง", "Leave hour"}, _
                {"108", "ลาทั้งวัน", "Leave day"}, _
                {"109", "กรุณาเลือก", "Please select"}, _
                {"110", "เพิ่ม/ แก้ไข การลางาน", "Add / Edit Leave"}, _
                {"111", "รายชื่อการลางาน", "Leave name"}, _
                {"112", "หักเงิน", "Deduct"}, _
                {"113", "เพิ่ม/แก้ไข ชื่อการลา", "Add/Edit Leave name"}, _
                {"114", "ชื่อ", "Name"}, _
                {"115", "กรอกเฉพาะตัวเลขเท่านั้น", "Only numbers"}, _
                {"116", "รายการมีอยู่แล้ว", "Items already"}, _
                {"117", "ชื่อบริษัท", "Company name"}, _
                {"118", "เลขที่บัญชี", "Acc No"}, _
                {"119", "ประเภท", "Acc type"}, _
                {"120", "สาขา", "Branch"}, _
                {"121", "ชื่อบัญชี", "Acc name"}, _
                {"122", "ธนาคาร", "Bank"}, _
                {"123", "ที่อยู่", "Address"}, _
                {"124", "เวปไซด์", "Website"}, _
                {"125", "อีเมลล์", "Email"}, _
                {"126", "แฟกซ์", "Fax"}, _
                {"127", "โทรศัพท์", "Tel"}, _
                {"128", "การบันทึกล้มเหลว", "Save failed"}, _
                {"129", "เลือกไฟล์รูปภาพ", "Select image file"}, _
                {"130", "คำเตือน", "Warning"}, _
                {"131", "รหัสเครื่อง", "Device ID"}, _
                {"132", "รหัสพนักงาน", "User SN"}, _
                {"133", "นำเข้า", "Import"}, _
                {"134", "ย้าย", "Move"}, _
                {"135", "รหัสที่เครื่อง", "User MC"}, _
                {"136", "ไม่ถูกต้อง", "Invalid"}, _
                {"137", "เกิดข้อผิดพลาด", "Error"}, _
                {"138", "ล้างข้อมูล", "Clear"}, _
                {"139", "ติดตั้ง", "Setup"}, _
                {"140", "สิทธิการใช้งาน", "Privilege"}, _
                {"141", "ชื่อ-สกุล", "User name"}, _
                {"142", "รหัสผ่านที่เครื่อง", "Mc password"}, _
                {"143", "ชื่อที่เครื่อง", "Mc name"}, _
                {"144", "เลขที่เครื่อง", "Mc ID"}, _
                {"145", "เริ่มทำงาน", "Work start"}, _
                {"156", "ทดลองงาน", "Trainee"}, _
                {"157", "ลักษณะงาน", "Work type"}, _
                {"158", "ตำแหน่ง", "Position"}, _
                {"159", "ลงเวลาเข้า", "Check in"}, _
                {"160", "ลงเวลาออก", "Check out"}, _
                {"161", "มาสาย", "Late"}, _
                {"162", "ออกก่อน", "Early"}, _
                {"163", "ล่วงเวลา", "OT"}, _
                {"164", "ค่าจากเงื่อนไข", "Condition value"}, _
                {"165", "หักเงินขาดงาน", "Deduct absent"}, _
                {"166", "รายได้", "Income"}, _
                {"167", "เงินเดือนคำนวณจากวันทำงานจริง", "Salary calculated on actual work"}, _
                {"168", "ใช้ค่าล่วงเวลา/ชม.", "Use OT / hours"}, _
                {"169", "คำนวณประกันสังคมจากฐานเงินเดือน", "Social calculated from base salary"}, _
                {"170", "คำนวณประกันสังคม", "Calculate social security"}, _
                {"171", "จำนวนบุตร", "Children"}, _
                {"172", "สถานะภาพทางทหาร", "Military status"}, _
                {"173", "สถานภาพสมรส", "Marital status"}, _
                {"174", "ศาสนา", "Religion"}, _
                {"175", "น้ำหนัก", "Weight"}, _
                {"176", "ส่วนสูง", "Height"}, _
                {"177", "สัญชาติ", "Nationality"}, _
                {"178", "อายุ", "Age"}, _
                {"179", "เพศ", "Gender"}, _
                {"180", "เบอร์โทรศัพท์", "Phone"}, _
                {"181", "หมายเลขผู้เสียภาษี", "Tax ID Number"}, _
                {"182", "เลขบัตรประชาชน", "ID Card"}, _
                {"183", "วัน/เดือน/ปี เกิด", "Birthday"}, _
                {"184", "ที่อยู่ปัจจุบัน", "Current address"}, _
                {"185", "ที่อยู่ตามบัตรประชาชน", "On card address"}, _
                {"186", "รถจักรยานยนต์", "Motorcycle"}, _
                {"187", "รถยนต์", "Car"}, _
                {"188", "ความสามารถขับขี่", "Ability to drive"}, _
                {"189", "ใบอนุญาตขับขี่", "Driver license"}, _
                {"190", "รถส่วนบุคคล", "Personal car"}, _
                {"191", "ทักษะทางภาษา", "Language skill"}, _
                {"192", "คำนวณเฉพาะวันจริง", "Calculate actual day"}, _
                {"193", "ประจำปีการศึกษา", "Regular school year"}, _
                {"194", "เกรดเฉลี่ย", "GPA"}, _
                {"195", "สาขาวิชา", "Major"}, _
                {"196", "คณะ", "Faculty"}, _
                {"197", "ระดับการศึกษา", "Education"}, _
                {"198", "สถาบันการศึกษา", "Institution"}, _
                {"199", "ไม่อนุญาตให้แก้ไข", "Do not edit"}, _
                {"200", "ประวัติพนักงาน", "Personal information"}, _
                {"201", "ข้อมูลทั่วไป", "General"}, _
                {"202", "ข้อมูลบัญชีธนาคาร", "Bank account information"}, _
                {"203", "อื่นๆ", "Other"}, _
                {"204", "ฝึกอบรม", "Training"}, _
                {"205", "ความสามารถพิเศษ , ผลงาน , ประกาศนียบัตร", "Additional information"}, _
                {"206", "ตั้งค่าการทำงาน", "Work setting"}, _
                {"207", "ข้อมูลรายได้", "Revenue"}, _
                {"208", "รายได้อื่นๆ", "Other income"}, _
                {"209", "รายการ", "Item"}, _
                {"210", "จำนวนเงิน", "Amount"}, _
                {"211", "ประกันสังคม", "SSO"}, _
                {"212", "เลือกใช้", "Used"}, _
                {"213", "เงินเดือน", "Salary"}, _
                {"214", "เงื่อนไข", "Condition"}, _
                {"215", "รายเดือน", "Monthly"}, _
                {"216", "รายวัน", "Daily"}, _
                {"217", "รายชั่วโมง", "Hourly"}, _
                {"218", "ผู้ใช้งาน", "User"}, _
                {"219", "ผู้ดูแลระบบขั้นต้น", "Enroller"}, _
                {"220", "ผู้ดูแลระบบขั้นกลาง", "Manager"}, _
                {"221", "ผู้ดูแลระบบขั้นสูงสุด", "Supervisor"}, _
                {"222", "คิดตามรายได้", "Based on income"}, _
                {"223", "คิดตามครั้ง", "Charged by time"}, _
                {"224", "คิดตามนาที", "Charged by minute"}, _
                {"225", "กรุณารอสักครู่", "Please wait"}, _
                {"226", "ค่าล่วงเวลา/ชั่วโมง", "OT / hours"}, _
                {"227", "มุมมองทั้งหมด", "View all"}, _
                {"228", "มุมมองรายวัน", "View daily"}, _
                {"229", "คำนวณชั่วโมง", "Calculate hours"}, _
                {"230", "พิมพ์รายงาน", "Print"}, _
                {"231", "ส่งออกข้อมูล", "Export"}, _
                {"232", "ตั้งค่าแสดงผล", "Display settings"}, _
                {"233", "การค้นหาข้อมูลเสร็จเรียบร้อยแล้ว", "Search successfully"}, _
                {"234", "มาสาย/ออกก่อน", "Late/Early"}, _
                {"235", "ขาดงาน", "Absent"}, _
                {"236", "วันหยุด", "Day off"}, _
                {"237", "OT วันหยุด", "DF-OT"}, _
                {"238", "OT วันหยุดประจำปี", "H-OT"}, _
                {"239", "ทำงานปกติ", "Normal"}, _
                {"240", "การตรวจสอบ", "Verify"}, _
                {"241", "เวลางาน", "Time work"}, _
                {"242", "เวลาจริง", "Real time"}, _
                {"243", "วันงาน", "Day work"}, _
                {"244", "ลา -", "Leave -"}, _
                {"245", "ลา +", "Leave +"}, _
                {"246", "วันจริง", "Real day"}, _
                {"247", "โอที 1.0", "OT 1.0"}, _
                {"248", "โอที 1.5", "OT 1.5"}, _
                {"249", "โอที 2.0", "OT 2.0"}, _
                {"250", "โอที 2.5", "OT 2.5"}, _
                {"251", "โอที 3.0", "OT 3.0"}, _
                {"252", "โอที 3.5", "OT 3.5"}, _
                {"253", "เข้างาน 1", "IN 1"}, _
                {"254", "เข้างาน 2", "IN 2"}, _
                {"255", "เข้างาน 3", "IN 3"}, _
                {"256", "เข้างาน 4", "IN 4"}, _
                {"257", "เข้างาน 5", "IN 5"}, _
                {"258", "เข้างาน 6", "IN 6"}, _
                {"259", "เข้างาน 7", "IN 7"}, _
                {"260", "เข้างาน 8", "IN 8"}, _
                {"261", "เข้างาน 9", "IN 9"}, _
                {"262", "เข้างาน 10", "IN 10"}, _
                {"263", "ออกงาน 1", "OUT 1"}, _
                {"264", "ออกงาน 2", "OUT 2"}, _
                {"265", "ออกงาน 3", "OUT 3"}, _
                {"266", "ออกงาน 4", "OUT 4"}, _
                {"267", "ออกงาน 5", "OUT 5"}, _
                {"268", "ออกงาน 6", "OUT 6"}, _
                {"269", "ออกงาน 7", "OUT 7"}, _
                {"270", "ออกงาน 8", "OUT 8"}, _
                {"271", "ออกงาน 9", "OUT 9"}, _
                {"272", "ออกงาน 10", "OUT 10"}, _
                {"273", "สถานะ", "Status"}, _
                {"274", "เวลาเข้า", "Time in"}, _
                {"275", "เวลาออก", "Time out"}, _
                {"276", "จันทร์", "Monday"}, _
                {"277", "อังคาร", "Tuesday"}, _
                {"278", "พุธ", "Wendesday"}, _
                {"279", "พฤหัสบดี", "Thursday"}, _
                {"280", "ศุกร์", "Friday"}, _
                {"281", "เสาร์", "Saturday"}, _
                {"282", "อาทิตย์", "Sunday"}, _
                {"285", "อีกครั้ง", "Again"}, _
                {"286", "ชื่อผู้ดูแลระบบต้องเป็นภาษาอังกฤษเท่านั้น", "Administrator must be in English only"}, _
                {"287", "รหัสผ่านใหม่", "New password"}, _
                {"288", "รหัสผ่านเดิม", "Old password"}, _
                {"289", "รหัสผ่านไม่ถูกต้อง", "Password is incorrect"}, _
                {"290", "ความกว้าง", "Width"}, _
                {"291", "รูปแบบข้อมูล", "Format"}, _
                {"292", "จัดวางแนวนอน", "Alignment"}, _
                {"293", "ซ้าย", "Left"}, _
                {"294", "ขวา", "Right"}, _
                {"295", "กึ่งกลาง", "Center"}, _
                {"296", "กรองข้อมูล", "Filter"}, _
                {"297", "แสดงทั้งหมด", "Show all"}, _
                {"298", "กำหนดค่าการพิมพ์", "Print options"}, _
                {"299", "เลือกแถวพิมพ์", "Rows to print"}, _
                {"300", "ทั้งหมด", "All"}, _
                {"301", "เฉพาะเลือก", "Selected"}, _
                {"302", "ปรับพอดีหน้ากระดาษ", "Fit to page width"}, _
                {"303", "ข้อความหัวกระดาษ", "Title of print"}, _
                {"304", "ตกลง", "OK"}, _
                {"305", "กรุณากรอกข้อมูล", "Please enter"}, _
                {"306", "พัก", "Break"}, _
                {"307", "ชื่อตาราง", "Table name"}, _
                {"308", "เงื่อนไขเสริม", "Functions"}, _
                {"309", "ชั่วโมง", "Hours"}, _
                {"310", "วัน", "Days"}, _
                {"311", "เริ่มเข้า", "Start in"}, _
                {"312", "หยุดเข้า", "Stop in"}, _
                {"313", "เริ่มออก", "Start out"}, _
                {"314", "หยุดออก", "Stop out"}, _
                {"315", "ทั่วไป", "Genaral"}, _
                {"316", "พักเทียงอิสระ", "Free Lunch"}, _
                {"317", "เข้าออกอิสระ", "Free InOut"}, _
                {"318", "คำนวณเสร็จแล้ว", "Calculate completed"}, _
                {"319", "แสดงตามตารางเวลา", "Time view"}, _
                {"320", "แสดงตามวัน", "Daily view"}, _
                {"321", "แสดงตามผลรวม", "Sum view"}, _
                {"322", "เวลาเปิดประตู", "Open time"}, _
                {"323", "เปิด", "Open"}, _
                {"324", "คอมพิวเตอร์", "Computer"}, _
                {"325", "เครื่องบันทึกเวลา", "Time device"}, _
                {"326", "ช่วงเวลา", "Period"}, _
                {"327", "เขตเวลา", "Time zone"}, _
                {"328", "กลุ่มเวลา", "Group time zone"}, _
                {"329", "รวมกลุ่มผ่าน", "Unlock combine"}, _
                {"330", "รหัสเขตเวลา", "Time zone ID"}, _
                {"331", "ชื่อเขตเวลา", "Time zone name"}, _
                {"332", "เชื่อมต่อ", "Connect"}, _
                {"333", "ผู้ใช้ในตัวเครื่อง", "Device user"}, _
                {"334", "ตรวจสอบผู้ใช้", "User verify"}, _
                {"335", "ชื่อเครื่อง", "Device name"}, _
                {"336", "รุ่นเครื่อง", "Device model"}, _
                {"337", "หมายเลข IP", "IP Address"}, _
                {"338", "พอร์ต", "Port"}, _
                {"339", "การเชื่อมต่อกับตัวเครื่อง", "Device connection"}, _
                {"340", "กำลังเชื่อมต่อ", "Connecting"}, _
                {"341", "กรุณาเลือกเครื่องที่เชื่อมต่อแล้ว", "Please select device connected"}, _
                {"342", "สามารถดูข้อมูลเครื่องได้ที่ละ 1 เครื่องเท่านั้น", "1 device only"}, _
                {"343", "ตั้งค่า", "Setting"}, _
                {"346", "อ่านข้อมูลเครื่อง", "Read device info"}, _
                {"347", "อัตราถ่ายโอน", "Baudrate"}, _
                {"348", "สำเร็จ", "Success"}, _
                {"349", "เชื่อมต่อสำเร็จ", "Connect successfully"}, _
                {"350", "กลุ่ม", "Group"}, _
                {"351", "รวมกลุ่มเปิดประตู", "Unlock combination"}, _
                {"352", "เลือก", "Select"}, _
                {"353", "กลุ่มผ่าน", "Unlock"}, _
                {"354", "กรุณาเลือกเพียงเครื่องเดียว", "Please choose only one"}, _
                {"355", "เปิดประตู", "Open door"}, _
                {"356", "ส่งข้อมูล", "Upload data"}, _
                {"357", "กรุณาเลือก กลุ่มเวลา หรือ เขตเวลาอย่างใดอย่างหนึ่งเท่านั้น", "Please choose only Time zone or Group"}, _
                {"358", "กรุณาเลือก เครื่องบันทึกเวลา อย่างน้อย 1 เครื่อง", "Please select a device at least 1"}, _
                {"359", "ลบข้อมูลแสดงผล", "Clear display"}, _
                {"360", "โหลดข้อมูลจากเครื่อง", "Download data"}, _
                {"361", "นิ้ว", "Fp"}, _
                {"362", "บัตร", "Cr"}, _
                {"363", "ข้อมูลผู้ใช้งานในฐานข้อมูลโปรแกรม", "User data in a database program"}, _
                {"364", "ข้อมูลผู้ใช้งานและลายนิ้วมือ", "User and fingerprints"}, _
                {"365", "แสดงเฉพาะพนักงานที่มีข้อมูล", "Show only users with information"}, _
                {"366", "เฉพาะข้อมูลผู้ใช้งาน", "Only users"}, _
                {"367", "ข้อมูลผู้ใช้งานในตัวเครื่อง", "Data users in the machine"}, _
                {"368", "การจัดการผู้ใช้", "User manage"}, _
                {"369", "ตัวเครื่องบันทึก", "Machine"}, _
                {"370", "ปิดตาราง", "Close table"}, _
                {"371", "แสดงผู้ใช้", "View user"}, _
                {"372", "กำลังโหลดข้อมูล", "Downloading"}, _
                {"373", "โหลดข้อมูลเสร็จแล้ว", "Download successfully"}, _
                {"374", "จำนวนผู้ดูแลระบบ", "Manage number"}, _
                {"375", "จำนวนผู้ใช้", "User number"}, _
                {"376", "จำนวนลายนิ้วมือ", "Finger template number"}, _
                {"377", "จำนวนรหัสผ่าน", "Password number"}, _
                {"378", "จำนวนการเข้าเมนู", "Manage run number"}, _
                {"379", "จำนวนการลงเวลา", "Attdance number"}, _
                {"380", "จำนวนผู้ดูแล", "ManagerCount"}, _
                {"381", "ภาษา", "Language"}, _
                {"382", "เวลาปิดเครื่อง", "PowerOffTime"}, _
                {"383", "ควบคุมการปิด", "LockOperate"}, _
                {"384", "แจ้งเตือนการลงเวลา", "GLogWarning"}, _
                {"385", "แจ้งเตือนการเข้าเมนู", "SLogWarning"}, _
                {"386", "ตรวจสอบเวลาอีกครั้ง", "ReVerify"}, _
                {"387", "จัดการรูปแบบวันที่", "Date separate"}, _
                {"388", "วันที่ และ เวลา ที่ตัวเครื่อง", "Device Date And Time"}, _
                {"389", "รหัสประจำเครื่อง", "Device MAC Address"}, _
                {"390", "รหัสการผลิตเครื่อง", "Device Serial No"}, _
                {"391", "ลบข้อมูลผู้ดูแลระบบ", "Clear Adminitrator"}, _
                {"392", "ลบข้อมูลการลงเวลา", "Clear AttLog"}, _
                {"393", "ลบข้อมูลการเข้าเมนู", "Clear Slog"}, _
                {"394", "ลบข้อมูลทั้งหมดในเครื่อง", "Clear All Data"}, _
                {"395", "ปิด-เปิด เครื่องใหม่", "Restart Device"}, _
                {"396", "ปิดเครื่องบันทึก", "Turnoff Device"}, _
                {"397", "จำนวนผู้ดูแลระบบสูงสุด", "Max num of manager"}, _
                {"398", "หมายเลขเครื่อง", "Machine number"}, _
                {"399", "Close Machine self-motion time", "Close Machine self-motion time"}, _
                {"400", "Export signal of controling mentor", "Export signal of controling mentor"}, _
                {"401", "Max num of Attdance alarm", "Max num of Attdance alarm"}, _
                {"402", "Max num of manage newsreel alarm", "Max num of manage newsreel alarm"}, _
                {"403", "Min space of two validate", "Min space of two validate"}, _
                {"404", "Parity Check", "Parity Check"}, _
                {"405", "Stop sign", "Stop sign"}, _
                {"406", "Data segmentation sign", "Data segmentation sign"}, _
                {"407", "การเชื่อมต่อผ่านเครือข่าย", "Connect net"}, _
                {"408", "การเชื่อมต่อผ่าน RS232", "RS232 Connect"}, _
                {"409", "การเชื่อมต่อผ่าน RS485", "RS485 Connect"}, _
                {"410", "voice register", "voice register"}, _
                {"411", "validate speed", "validate speed"}, _
                {"412", "idlesse times", "idlesse times"}, _
                {"413", "time of closing machine", "time of closing machine"}, _
                {"414", "time of setup machine", "time of setup machine"}, _
                {"415", "time of sleep", "time of sleep"}, _
                {"416", "self-motion beep", "self-motion beep"}, _
                {"417", "Match threhold", "Match threhold"}, _
                {"418", "mistach threshord", "mistach threshord"}, _
                {"419", "แสดงคะแนนนิ้วมือ", "Show score"}, _
                {"420", "Combination number of unlock persons", "Combination number of unlock persons"}, _
                {"421", "Whether to use card for verification", "Whether to use card for verification"}, _
                {"422", "Network speed", "Network speed"}, _
                {"423", "Must register card No", "Must register card No"}, _
                {"424", "retention time for machine under temporary status", "retention time for machine under temporary status"}, _
                {"425", "Type retention time", "Type retention time"}, _
                {"426", "Retention time for menu", "Retention time for menu"}, _
                {"427", "รูปแบบวันที่", "Date format"}, _
                {"428", "Whether is 1:1 match or not?", "Whether is 1:1 match or not?"}, _
                {"429", "ตั้งค่าผู้ใช้ในตัวเครื่อง", "User settings in the machine"}, _
                {"430", "ตั้งค่าเรียบร้อย", "Setup successfully"}, _
                {"431", "ตั้งค่าล้มเหลว", "Setup failed"}, _
                {"432", "ข้อมูลไม่ถูกต้อง", "Invalid data"}, _
                {"433", "ตั้งค่าเรียบร้อย กรุณาเชื่อมต่อใหม่", "Setup successfully. Please reconnect."}, _
                {"434", "กำลังบันทึก", "Saving"}, _
                {"435", "คุณต้องการตั้งค่า", "You want to set"}, _
                {"436", "กำลังส่งข้อมูล", "Uploading"}, _
                {"437", "ส่งข้อมูลเรียบร้อยแล้ว", "Upload successfully"}, _
                {"438", "รูปแบบไฟล์", "File format"}, _
                {"439", "แสดง", "Show"}, _
                {"440", "ไม่แสดง", "Not show"}, _
                {"441", "หัวข้อ", "Heading"}, _
                {"442", "ตั้งค่าข้อความ", "Text setting"}, _
                {"443", "บันทึกที่", "Save as"}, _
                {"444", "ชื่อการส่งออก", "Export name"}, _
                {"445", "เปิดไฟล์หลังจากส่งออก", "Open file after export"}, _
                {"446", "แสดงหัวข้อในไฟล์", "Show topics in the files"}, _
                {"447", "คำขึ้นต้น", "Text prefix"}, _
                {"448", "คำลงท้าย", "Text suffix"}, _
                {"449", "ตัวคั่นหน้า", "Sep prefix"}, _
                {"450", "ตัวคั่นหลัง", "Sep suffix"}, _
                {"451", "ตัวว่าง", "Blank"}, _
                {"452", "แทนที่", "Replace"}, _
                {"453", "ชนิด", "Style"}, _
                {"454", "กะถาวร", "Ever"}, _
                {"455", "กะชั่วคราว", "Temporary"}, _
                {"456", "แสดงแผนงาน", "Show schedule"}, _
                {"457", "กำหนดเป็นวันหยุดงาน", "Set day off"}, _
                {"458", "เลือกกำหนดวันทำงาน", "Select work table"}, _
                {"459", "กำหนดวันหยุดประจำปี", "Set holiday"}, _
                {"460", "ไม่แสดงวันหยุดประจำปี", "Do not show holidays"}, _
                {"461", "รายชื่อแผนงาน", "Schedule name"}, _
                {"462", "กำหนดค่า", "Values"}, _
                {"463", "เลือกวันที่ไม่ถูกต้อง วันสิ้นสุดจะต้องมีค่ามากกว่าวันเริ่มต้น", "Select date is invalid. End date must be greater than start date"}, _
                {"464", "กรุณากรอกชื่อแผนงาน", "Please enter schedule name"}, _
                {"465", "วันเริ่มต้น และวันสิ้นสุด ต้องครบ 1 สัปดาห์ (7วัน) กรุณาเลือกใหม่", "Start date and end date to 1 week (7 days), please select new."}, _
                {"466", "วันเริ่มต้น ต้องเป็นวันจันทร์เท่านั้น กรุณาเลือกใหม่", "Start date must be Monday only. Select New."}, _
                {"467", "วันสิ้นสุด ต้องเป็นวันอาทิตย์เท่านั้น กรุณาเลือกใหม่", "End date must be Sunday only. Select New."}, _
                {"468", "เริ่มการตรวจสอบขอบเขตของวันที่ตามตารางงานที่บันทึกใหม่", "Start monitoring scope of work schedules on the new record."}, _
                {"469", "พบข้อผิดพลาด กรุณาทำการตรวจสอบการบันทึกใหม่อีกครั้ง", "An error, please review the records again."}, _
                {"470", "การตรวจสอบเสร็จเรียบร้อย", "Audit completed."}, _
                {"471", "มีข้อมูลบางส่วนไม่ถูกต้องกรุณาลองใหม่", "Some information is incorrect, please try again."}, _
                {"472", "ดำเนินการเสร็จเรียบร้อย", "Done successfully."}, _
                {"473", "แสดงวันหยุดประจำปี", "Show holidays"}, _
                {"474", "วันเริ่มต้นต้องมีค่าน้อยกว่าวันสิ้นสุด กรุณาลองใหม่", "Start date must be less than end date, please try again."}, _
                {"475", "รุ่นทดลองใช้จะหมดอายุในวันที่", "Trial will expire on"}, _
                {"476", "ส่งข้อมูลผู้ใช้", "Upload user"}, _
                {"477", "ไม่แสดงวันลางาน", "Do not show leave"}, _
                {"478", "แสดงวันลางาน", "Show leave"}, _
                {"479", "ดำเนินงาน", "Run"}, _
                {"480", "ลบตารางงาน", "Remove work table"}, _
                {"481", "ลบกะชั่วคราว", "Remove temporary"}, _
                {"482", "เลือกวันทำงาน", "Set day work"}, _
                {"483", "ปฎิทินการทำงาน", "Calendar of work"}, _
                {"484", "ไม่สามารถเพิ่มตารางงานของ", "Can not add table of"}, _
                {"485", "ไม่สามารถลบตารางงานของ", "Can not remove table of"}, _
                {"486", "ดำเนินงานล้มเหลว กรุณาลองใหม่", "Operation failed, please try again."}, _
                {"487", "รูปแบบการส่งออก", "Export type"}, _
                {"488", "ล้มเหลว", "Failed"}, _
                {"489", "ลงทะเบียน", "Register"}, _
                {"490", "ใส่รหัสลงทะเบียนโปรแกรม", "Enter code registration program"}, _
                {"491", "ใส่ชื่อ/รหัสผ่านเพื่อเข้าสู่ระบบ(ทดลองใช้งาน)", "Enter a name / password to log in. (trial)"}, _
                {"492", "ลงทะเบียนเรียบร้อย", "Registered successfully"}, _
                {"493", "รหัสลงทะเบียนไม่ถูกต้อง", "Registration code is invalid"}, _
                {"494", "กรุณากรอกหมายเลขลงทะเบียน", "Please enter your registration number"}, _
                {"495", "ไม่มี", "None"}, _
                {"496", "จำนวนวันที่เลือก จะต้องน้อยกว่า 62 วัน หรือ 2 เดือน", "Number of days selected. Must be less than 62 days or 2 months."}, _
                {"497", "จ", "Mo"}, _
                {"498", "อ", "Tu"}, _
                {"499", "พ", "We"}, _
                {"500", "พฤ", "Th"}, _
                {"501", "ศ", "Fr"}, _
                {"502", "ส", "Sa"}, _
                {"503", "อา", "Su"}, _
                {"504", "ไม่สามารถลางานได้", "Can not leave work"}, _
                {"505", "ความยาว", "Length"}, _
                {"506", "แก้ไขตำแหน่งฐานข้อมูล", "Edit location database"}, _
                {"507", "เปิดดูตำแหน่งฐานข้อมูล", "View location database"}, _
                {"508", "กำหนดสิทธิผู้ใช้โปรแกรม", "Users privilege"}, _
                {"509", "เปิดดูสิทธิผู้ใช้โปรแกรม", "View users privilege"}, _
                {"510", "เพิ่ม/ลบ/แก้ไข สิทธิผู้ใช้โปรแกรม", "Add/Edit/Delete users privilege"}, _
                {"511", "เปิดดูการกำหนดค่าทั่วไป", "View genaral setting"}, _
                {"512", "แก้ไขการกำหนดค่าทั่วไป", "Edit genaral setting"}, _
                {"513", "การกำหนดค่าขั้นสูง", "Advance setting"}, _
                {"514", "ใส่รหัสผ่านก่อนปิดโปรแกรม", "Enter a password before close"}, _
                {"515", "เปิดดูการตั้งค่าตัวเครื่อง", "Open device setting"}, _
                {"516", "เพิ่ม/ลบ/แก้ไข การตั้งค่าตัวเครื่อง", "Add/Edit/Delete device setting"}, _
                {"517", "เชื่อมต่อ/หยุดเชื่อมต่อ", "Connect/Disconnect"}, _
                {"518", "เปิดดูข้อมูลในตัวเครื่อง", "Open device info"}, _
                {"519", "แก้ไขข้อมูลในตัวเครื่อง", "Edit device info"}, _
                {"520", "ลบข้อมูลในตัวเครื่อง", "Delete data in device"}, _
                {"521", "ส่งข้อมูล เข้า-ออก", "Set lock/unlock info"}, _
                {"522", "อ่านข้อมูล เข้า-ออก", "Read lock/unlock info"}, _
                {"523", "ตั้งค่า เข้า-ออก ของพนักงาน", "Set user lock/unlock"}, _
                {"525", "งานบุคคล", "Personal"}, _
                {"526", "เปิดดูรายชื่อบริษัท", "Open company list"}, _
                {"527", "เพิ่ม/ลบ/แก้ไข รายชื่อบริษัท", "Add/Edit/Delete company list"}, _
                {"528", "เปิดดูรายชื่อแผนก", "Open department list"}, _
                {"529", "เพิ่ม/ลบ/แก้ไข รายชื่อแผนก", "Add/Edit/Delete department list"}, _
                {"530", "ข้อมูลพนักงาน", "Employee info"}, _
                {"531", "ดูข้อมูลประวัติส่วนตัว", "Personal info"}, _
                {"532", "ข้อมูลเกี่ยวกับเวลาทำงาน", "Work time info"}, _
                {"533", "ข้อมูลเกี่ยวกับการเงิน", "Financial info"}, _
                {"534", "เพิ่ม/ลบ/แก้ไข ข้อมูลพนักงาน", "Add/Edit/Delete employee info"}, _
                {"535", "นำเข้าข้อมูลพนักงาน", "Imports user info"}, _
                {"536", "เปิดดูวันหยุดประจำปี", "Open holiday list"}, _
                {"537", "เพิ่ม/ลบ/แก้ไขวันหยุดประจำปี", "Add/Edit/Delete holiday list"}, _
                {"538", "เปิดดูข้อมูลการลางาน", "Open leave info"}, _
                {"539", "เพิ่ม/ลบ/แก้ไข การลางาน", "Add/Edit/Delete leave info"}, _
                {"540", "ปรับปรุงหัวข้อการลางาน", "Update leave topic"}, _
                {"541", "รายงานการลางาน", "Leave report"}, _
                {"542", "จัดการเวลาทำงาน", "Time manage"}, _
                {"543", "เปิดดูตารางเวลา", "Open time table info"}, _
                {"544", "เพิ่ม/ลบ/แก้ไข ตารางเวลา", "Add/Edit/Delete time table"}, _
                {"545", "เปิดดูตารางวัน", "Open day table info"}, _
                {"546", "เพิ่ม/ลบ/แก้ไข ตารางวัน", "Add/Edit/Delete day table"}, _
                {"547", "เปิดดูแผนการทำงาน", "Open work schedule"}, _
                {"548", "เพิ่ม/ลบ/แก้ไข แผนการทำงาน", "Add/Edit/Delete work schedule"}, _
                {"549", "เปิดดูตารางการทำงาน", "Open work table"}, _
                {"550", "เพิ่ม/ลบ/แก้ไข ตารางการทำงาน", "Add/Edit/Delete work table"}, _
                {"551", "เปิดดูข้อมูลการลงเวลา", "Open time log"}, _
                {"552", "ตั้งค่าการแสดงผลการลงเวลา", "Time log display setting"}, _
                {"553", "พิมพ์/ส่งออก ข้อมูลการลงเวลา", "Print/Export time log"}, _
                {"554", "การคำนวณเวลาทำงาน", "Calculation work time"}, _
                {"555", "ปรับปรุงเวลาทำงาน", "Edit in-out time"}, _
                {"556", "กรองข้อมูลแสดงผล", "Filter display"}, _
                {"557", "กำหนดการแสดงผลเวลาทำงาน", "Display setting"}, _
                {"558", "การพิมพ์รายงาน", "Print report"}, _
                {"559", "การส่งออกรายงาน", "Export data"}, _
                {"560", "รายละเอียดของโปรแกรม", "About program"}, _
                {"562", "เปิดดูข้อมูลการเข้าใช้งานโปรแกรม", "Open application log"}, _
                {"563", "รายงานการเข้าใช้งานโปรแกรม", "Application report"}, _
                {"564", "รายชื่อผู้ดูแลระบบ", "Administrator's name"}, _
                {"565", "บันทึกสิทธิ", "Save privilege"}, _
                {"566", "จัดกลุ่มตามค่าเริ่มต้น", "Group by default"}, _
                {"567", "ข้อมูลของโปรแกรม", "Application info"}, _
                {"568", "ลบรูปภาพ", "Delete image"}, _
                {"569", "ยังมีข้อมูลพนักงานอยู่ ไม่อนุญาตให้ลบ", "Also contains information on employees. Not allowed to delete."}, _
                {"570", "ปี", "Year"}, _
                {"571", "กำหนดสิทธิการลางาน", "Permissions to leave work."}, _
                {"572", "กำหนดสิทธิ", "Permissions"}, _
                {"573", "พิเศษ", "Special"}, _
                {"574", "สีพื้นหลัง", "Back color"}, _
                {"575", "สีอักษร", "Fore color"}, _
                {"576", "ปรับวัน", "Edit day"}, _
                {"577", "ใช้ I/O", "Use I/O"}, _
                {"578", "กรุณาเลือกรายการ", "Please select item."}, _
                {"579", "กรุณาเลือกเพียง 1 รายการ", "Please select only one item."}, _
                {"580", "สิทธิการเข้าใช้เมนู", "Menu permission"}, _
                {"581", "สิทธิการเข้าใช้แผนก", "Department permission"}, _
                {"582", "กำลังค้นหาข้อมูล", "Searching"}, _
                {"583", "กำลังคำนวณ", "Calculating"}, _
                {"584", "กำลังสร้างตารางแสดงผล", "Creating a table display."}, _
                {"585", "ข้อมูลลงเวลาทั้งหมด", "All time data"}, _
                {"586", "กำหนดเข้าออกประตู", "User Timezone"}, _
                {"587", "การพักเที่ยงอิสระ", "Flexible Lunch"}, _
                {"588", "การเข้าออกอิสระ", "Flexible In-Out"}, _
                {"589", "เหตการณ์", "Event"}, _
                {"590", "องค์กร", "Organization"}, _
                {"591", "การเปลี่ยนแปลงนี้จะมีผลหลังจากรีสตาร์ทโปรแกรมเท่านั้น คุณต้องการที่จะรีสตาร์ทโปรแกรมเดี๋ยวนี้ใช่หรือไม่?", "This change will take effect after restart program.You want to restart program now ?"}, _
                {"592", "ปรับปรุงโปรแกรม", "Check for updates"}, _
                {"593", "ลายนิ้วมือ", "Fingerprint"}, _
                {"594", "บัตรทาบ", "RFID Card"}, _
                {"595", "ผู้ใช้แก้ไข", "User Edit"}, _
                {"596", "ข้อมูลทั้งหมด", "All Data"}, _
                {"597", "กรุณาปรับปรุงโปรแกรมให้เป็นเวอร์ชั่นล่าสุด", "Please update to the latest version of the program."}, _
                {"598", "พบปัญหาในการปรับปรุงฐานข้อมูล กรุณาติดต่อผู้ดูแลระบบ", "Problem to update the database. Please contact your administrator."}, _
                {"599", "ปัดเศษ", "Round"}, _
                {"600", "ไม่ปัดเศษ", "Not round"}, _
                {"601", "ปัดเศษขึ้น", "Round up"}, _
                {"602", "ปัดเศษลง", "Round down"}, _
                {"603", "กำหนดปัดเศษ", "Custom round"}, _
                {"604", "ชื่อเงื่อนไข", "Condition name"}, _
                {"605", "ค่าหาร", "Divide value"}, _
                {"606", "ค่าปัดเศษ", "Round value"}, _
                {"607", "จากค่า", "Start value"}, _
                {"608", "ถึงค่า", "Stop value"}, _
                {"609", "นับเป็น", "Count value"}, _
                {"610", "กำหนดเงื่อนไขเวลา", "Time condition"}, _
                {"611", "กำหนดเงื่อนไขเวลาให้กับพนักงาน", "Time condition for employee"}, _
                {"612", "ตรวจสอบสิทธิการเข้าออกประตู", "Checking user timezone"}, _
                {"613", "ตรวจสอบเรียบร้อยแล้ว", "Check completed"}, _
                {"614", "ตำแหน่งไฟล์", "File path"}, _
                {"615", "หน่วย", "Unit"}, _
                {"616", "ตั้งค่ากระดิ่ง", "Bell setting"}, _
                {"617", "เข้า-ออก ประตู", "Door control"}, _
                {"618", "แสดงรายการเครื่อง", "Device list"}, _
                {"619", "ชนิดเครื่อง", "Device type"}, _
                {"620", "รูปภาพ", "image"}, _
                {"621", "เลือกรูปภาพ", "Select image"}, _
                {"622", "ชื่อรุ่น", "Model name"}, _
                {"623", "ผู้ผลิต", "Manufacturer"}, _
                {"624", "อ่านข้อมูล", "Read data"}, _
                {"625", "จำนวนครั้ง", "Number of times"}, _
                {"626", "เลือกใช้/เวลา", "Use / Time"}, _
                {"627", "ตั้งเวลาเครื่อง", "Set device time"}, _
                {"628", "จำนวนบัตร", "Card number"}, _
                {"629", "กรองข้อมูลซ้ำ(เวลา)", "Filter duplicate(time)"}, _
                {"630", "กรองข้อมูลซ้ำ(ทั้งหมด)", "Filter duplicate(all)"}, _
                {"631", "ไม่พบข้อมูล", "Not found."}, _
                {"632", "กำลังตรวจสอบ", "Checking"} _
            }
            DT_Language = New DataTable
            DT_Language.Columns.Add("Language_id", GetType(Integer))
            DT_Language.Columns.Add("Language_TH", GetType(String))
            DT_Language.Columns.Add("Language_EN", GetType(String))
            For I As Integer = 0 To (LoadColumn.Length / 3) - 1
                Dim COLUMS(2) As Object
                COLUMS(0) = LoadColumn(I, 0)
                COLUMS(1) = LoadColumn(I, 1)
                COLUMS(2) = LoadColumn(I, 2)
                DT_Language.Rows.Add(COLUMS)
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Module
