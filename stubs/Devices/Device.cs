// Stand-in support shared by the three time-clock stand-ins (zkemkeeper, FKAttend, SB100PC):
// the state of one clock, kept in a plain text file, and the link a control holds to it.
// No socket or port is opened. A clock is "known" when its file exists in the folder named by
// OBNOLIO_DEVICES (default: the Devices folder beside the program). See README for the format.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;

namespace DeviceStandIns
{
    /// <summary>One clock: users, enroll data, attendance records and settings, read from and written to its file.</summary>
    public class Device
    {
        public class User
        {
            public string Id, Name = "", Password = "", Card = "0", TimeZone = "";
            public int Privilege, Group = 1;
            public bool Enabled = true;
            public SortedDictionary<int, string> Fingers = new SortedDictionary<int, string>();
            /// <summary>
            /// Enroll records as the clocks list them: fingers 0-9, 10 the password, 11 the card; a
            /// user with none of them is listed once, as -1.
            /// </summary>
            public IEnumerable<int> Backups()
            {
                var list = Fingers.Keys.ToList();
                if (Password != "") list.Add(10);
                if (Card != "" && Card != "0") list.Add(11);
                return list.Count > 0 ? list : new List<int> { -1 };
            }
            /// <summary>The finger template, password or card in backup number b; null when there is none.</summary>
            public string Enrolled(int b) { return b < 0 || !Backups().Contains(b) ? null : b == 10 ? Password : b == 11 ? Card : Fingers[b]; }
            /// <summary>Clears backup number b: the password, the card or the finger.</summary>
            public void Remove(int b)
            {
                if (b == 10) Password = "";
                if (b == 11) Card = "0";
                Fingers.Remove(b);
            }
        }

        public class Record
        {
            public string Id;
            public DateTime Time;
            public int Verify, InOut, WorkCode;
        }

        public static string Folder
        {
            get { return Environment.GetEnvironmentVariable("OBNOLIO_DEVICES") ?? Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Devices"); }
        }

        public readonly string FilePath;
        public List<User> Users = new List<User>();
        public List<Record> Records = new List<Record>();
        /// <summary>Other lines: every field but the last is the key, the last one the value (e.g. "tz	1" -> "...").</summary>
        public SortedDictionary<string, string> Settings = new SortedDictionary<string, string>(StringComparer.Ordinal);
        private DateTime stamp;
        private long length;

        public Device(string path) { FilePath = path; }

        /// <summary>The clock of that name, or null when no file names it or the comm key differs.</summary>
        public static Device Open(string name, int commKey)
        {
            var d = new Device(Path.Combine(Folder, name + ".txt"));
            if (!d.Refresh()) return null;
            string key = d.Get("commkey", "0");
            return key == "0" || key == commKey.ToString() ? d : null;
        }

        /// <summary>Reads the file again when it changed since the last read or write; false when it is missing.</summary>
        public bool Refresh()
        {
            lock (this)
            {
                var fi = new FileInfo(FilePath);
                if (!fi.Exists) return false;
                if (fi.LastWriteTimeUtc == stamp && fi.Length == length) return true;
                Users.Clear(); Records.Clear(); Settings.Clear();
                foreach (string line in File.ReadAllLines(FilePath))
                {
                    if (line.Trim() == "" || line.StartsWith("#")) continue;
                    string[] f = line.Split('\t');
                    string F(int i) { return i < f.Length ? f[i] : ""; }
                    int N(int i) { int v; int.TryParse(F(i), out v); return v; }
                    switch (f[0])
                    {
                        case "user":
                            Users.Add(new User { Id = F(1), Name = F(2), Password = F(3), Card = F(4), Privilege = N(5), Enabled = F(6) != "0", Group = N(7), TimeZone = F(8) });
                            break;
                        case "finger":
                            UserOf(F(1), true).Fingers[N(2)] = F(3);
                            break;
                        case "att":
                            // A line still being written has no time yet; it is read on the next look.
                            DateTime t;
                            if (DateTime.TryParse(F(2), CultureInfo.InvariantCulture, DateTimeStyles.None, out t))
                                Records.Add(new Record { Id = F(1), Time = t, Verify = N(3), InOut = N(4), WorkCode = N(5) });
                            break;
                        default:
                            Settings[string.Join("\t", f.Take(Math.Max(1, f.Length - 1)))] = f.Length > 1 ? f[f.Length - 1] : "";
                            break;
                    }
                }
                fi.Refresh(); stamp = fi.LastWriteTimeUtc; length = fi.Length;
                return true;
            }
        }

        public void Save() { Save(FilePath); }

        public void Save(string path)
        {
            lock (this)
            {
                var lines = Settings.Select(s => s.Key + "\t" + s.Value).ToList();
                foreach (User u in Users)
                {
                    lines.Add(string.Join("\t", "user", u.Id, u.Name, u.Password, u.Card, u.Privilege, u.Enabled ? 1 : 0, u.Group, u.TimeZone));
                    lines.AddRange(u.Fingers.Select(p => string.Join("\t", "finger", u.Id, p.Key, p.Value)));
                }
                lines.AddRange(Records.Select(r => string.Join("\t", "att", r.Id, r.Time.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture), r.Verify, r.InOut, r.WorkCode)));
                File.WriteAllLines(path, lines);
                if (path != FilePath) return;
                var fi = new FileInfo(path);
                stamp = fi.LastWriteTimeUtc; length = fi.Length;
            }
        }

