using System;
using System.Windows.Forms;

namespace AxRasDialerCtrl
{
    /// <summary>
    /// Windows Forms wrapper of the dialer control (DialerClass's CLSID). The control's events arrive
    /// through AxDialerEventMulticaster, which hands each to the Raise method of the same name here.
    /// </summary>
    [AxHost.Clsid("{86e75be3-83f1-11cf-a8a0-444553540000}")]
    public class AxDialer : AxHost
    {
        private AxDialerEventMulticaster eventMulticaster;
        private AxHost.ConnectionPointCookie cookie;

        public AxDialer() : base("86e75be3-83f1-11cf-a8a0-444553540000")
        {
        }

        public event EventHandler OnConnect;
        public event EventHandler OnDisconnect;
        public event _DRasDialerEvents_LastErrorEventHandler OnLastError;
        public event _DRasDialerEvents_StatusEventHandler OnStatus;
        public event EventHandler OnTimeout;

        /// <summary>
        /// Joins the multicaster to the control's _DRasDialerEvents connection point. Where the control
        /// can't be reached the multicaster is made all the same and the connection is left out.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                eventMulticaster = new AxDialerEventMulticaster(this);
                cookie = new AxHost.ConnectionPointCookie(GetOcx(), eventMulticaster, typeof(RasDialerCtrl._DRasDialerEvents));
            }
            catch (Exception)
            {
            }
        }

        protected override void DetachSink()
        {
            try
            {
                cookie.Disconnect();
            }
            catch (Exception)
            {
            }
        }

        internal void RaiseOnConnectEvent(object sender, EventArgs e)
        {
            if (OnConnect != null)
                OnConnect(sender, e);
        }

        internal void RaiseOnDisconnectEvent(object sender, EventArgs e)
        {
            if (OnDisconnect != null)
                OnDisconnect(sender, e);
        }

        internal void RaiseOnLastErrorEvent(object sender, _DRasDialerEvents_LastErrorEvent e)
        {
            if (OnLastError != null)
                OnLastError(sender, e);
        }

        internal void RaiseOnStatus(object sender, _DRasDialerEvents_StatusEvent e)
        {
            if (OnStatus != null)
                OnStatus(sender, e);
        }

        internal void RaiseOnTimeoutEvent(object sender, EventArgs e)
        {
            if (OnTimeout != null)
                OnTimeout(sender, e);
        }
    }
}
