/*
 * Declares the managed callback signature for the FpEnrolling event's two short arguments.
 */
namespace SB100PCLib
{
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void _DSB100PCEvents_FpEnrollingEventHandler(short Step, short Value);
}
