/*
 * Wraps a COM fingerprint-device control for Windows Forms, with every public call handed to the
 * control object and the control's events turned back into .NET events. The Ocx property resolves
 * that object lazily: it first asks the hosting site through AttachInterfaces, and if that yields
 * nothing it creates the object itself and then attaches the event sink. Events flow the other
 * way. The control calls AxSB100PCEventMulticaster, which packs the arguments into an event object
 * and calls the wrapper's Raise methods, and those invoke whatever handlers are subscribed. For
 * RegFileReading, the strings that handlers leave in the event object are copied back to the
 * control.
 */
using Microsoft.Win32;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
namespace AxSB100PCLib
{
    /// <summary>
    /// _DSB100PCEvents_FpEnrollingEvent
    ///</summary>
    public class _DSB100PCEvents_FpEnrollingEvent
    {
        
        public short step;
        
        public short value;
        
        /// <summary>
        /// Initializes a new instance of the _DSB100PCEvents_FpEnrollingEvent class.
        ///</summary>
        public _DSB100PCEvents_FpEnrollingEvent(short step, short value)
        {
            this.step = step;
            this.value = value;
        }
    }
    
    /// <summary>
    /// _DSB100PCEvents_RegFileReadingEvent
    ///</summary>
    public class _DSB100PCEvents_RegFileReadingEvent
    {
        
        public int dwEnrollNumber;
        
        public int dwBackupNumber;
        
        public int dwMachinePrivilege;
        
        /// <summary>
        /// Left writable on purpose: a handler may overwrite this and lpszPassWord, and the
        /// multicaster sends the new values back to the control through its ref parameters.
        /// </summary>
        public string lpszEnrollData;
        
        public string lpszPassWord;
        
        /// <summary>
        /// Initializes a new instance of the _DSB100PCEvents_RegFileReadingEvent class.
        ///</summary>
        public _DSB100PCEvents_RegFileReadingEvent(int dwEnrollNumber, int dwBackupNumber, int dwMachinePrivilege, string lpszEnrollData, string lpszPassWord)
        {
            this.dwEnrollNumber = dwEnrollNumber;
            this.dwBackupNumber = dwBackupNumber;
            this.dwMachinePrivilege = dwMachinePrivilege;
            this.lpszEnrollData = lpszEnrollData;
            this.lpszPassWord = lpszPassWord;
        }
    }
    
    /// <summary>
    /// _DSB100PCEvents_FpEnrollingEventHandler
    ///</summary>
    public delegate void _DSB100PCEvents_FpEnrollingEventHandler(object sender, _DSB100PCEvents_FpEnrollingEvent e);
    
    /// <summary>
    /// _DSB100PCEvents_RegFileReadingEventHandler
    ///</summary>
    public delegate void _DSB100PCEvents_RegFileReadingEventHandler(object sender, _DSB100PCEvents_RegFileReadingEvent e);
    
    /// <summary>
    /// Windows Forms wrapper of the SB100PC control. Each method hands its call to the control
    /// object; the control's two events come back through the multicaster below.
    ///</summary>
    [AxHost.Clsid("{7F1A2B3C-4D5E-4F60-8172-93A4B5C6D7E8}")]
    [System.ComponentModel.DesignTimeVisible(true)]
    [System.ComponentModel.DefaultEvent("OnFpEnrolling")]
    public class AxSB100PC : AxHost
    {
        
        /// <summary>
        /// The ProgId the control object is made from when no ActiveX site hands it over.
        /// </summary>
        private const string ProgId = "SB100PCLib.SB100PC";
        
        /// <summary>
        /// Stays null until the first read of Ocx; after that it holds the sited object or one
        /// created from ProgId.
        /// </summary>
        private SB100PCLib._DSB100PC ocx;
        
        /// <summary>
        /// Set only when CreateSink reaches a COM object; it stays null when the sink is never
        /// attached.
        /// </summary>
        private AxSB100PCEventMulticaster eventMulticaster;
        
        /// <summary>
        /// Links the multicaster to the control's event interface; it stays null if CreateSink
        /// returned early or failed, and the catch in DetachSink covers that case.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        
        /// <summary>
        /// Passes AxHost the same class id as the Clsid attribute, written without braces.
        /// </summary>
        public AxSB100PC() : 
                base("7f1a2b3c-4d5e-4f60-8172-93a4b5c6d7e8")
        {
        }
        
        /// <summary>
        /// Raised only through RaiseOnFpEnrolling, which the multicaster calls when the control
        /// reports an enrolling step.
        /// </summary>
        public event _DSB100PCEvents_FpEnrollingEventHandler OnFpEnrolling;
        
        public event _DSB100PCEvents_RegFileReadingEventHandler OnRegFileReading;
        
