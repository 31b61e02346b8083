namespace SB100PCLib
{

    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Dispatch interface of the control: the calls name the clock by its machine number, and
    /// outputs come back through the ref parameters.
    /// </summary>
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("5C7E2A41-0B93-4D6E-A2F8-3E1B9C4D7A60")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DSB100PC
    {
        /// <summary>
        /// Opens the clock at an IP address and port; the password is the clock's communication key.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        bool ConnectNet(int dwMachineNumber, [MarshalAs(UnmanagedType.BStr)] string lpszIPAddress, int dwPort, int dwPassWord);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        bool ConnectComm(int dwMachineNumber, int dwCommPort, int dwBaudRate, int dwPassWord);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        bool ConnectUSB(int dwMachineNumber, int dwPassWord);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        void Disconnect();

        /// <summary>
        /// 0 locks the clock's keypad while the PC works on it, any other value unlocks it.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(5)]
        bool EnableDevice(int dwMachineNumber, int bFlag);

        /// <summary>
        /// Status 3 is the number of users, 4 the number of finger templates.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(6)]
        bool GetDeviceStatus(int dwMachineNumber, int dwStatus, ref int dwValue);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(7)]
        bool GetModel(int dwMachineNumber, ref int dwModel, ref int dwVersion);

        /// <summary>
        /// Loads the list of enroll records that GetAllUserID then returns one by one.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(8)]
        bool ReadAllUserID(int dwMachineNumber);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(9)]
        bool GetAllUserID(int dwMachineNumber, ref int dwEnrollNumber, ref int dwEMachineNumber, ref int dwBackupNumber, ref int dwMachinePrivilege, ref bool dwEnable);

        /// <summary>
        /// Backup numbers 0 to 9 are fingers (the template comes back in dwEnrollData), 10 the
        /// password and 11 the card (the number comes back in dwPassWord).
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(10)]
        bool GetEnrollData(int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, int dwBackupNumber, ref int dwMachinePrivilege, [MarshalAs(UnmanagedType.Struct)] ref object dwEnrollData, ref int dwPassWord);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(11)]
        bool SetEnrollData(int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, int dwBackupNumber, int dwMachinePrivilege, [MarshalAs(UnmanagedType.Struct)] object dwEnrollData, [MarshalAs(UnmanagedType.Struct)] object dwPassWord);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(12)]
        bool DeleteEnrollData(int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, int dwBackupNumber);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(13)]
        bool EnableUser(int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, int dwBackupNumber, int bFlag);

        /// <summary>
        /// dwModel is the value GetModel returned; the name arrives as a variant.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(14)]
        bool SetUserName(int dwModel, int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, [MarshalAs(UnmanagedType.Struct)] object lpszUserName);

        /// <summary>
        /// Loads the attendance records that GetAllGLogData then returns one by one.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(15)]
        bool ReadAllGLogData(int dwMachineNumber);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(16)]
        bool GetAllGLogData(int dwMachineNumber, ref int dwTMachineNumber, ref int dwEnrollNumber, ref int dwEMachineNumber, ref int dwVerifyMode, ref int dwYear, ref int dwMonth, ref int dwDay, ref int dwHour, ref int dwMinute);
    }
}
