/*
 * Hosts the FK clock control on a Windows Forms form and forwards every public method unchanged to
 * the control object, returning the control's own result. The Ocx property gets that object
 * lazily. It first tries the ActiveX site through AttachInterfaces. If nothing comes back, it
 * creates the object from its ProgId and attaches the event sink. CreateSink connects only when
 * the object is a COM object, and DetachSink and AttachInterfaces swallow every exception.
 * SetVisibleCore and CreateHandle swallow one exception type each, so a wrapper that cannot be
 * hosted still answers its method calls.
 */
using System.Windows.Forms;
namespace AxFKAttendLib
{
    /// <summary>
    /// Windows Forms wrapper of the FK clock control. Each method hands its call to the control
    /// object; the control raises no event that the program handles, so the multicaster only
    /// keeps the sink attached.
    /// </summary>
    [AxHost.Clsid("{3D6B9E20-71C4-4A85-9F3E-5B0C2D8E1F47}")]
    [System.ComponentModel.DesignTimeVisible(true)]
    public class AxFKAttend : AxHost
    {
        
        /// <summary>
        /// The ProgId the control object is made from when no ActiveX site hands it over.
        /// </summary>
        private const string ProgId = "FKAttendLib.FKAttend";
        
        /// <summary>
        /// Set either by AttachInterfaces (from the site) or by the ProgId fallback in Ocx; once it
        /// is non-null, Ocx returns it on every later call without trying either source again.
        /// </summary>
        private FKAttendLib._DFKAttend ocx;
        
        /// <summary>
        /// Assigned only in CreateSink, after the COM check passes; for a managed control object it
        /// stays null.
        /// </summary>
        private AxFKAttendEventMulticaster eventMulticaster;
        
        /// <summary>
        /// Null whenever CreateSink returned early or threw; DetachSink then hits a
        /// NullReferenceException on Disconnect, which its catch absorbs.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        
        /// <summary>
        /// The string is the class id from the Clsid attribute, in lower case without braces, which
        /// AxHost uses to create the control when the wrapper is sited.
        /// </summary>
        public AxFKAttend() : 
                base("3d6b9e20-71c4-4a85-9f3e-5b0c2d8e1f47")
        {
        }
        
        /// <summary>
        /// The control object. Sited on a form it comes from GetOcx(); where nothing hands it over
        /// (the slots in Var_Device are never sited, and Mono has no ActiveX), it is made from its
        /// ProgId on first use and the event sink is attached to it.
        /// </summary>
        private FKAttendLib._DFKAttend Ocx
        {
            get
            {
                // Try the site first; AttachInterfaces leaves ocx null when GetOcx throws, and
                // sets it to null when GetOcx returns null.
                if (this.ocx == null)
                {
                    this.AttachInterfaces();
                }
                // Reached only when the site handed nothing over, e.g. a wrapper never placed on a
                // form.
                if (this.ocx == null)
                {
                    // The cast throws InvalidCastException if the created object lacks _DFKAttend,
                    // and any CreateObject failure also propagates out of the method that called
                    // Ocx; ocx then stays null, so the next call tries again.
                    this.ocx = (FKAttendLib._DFKAttend)Microsoft.VisualBasic.Interaction.CreateObject(ProgId, "");
                    // The sink is attached here because this object did not come through AxHost's
                    // own creation path; CreateSink itself decides whether a connection is
                    // possible.
                    this.CreateSink();
                }
                // Example: the first ConnectNet on an unsited wrapper creates the object; a later
                // GetDeviceStatus finds ocx set and returns it at once.
                return this.ocx;
            }
        }
        
        /// <summary>
        /// Like every method below, the int result is whatever the control returns, and the first
        /// call on any of them may create the control (see Ocx).
        /// </summary>
        public virtual int ConnectNet(string IPAddress, int Port, int Password, int License)
        {
            return this.Ocx.ConnectNet(IPAddress, Port, Password, License);
        }
        
        public virtual int ConnectComm(int ComPort, int MachineNumber, int BaudRate, int Password, int License)
        {
            return this.Ocx.ConnectComm(ComPort, MachineNumber, BaudRate, Password, License);
        }
        
        public virtual int ConnectUSB(int MachineNumber, int Password, int License)
        {
            return this.Ocx.ConnectUSB(MachineNumber, Password, License);
        }
        
        public virtual void Disconnect()
        {
            this.Ocx.Disconnect();
        }
        
        public virtual int EnableDevice(int Flag)
        {
            return this.Ocx.EnableDevice(Flag);
        }
        
        /// <summary>
        /// Value is passed by ref both ways, so the caller's variable keeps its old content unless
        /// the control writes to it.
        /// </summary>
        public virtual int GetDeviceStatus(int Status, ref int Value)
        {
            return this.Ocx.GetDeviceStatus(Status, ref Value);
        }
        
