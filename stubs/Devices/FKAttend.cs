// Stand-in for the FK clocks' control (FKAttendLib: its dispatch interface, its event interface
// and the control object that AxFKAttend wraps, found by its ProgId). Called members only,
// answered from the clock's text file (see Device.cs and README). The "USB" members read and
// write files of the same text format, as a clock's USB disk would hold them.
using System;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using DeviceStandIns;

namespace FKAttendLib
{
    /// <summary>The control's events; the program handles none of them.</summary>
    public interface _DFKAttendEvents
    {
    }

    /// <summary>Results are 1 for success and 0 for failure or the end of a list.</summary>
    public interface _DFKAttend
    {
        int ConnectNet(string IPAddress, int Port, int Password, int License);
        int ConnectComm(int ComPort, int MachineNumber, int BaudRate, int Password, int License);
        int ConnectUSB(int MachineNumber, int Password, int License);
        void Disconnect();
        int EnableDevice(int Flag);
        int GetDeviceStatus(int Status, ref int Value);
        int LoadGeneralLogData(int ReadMark);
        int GetGeneralLogData(ref int EnrollNumber, ref int VerifyMode, ref int InOutMode, ref DateTime Time);
        int EmptyGeneralLogData();
        int ReadAllUserID();
        int GetAllUserID(ref int EnrollNumber, ref int BackupNumber, ref int Privilege, ref int Enable);
        int GetUserName(int EnrollNumber, ref string Name);
        int SetUserName(int EnrollNumber, string Name);
        int SetFontName(string FontName);
        int GetEnrollData(int EnrollNumber, int BackupNumber, ref int Privilege, ref int EnrollData, ref int Password);
        int GetEnrollDataWithString(int EnrollNumber, int BackupNumber, ref int Privilege, ref string EnrollData);
        int PutEnrollData(int EnrollNumber, int BackupNumber, int Privilege, int EnrollData, object Password);
        int PutEnrollDataWithString(int EnrollNumber, int BackupNumber, int Privilege, string EnrollData);
        int SaveEnrollData();
        int DeleteEnrollData(int EnrollNumber, int BackupNumber);
        int EnableUser(int EnrollNumber, int BackupNumber, int Flag);
        int GetPassTimeWithString(int PassTimeID, ref string PassTime);
        int SetPassTimeWithString(int PassTimeID, string PassTime);
        int GetGroupPassTimeWithString(int GroupID, ref string GroupPassTime);
        int SetGroupPassTimeWithString(int GroupID, string GroupPassTime);
        int GetGroupMatchWithString(ref string GroupMatch);
        int SetGroupMatchWithString(string GroupMatch);
        int GetUserPassTimeWithString(int EnrollNumber, ref int GroupID, ref string UserPassTime);
        int SetUserPassTimeWithString(int EnrollNumber, int GroupID, string UserPassTime);
        int SetDoorStatus(int Status);
        int GetBellTimeWithString(ref int BellCount, ref string BellInfo);
        int SetBellTimeWithString(int BellCount, string BellInfo);
        int USBLoadGeneralLogDataFromFile(string FileName);
        int USBReadAllEnrollDataFromFile_Color(string FileName);
        int USBReadAllEnrollDataCount(ref int Count);
        int USBGetOneEnrollDataWithString_Color(ref int EnrollNumber, ref int BackupNumber, ref int Privilege, ref string EnrollData, ref int Enable, ref string Name, int Option);
        int USBSetOneEnrollDataWithString_Color(int EnrollNumber, int BackupNumber, int Privilege, string EnrollData, int Enable, string Name, int Option);
        int USBSetOneEnrollData_Color(int EnrollNumber, int BackupNumber, int Privilege, int EnrollData, object Password, int Enable, string Name, int Option);
        int USBWriteAllEnrollDataToFile_Color(string FileName, int Option);
    }

    [ProgId("FKAttendLib.FKAttend")]
    public class FKAttend : Clock, _DFKAttend
    {
        /// <summary>The enroll data read from or collected for a USB disk file.</summary>
        private Device usb;

        private static int R(bool ok) { return ok ? 1 : 0; }

        public int ConnectNet(string IPAddress, int Port, int Password, int License) { return R(Open(IPAddress + "_" + Port, Password)); }
        /// <summary>
        /// BaudRate is ignored and no serial port is opened; the call looks up e.g. "COM1_1.txt",
        /// whereas the real control opens the port at that rate.
        /// </summary>
        public int ConnectComm(int ComPort, int MachineNumber, int BaudRate, int Password, int License) { return R(Open("COM" + ComPort + "_" + MachineNumber, Password)); }
        public int ConnectUSB(int MachineNumber, int Password, int License) { return R(Open("USB_" + MachineNumber, Password)); }
        public void Disconnect() { Close(); }
        /// <summary>
        /// Flag is ignored and nothing on the clock changes; the result only reports whether the
        /// file is reachable, while the real control passes the flag to the clock.
        /// </summary>
        public int EnableDevice(int Flag) { return R(Ok); }

