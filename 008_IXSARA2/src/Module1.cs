using System.Runtime.InteropServices;

namespace IXSARA2
{
    /// <summary>
    /// States of the box's USB handler, as its driver reports them.
    /// </summary>
    public enum tHandlerState
    {
        _run, _init, _stop
    }

    /// <summary>
    /// The calls into the vital box's USB driver (MT232H_D2XX), by handler index (the box's port).
    /// </summary>
    internal static unsafe class Module1
    {
        [DllImport("MT232H_D2XX.DLL", CallingConvention = CallingConvention.Cdecl, EntryPoint = "da")]
        public static extern tHandlerState GetHandlerState(byte handler);

        [DllImport("MT232H_D2XX.DLL", CallingConvention = CallingConvention.Cdecl)]
        public static extern uint ResetHandler(byte handler);

        [DllImport("MT232H_D2XX.DLL", CallingConvention = CallingConvention.Cdecl)]
        public static extern uint InitHandler(byte handler);

        [DllImport("MT232H_D2XX.DLL", CallingConvention = CallingConvention.Cdecl)]
        public static extern uint StopHandler(byte handler);

        /// <summary>
        /// Waits up to timeout ms for the box's next record: its kind (a letter, 0 when none came)
        /// goes to *kind, its numbers to data; returns how many, or -1 when the box is gone.
        /// </summary>
        [DllImport("MT232H_D2XX.DLL", CallingConvention = CallingConvention.Cdecl, EntryPoint = "de")]
        public static extern sbyte NextRecord(byte handler, int timeout, short* data, byte* kind);

        /// <summary>
        /// Sends the box a one-byte command ('N' start/stop NIBP, 'R' reset its error state).
        /// </summary>
        [DllImport("MT232H_D2XX.DLL", CallingConvention = CallingConvention.Cdecl)]
        public static extern sbyte NextValue(byte handler, byte trigger);
    }
}
