/*
 * Describes a dispatch-only COM event interface, identified by its GUID, whose two methods are
 * invoked through IDispatch by DISPID rather than by vtable slot.
 */
namespace SB100PCLib
{

    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("00915739-7D66-4F18-91BF-A0BB0CB7BC4D")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DSB100PCEvents
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        void FpEnrolling(short Step, short Value);

        /// <summary>
        /// The two strings are marshalled as BSTR both ways, so a handler may change them and hand
        /// new text back to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        void RegFileReading(int dwEnrollNumber, int dwBackupNumber, int dwMachinePrivilege, [MarshalAs(UnmanagedType.BStr)] ref string lpszEnrollData, [MarshalAs(UnmanagedType.BStr)] ref string lpszPassWord);
    }
}