        /// <summary>
        /// The control object. Sited on a form it comes from GetOcx(); where nothing hands it over
        /// (the slots in Var_Device are never sited, and Mono has no ActiveX), it is made from its
        /// ProgId on first use and the event sink is attached to it.
        /// </summary>
        private SB100PCLib._DSB100PC Ocx
        {
            get
            {
                if (this.ocx == null)
                {
                    // The first check tries the object from the hosting site; if GetOcx throws,
                    // AttachInterfaces swallows the error and ocx stays null.
                    this.AttachInterfaces();
                }
                // The second check creates the object directly. If CreateObject or the cast
                // throws, the exception reaches the caller and ocx stays null, so the next access
                // tries again.
                if (this.ocx == null)
                {
                    this.ocx = (SB100PCLib._DSB100PC)Microsoft.VisualBasic.Interaction.CreateObject(ProgId, "");
                    // Runs only on the direct-creation path, after ocx is assigned, because
                    // CreateSink reads the field.
                    this.CreateSink();
                }
                return this.ocx;
            }
        }
        
        /// <summary>
        /// Every wrapper method below returns the control's result unchanged; the first call of any
        /// of them may create the control object through Ocx.
        /// </summary>
        public virtual bool ConnectNet(int dwMachineNumber, string lpszIPAddress, int dwPort, int dwPassWord)
        {
            return this.Ocx.ConnectNet(dwMachineNumber, lpszIPAddress, dwPort, dwPassWord);
        }
        
        public virtual bool ConnectComm(int dwMachineNumber, int dwCommPort, int dwBaudRate, int dwPassWord)
        {
            return this.Ocx.ConnectComm(dwMachineNumber, dwCommPort, dwBaudRate, dwPassWord);
        }
        
        public virtual bool ConnectUSB(int dwMachineNumber, int dwPassWord)
        {
            return this.Ocx.ConnectUSB(dwMachineNumber, dwPassWord);
        }
        
        public virtual void Disconnect()
        {
            this.Ocx.Disconnect();
        }
        
        public virtual bool EnableDevice(int dwMachineNumber, int bFlag)
        {
            return this.Ocx.EnableDevice(dwMachineNumber, bFlag);
        }
        
        /// <summary>
        /// The ref arguments go straight through, so the control writes its outputs into the
        /// caller's own variables.
        /// </summary>
        public virtual bool GetDeviceStatus(int dwMachineNumber, int dwStatus, ref int dwValue)
        {
            return this.Ocx.GetDeviceStatus(dwMachineNumber, dwStatus, ref dwValue);
        }
        
        public virtual bool GetModel(int dwMachineNumber, ref int dwModel, ref int dwVersion)
        {
            return this.Ocx.GetModel(dwMachineNumber, ref dwModel, ref dwVersion);
        }
        
        public virtual bool ReadAllUserID(int dwMachineNumber)
        {
            return this.Ocx.ReadAllUserID(dwMachineNumber);
        }
        
        public virtual bool GetAllUserID(int dwMachineNumber, ref int dwEnrollNumber, ref int dwEMachineNumber, ref int dwBackupNumber, ref int dwMachinePrivilege, ref bool dwEnable)
        {
            return this.Ocx.GetAllUserID(dwMachineNumber, ref dwEnrollNumber, ref dwEMachineNumber, ref dwBackupNumber, ref dwMachinePrivilege, ref dwEnable);
        }
        
        /// <summary>
        /// dwEnrollData is an untyped ref, so whatever object the control stores there reaches the
        /// caller without conversion.
        /// </summary>
        public virtual bool GetEnrollData(int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, int dwBackupNumber, ref int dwMachinePrivilege, ref object dwEnrollData, ref int dwPassWord)
        {
            return this.Ocx.GetEnrollData(dwMachineNumber, dwEnrollNumber, dwEMachineNumber, dwBackupNumber, ref dwMachinePrivilege, ref dwEnrollData, ref dwPassWord);
        }
        
        /// <summary>
        /// dwPassWord is an object here but a ref int in GetEnrollData; each is handed to the
        /// control as declared.
        /// </summary>
        public virtual bool SetEnrollData(int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, int dwBackupNumber, int dwMachinePrivilege, object dwEnrollData, object dwPassWord)
        {
            return this.Ocx.SetEnrollData(dwMachineNumber, dwEnrollNumber, dwEMachineNumber, dwBackupNumber, dwMachinePrivilege, dwEnrollData, dwPassWord);
        }
        
        public virtual bool DeleteEnrollData(int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, int dwBackupNumber)
        {
            return this.Ocx.DeleteEnrollData(dwMachineNumber, dwEnrollNumber, dwEMachineNumber, dwBackupNumber);
        }
        
        public virtual bool EnableUser(int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, int dwBackupNumber, int bFlag)
        {
            return this.Ocx.EnableUser(dwMachineNumber, dwEnrollNumber, dwEMachineNumber, dwBackupNumber, bFlag);
        }
        