        public string Get(string key, string none = null) { string v; return Settings.TryGetValue(key, out v) ? v : none; }

        public void Set(string key, string value) { Settings[key] = Clean(value); }

        /// <summary>A field as the file can hold it: names padded with NULs lose them, tabs and line ends become spaces.</summary>
        public static string Clean(object value)
        {
            return Convert.ToString(value, CultureInfo.InvariantCulture).TrimEnd('\0').Replace('\t', ' ').Replace('\r', ' ').Replace('\n', ' ');
        }

        public User UserOf(object id, bool create = false)
        {
            string key = Clean(id);
            User u = Users.FirstOrDefault(x => x.Id == key);
            if (u == null && create) Users.Add(u = new User { Id = key });
            return u;
        }
    }

    /// <summary>
    /// The link one control holds to a clock, and the lists that the "read all" calls load and the
    /// "get next" calls walk through, as the controls do.
    /// </summary>
    public abstract class Clock
    {
        protected Device Dev;
        protected Queue<Device.User> UserList = new Queue<Device.User>();
        protected Queue<KeyValuePair<Device.User, int>> EnrollList = new Queue<KeyValuePair<Device.User, int>>();
        protected Queue<Device.Record> LogList = new Queue<Device.Record>();
        private int seen;

        /// <summary>Connects to the clock filed under that name, e.g. "192.168.1.201_4370", "COM1_1", "USB_1".</summary>
        protected bool Open(string name, int commKey)
        {
            Dev = Device.Open(name, commKey);
            if (Dev != null) seen = Dev.Records.Count;
            return Dev != null;
        }

        public void Close() { Dev = null; }

        /// <summary>The connected clock, read again if its file changed; null when not connected.</summary>
        protected Device Live { get { return Dev != null && Dev.Refresh() ? Dev : null; } }

        protected bool Ok { get { return Live != null; } }

        /// <summary>Applies a change to the connected clock and writes its file; false when not connected or the change fails.</summary>
        protected bool Change(Func<Device, bool> change)
        {
            Device d = Live;
            if (d == null || !change(d)) return false;
            d.Save();
            return true;
        }

        protected bool ChangeUser(object id, Action<Device.User> change, bool create = false)
        {
            return Change(d => { Device.User u = d.UserOf(id, create); if (u != null) change(u); return u != null; });
        }

        protected bool LoadUsers() { return Fill(UserList, Live == null ? null : Dev.Users); }

        protected bool LoadEnrolls(Device d) { return Fill(EnrollList, d == null ? null : d.Users.SelectMany(u => u.Backups().Select(b => new KeyValuePair<Device.User, int>(u, b)))); }

        protected bool LoadLogs(Device d) { return Fill(LogList, d == null ? null : d.Records); }

        private static bool Fill<T>(Queue<T> list, IEnumerable<T> items)
        {
            list.Clear();
            if (items == null) return false;
            foreach (T i in items) list.Enqueue(i);
            return true;
        }

        /// <summary>Records added to the clock's file since the last look (for the live events).</summary>
        protected List<Device.Record> NewRecords()
        {
            Device d = Live;
            if (d == null) return new List<Device.Record>();
            if (d.Records.Count < seen) seen = 0;
            var list = d.Records.Skip(seen).ToList();
            seen = d.Records.Count;
            return list;
        }

        protected Device.User UserOf(object id) { Device d = Live; return d == null ? null : d.UserOf(id); }

        /// <summary>A setting of the connected clock (e.g. "tz\t1"); false when it has none.</summary>
        protected bool Read(string key, ref string value)
        {
            string v = Live == null ? null : Dev.Get(key);
            if (v != null) value = v;
            return v != null;
        }

        protected bool Write(string key, string value) { return Change(d => { d.Set(key, value); return true; }); }

        protected static int Number(string text) { int v; int.TryParse(text, out v); return v; }
    }
}
