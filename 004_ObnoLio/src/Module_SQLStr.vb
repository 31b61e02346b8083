Imports System.Security.Cryptography

Module Module_SQLStr
    Public result_popup As Boolean = False
    Public TextSchedule As String = "" 'ตารางการเรียน ชื่อ
    Public IDSchedule As Integer = 0 'ตารางการเรียน รหัส
    Public RoundValue As String = "0.00"
    ''' <summary>
    ''' Four decimals with group separators: 1234.5 gives "1,234.5000" under en-US.
    ''' </summary>
    Public RoundValueN As String = "N4"
    Public RoundDay As String = "0.00"
    Public Flow_Step As Boolean = False
    Public Flow_Side As String = "" 'panel_clock_left panel_clock_right panel_clock_TextSchedule
    Public TransferPayidRatio As Double = 0 'ค่าที่ใช้แปลง Earnings => Payid
    Public App_strConnection As String = ""
    Public NetworkName As String = "Unregister"
    Public ObnoLio_Version1 As String = "Version"
    Public ObnoLio_Version2 As String = "2.2.04"
    ''' <summary>
    ''' Module fields initialize top to bottom, so ObnoLio_Version2 must stay declared above this
    ''' line.
    ''' </summary>
    Public ObnoLio_Name As String = LangText("SytaTo Attendance Management") & " " & ObnoLio_Version2
    ''' <summary>
    ''' CStr formats the date with the current culture, so the stored text differs between regional
    ''' settings.
    ''' </summary>
    Public DateStartExpire As String = CStr(DateSerial(2008, 5, 1)) & " " & CStr(TimeSerial(0, 0, 0))
    Public DateExpire As String = CStr(DateSerial(2011, 3, 31)) & " " & CStr(TimeSerial(23, 59, 59))
    ''' <summary>
    ''' Built once from DateExpire at startup, so keep it below DateExpire. Changing DateExpire
    ''' later does not update this text.
    ''' </summary>
    Public MessageExpire As String = LangText("EXP") & " " & DateExpire

    Public Dir_Open_Emp As String 'Directory เชื่อมโยงข้อมูล Temp_File_Emp.xls
    Public Dir_Save_Emp As Integer 'Directory เชื่อมโยงข้อมูล Temp_File_Emp.xls
    Public dir_database_image As String 'Directory เชื่อมโยงข้อมูล รูป
    Public txt_search_view As String 'ชื่อความจริงของข้อความที่ระบบเอาไปค้นใน Combox

    ''' <summary>
    ''' Returns 32 uppercase hex characters, two per hash byte (10 becomes "0A"). enc decides which
    ''' bytes are hashed, so different encodings can give different results.
    ''' </summary>
    Public Function CalculateMD5(ByVal s As String, ByVal enc As System.Text.Encoding) As String
        ' แปลง String s ให้เป็น MD5 Hash วิธีที่ 3

        ' สร้าง Instance ของคลาส MD5CryptoServiceProvider
        Dim md5CSP As New MD5CryptoServiceProvider()

        ' คำนวณค่า MD5 Hash
        ' ค่าที่ได้จะเป็น Array แบบไบนารี่ของไบต์
        Dim byteHash As Byte()

        ' สร้าง StringBuilder
        ' ใส่ค่า 32 เพื่อความรวดเร็ว (MD5 จะมีความยาว 32 อักขระ)
        Dim sb As New System.Text.StringBuilder(32)

        ' แปลง String s เป็น Array แบบไบนารี่ของไบต์
        byteHash = enc.GetBytes(s)

        ' คำนวณค่า Hash
        byteHash = md5CSP.ComputeHash(byteHash)
        ' จากนั้นจะให้ค่าผลลัพธ์เป็น Array แบบไบนารี่ของไบต์

        ' แปลง Array แบบไบนารี่ของไบต์ ให้อยู่ในรูปของ
        ' เลขฐานสิบหก (Hex)
        For Each b As Byte In byteHash
            ' Format X2 คือจัดรูปแบบไว้เลขฐานสิบหก
            ' และเติม 0 ด้านหน้า (ถ้ามี 1 หลัก)
            ' ให้เป็น 2 หลัก
            sb.Append(String.Format("{0:X2}", b))
        Next

        ' คืนค่า String Hash MD5
        Return sb.ToString()

    End Function

End Module
