Imports ObnoLio.ConvertDataType

Namespace SytaToDatabase
''' <summary>
''' Checks given values against stored rows: the administrator login and the registration code.
''' Any exception gives False.
''' </summary>
Public Class QuerySelectCompare

    ''' <summary>
    ''' Looks for the administrator whose stored name and password (serialized strings, as
    ''' QueryAllAdministrator writes them) equal the given ones, case-sensitive. On a match it
    ''' returns True with the name and the privilege flags, and makes that administrator the
    ''' logged-in one: Var_Admin_ID/Name/Password, Var_AppPrivilege, Var_AppAdminViewer and
    ''' Var_CompanyRight (the "/"-separated company list in slot 0 of Admin_Viewer).
    ''' </summary>
    Public Shared Function CheckUser(ByVal UserName As String, ByVal UserPassword As String, _
                                     ByRef AdminName As String, ByRef AdminPrivilege() As Boolean) As Boolean
        Try
            Dim DT_Admin As DataTable = Nothing
            Dim DT_AdminFlag As Boolean
            If Not QuerySelectCommand.GetTable("*", "App_Administrator", "ORDER BY Admin_ID ASC", DT_Admin, DT_AdminFlag) Then
                Return False
            End If
            For Each Row As DataRow In DT_Admin.Rows
                If ObjectByteArrayConverter.ByteArrayToObject(Row("Admin_Name")) = UserName AndAlso _
                   ObjectByteArrayConverter.ByteArrayToObject(Row("Admin_Password")) = UserPassword Then
                    AdminName = UserName
                    AdminPrivilege = ObjectByteArrayConverter.ByteArrayToObject(Row("Admin_Privilege"))

                    Var_Admin_ID = Row("Admin_ID")
                    Var_Admin_Name = UserName
                    Var_Admin_Password = UserPassword
                    Var_AppPrivilege = AdminPrivilege
                    Var_AppAdminViewer = ObjectByteArrayConverter.ByteArrayToObject(Row("Admin_Viewer"))
                    Var_CompanyRight = Split(Var_AppAdminViewer(0), "/")
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The licence check: True only when a row of ALL_Registration holds exactly RegCode (the MD5
    ''' of this machine's code with its salts) in Reg_Activate. RegName then receives that row's
    ''' Reg_id (e.g. "Reg_Server"); otherwise it is left as it was.
    ''' </summary>
    Public Shared Function CheckRegister(ByRef RegName As String, ByVal RegCode As String) As Boolean
        Try
            Dim DT_Reg As DataTable = Nothing
            Dim DT_RegFlag As Boolean
            If String.IsNullOrEmpty(RegCode) Then Return False
            If Not QuerySelectCommand.GetTable("*", "ALL_Registration", "ORDER BY Reg_id ASC", DT_Reg, DT_RegFlag) Then
                Return False
            End If
            For Each Row As DataRow In DT_Reg.Rows
                If Not IsDBNull(Row("Reg_Activate")) AndAlso String.Equals(CStr(Row("Reg_Activate")), RegCode, StringComparison.Ordinal) Then
                    RegName = Row("Reg_id")
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
End Namespace
