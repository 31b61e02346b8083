/*
 * Declares the managed callback for RegFileReading, with three integers passed by value and two
 * BSTR strings passed by reference.
 */
namespace SB100PCLib
{
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void _DSB100PCEvents_RegFileReadingEventHandler(int dwEnrollNumber, int dwBackupNumber, int dwMachinePrivilege, [MarshalAs(UnmanagedType.BStr)] ref string lpszEnrollData, [MarshalAs(UnmanagedType.BStr)] ref string lpszPassWord);
}