        public virtual int LoadGeneralLogData(int ReadMark)
        {
            return this.Ocx.LoadGeneralLogData(ReadMark);
        }
        
        /// <summary>
        /// All four parameters are outputs the control fills through ref; the caller's DateTime is
        /// overwritten only if the control writes it.
        /// </summary>
        public virtual int GetGeneralLogData(ref int EnrollNumber, ref int VerifyMode, ref int InOutMode, ref System.DateTime Time)
        {
            return this.Ocx.GetGeneralLogData(ref EnrollNumber, ref VerifyMode, ref InOutMode, ref Time);
        }
        
        public virtual int EmptyGeneralLogData()
        {
            return this.Ocx.EmptyGeneralLogData();
        }
        
        public virtual int ReadAllUserID()
        {
            return this.Ocx.ReadAllUserID();
        }
        
        public virtual int GetAllUserID(ref int EnrollNumber, ref int BackupNumber, ref int Privilege, ref int Enable)
        {
            return this.Ocx.GetAllUserID(ref EnrollNumber, ref BackupNumber, ref Privilege, ref Enable);
        }
        
        public virtual int GetUserName(int EnrollNumber, ref string Name)
        {
            return this.Ocx.GetUserName(EnrollNumber, ref Name);
        }
        
        public virtual int SetUserName(int EnrollNumber, string Name)
        {
            return this.Ocx.SetUserName(EnrollNumber, Name);
        }
        
        public virtual int SetFontName(string FontName)
        {
            return this.Ocx.SetFontName(FontName);
        }
        
        public virtual int GetEnrollData(int EnrollNumber, int BackupNumber, ref int Privilege, ref int EnrollData, ref int Password)
        {
            return this.Ocx.GetEnrollData(EnrollNumber, BackupNumber, ref Privilege, ref EnrollData, ref Password);
        }
        
        public virtual int GetEnrollDataWithString(int EnrollNumber, int BackupNumber, ref int Privilege, ref string EnrollData)
        {
            return this.Ocx.GetEnrollDataWithString(EnrollNumber, BackupNumber, ref Privilege, ref EnrollData);
        }
        
        /// <summary>
        /// Password is typed object, so whatever the caller passes goes through to the control
        /// untyped and unconverted.
        /// </summary>
        public virtual int PutEnrollData(int EnrollNumber, int BackupNumber, int Privilege, int EnrollData, object Password)
        {
            return this.Ocx.PutEnrollData(EnrollNumber, BackupNumber, Privilege, EnrollData, Password);
        }
        
        public virtual int PutEnrollDataWithString(int EnrollNumber, int BackupNumber, int Privilege, string EnrollData)
        {
            return this.Ocx.PutEnrollDataWithString(EnrollNumber, BackupNumber, Privilege, EnrollData);
        }
        
        public virtual int SaveEnrollData()
        {
            return this.Ocx.SaveEnrollData();
        }
        
        public virtual int DeleteEnrollData(int EnrollNumber, int BackupNumber)
        {
            return this.Ocx.DeleteEnrollData(EnrollNumber, BackupNumber);
        }
        
        public virtual int EnableUser(int EnrollNumber, int BackupNumber, int Flag)
        {
            return this.Ocx.EnableUser(EnrollNumber, BackupNumber, Flag);
        }
        
        public virtual int GetPassTimeWithString(int PassTimeID, ref string PassTime)
        {
            return this.Ocx.GetPassTimeWithString(PassTimeID, ref PassTime);
        }
        
        public virtual int SetPassTimeWithString(int PassTimeID, string PassTime)
        {
            return this.Ocx.SetPassTimeWithString(PassTimeID, PassTime);
        }
        
        public virtual int GetGroupPassTimeWithString(int GroupID, ref string GroupPassTime)
        {
            return this.Ocx.GetGroupPassTimeWithString(GroupID, ref GroupPassTime);
        }
        
        public virtual int SetGroupPassTimeWithString(int GroupID, string GroupPassTime)
        {
            return this.Ocx.SetGroupPassTimeWithString(GroupID, GroupPassTime);
        }
        
        public virtual int GetGroupMatchWithString(ref string GroupMatch)
        {
            return this.Ocx.GetGroupMatchWithString(ref GroupMatch);
        }
        
        public virtual int SetGroupMatchWithString(string GroupMatch)
        {
            return this.Ocx.SetGroupMatchWithString(GroupMatch);
        }
        
        public virtual int GetUserPassTimeWithString(int EnrollNumber, ref int GroupID, ref string UserPassTime)
        {
            return this.Ocx.GetUserPassTimeWithString(EnrollNumber, ref GroupID, ref UserPassTime);
        }
        
        public virtual int SetUserPassTimeWithString(int EnrollNumber, int GroupID, string UserPassTime)
        {
            return this.Ocx.SetUserPassTimeWithString(EnrollNumber, GroupID, UserPassTime);
        }
        
