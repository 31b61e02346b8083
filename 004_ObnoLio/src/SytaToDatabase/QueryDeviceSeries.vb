Imports System.Data.OleDb
Imports System.Text

Namespace SytaToDatabase

''' <summary>
''' Device models in Device_Series: name, family (CZ, CB, FK), picture, door control (Device_TZ),
''' bell setting and screen type (Device_Ver). Every method returns False on any exception and True
''' otherwise.
''' </summary>
Public Class QueryDeviceSeries

    ''' <summary>
    ''' A picture of Nothing is stored as Null.
    ''' </summary>
    Public Shared Function AddNew(ByVal DeviceName As String, ByVal DeviceSeries As String, ByVal DevicePicture As Byte(), _
                                  ByVal DeviceTZ As Boolean, ByVal DeviceBell As Boolean, ByVal DeviceVer As String) As Boolean
        ' Failures while building, opening and executing are all caught here, so a bad connection
        ' string and a rejected row both surface only as False.
        Try
            Dim strSQL As New StringBuilder
            strSQL.Append("INSERT INTO Device_Series(Device_Name,Device_Series,Device_Picture,Device_TZ,Device_Bell,Device_Ver)")
            ' OLE DB matches the ? placeholders by position, not by the names given to
            ' Parameters.Add, so the six Add calls below must stay in the same order as this
            ' column list.
            strSQL.Append(" VALUES (?,?,?,?,?,?)")

            Dim myConnection As New OleDbConnection(App_strConnection)
            Dim myCommand As New OleDbCommand(strSQL.ToString, myConnection)

            myCommand.Parameters.Add("@Device_Name", OleDbType.Char).Value = DeviceName
            myCommand.Parameters.Add("@Device_Series", OleDbType.Char).Value = DeviceSeries
            ' IIf returns Object, so either DBNull.Value or the byte array can be assigned;
            ' DBNull.Value is how ADO.NET sends a database Null.
            myCommand.Parameters.Add("@Device_Picture", OleDbType.LongVarBinary).Value = IIf(DevicePicture Is Nothing, DBNull.Value, DevicePicture)
            myCommand.Parameters.Add("@Device_TZ", OleDbType.Boolean).Value = DeviceTZ
            myCommand.Parameters.Add("@Device_Bell", OleDbType.Boolean).Value = DeviceBell
            myCommand.Parameters.Add("@Device_Ver", OleDbType.Char).Value = DeviceVer

            ' The connection is opened only after every parameter is bound, so a failure while
            ' binding never leaves it open.
            myCommand.Connection.Open()
            Try
                ' The affected-row count is discarded, so True means only that no exception
                ' occurred, not that a row was inserted.
                myCommand.ExecuteNonQuery()
            Finally
                ' Finally closes the connection even when ExecuteNonQuery throws; the exception
                ' then reaches the outer Catch and the method returns False.
                myCommand.Connection.Close()
            End Try

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Changes name, family and picture only; door control, bell and screen type stay as they are.
    ''' </summary>
    Public Shared Function Update(ByVal DeviceID As Integer, ByVal DeviceName As String, ByVal DeviceSeries As String, ByVal DevicePicture As Byte()) As Boolean
        Try
            Dim strSQL As New StringBuilder
            strSQL.Append("UPDATE Device_Series SET Device_Name=?,Device_Series=?,Device_Picture=?")
            ' Device_ID is bound last because its placeholder comes after the three in SET; an ID
            ' that matches no row updates nothing and still returns True.
            strSQL.Append(" WHERE Device_ID = ?")

            Dim myConnection As New OleDbConnection(App_strConnection)
            Dim myCommand As New OleDbCommand(strSQL.ToString, myConnection)

            myCommand.Parameters.Add("@Device_Name", OleDbType.Char).Value = DeviceName
            myCommand.Parameters.Add("@Device_Series", OleDbType.Char).Value = DeviceSeries
            ' Passing Nothing clears any stored picture rather than keeping it, so the name and
            ' family cannot be changed while leaving the picture untouched.
            myCommand.Parameters.Add("@Device_Picture", OleDbType.LongVarBinary).Value = IIf(DevicePicture Is Nothing, DBNull.Value, DevicePicture)
            myCommand.Parameters.Add("@Device_ID", OleDbType.Integer).Value = DeviceID

            myCommand.Connection.Open()
            Try
                myCommand.ExecuteNonQuery()
            Finally
                myCommand.Connection.Close()
            End Try

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Used by the database upgrade: rewrites everything but the picture.
    ''' </summary>
    Public Shared Function UpdateByVerifyDB(ByVal DeviceID As Integer, ByVal DeviceName As String, ByVal DeviceSeries As String, _
                                            ByVal DeviceTZ As Boolean, ByVal DeviceBell As Boolean, ByVal DeviceVer As String) As Boolean
        Try
            Dim strSQL As New StringBuilder
            ' Device_Picture is absent from SET, so the stored bytes survive; the five SET values
            ' and then the ID are bound below in this same order.
            strSQL.Append("UPDATE Device_Series SET Device_Name=?,Device_Series=?,Device_TZ=?,Device_Bell=?,Device_Ver=?")
            strSQL.Append(" WHERE Device_ID = ?")

            Dim myConnection As New OleDbConnection(App_strConnection)
            Dim myCommand As New OleDbCommand(strSQL.ToString, myConnection)

            myCommand.Parameters.Add("@Device_Name", OleDbType.Char).Value = DeviceName
            myCommand.Parameters.Add("@Device_Series", OleDbType.Char).Value = DeviceSeries
            myCommand.Parameters.Add("@Device_TZ", OleDbType.Boolean).Value = DeviceTZ
            myCommand.Parameters.Add("@Device_Bell", OleDbType.Boolean).Value = DeviceBell
            myCommand.Parameters.Add("@Device_Ver", OleDbType.Char).Value = DeviceVer
            ' Bound sixth, matching the single placeholder in WHERE.
            myCommand.Parameters.Add("@Device_ID", OleDbType.Integer).Value = DeviceID

            myCommand.Connection.Open()
            Try
                ' As in Update, the row count is ignored, so a Device_ID with no row is not
                ' reported.
                myCommand.ExecuteNonQuery()
            Finally
                myCommand.Connection.Close()
            End Try

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Shared Function Delete(ByVal DeviceID As Integer) As Boolean
        Try
            Dim myConnection As New OleDbConnection(App_strConnection)
            ' Removes the rows with that Device_ID; because the row count is not read, an ID with
            ' no row still returns True.
            Dim myCommand As New OleDbCommand("DELETE FROM Device_Series WHERE Device_ID = ?", myConnection)
            myCommand.Parameters.Add("@Device_ID", OleDbType.Integer).Value = DeviceID

            myCommand.Connection.Open()
            Try
                myCommand.ExecuteNonQuery()
            Finally
                myCommand.Connection.Close()
            End Try
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class

End Namespace
