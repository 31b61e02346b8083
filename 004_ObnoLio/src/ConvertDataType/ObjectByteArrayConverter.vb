Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Namespace ConvertDataType
''' <summary>
''' Keeps whole objects in binary columns: the administrator's name, password, privilege array
''' and department list, and the CB terminals' templates.
''' </summary>
Public Class ObjectByteArrayConverter

    Public Shared Function ObjectToByteArray(ByVal Obj As Object) As Byte()
        Using ms As New MemoryStream()
            Dim bf As New BinaryFormatter()
            bf.Serialize(ms, Obj)
            Return ms.ToArray()
        End Using
    End Function

    Public Shared Function ByteArrayToObject(ByVal Bytes() As Byte) As Object
        Using ms As New MemoryStream(Bytes)
            Dim bf As New BinaryFormatter()
            Return bf.Deserialize(ms)
        End Using
    End Function

End Class
End Namespace
