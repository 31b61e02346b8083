Imports ObnoLio.ConvertDataType
Imports ObnoLio.SytaToFpDevice

''' <summary>
''' Byte, hex and text layouts the terminal code exchanges, and the privilege rules.
''' </summary>
Public Class ConversionTests

    <Fact>
    Public Sub TemplateHexRoundTripsAsTheTerminalCodeStoresAndSendsIt()
        ' FK fills a space-padded buffer; digits come in either case.
        Dim discarded As Integer
        Dim buffer As String = "0a1B ff00" & Space(10)
        Dim bytes() As Byte = HexEncoding.GetBytes(buffer, discarded)
        Assert.Equal(New Byte() {&HA, &H1B, &HFF, 0}, bytes)
        Assert.Equal(11, discarded)
        ' Stored one byte longer (ReDim Preserve to the count); the upload drops the last two digits.
        ReDim Preserve bytes(HexEncoding.GetByteCount(buffer))
        Dim hex As String = HexEncoding.GetString(bytes)
        Assert.Equal("0A1BFF00", Mid(hex, 1, hex.Length - 2))
        ' A last unpaired digit is not a byte.
        Assert.Equal(New Byte() {&HAB}, HexEncoding.GetBytes("abc", discarded))
        Assert.Equal(1, HexEncoding.GetByteCount("abc"))
    End Sub

    <Fact>
    Public Sub ThaiNameGoesToTheTerminalAsOneByteCharactersAndBack()
        Dim name As String = "สมชาย A"
        Dim codes() As Integer = ANSIEncoding.getAscArr(name, 8)
        Assert.Equal(New Integer() {&HCA, &HC1, &HAA, &HD2, &HC2, 32, 65, 0}, codes)
        Dim field As String = String.Concat(codes.Select(Function(c) ChrW(c)))
        Assert.Equal(name, ANSIEncoding.getUnicode(field, 8))
        ' Both sides cut to the field length.
        Assert.Equal("สม", ANSIEncoding.getUnicode(field, 2))
        Assert.Equal(2, ANSIEncoding.getAscArr(name, 2).Length)
    End Sub

    <Fact>
    Public Sub BellTableTextAndStructureRoundTrip()
        ' SetBellTime's starting text: all off, hours and minutes ff.
        Dim text As String = String.Join(" ", Enumerable.Repeat("00", 24).Concat(Enumerable.Repeat("ff", 48)))
        Dim bell As DeviceBellSetting.BELLINFO = DeviceBellSetting.ConvertStringToMarshalStructure(text, 1)
        Assert.Equal(0, bell.mValid(0))
        Assert.Equal(255, bell.mMinute(23))
        bell.mValid(1) = 1
        bell.mHour(1) = 8
        bell.mMinute(1) = 30
        Dim sent As String = DeviceBellSetting.ConvertMarshalStructureToString(bell)
        Dim tokens() As String = sent.Split(" "c)
        Assert.Equal(72, tokens.Length)
        Assert.Equal(New Integer() {1, 8, 30}, {tokens(1), tokens(25), tokens(49)}.Select(Function(t) Convert.ToInt32(t, 16)))
        ' The control answers in a space-filled buffer.
        Dim read As DeviceBellSetting.BELLINFO = DeviceBellSetting.ConvertStringToMarshalStructure(sent & Space(40), 1)
        Assert.Equal(30, read.mMinute(1))
        Assert.Equal(sent, DeviceBellSetting.ConvertMarshalStructureToString(read))
    End Sub

    <Fact>
    Public Sub TerminalPrivilegesMapToTheFourDatabaseLevels()
        For Each family As String In {"CB", "CZ", "FK"}
            For level As Integer = 0 To 3
                Assert.Equal(level, Module_Privilege.PrivDevice2DB(family, Module_Privilege.PrivDB2Device(family, level)))
            Next
            ' A terminal administrator level beyond the four stays an administrator.
            Assert.Equal(3, Module_Privilege.PrivDevice2DB(family, 14))
            Assert.Equal(0, Module_Privilege.PrivDevice2DB(family, -1))
            Assert.Equal(3, Module_Privilege.PrivDB2Device(family, 4))
        Next
    End Sub

    <Fact>
    Public Sub GetPrivilegeFollowsTheLoggedInAdministratorsRow()
        TestSupport.FreshDatabase()
        Dim priv(255) As Boolean
        priv(7) = True
        Assert.True(SytaToDatabase.QueryAllAdministrator.AddNewAdmin("clerk", "pw", priv, New String() {"Comp0"}))
        Var_Grobal.Var_NowAdmin = "clerk"
        Assert.True(Module_Privilege.GetPrivilege(7))
        Assert.False(Module_Privilege.GetPrivilege(8))
        Assert.False(Module_Privilege.GetPrivilege(256))
        Assert.NotEqual(0, Var_Grobal.Var_Admin_ID)
        ' Another login name has its own row, or none.
        Var_Grobal.Var_NowAdmin = "nobody"
        Assert.False(Module_Privilege.GetPrivilege(7))
    End Sub

End Class
