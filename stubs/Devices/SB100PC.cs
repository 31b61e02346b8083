// Stand-in for the CB clocks' SB100PC control object (what AxSB100PC wraps, found by its ProgId):
// the members of SB100PCLib._DSB100PC, answered from the clock's text file (see Device.cs and
// README). Finger templates are kept as the object the program hands over (serialized, base64).
using System;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Runtime.Serialization.Formatters.Binary;
using DeviceStandIns;

namespace SB100PCLib
{
    /// <summary>
    /// Answers the control's calls from a clock's text file rather than from a device. The connect
    /// calls choose the file by IP address and port, by COM port and machine number, or by USB
    /// machine number. Each edit is written to the file at once. ReadAllUserID and ReadAllGLogData
    /// fill queues that GetAllUserID and GetAllGLogData empty one entry per call, returning false
    /// once the queue is empty.
    /// </summary>
    [ProgId("SB100PCLib.SB100PC")]
    [ClassInterface(ClassInterfaceType.None)]
    public class SB100PC : Clock, _DSB100PC
    {
        public bool ConnectNet(int dwMachineNumber, string lpszIPAddress, int dwPort, int dwPassWord) { return Open(lpszIPAddress + "_" + dwPort, dwPassWord); }
        public bool ConnectComm(int dwMachineNumber, int dwCommPort, int dwBaudRate, int dwPassWord) { return Open("COM" + dwCommPort + "_" + dwMachineNumber, dwPassWord); }
        public bool ConnectUSB(int dwMachineNumber, int dwPassWord) { return Open("USB_" + dwMachineNumber, dwPassWord); }
        public void Disconnect() { Close(); }
        public bool EnableDevice(int dwMachineNumber, int bFlag) { return Ok; }

        public bool GetDeviceStatus(int dwMachineNumber, int dwStatus, ref int dwValue)
        {
            Device d = Live;
            if (d == null || (dwStatus != 3 && dwStatus != 4)) return false;
            dwValue = dwStatus == 3 ? d.Users.Count : d.Users.Sum(u => u.Fingers.Count);
            return true;
        }

        /// <summary>From the clock's "model" and "version" lines.</summary>
        public bool GetModel(int dwMachineNumber, ref int dwModel, ref int dwVersion)
        {
            if (!Ok) return false;
            dwModel = Number(Dev.Get("model"));
            dwVersion = Number(Dev.Get("version"));
            return true;
        }

        public bool ReadAllUserID(int dwMachineNumber) { return LoadEnrolls(Live); }

        public bool GetAllUserID(int dwMachineNumber, ref int dwEnrollNumber, ref int dwEMachineNumber, ref int dwBackupNumber, ref int dwMachinePrivilege, ref bool dwEnable)
        {
            if (EnrollList.Count == 0) return false;
            var e = EnrollList.Dequeue();
            dwEnrollNumber = Number(e.Key.Id); dwEMachineNumber = dwMachineNumber; dwBackupNumber = e.Value;
            dwMachinePrivilege = e.Key.Privilege; dwEnable = e.Key.Enabled;
            return true;
        }

        public bool GetEnrollData(int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, int dwBackupNumber, ref int dwMachinePrivilege, ref object dwEnrollData, ref int dwPassWord)
        {
            Device.User u = UserOf(dwEnrollNumber);
            if (u == null || u.Enrolled(dwBackupNumber) == null) return false;
            dwMachinePrivilege = u.Privilege;
            dwPassWord = Number(dwBackupNumber == 11 ? u.Card : u.Password);
            if (dwBackupNumber < 10)
                using (var m = new MemoryStream(Convert.FromBase64String(u.Fingers[dwBackupNumber])))
                    dwEnrollData = new BinaryFormatter().Deserialize(m);
            return true;
        }

        public bool SetEnrollData(int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, int dwBackupNumber, int dwMachinePrivilege, object dwEnrollData, object dwPassWord)
        {
            return ChangeUser(dwEnrollNumber, u =>
            {
                u.Privilege = dwMachinePrivilege;
                if (dwBackupNumber == 10) u.Password = Device.Clean(dwPassWord);
                if (dwBackupNumber == 11) u.Card = Device.Clean(dwPassWord);
                if (dwBackupNumber < 10)
                    using (var m = new MemoryStream())
                    {
                        new BinaryFormatter().Serialize(m, Unwrap(dwEnrollData));
                        u.Fingers[dwBackupNumber] = Convert.ToBase64String(m.ToArray());
                    }
            }, true);
        }

        public bool DeleteEnrollData(int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, int dwBackupNumber)
        {
            return ChangeUser(dwEnrollNumber, u => u.Remove(dwBackupNumber));
        }

        public bool EnableUser(int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, int dwBackupNumber, int bFlag)
        {
            return ChangeUser(dwEnrollNumber, u => u.Enabled = bFlag != 0);
        }

        public bool SetUserName(int dwModel, int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, object lpszUserName)
        {
            return ChangeUser(dwEnrollNumber, u => u.Name = Device.Clean(Unwrap(lpszUserName)), true);
        }

        public bool ReadAllGLogData(int dwMachineNumber) { return LoadLogs(Live); }

        public bool GetAllGLogData(int dwMachineNumber, ref int dwTMachineNumber, ref int dwEnrollNumber, ref int dwEMachineNumber, ref int dwVerifyMode, ref int dwYear, ref int dwMonth, ref int dwDay, ref int dwHour, ref int dwMinute)
        {
            if (LogList.Count == 0) return false;
            Device.Record r = LogList.Dequeue();
            dwTMachineNumber = dwEMachineNumber = dwMachineNumber;
            dwEnrollNumber = Number(r.Id); dwVerifyMode = r.Verify;
            dwYear = r.Time.Year; dwMonth = r.Time.Month; dwDay = r.Time.Day; dwHour = r.Time.Hour; dwMinute = r.Time.Minute;
            return true;
        }

        /// <summary>The program passes variants (VariantWrapper) for names and templates.</summary>
        private static object Unwrap(object value)
        {
            var w = value as VariantWrapper;
            return w == null ? value : w.WrappedObject;
        }
    }
}
