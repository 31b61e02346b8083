// Stand-in for the CZ clocks' SDK control (zkemkeeper: the object zkemkeeper.CZKEM and its
// Windows Forms wrapper Axzkemkeeper.AxCZKEM with its events). Only the members the program calls,
// answered from the clock's text file (see Device.cs and README); no network or serial port is used.
using System;
using System.Linq;
using System.Windows.Forms;
using DeviceStandIns;

namespace zkemkeeper
{
    public delegate void _IZKEMEvents_OnAttTransactionExEventHandler(string EnrollNumber, int IsInValid, int AttState, int VerifyMethod, int Year, int Month, int Day, int Hour, int Minute, int Second, int WorkCode);
    public delegate void _IZKEMEvents_OnEnrollFingerExEventHandler(string EnrollNumber, int FingerIndex, int ActionResult, int TemplateLength);
    public delegate void _IZKEMEvents_OnFingerEventHandler();

    public class CZKEM : Clock
    {
        private int commKey;
        private Device.User current;
        private string card;
        private string enrollId;
        private int enrollFinger;
        private Timer events;

        /// <summary>Raised for each record that appears in the clock's file after RegEvent.</summary>
        public event _IZKEMEvents_OnAttTransactionExEventHandler OnAttTransactionEx;
        /// <summary>Raised when the finger asked for by StartEnrollEx appears in the clock's file.</summary>
        public event _IZKEMEvents_OnEnrollFingerExEventHandler OnEnrollFingerEx;
        /// <summary>Raised for each of the three presses an enrolment takes, before OnEnrollFingerEx.</summary>
        public event _IZKEMEvents_OnFingerEventHandler OnFinger;

        public bool SetCommPassword(int CommKey) { commKey = CommKey; return true; }
        public bool Connect_Net(string IPAdd, int Port) { return Open(IPAdd + "_" + Port, commKey); }
        /// <summary>
        /// BaudRate is not used here. In the zkemkeeper SDK it sets the serial line speed and must
        /// match the clock.
        /// </summary>
        public bool Connect_Com(int ComPort, int MachineNumber, int BaudRate) { return Open("COM" + ComPort + "_" + MachineNumber, commKey); }
        public bool Connect_USB(int MachineNumber) { return Open("USB_" + MachineNumber, commKey); }

        public void Disconnect()
        {
            if (events != null) events.Dispose();
            events = null;
            Close();
        }

        /// <summary>Starts watching the clock's file for new records (and enrolled fingers) once a second.</summary>
        public bool RegEvent(int dwMachineNumber, int EventMask)
        {
            if (events == null && Ok)
            {
                events = new Timer { Interval = 1000 };
                events.Tick += (s, e) => ReadRTLog(dwMachineNumber);
                events.Start();
            }
            return Ok;
        }

        /// <summary>Raises the events for what the clock got since the last look.</summary>
        public bool ReadRTLog(int dwMachineNumber)
        {
            foreach (Device.Record r in NewRecords())
                if (OnAttTransactionEx != null)
                    OnAttTransactionEx(r.Id, 0, r.InOut, r.Verify, r.Time.Year, r.Time.Month, r.Time.Day, r.Time.Hour, r.Time.Minute, r.Time.Second, r.WorkCode);
            Device.User u = enrollId == null ? null : UserOf(enrollId);
            if (u != null && u.Fingers.ContainsKey(enrollFinger))
            {
                enrollId = null;
                for (int press = 0; press < 3 && OnFinger != null; press++) OnFinger();
                if (OnEnrollFingerEx != null) OnEnrollFingerEx(u.Id, enrollFinger, 0, u.Fingers[enrollFinger].Length);
            }
            return Ok;
        }

        /// <summary>
        /// EnableDevice ignores bFlag and changes nothing here. In the zkemkeeper SDK, passing
        /// false locks the clock's keypad and reader while data is read or written, and passing
        /// true unlocks them again.
        /// </summary>
        public bool EnableDevice(int dwMachineNumber, bool bFlag) { return Ok; }
        public bool RefreshData(int dwMachineNumber) { return Ok; }
        public bool CancelOperation() { enrollId = null; return Ok; }
        public bool StartIdentify() { return Ok; }
        /// <summary>
        /// Delay is ignored and no door opens here, unlike the zkemkeeper SDK, where ACUnlock opens
        /// the door lock connected to the clock for the given delay.
        /// </summary>
        public bool ACUnlock(int dwMachineNumber, int Delay) { return Ok; }
        public bool IsTFTMachine(int dwMachineNumber) { return Ok && Dev.Get("tft") == "1"; }

