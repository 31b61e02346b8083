Imports System.Text
Imports System.Data.OleDb

Namespace SytaToDatabase
''' <summary>
''' Shared methods that insert, update and delete rows of ALL_Company. They take the text fields as
''' one positional string array plus an optional logo byte array.
''' </summary>
Public Class QueryAllCompany

    ''' <summary>
    ''' DataStrStack must hold at least 13 entries: indexes 0 to 7 for names, addresses and contact
    ''' fields, and 8 to 12 for bank details. A shorter array throws IndexOutOfRangeException, which
    ''' the Catch turns into False.
    ''' </summary>
    Public Shared Function AddNewCompany(ByVal DataStrStack() As String, ByVal logo As Byte()) As Boolean
        Try
            Dim mystringBuild As New StringBuilder
            mystringBuild.Append("INSERT INTO ALL_Company(Company_Name,Company_Address,Company_Name_EN,Company_Address_EN,")
            mystringBuild.Append("Company_tel,Company_Fax,Company_Email,Company_Website,")
            'Company_Logo
            If IsNothing(logo) = False Then
                mystringBuild.Append("Company_Logo,")
            End If

            mystringBuild.Append("Company_Bank_Acc_Name,")
            mystringBuild.Append("Company_Bank_Acc_Bank,Company_Bank_Acc_Local,Company_Bank_Acc_Type,Company_Bank_Acc_No)")
            mystringBuild.Append("VALUES (?,?,?,?,?,?,?,?,")
            If IsNothing(logo) = False Then
                mystringBuild.Append("?,")
            End If
            mystringBuild.Append("?,?,?,?,?)")

            Dim Condb As New OleDbConnection(App_strConnection)
            Dim cmd As New OleDbCommand(mystringBuild.ToString(), Condb)

            cmd.Parameters.Add("@Company_Name", OleDbType.Char).Value = DataStrStack(0)
            cmd.Parameters.Add("@Company_Address", OleDbType.Char).Value = DataStrStack(1)
            cmd.Parameters.Add("@Company_Name_EN", OleDbType.Char).Value = DataStrStack(2)
            cmd.Parameters.Add("@Company_Address_EN", OleDbType.Char).Value = DataStrStack(3)
            cmd.Parameters.Add("@Company_tel", OleDbType.Char).Value = DataStrStack(4)
            cmd.Parameters.Add("@Company_Fax", OleDbType.Char).Value = DataStrStack(5)
            cmd.Parameters.Add("@Company_Email", OleDbType.Char).Value = DataStrStack(6)
            cmd.Parameters.Add("@Company_Website", OleDbType.Char).Value = DataStrStack(7)
            'Company_Logo
            If IsNothing(logo) = False Then
                ' Added between the website and bank parameters because OleDb binds by position,
                ' and that is where Company_Logo sits in the column list.
                cmd.Parameters.Add("@Company_Logo", OleDbType.LongVarBinary, logo.Length).Value = logo
            End If

            cmd.Parameters.Add("@Company_Bank_Acc_Name", OleDbType.Char).Value = DataStrStack(8)
            cmd.Parameters.Add("@Company_Bank_Acc_Bank", OleDbType.Char).Value = DataStrStack(9)
            cmd.Parameters.Add("@Company_Bank_Acc_Local", OleDbType.Char).Value = DataStrStack(10)
            cmd.Parameters.Add("@Company_Bank_Acc_Type", OleDbType.Char).Value = DataStrStack(11)
            cmd.Parameters.Add("@Company_Bank_Acc_No", OleDbType.Char).Value = DataStrStack(12)

            ' Open sits inside this Try, so the Finally's Close runs even when opening fails.
            Try
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Unlike the other methods here, there is no Catch. Any failure, including a short
    ''' DataStrStack, propagates to the caller, so the only value ever returned is True.
    ''' </summary>
    Public Shared Function UpdateCompany(ByVal DataStrStack() As String, ByVal logo As Byte(), ByVal CompanyID As Integer) As Boolean
        Dim mystringBuild As New StringBuilder
        mystringBuild.Append("UPDATE ALL_Company SET Company_Name = ?,")
        mystringBuild.Append("Company_Address = ?,")
        mystringBuild.Append("Company_Name_EN = ?,")
        mystringBuild.Append("Company_Address_EN = ?,")
        mystringBuild.Append("Company_tel = ?,")
        mystringBuild.Append("Company_Fax = ?,")
        mystringBuild.Append("Company_Email = ?,")
        mystringBuild.Append("Company_Website = ?,")
        ' Company_Logo is always in the SET list, so calling with logo Nothing clears any stored
        ' logo instead of keeping it.
        mystringBuild.Append("Company_Logo = ?,")
        mystringBuild.Append("Company_Bank_Acc_Name = ?,")
        mystringBuild.Append("Company_Bank_Acc_Bank = ?,")
        mystringBuild.Append("Company_Bank_Acc_Local =?,")
        mystringBuild.Append("Company_Bank_Acc_Type = ?,")
        mystringBuild.Append("Company_Bank_Acc_No = ?")
        ' CompanyID is an Integer, so only its digits enter the WHERE clause; when no row matches,
        ' the method still returns True.
        mystringBuild.Append(" WHERE Company_ID = " & CompanyID)

        Dim Condb As New OleDbConnection(App_strConnection)
        Dim cmd As New OleDbCommand(mystringBuild.ToString(), Condb)

        cmd.Parameters.Add("@Company_Name", OleDbType.Char).Value = DataStrStack(0)
        cmd.Parameters.Add("@Company_Address", OleDbType.Char).Value = DataStrStack(1)
        cmd.Parameters.Add("@Company_Name_EN", OleDbType.Char).Value = DataStrStack(2)
        cmd.Parameters.Add("@Company_Address_EN", OleDbType.Char).Value = DataStrStack(3)
        cmd.Parameters.Add("@Company_tel", OleDbType.Char).Value = DataStrStack(4)
        cmd.Parameters.Add("@Company_Fax", OleDbType.Char).Value = DataStrStack(5)
        cmd.Parameters.Add("@Company_Email", OleDbType.Char).Value = DataStrStack(6)
        cmd.Parameters.Add("@Company_Website", OleDbType.Char).Value = DataStrStack(7)
        If IsNothing(logo) = False Then
            cmd.Parameters.Add("@Company_Logo", OleDbType.LongVarBinary, logo.Length).Value = logo
        Else
            ' DBNull.Value with size 0 writes a database null and keeps the parameter count at 14
            ' to match the placeholders.
            cmd.Parameters.Add("@Company_Logo", OleDbType.LongVarBinary, 0).Value = DBNull.Value
        End If
        cmd.Parameters.Add("@Company_Bank_Acc_Name", OleDbType.Char).Value = DataStrStack(8)
        cmd.Parameters.Add("@Company_Bank_Acc_Bank", OleDbType.Char).Value = DataStrStack(9)
        cmd.Parameters.Add("@Company_Bank_Acc_Local", OleDbType.Char).Value = DataStrStack(10)
        cmd.Parameters.Add("@Company_Bank_Acc_Type", OleDbType.Char).Value = DataStrStack(11)
        cmd.Parameters.Add("@Company_Bank_Acc_No", OleDbType.Char).Value = DataStrStack(12)

        Try
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Finally
            cmd.Connection.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Removes the row by ID. True means only that the DELETE ran, not that a row existed.
    ''' </summary>
    Public Shared Function DeleteCompany(ByVal CompanyID As Integer) As Boolean
        Try
            Dim DeleteCmd As OleDbCommand
            Dim DeleteStr As String = "DELETE FROM ALL_Company Where Company_ID = " & CompanyID

            Dim DeleteCon As New OleDbConnection(App_strConnection)
            DeleteCmd = New OleDbCommand(DeleteStr, DeleteCon)
            Try
                DeleteCmd.Connection.Open()
                DeleteCmd.ExecuteNonQuery()
            Finally
                DeleteCmd.Connection.Close()
            End Try
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
End Namespace
