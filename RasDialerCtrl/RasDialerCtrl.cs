/*
 * Declares the .NET view of a COM dialer control that is reached through IDispatch. Callers use
 * Dialer or DialerClass, and the runtime forwards their method calls to the COM object by dispatch
 * id, so those ids must match the ones in _DRasDialer. The control reports back through the
 * _DRasDialerEvents source interface. _DRasDialerEvents_SinkHelper implements that interface by
 * passing each call to a matching delegate when one is set. The five delegate types mirror the
 * five event methods one for one, and enumDialogState supplies three named values.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RasDialerCtrl
{
    /// <summary>
    /// Dispatch interface of the control: calls go through IDispatch by the DispId on each member,
    /// so the ids, not the names, select the operation. Most methods return a short whose meaning
    /// is defined by the control.
    /// </summary>
    [ComImport]
    [Guid("86E75BE1-83F1-11CF-A8A0-444553540000")]
    [TypeLibType(TypeLibTypeFlags.FHidden | 
                 TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DRasDialer
    {
        [DispId(18)]
        short Connect();

        [DispId(19)]
        short Disconnect();

        [DispId(24)]
        short Reset();

        [DispId(25)]
        short CreateEntry();

        /// <summary>
        /// PhoneEntry is marshalled as a BSTR in one direction only, into the control.
        /// </summary>
        [DispId(26)]
        short EditEntry([In] [MarshalAs(UnmanagedType.BStr)] string PhoneEntry);

        [DispId(27)]
        short UpdateEntry();

        [DispId(28)]
        short RenameEntry([In] [MarshalAs(UnmanagedType.BStr)] string OldPhoneEntry, [In] [MarshalAs(UnmanagedType.BStr)] string NewPhoneEntry);

        [DispId(29)]
        short DeleteEntry([In] [MarshalAs(UnmanagedType.BStr)] string PhoneEntry);

        /// <summary>
        /// A get_ method taking an Index is how an indexed property is expressed here, and the
        /// string comes back as a BSTR.
        /// </summary>
        [DispId(54)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_DeviceEntry([In] short Index);

        /// <summary>
        /// get_NameServer and set_NameServer share DispId 55 because they are the read and write
        /// halves of one indexed property; IDispatch tells them apart by the kind of invoke, not by
        /// the id.
        /// </summary>
        [DispId(55)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_NameServer([In] short Index);

        [DispId(55)]
        void set_NameServer([In] short Index, [In] [MarshalAs(UnmanagedType.BStr)] string Value);

        [DispId(56)]
        short LoadEntry([In] [MarshalAs(UnmanagedType.BStr)] string PhoneEntry);

        [DispId(57)]
        short SaveEntry([In] [MarshalAs(UnmanagedType.BStr)] string PhoneEntry);

        [DispId(-552)]
        void AboutBox();
    }

    /// <summary>
    /// Outgoing interface the control calls on its listeners, with ids 1 to 5. Only the members
    /// with In/Out ref parameters can pass data back to the control.
    /// </summary>
    [ComImport]
    [Guid("86E75BE2-83F1-11CF-A8A0-444553540000")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DRasDialerEvents
    {
        [DispId(1)]
        void Connect();

        [DispId(2)]
        void Disconnect();

        /// <summary>
        /// All three arguments are In/Out by reference, so a handler can change the code, the text
        /// or Response, and the control reads the changed values after the call returns.
        /// </summary>
        [DispId(3)]
        void LastError([In] [Out] ref short ErrorCode, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string ErrorString,
                       [In] [Out] ref short Response);

        /// <summary>
        /// State is passed by reference in both directions, like the LastError arguments.
        /// </summary>
        [DispId(4)]
        void Status([In] [Out] ref short State);

        [DispId(5)]
        void Timeout();
    }

    /// <summary>
    /// Event interface of the control. It declares no events: DialerClass already has methods named
    /// Connect and Disconnect, and a ComImport class can't implement events of those names in C#.
    /// </summary>
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface _DRasDialerEvents_Event
    {
    }

    /// <summary>
    /// Coclass interface: same GUID as _DRasDialer, and creating it creates a DialerClass.
    /// </summary>
    [ComImport]
    [Guid("86E75BE1-83F1-11CF-A8A0-444553540000")]
    [CoClass(typeof(DialerClass))]
    public interface Dialer : _DRasDialer, _DRasDialerEvents_Event
    {
    }

    /// <summary>
    /// Each delegate has the same signature as the event method of the same name, so the sink
    /// helper can pass its arguments straight through.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DRasDialerEvents_ConnectEventHandler();

    [ComVisible(false)]
    public delegate void _DRasDialerEvents_DisconnectEventHandler();

    [ComVisible(false)]
    public delegate void _DRasDialerEvents_LastErrorEventHandler([In] [Out] ref short ErrorCode,
                                                                 [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string ErrorString,
                                                                 [In] [Out] ref short Response);

    [ComVisible(false)]
    public delegate void _DRasDialerEvents_StatusEventHandler([In] [Out] ref short State);

    [ComVisible(false)]
    public delegate void _DRasDialerEvents_TimeoutEventHandler();

    /// <summary>
    /// Creatable COM class for the control, marked as licensed and as a control in its type library
    /// flags. ClassInterfaceType.None means it exposes no generated class interface of its own, and
    /// ComSourceInterfaces names _DRasDialerEvents as the event interface it raises.
    /// </summary>
    [ComImport]
    [Guid("86E75BE3-83F1-11CF-A8A0-444553540000")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces(typeof(_DRasDialerEvents))]
    public class DialerClass : _DRasDialer, Dialer, _DRasDialerEvents_Event
    {
        /// <summary>
        /// Being extern with InternalCall, these methods have no managed body, and the runtime
        /// routes each call to the COM object. Each DispId here must equal the one on the same
        /// member of _DRasDialer, since both reach the object through the same dispatch.
        /// </summary>
        [DispId(18)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        extern public virtual short Connect();

        [DispId(19)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        extern public virtual short Disconnect();

        [DispId(24)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        extern public virtual short Reset();

        [DispId(25)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        extern public virtual short CreateEntry();

        [DispId(26)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        extern public virtual short EditEntry([In] [MarshalAs(UnmanagedType.BStr)] string PhoneEntry);

        [DispId(27)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        extern public virtual short UpdateEntry();

        [DispId(28)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        extern public virtual short RenameEntry([In] [MarshalAs(UnmanagedType.BStr)] string OldPhoneEntry,
                                                [In] [MarshalAs(UnmanagedType.BStr)] string NewPhoneEntry);

        [DispId(29)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        extern public virtual short DeleteEntry([In] [MarshalAs(UnmanagedType.BStr)] string PhoneEntry);

        [DispId(54)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern public virtual string get_DeviceEntry([In] short Index);

        [DispId(55)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern public virtual string get_NameServer([In] short Index);

        [DispId(55)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        extern public virtual void set_NameServer([In] short Index, [In] [MarshalAs(UnmanagedType.BStr)] string Value);

        [DispId(56)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        extern public virtual short LoadEntry([In] [MarshalAs(UnmanagedType.BStr)] string PhoneEntry);

        [DispId(57)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        extern public virtual short SaveEntry([In] [MarshalAs(UnmanagedType.BStr)] string PhoneEntry);

        [DispId(-552)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        extern public virtual void AboutBox();
    }

    /// <summary>
    /// Managed receiver for the control's events: it implements _DRasDialerEvents and turns each
    /// incoming call into a call on one of its public delegate fields.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _DRasDialerEvents_SinkHelper : _DRasDialerEvents
    {
        /// <summary>
        /// Left at 0 by the constructor; any other value has to be stored by code outside this
        /// class.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// One delegate per event. Each is public so the code that attaches the sink can set or
        /// clear it, and null means that event is ignored.
        /// </summary>
        public _DRasDialerEvents_ConnectEventHandler m_ConnectDelegate;
        public _DRasDialerEvents_DisconnectEventHandler m_DisconnectDelegate;
        public _DRasDialerEvents_LastErrorEventHandler m_LastErrorDelegate;
        public _DRasDialerEvents_StatusEventHandler m_StatusDelegate;
        public _DRasDialerEvents_TimeoutEventHandler m_TimeoutDelegate;

        /// <summary>
        /// Being internal, only code in this assembly can create a sink. All fields start at 0 or
        /// null, so a new sink ignores every event until delegates are assigned.
        /// </summary>
        internal _DRasDialerEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_ConnectDelegate = null;
            m_DisconnectDelegate = null;
            m_LastErrorDelegate = null;
            m_StatusDelegate = null;
            m_TimeoutDelegate = null;
        }

        /// <summary>
        /// Each event method does nothing when its delegate is null; otherwise it calls the
        /// delegate synchronously and returns once it finishes.
        /// </summary>
        public void Connect()
        {
            if(m_ConnectDelegate != null)
                m_ConnectDelegate();
        }

        public void Disconnect()
        {
            if(m_DisconnectDelegate != null)
                m_DisconnectDelegate();
        }

        /// <summary>
        /// The arguments are passed by ref through to the delegate, so changes the handler makes
        /// flow back through this method to the control.
        /// </summary>
        public void LastError([In] [Out] ref short ErrorCode, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string ErrorString, [In] [Out] ref short Response)
        {
            if (m_LastErrorDelegate != null)
                m_LastErrorDelegate(ref ErrorCode, ref ErrorString, ref Response);
        }

        public void Status([In] [Out] ref short State)
        {
            if (m_StatusDelegate != null)
                m_StatusDelegate(ref State);
        }

        public void Timeout()
        {
            if (m_TimeoutDelegate != null)
                m_TimeoutDelegate();
        }
    }

    /// <summary>
    /// Members take the implicit values dsNormal = 0, dsMinimized = 1 and dsHidden = 2, so any int
    /// used in their place must match these.
    /// </summary>
    public enum enumDialogState
    {
        dsNormal,
        dsMinimized,
        dsHidden
    }
}