        /// <summary>Waits for the person at the clock: the finger arrives when a "finger" line for it is added to the file.</summary>
        public bool StartEnrollEx(int UserID, int FingerID, int Flag)
        {
            if (!Ok) return false;
            enrollId = UserID.ToString();
            enrollFinger = FingerID;
            return true;
        }

        public bool GetDeviceStatus(int dwMachineNumber, int dwStatus, ref int dwValue)
        {
            Device d = Live;
            if (d == null || (dwStatus != 1 && dwStatus != 2 && dwStatus != 6)) return false;
            dwValue = dwStatus == 1 ? d.Users.Count : dwStatus == 2 ? d.Users.Sum(u => u.Fingers.Count) : d.Records.Count;
            return true;
        }

        // Attendance records
        public bool ReadGeneralLogData(int dwMachineNumber) { return LoadLogs(Live); }
        public bool ClearGLog(int dwMachineNumber) { return Change(d => { d.Records.Clear(); return true; }); }

        public bool SSR_GetGeneralLogData(int dwMachineNumber, ref int dwEnrollNumber, ref int dwVerifyMode, ref int dwInOutMode, ref int dwYear, ref int dwMonth, ref int dwDay, ref int dwHour, ref int dwMinute, ref int dwSecond, ref int dwWorkCode)
        {
            if (LogList.Count == 0) return false;
            Device.Record r = LogList.Dequeue();
            dwEnrollNumber = Number(r.Id); dwVerifyMode = r.Verify; dwInOutMode = r.InOut; dwWorkCode = r.WorkCode;
            dwYear = r.Time.Year; dwMonth = r.Time.Month; dwDay = r.Time.Day; dwHour = r.Time.Hour; dwMinute = r.Time.Minute; dwSecond = r.Time.Second;
            return true;
        }

        public bool GetGeneralLogDataStr(int dwMachineNumber, ref int dwEnrollNumber, ref int dwVerifyMode, ref int dwInOutMode, ref string TimeStr)
        {
            int y = 0, mo = 0, d = 0, h = 0, mi = 0, s = 0, w = 0;
            if (!SSR_GetGeneralLogData(dwMachineNumber, ref dwEnrollNumber, ref dwVerifyMode, ref dwInOutMode, ref y, ref mo, ref d, ref h, ref mi, ref s, ref w)) return false;
            TimeStr = new DateTime(y, mo, d, h, mi, s).ToString("yyyy-MM-dd HH:mm:ss");
            return true;
        }

        // Users
        public bool ReadAllUserID(int dwMachineNumber) { return LoadUsers() && LoadEnrolls(Dev); }
        public bool ReadAllTemplate(int dwMachineNumber) { return Ok; }

        public bool SSR_GetAllUserInfo(int dwMachineNumber, ref int dwEnrollNumber, ref string Name, ref string Password, ref int Privilege, ref bool Enabled)
        {
            if (UserList.Count == 0) return false;
            current = UserList.Dequeue();
            dwEnrollNumber = Number(current.Id);
            return GetUserInfo(dwMachineNumber, dwEnrollNumber, ref Name, ref Password, ref Privilege, ref Enabled);
        }

        public bool GetAllUserInfo(int dwMachineNumber, ref int dwEnrollNumber, ref string Name, ref string Password, ref int Privilege, ref bool Enabled)
        {
            return SSR_GetAllUserInfo(dwMachineNumber, ref dwEnrollNumber, ref Name, ref Password, ref Privilege, ref Enabled);
        }

        public bool GetAllUserID(int dwMachineNumber, ref int dwEnrollNumber, ref int dwEMachineNumber, ref int dwBackupNumber, ref int dwMachinePrivilege, ref bool dwEnable)
        {
            if (EnrollList.Count == 0) return false;
            var e = EnrollList.Dequeue();
            current = e.Key;
            dwEnrollNumber = Number(current.Id); dwEMachineNumber = dwMachineNumber; dwBackupNumber = e.Value;
            dwMachinePrivilege = current.Privilege; dwEnable = current.Enabled;
            return true;
        }

        public bool GetUserInfo(int dwMachineNumber, int dwEnrollNumber, ref string Name, ref string Password, ref int Privilege, ref bool Enabled)
        {
            Device.User u = UserOf(dwEnrollNumber);
            if (u == null) return false;
            current = u;
            Name = u.Name; Password = u.Password; Privilege = u.Privilege; Enabled = u.Enabled;
            return true;
        }

