/*
 * Implements the FKAttendLib._DFKAttendEvents interface in a class that holds the AxFKAttend
 * control it was created for.
 */
using AxHost = System.Windows.Forms.AxHost;
namespace AxFKAttendLib
{
    /// <summary>
    /// With ClassInterfaceType.None, COM gets no generated class interface, so only implemented
    /// interfaces are exposed.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxFKAttendEventMulticaster : FKAttendLib._DFKAttendEvents
    {

        private AxFKAttend parent;

        public AxFKAttendEventMulticaster(AxFKAttend parent)
        {
            this.parent = parent;
        }
    }
}