        /// <summary>Status 1 is the number of users, 2 of finger templates, 8 of attendance records.</summary>
        public int GetDeviceStatus(int Status, ref int Value)
        {
            Device d = Live;
            if (d == null || (Status != 1 && Status != 2 && Status != 8)) return 0;
            Value = Status == 1 ? d.Users.Count : Status == 2 ? d.Users.Sum(u => u.Fingers.Count) : d.Records.Count;
            return 1;
        }

        // Attendance records
        public int LoadGeneralLogData(int ReadMark) { return R(LoadLogs(Live)); }
        public int USBLoadGeneralLogDataFromFile(string FileName) { return R(LoadLogs(FromFile(FileName))); }
        public int EmptyGeneralLogData() { return R(Change(d => { d.Records.Clear(); return true; })); }

        public int GetGeneralLogData(ref int EnrollNumber, ref int VerifyMode, ref int InOutMode, ref DateTime Time)
        {
            if (LogList.Count == 0) return 0;
            Device.Record r = LogList.Dequeue();
            EnrollNumber = Number(r.Id); VerifyMode = r.Verify; InOutMode = r.InOut; Time = r.Time;
            return 1;
        }

        // Users and enroll data: backup 0-9 fingers (hex text), 10 the password, 11 the card
        public int ReadAllUserID() { return R(LoadEnrolls(Live)); }

        public int GetAllUserID(ref int EnrollNumber, ref int BackupNumber, ref int Privilege, ref int Enable)
        {
            string data = null, name = null;
            return NextEnroll(ref EnrollNumber, ref BackupNumber, ref Privilege, ref data, ref Enable, ref name);
        }

        public int GetUserName(int EnrollNumber, ref string Name)
        {
            Device.User u = UserOf(EnrollNumber);
            if (u != null) Name = u.Name;
            return R(u != null);
        }

        public int SetUserName(int EnrollNumber, string Name) { return R(ChangeUser(EnrollNumber, u => u.Name = Device.Clean(Name), true)); }
        public int SetFontName(string FontName) { return R(Write("font", FontName)); }

        public int GetEnrollData(int EnrollNumber, int BackupNumber, ref int Privilege, ref int EnrollData, ref int Password)
        {
            string value = Enroll(Live, EnrollNumber, BackupNumber, ref Privilege);
            if (value != null && BackupNumber >= 10) Password = Number(value);
            return R(value != null);
        }

        public int GetEnrollDataWithString(int EnrollNumber, int BackupNumber, ref int Privilege, ref string EnrollData)
        {
            string value = Enroll(Live, EnrollNumber, BackupNumber, ref Privilege);
            if (value != null) EnrollData = value;
            return R(value != null);
        }

        public int PutEnrollData(int EnrollNumber, int BackupNumber, int Privilege, int EnrollData, object Password)
        {
            return R(Change(d => Put(d, EnrollNumber, BackupNumber, Privilege, Device.Clean(Password))));
        }

        public int PutEnrollDataWithString(int EnrollNumber, int BackupNumber, int Privilege, string EnrollData)
        {
            return R(Change(d => Put(d, EnrollNumber, BackupNumber, Privilege, Device.Clean(EnrollData))));
        }

        public int SaveEnrollData() { return R(Change(d => true)); }

        public int DeleteEnrollData(int EnrollNumber, int BackupNumber)
        {
            return R(ChangeUser(EnrollNumber, u => u.Remove(BackupNumber)));
        }

        public int EnableUser(int EnrollNumber, int BackupNumber, int Flag) { return R(ChangeUser(EnrollNumber, u => u.Enabled = Flag != 0)); }

        // Access control and bells
        public int GetPassTimeWithString(int PassTimeID, ref string PassTime) { return R(Read("tz\t" + PassTimeID, ref PassTime)); }
        public int SetPassTimeWithString(int PassTimeID, string PassTime) { return R(Write("tz\t" + PassTimeID, PassTime)); }
        public int GetGroupPassTimeWithString(int GroupID, ref string GroupPassTime) { return R(Read("group\t" + GroupID, ref GroupPassTime)); }
        public int SetGroupPassTimeWithString(int GroupID, string GroupPassTime) { return R(Write("group\t" + GroupID, GroupPassTime)); }
        public int GetGroupMatchWithString(ref string GroupMatch) { return R(Read("unlock", ref GroupMatch)); }
        public int SetGroupMatchWithString(string GroupMatch) { return R(Write("unlock", GroupMatch)); }
        public int SetDoorStatus(int Status) { return R(Write("door", Status.ToString())); }