        /// <summary>The card of the user read last.</summary>
        public bool GetStrCardNumber(ref string ACardNumber)
        {
            if (current == null) return false;
            ACardNumber = current.Card;
            return true;
        }

        /// <summary>The card the next SetUserInfo / SSR_SetUserInfo gives its user.</summary>
        public bool SetStrCardNumber(string ACardNumber) { card = Device.Clean(ACardNumber); return true; }

        public bool GetUserIDByPIN2(int PIN2, ref int UserID)
        {
            if (Live == null || Dev.UserOf(PIN2) == null) return false;
            UserID = PIN2;
            return true;
        }

        public bool SSR_SetUserInfo(int dwMachineNumber, string dwEnrollNumber, string Name, string Password, int Privilege, bool Enabled)
        {
            return ChangeUser(dwEnrollNumber, u =>
            {
                u.Name = Device.Clean(Name); u.Password = Device.Clean(Password); u.Privilege = Privilege; u.Enabled = Enabled;
                if (card != null) u.Card = card;
                card = null;
            }, true);
        }

        public bool SetUserInfo(int dwMachineNumber, int dwEnrollNumber, string Name, string Password, int Privilege, bool Enabled)
        {
            return SSR_SetUserInfo(dwMachineNumber, dwEnrollNumber.ToString(), Name, Password, Privilege, Enabled);
        }

        public bool EnableUser(int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, int dwBackupNumber, bool bFlag)
        {
            return ChangeUser(dwEnrollNumber, u => u.Enabled = bFlag);
        }

        // Finger templates (as the hex text the program passes)
        public bool SSR_GetUserTmpStr(int dwMachineNumber, string dwEnrollNumber, int dwFingerIndex, ref string TmpData, ref int TmpLength)
        {
            Device.User u = UserOf(dwEnrollNumber);
            if (u == null || !u.Fingers.ContainsKey(dwFingerIndex)) return false;
            TmpData = u.Fingers[dwFingerIndex];
            TmpLength = TmpData.Length;
            return true;
        }

        public bool GetEnrollDataStr(int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, int dwBackupNumber, ref int dwMachinePrivilege, ref string dwEnrollData, ref int dwPassWord)
        {
            // Backup numbers 0-9 are the fingers, 10 the password, 11 the card.
            Device.User u = UserOf(dwEnrollNumber);
            string value = u == null ? null : u.Enrolled(dwBackupNumber);
            if (value == null) return false;
            dwEnrollData = value;
            dwMachinePrivilege = u.Privilege;
            dwPassWord = Number(u.Password);
            return true;
        }

        public bool SSR_SetUserTmpStr(int dwMachineNumber, string dwEnrollNumber, int dwFingerIndex, string TmpData)
        {
            return ChangeUser(dwEnrollNumber, u => u.Fingers[dwFingerIndex] = Device.Clean(TmpData), true);
        }

        public bool SetEnrollDataStr(int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, int dwBackupNumber, int dwMachinePrivilege, string dwEnrollData, string dwPassWord)
        {
            return ChangeUser(dwEnrollNumber, u =>
            {
                u.Fingers[dwBackupNumber] = Device.Clean(dwEnrollData);
                u.Privilege = dwMachinePrivilege;
                u.Password = Device.Clean(dwPassWord);
            }, true);
        }

        public bool SSR_DelUserTmpExt(int dwMachineNumber, string dwEnrollNumber, int dwFingerIndex)
        {
            return Change(d => d.UserOf(dwEnrollNumber) != null && d.UserOf(dwEnrollNumber).Fingers.Remove(dwFingerIndex));
        }

        public bool DelUserTmp(int dwMachineNumber, int dwEnrollNumber, int dwFingerIndex)
        {
            return SSR_DelUserTmpExt(dwMachineNumber, dwEnrollNumber.ToString(), dwFingerIndex);
        }

        // Access control: time zones, groups, unlock combinations
        public bool GetTZInfo(int dwMachineNumber, int TZIndex, ref string TZ) { return Read("tz\t" + TZIndex, ref TZ); }
        public bool SetTZInfo(int dwMachineNumber, int TZIndex, string TZ) { return Write("tz\t" + TZIndex, TZ); }
        public bool GetGroupTZStr(int dwMachineNumber, int GroupIndex, ref string TZs) { return Read("group\t" + GroupIndex, ref TZs); }
        public bool SetGroupTZStr(int dwMachineNumber, int GroupIndex, string TZs) { return Write("group\t" + GroupIndex, TZs); }
        public bool GetUnlockGroups(int dwMachineNumber, ref string Grps) { return Read("unlock", ref Grps); }
        public bool SetUnlockGroups(int dwMachineNumber, string Grps) { return Write("unlock", Grps); }