        public virtual bool SetUserName(int dwModel, int dwMachineNumber, int dwEnrollNumber, int dwEMachineNumber, object lpszUserName)
        {
            return this.Ocx.SetUserName(dwModel, dwMachineNumber, dwEnrollNumber, dwEMachineNumber, lpszUserName);
        }
        
        public virtual bool ReadAllGLogData(int dwMachineNumber)
        {
            return this.Ocx.ReadAllGLogData(dwMachineNumber);
        }
        
        public virtual bool GetAllGLogData(int dwMachineNumber, ref int dwTMachineNumber, ref int dwEnrollNumber, ref int dwEMachineNumber, ref int dwVerifyMode, ref int dwYear, ref int dwMonth, ref int dwDay, ref int dwHour, ref int dwMinute)
        {
            return this.Ocx.GetAllGLogData(dwMachineNumber, ref dwTMachineNumber, ref dwEnrollNumber, ref dwEMachineNumber, ref dwVerifyMode, ref dwYear, ref dwMonth, ref dwDay, ref dwHour, ref dwMinute);
        }
        
        /// <summary>
        /// Only a COM object has connection points; a managed control object (the stand-in under
        /// Mono, where even an unused cookie fails when finalized) raises no events.
        /// </summary>
        protected override void CreateSink()
        {
            // IsComObject is false for a managed object; for such an object no cookie or
            // multicaster is made and no events are raised.
            if (!System.Runtime.InteropServices.Marshal.IsComObject(this.ocx))
            {
                return;
            }
            try
            {
                // The multicaster must exist before the cookie, because the cookie registers it
                // with the control.
                this.eventMulticaster = new AxSB100PCEventMulticaster(this);
                // Ties the multicaster to the control's _DSB100PCEvents connection point. Any
                // failure is swallowed, so method calls still work even though no events arrive.
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(SB100PCLib._DSB100PCEvents));
            }
            catch (System.Exception)
            {
            }
        }
        
        protected override void DetachSink()
        {
            try
            {
                // This may throw when cookie was never set; the empty catch absorbs that and any
                // disconnect error.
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
                // If the site gives no object, or one that doesn't implement _DSB100PC, the
                // exception is swallowed and ocx stays null, so Ocx falls back to creating the
                // object.
                this.ocx = ((SB100PCLib._DSB100PC)(this.GetOcx()));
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
                // still propagates.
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
                // Only NotSupportedException is absorbed; other failures from creating the handle
                // propagate as usual.
                base.CreateHandle();
            }
            catch (System.NotSupportedException)
            {
            }
        }
        
        internal void RaiseOnFpEnrolling(object sender, _DSB100PCEvents_FpEnrollingEvent e)
        {
            // The check avoids a NullReferenceException when no handler is subscribed; in that
            // case the event is silently dropped.
            if ((this.OnFpEnrolling != null))
            {
                this.OnFpEnrolling(sender, e);
            }
        }
        
        internal void RaiseOnRegFileReading(object sender, _DSB100PCEvents_RegFileReadingEvent e)
        {
            // With no subscriber the event object goes unchanged, so the multicaster returns the
            // same strings it received.
            if ((this.OnRegFileReading != null))
            {
                this.OnRegFileReading(sender, e);
            }
        }
    }
    
    /// <summary>
    /// AxSB100PCEventMulticaster
    ///</summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxSB100PCEventMulticaster : SB100PCLib._DSB100PCEvents
    {
        
        /// <summary>
        /// Every event is routed to this wrapper, which is also passed as the sender, so handlers
        /// see the control and not the multicaster.
        /// </summary>
        private AxSB100PC parent;
        
        public AxSB100PCEventMulticaster(AxSB100PC parent)
        {
            this.parent = parent;
        }
        
        public virtual void FpEnrolling(short step, short value)
        {   _DSB100PCEvents_FpEnrollingEvent e = new _DSB100PCEvents_FpEnrollingEvent(step, value);
            // Handlers run synchronously inside this call, on whatever thread the control uses to
            // fire the event.
            parent.RaiseOnFpEnrolling(parent,e);
        }
        
        public virtual void RegFileReading(int dwEnrollNumber, int dwBackupNumber, int dwMachinePrivilege, ref string lpszEnrollData, ref string lpszPassWord)
        {   _DSB100PCEvents_RegFileReadingEvent e = new _DSB100PCEvents_RegFileReadingEvent(dwEnrollNumber, dwBackupNumber, dwMachinePrivilege, lpszEnrollData, lpszPassWord);
            parent.RaiseOnRegFileReading(parent,e);
            // Runs after all handlers have finished, so the last value a handler assigned is what
            // the control receives; unchanged fields send the original strings back.
            lpszEnrollData = e.lpszEnrollData;
            lpszPassWord = e.lpszPassWord;
        }
    }
}
