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
        /// Handlers may overwrite this and the password field to change what is returned to the
        /// device.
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
    /// AxSB100PCEventMulticaster
    ///</summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxSB100PCEventMulticaster : SB100PCLib._DSB100PCEvents
    {
        
        /// <summary>
        /// Events are raised on this control and it is passed as the sender, so handlers see the
        /// control, not the multicaster.
        /// </summary>
        private AxSB100PC parent;
        
        public AxSB100PCEventMulticaster(AxSB100PC parent)
        {
            this.parent = parent;
        }
        
        /// <summary>
        /// Reports one enrollment progress step; nothing flows back to the control from this event.
        /// </summary>
        public virtual void FpEnrolling(short step, short value)
        {   _DSB100PCEvents_FpEnrollingEvent e = new _DSB100PCEvents_FpEnrollingEvent(step, value);
            parent.RaiseOnFpEnrolling(parent,e);
        }
        
        /// <summary>
        /// Called by the ActiveX control once for each user record read from a registration file;
        /// the enroll number, backup slot and privilege reach handlers read-only in effect, since
        /// only the two strings are passed back.
        /// </summary>
        public virtual void RegFileReading(int dwEnrollNumber, int dwBackupNumber, int dwMachinePrivilege, ref string lpszEnrollData, ref string lpszPassWord)
        {   _DSB100PCEvents_RegFileReadingEvent e = new _DSB100PCEvents_RegFileReadingEvent(dwEnrollNumber, dwBackupNumber, dwMachinePrivilege, lpszEnrollData, lpszPassWord);
            // Handlers run synchronously on this call, and each sees the fields left by the
            // previous one, so the last assignment wins.
            parent.RaiseOnRegFileReading(parent,e);
            // Copies the handler's values back into the ref parameters after all handlers have
            // run, so the device receives any template or password a handler replaced; without
            // these two lines such edits would be lost.
            lpszEnrollData = e.lpszEnrollData;
            lpszPassWord = e.lpszPassWord;
        }
    }
}