        public bool GetUserGroup(int dwMachineNumber, int dwEnrollNumber, ref int UserGrp)
        {
            Device.User u = UserOf(dwEnrollNumber);
            if (u != null) UserGrp = u.Group;
            return u != null;
        }

        public bool SetUserGroup(int dwMachineNumber, int dwEnrollNumber, int UserGrp) { return ChangeUser(dwEnrollNumber, u => u.Group = UserGrp); }

        /// <summary>A user's three time zones, "0:0:0" when none was set.</summary>
        public bool GetUserTZStr(int dwMachineNumber, int dwEnrollNumber, ref string TZs)
        {
            Device.User u = UserOf(dwEnrollNumber);
            if (u != null) TZs = u.TimeZone == "" ? "0:0:0" : u.TimeZone;
            return u != null;
        }

        public bool SetUserTZStr(int dwMachineNumber, int dwEnrollNumber, string TZs) { return ChangeUser(dwEnrollNumber, u => u.TimeZone = Device.Clean(TZs)); }
    }
}

namespace Axzkemkeeper
{
    public class _IZKEMEvents_OnAttTransactionEvent
    {
        public int enrollNumber, attState, verifyMethod, year, month, day, hour, minute, second;
    }

    public class _IZKEMEvents_OnKeyPressEvent
    {
        public int key;
    }

    public class _IZKEMEvents_OnVerifyEvent { }

    public class _IZKEMEvents_OnEnrollFingerEvent { }

    public delegate void _IZKEMEvents_OnAttTransactionEventHandler(object sender, _IZKEMEvents_OnAttTransactionEvent e);
    public delegate void _IZKEMEvents_OnKeyPressEventHandler(object sender, _IZKEMEvents_OnKeyPressEvent e);
    public delegate void _IZKEMEvents_OnVerifyEventHandler(object sender, _IZKEMEvents_OnVerifyEvent e);
    public delegate void _IZKEMEvents_OnEnrollFingerEventHandler(object sender, _IZKEMEvents_OnEnrollFingerEvent e);

    /// <summary>The CZ control as placed on a form: a CZKEM inside, its live records raised as OnAttTransaction.</summary>
    public class AxCZKEM : AxHost
    {
        private readonly zkemkeeper.CZKEM ocx = new zkemkeeper.CZKEM();

        public event _IZKEMEvents_OnAttTransactionEventHandler OnAttTransaction;
        public event EventHandler OnConnected;
        // The clock stand-in has no finger reader or keypad, so these are never raised.
#pragma warning disable 67
        public event _IZKEMEvents_OnEnrollFingerEventHandler OnEnrollFinger;
        public event EventHandler OnFinger;
        public new event _IZKEMEvents_OnKeyPressEventHandler OnKeyPress;
        public event _IZKEMEvents_OnVerifyEventHandler OnVerify;
#pragma warning restore 67

        public AxCZKEM() : base("{9a9e0c8b-53d0-4e6b-bb5f-2c1d7f0a4e11}")
        {
            ocx.OnAttTransactionEx += (id, invalid, state, verify, y, mo, d, h, mi, s, work) =>
            {
                int n;
                int.TryParse(id, out n);
                if (OnAttTransaction != null)
                    OnAttTransaction(this, new _IZKEMEvents_OnAttTransactionEvent { enrollNumber = n, attState = state, verifyMethod = verify, year = y, month = mo, day = d, hour = h, minute = mi, second = s });
            };
        }

        public int BASE64 { get; set; }

        public bool Connect_Net(string IPAdd, int Port)
        {
            bool ok = ocx.Connect_Net(IPAdd, Port);
            if (ok && OnConnected != null) OnConnected(this, EventArgs.Empty);
            return ok;
        }

        public void Disconnect() { ocx.Disconnect(); }
        public bool RegEvent(int dwMachineNumber, int EventMask) { return ocx.RegEvent(dwMachineNumber, EventMask); }
        public bool ReadRTLog(int dwMachineNumber) { return ocx.ReadRTLog(dwMachineNumber); }

        // Mono has no ActiveX hosting: its AxHost throws on these, so the control stays an invisible placeholder there.
        protected override void SetVisibleCore(bool value) { try { base.SetVisibleCore(value); } catch (NotImplementedException) { } }
        protected override void CreateHandle() { try { base.CreateHandle(); } catch (NotSupportedException) { } }
    }
}
