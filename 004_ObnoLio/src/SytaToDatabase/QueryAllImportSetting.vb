' Writes one import-setting row in ALL_ImportSetting over OLE DB, selected by its key. The row
' holds a document path plus five column positions and five type numbers. The single method opens
' and closes its own connection and turns any exception into a False result.
Imports System.Data.OleDb
Imports System.Text

Namespace SytaToDatabase

Public Class QueryAllImportSetting

    '更新导入设置
    Public Shared Function UpdateImport(ByVal ImpKey As String, ByVal ImpPath As String, ByVal ImpPos() As Integer, ByVal ImpNum() As Integer) As Boolean
        ' ImpPos and ImpNum must each hold at least five elements. A shorter array throws
        ' IndexOutOfRangeException at the Add calls, which the Catch turns into False, and
        ' elements past index 4 are ignored.
        Try
            Dim strSQL As New StringBuilder
            strSQL.Append("UPDATE ALL_ImportSetting SET Import_Path = @Import_Path,")
            strSQL.Append("Import_Pos1 = @Import_Pos1,")      '导入列编号1
            strSQL.Append("Import_Pos2 = @Import_Pos2,")      '导入列编号2
            strSQL.Append("Import_Pos3 = @Import_Pos3,")      '导入列编号3
            strSQL.Append("Import_Pos4 = @Import_Pos4,")      '导入列编号4
            strSQL.Append("Import_Pos5 = @Import_Pos5,")      '导入列编号5
            strSQL.Append("Import_Num1 = @Import_Num1,")      '导入类型编号1
            strSQL.Append("Import_Num2 = @Import_Num2,")      '导入类型编号2
            strSQL.Append("Import_Num3 = @Import_Num3,")      '导入类型编号3
            strSQL.Append("Import_Num4 = @Import_Num4,")      '导入类型编号4
            strSQL.Append("Import_Num5 = @Import_Num5")      '导入类型编号5
            strSQL.Append(" WHERE Import_Key = @Import_Key")

            Dim myConnection As New OleDbConnection(App_strConnection)
            Dim myCommand As New OleDbCommand(strSQL.ToString, myConnection)

            ' OLE DB binds by position, not by the @ names, so this Add order must match the SET
            ' list, with Import_Key last for the WHERE clause.
            myCommand.Parameters.Add("@Import_Path", OleDbType.Char).Value = ImpPath   '导入文档路径
            myCommand.Parameters.Add("@Import_Pos1", OleDbType.Integer).Value = ImpPos(0)    '导入列编号1
            myCommand.Parameters.Add("@Import_Pos2", OleDbType.Integer).Value = ImpPos(1)    '导入列编号2
            myCommand.Parameters.Add("@Import_Pos3", OleDbType.Integer).Value = ImpPos(2)    '导入列编号3
            myCommand.Parameters.Add("@Import_Pos4", OleDbType.Integer).Value = ImpPos(3)    '导入列编号4
            myCommand.Parameters.Add("@Import_Pos5", OleDbType.Integer).Value = ImpPos(4)    '导入列编号5
            myCommand.Parameters.Add("@Import_Num1", OleDbType.Integer).Value = ImpNum(0)    '导入类型编号1
            myCommand.Parameters.Add("@Import_Num2", OleDbType.Integer).Value = ImpNum(1)    '导入类型编号2
            myCommand.Parameters.Add("@Import_Num3", OleDbType.Integer).Value = ImpNum(2)    '导入类型编号3
            myCommand.Parameters.Add("@Import_Num4", OleDbType.Integer).Value = ImpNum(3)    '导入类型编号4
            myCommand.Parameters.Add("@Import_Num5", OleDbType.Integer).Value = ImpNum(4)    '导入类型编号5
            myCommand.Parameters.Add("@Import_Key", OleDbType.Char).Value = ImpKey    '导入设置键

            myCommand.Connection.Open()
            Try
                myCommand.ExecuteNonQuery()
            Finally
                myCommand.Connection.Close()
            End Try

            ' True only means no exception was raised: a key matching no row updates nothing and
            ' still returns True.
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


End Class

End Namespace