        public int GetUserPassTimeWithString(int EnrollNumber, ref int GroupID, ref string UserPassTime)
        {
            Device.User u = UserOf(EnrollNumber);
            if (u == null) return 0;
            GroupID = u.Group;
            UserPassTime = u.TimeZone;
            return 1;
        }

        public int SetUserPassTimeWithString(int EnrollNumber, int GroupID, string UserPassTime)
        {
            return R(ChangeUser(EnrollNumber, u => { u.Group = GroupID; u.TimeZone = Device.Clean(UserPassTime); }));
        }

        public int GetBellTimeWithString(ref int BellCount, ref string BellInfo)
        {
            string count = null;
            if (!Read("bellcount", ref count) || !Read("bell", ref BellInfo)) return 0;
            BellCount = Number(count);
            return 1;
        }

        public int SetBellTimeWithString(int BellCount, string BellInfo)
        {
            return R(Change(d => { d.Set("bellcount", BellCount.ToString()); d.Set("bell", BellInfo); return true; }));
        }

        // USB disk files
        public int USBReadAllEnrollDataFromFile_Color(string FileName)
        {
            Device d = FromFile(FileName);
            if (d != null) usb = d;
            return R(d != null && LoadEnrolls(usb));
        }

        public int USBReadAllEnrollDataCount(ref int Count)
        {
            Count = EnrollList.Count;
            return 1;
        }

        public int USBGetOneEnrollDataWithString_Color(ref int EnrollNumber, ref int BackupNumber, ref int Privilege, ref string EnrollData, ref int Enable, ref string Name, int Option)
        {
            return NextEnroll(ref EnrollNumber, ref BackupNumber, ref Privilege, ref EnrollData, ref Enable, ref Name);
        }

        public int USBSetOneEnrollDataWithString_Color(int EnrollNumber, int BackupNumber, int Privilege, string EnrollData, int Enable, string Name, int Option)
        {
            return USBPut(EnrollNumber, BackupNumber, Privilege, EnrollData, Enable, Name);
        }

        public int USBSetOneEnrollData_Color(int EnrollNumber, int BackupNumber, int Privilege, int EnrollData, object Password, int Enable, string Name, int Option)
        {
            return USBPut(EnrollNumber, BackupNumber, Privilege, Password, Enable, Name);
        }

        public int USBWriteAllEnrollDataToFile_Color(string FileName, int Option)
        {
            if (usb == null) return 0;
            usb.Save(FileName);
            return 1;
        }

        private int USBPut(int EnrollNumber, int BackupNumber, int Privilege, object Value, int Enable, string Name)
        {
            if (usb == null) usb = new Device("");
            Put(usb, EnrollNumber, BackupNumber, Privilege, Device.Clean(Value));
            Device.User u = usb.UserOf(EnrollNumber);
            u.Enabled = Enable != 0;
            u.Name = Device.Clean(Name);
            return 1;
        }

        private static bool Put(Device d, int EnrollNumber, int BackupNumber, int Privilege, string value)
        {
            Device.User u = d.UserOf(EnrollNumber, true);
            u.Privilege = Privilege;
            if (BackupNumber == 10) u.Password = value;
            else if (BackupNumber == 11) u.Card = value;
            else u.Fingers[BackupNumber] = value;
            return true;
        }

        /// <summary>The finger template, password or card in that backup number; null when there is none.</summary>
        private static string Enroll(Device d, int EnrollNumber, int BackupNumber, ref int Privilege)
        {
            Device.User u = d == null ? null : d.UserOf(EnrollNumber);
            string value = u == null ? null : u.Enrolled(BackupNumber);
            if (value != null) Privilege = u.Privilege;
            return value;
        }

        private int NextEnroll(ref int EnrollNumber, ref int BackupNumber, ref int Privilege, ref string EnrollData, ref int Enable, ref string Name)
        {
            if (EnrollList.Count == 0) return 0;
            var e = EnrollList.Dequeue();
            Device.User u = e.Key;
            EnrollNumber = Number(u.Id); BackupNumber = e.Value; Privilege = u.Privilege; Enable = u.Enabled ? 1 : 0; Name = u.Name;
            EnrollData = u.Enrolled(e.Value) ?? "";
            return 1;
        }

        private static Device FromFile(string FileName)
        {
            var d = new Device(FileName);
            return File.Exists(FileName) && d.Refresh() ? d : null;
        }
    }
}
