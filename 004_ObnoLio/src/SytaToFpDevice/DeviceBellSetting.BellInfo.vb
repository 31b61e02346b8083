Imports System.Runtime.InteropServices
Imports ObnoLio.ConvertDataType

Namespace SytaToFpDevice
Partial Module DeviceBellSetting

    ''' <summary>
    ''' The FK bell table as the control exchanges it: 24 on/off bytes, then the 24 hours, then the
    ''' 24 minutes, written as 72 two-digit hex bytes separated by spaces.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Structure BELLINFO
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=24)> Public mValid() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=24)> Public mHour() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=24)> Public mMinute() As Byte
    End Structure

    ''' <summary>
    ''' Fills the structure of kind StructType (1 = BELLINFO) from the control's hex text; bytes the
    ''' text lacks stay 0. Another kind gives Nothing.
    ''' </summary>
    Function ConvertStringToMarshalStructure(ByVal HexText As String, ByVal StructType As Integer) As Object
        Dim TypeStruct As Type
        Select Case StructType
            Case 1
                TypeStruct = GetType(BELLINFO)
            Case Else
                Return Nothing
        End Select
        Dim discarded As Integer
        Dim bytes() As Byte = HexEncoding.GetBytes(HexText, discarded)
        ReDim Preserve bytes(Marshal.SizeOf(TypeStruct) - 1)
        Dim ptr As IntPtr = Marshal.AllocHGlobal(bytes.Length)
        Try
            Marshal.Copy(bytes, 0, ptr, bytes.Length)
            Return Marshal.PtrToStructure(ptr, TypeStruct)
        Finally
            Marshal.FreeHGlobal(ptr)
        End Try
    End Function

    ''' <summary>
    ''' The structure's bytes as the control's text, e.g. "00 01 ff ...".
    ''' </summary>
    Function ConvertMarshalStructureToString(ByVal Struct As Object) As String
        Dim bytes(Marshal.SizeOf(Struct) - 1) As Byte
        Dim ptr As IntPtr = Marshal.AllocHGlobal(bytes.Length)
        Try
            Marshal.StructureToPtr(Struct, ptr, False)
            Marshal.Copy(ptr, bytes, 0, bytes.Length)
        Finally
            Marshal.FreeHGlobal(ptr)
        End Try
        Return String.Join(" ", Array.ConvertAll(bytes, Function(b) b.ToString("x2")))
    End Function

End Module
End Namespace
