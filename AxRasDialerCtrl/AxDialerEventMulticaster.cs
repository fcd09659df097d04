/*
 * Receives events from the RasDialerCtrl control through its _DRasDialerEvents interface and
 * forwards each one to a Raise method on the owning AxDialer, with that AxDialer as sender. Events
 * with ref parameters are wrapped in mutable argument objects. After the handlers run, the field
 * values are copied back into the ref parameters, so changes a handler makes reach the control.
 */
using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using RasDialerCtrl;

namespace AxRasDialerCtrl
{
    public class _DRasDialerEvents_LastErrorEvent
    {
        public short errorCode;
        public string errorString;
        public short response;

        public _DRasDialerEvents_LastErrorEvent(short errorCode, string errorString, short response)
        {
            this.errorCode = errorCode;
            this.errorString = errorString;
            this.response = response;
        }
    }
    
    public delegate void _DRasDialerEvents_LastErrorEventHandler(object sender, _DRasDialerEvents_LastErrorEvent e);

    public class _DRasDialerEvents_StatusEvent
    {
        public short state;

        public _DRasDialerEvents_StatusEvent(short state)
        {
            this.state = state;
        }
    }
    
    public delegate void _DRasDialerEvents_StatusEventHandler(object sender, _DRasDialerEvents_StatusEvent e);

    /// <summary>
    /// ClassInterfaceType.None means COM gets no generated class interface, so callers reach this
    /// class only through the implemented event interface.
    /// </summary>
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class AxDialerEventMulticaster : RasDialerCtrl._DRasDialerEvents
    {
        private AxDialer parent;

        public AxDialerEventMulticaster(AxDialer parent)
        {
            this.parent = parent;
        }

        public virtual void Connect()
        {
            parent.RaiseOnConnectEvent(parent, new EventArgs());
        }

        public virtual void Disconnect()
        {
            parent.RaiseOnDisconnectEvent(parent, new EventArgs());
        }

        public virtual void LastError(ref short errorCode, ref string errorString, ref short response)
        {
            _DRasDialerEvents_LastErrorEvent e = new _DRasDialerEvents_LastErrorEvent(errorCode, errorString, response);

            parent.RaiseOnLastErrorEvent(parent, e);

            // The copy-back runs after the event is raised, so a handler that assigns e.response
            // (or the other fields) changes the value the control reads from its ref argument.
            errorCode = e.errorCode; 
            errorString = e.errorString; 
            response = e.response;

        }

        public virtual void Status(ref short state)
        {
            _DRasDialerEvents_StatusEvent e = new _DRasDialerEvents_StatusEvent(state);

            parent.RaiseOnStatus(parent, e);

            // Writes back any state a handler changed, as LastError does.
            state = e.state;

        }

        public virtual void Timeout()
        {
            parent.RaiseOnTimeoutEvent(parent, new EventArgs());
        }
    } // end AxDialerEventMulticaster

}
