/*
 * Receives the control's IvcproBaseEvents callbacks as the sink that CreateSink connects. It turns
 * each OnDataAvailable call into the wrapper's event, with the wrapper as sender and empty
 * EventArgs.
 */
namespace AxVCProX
{
    using System;
    using System.Runtime.InteropServices;
    using VCProX;

    [ClassInterface(ClassInterfaceType.None)]
    public class AxvcproIpBroadcastClientXEventMulticaster : IvcproBaseEvents
    {
        private AxvcproIpBroadcastClientX parent;

        public AxvcproIpBroadcastClientXEventMulticaster(AxvcproIpBroadcastClientX parent)
        {
            this.parent = parent;
        }

        public virtual void OnDataAvailable()
        {
            EventArgs e = new EventArgs();
            this.parent.RaiseOnOnDataAvailable(this.parent, e);
        }
    }
}
