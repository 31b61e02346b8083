' Moves images between files, PictureBox controls and byte arrays. The picture-box and byte-array
' converters return Nothing on failure instead of throwing.
Imports System.IO
Module Module_Photo
    '----------------- Picture Box ----------------------
    Public Function GetPhoto(ByVal filePath As String) As Byte()
        Dim fs As New FileStream(filePath, FileMode.Open, FileAccess.Read)
        ' An upper bound of Length - 1 gives exactly Length bytes.
        Dim imgByte(fs.Length - 1) As Byte
        fs.Read(imgByte, 0, imgByte.Length)
        fs.Close()
        Return imgByte
    End Function
    Function convertPicBoxImageToByteArray(ByVal PicBox As PictureBox) As Byte()
        Try
            Dim stream As MemoryStream
            stream = New MemoryStream()
            PicBox.Image.Save(stream, PicBox.Image.RawFormat)
            Return stream.ToArray
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Function Byte2Image(ByVal ByteArr() As Byte) As Image
        Try
            ' An upper bound above zero requires at least two bytes, so an empty or one-byte array
            ' returns Nothing.
            If ByteArr.GetUpperBound(0) > 0 Then
                Dim MS As New MemoryStream(ByteArr)
                Return Image.FromStream(MS)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing

        End Try
    End Function

    Public Function GetFileSize(ByVal MyFilePath As String) As Long
        Dim MyFile As New FileInfo(MyFilePath)
        GetFileSize = MyFile.Length
    End Function
End Module