        public virtual int SetDoorStatus(int Status)
        {
            return this.Ocx.SetDoorStatus(Status);
        }
        
        public virtual int GetBellTimeWithString(ref int BellCount, ref string BellInfo)
        {
            return this.Ocx.GetBellTimeWithString(ref BellCount, ref BellInfo);
        }
        
        public virtual int SetBellTimeWithString(int BellCount, string BellInfo)
        {
            return this.Ocx.SetBellTimeWithString(BellCount, BellInfo);
        }
        
        public virtual int USBLoadGeneralLogDataFromFile(string FileName)
        {
            return this.Ocx.USBLoadGeneralLogDataFromFile(FileName);
        }
        
        public virtual int USBReadAllEnrollDataFromFile_Color(string FileName)
        {
            return this.Ocx.USBReadAllEnrollDataFromFile_Color(FileName);
        }
        
        public virtual int USBReadAllEnrollDataCount(ref int Count)
        {
            return this.Ocx.USBReadAllEnrollDataCount(ref Count);
        }
        
        /// <summary>
        /// Option is passed through untouched; the six ref parameters carry the control's output
        /// back to the caller.
        /// </summary>
        public virtual int USBGetOneEnrollDataWithString_Color(ref int EnrollNumber, ref int BackupNumber, ref int Privilege, ref string EnrollData, ref int Enable, ref string Name, int Option)
        {
            return this.Ocx.USBGetOneEnrollDataWithString_Color(ref EnrollNumber, ref BackupNumber, ref Privilege, ref EnrollData, ref Enable, ref Name, Option);
        }
        
        public virtual int USBSetOneEnrollDataWithString_Color(int EnrollNumber, int BackupNumber, int Privilege, string EnrollData, int Enable, string Name, int Option)
        {
            return this.Ocx.USBSetOneEnrollDataWithString_Color(EnrollNumber, BackupNumber, Privilege, EnrollData, Enable, Name, Option);
        }
        
        /// <summary>
        /// Unlike the WithString variant, the value to store comes in two parts, EnrollData as int
        /// and Password as object, both forwarded as given.
        /// </summary>
        public virtual int USBSetOneEnrollData_Color(int EnrollNumber, int BackupNumber, int Privilege, int EnrollData, object Password, int Enable, string Name, int Option)
        {
            return this.Ocx.USBSetOneEnrollData_Color(EnrollNumber, BackupNumber, Privilege, EnrollData, Password, Enable, Name, Option);
        }
        
        public virtual int USBWriteAllEnrollDataToFile_Color(string FileName, int Option)
        {
            return this.Ocx.USBWriteAllEnrollDataToFile_Color(FileName, Option);
        }
        /// <summary>
        /// Only a COM object has connection points; a managed control object (the stand-in under
        /// Mono, where even an unused cookie fails when finalized) raises no events.
        /// </summary>
        protected override void CreateSink()
        {
            // A managed object has no connection points, so building a ConnectionPointCookie on it
            // would fail; returning here leaves eventMulticaster and cookie null.
            if (!System.Runtime.InteropServices.Marshal.IsComObject(this.ocx))
            {
                return;
            }
            try
            {
                // The multicaster receives this wrapper, so it is the object the control's event
                // calls reach.
                this.eventMulticaster = new AxFKAttendEventMulticaster(this);
                // Connects the multicaster to the control's _DFKAttendEvents interface; if this
                // throws, the catch leaves the control without a sink, and method calls still work
                // because no event is handled.
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(FKAttendLib._DFKAttendEvents));
            }
            catch (System.Exception)
            {
            }
        }
        
        protected override void DetachSink()
        {
            try
            {
                // Breaks the event connection made in CreateSink; any failure, including a cookie
                // that was never made, is swallowed.
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }
        
        protected override void AttachInterfaces()
        {
            try
            {
                // A failed GetOcx or cast is swallowed here, which leaves ocx null so that Ocx
                // falls back to creating the object from its ProgId.
                this.ocx = ((FKAttendLib._DFKAttend)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }
        
        /// <summary>
        /// Mono hosts no ActiveX and throws from these two; the wrapper then stays an invisible
        /// placeholder on its form.
        /// </summary>
        protected override void SetVisibleCore(bool value)
        {
            try
            {
                // Only NotImplementedException is absorbed; any other exception from the base call
                // still reaches the caller.
                base.SetVisibleCore(value);
            }
            catch (System.NotImplementedException)
            {
            }
        }
        
        protected override void CreateHandle()
        {
            try
            {
                // Only NotSupportedException is absorbed here; any other failure to create the
                // handle propagates.
                base.CreateHandle();
            }
            catch (System.NotSupportedException)
            {
            }
        }
    }
}

