/*
 * Declares the .NET view of a COM telephony component: two enums for call direction and state, a
 * dispatch-only event interface, a control interface, a creatable coclass and the delegate types
 * for its events. A caller creates CPhonerClass and calls its methods. The runtime forwards each
 * call to the COM object by DispId or interface slot. Events from the object arrive through the
 * source interface and are raised as .NET events. OnChangeState and OnDTMF carry a CallID, and the
 * query and control methods take a CallID of the same kind.
 */
namespace Phoner
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    
    /// <summary>
    /// GetCallInfo fills this enum from the integer the COM object returns, so the numbers here
    /// must match the server's numbering. Renumbering a member would misreport the direction.
    /// </summary>
    [Guid("F58F8E4F-B93A-41FA-ABD4-968E2DA6C683")]
    public enum TDirection
    {
        
        dirIN = 0,
        
        dirOUT = 1,
    }
    
    /// <summary>
    /// GetCallInfo reports the state as a raw integer. Each member's explicit number has to equal
    /// the value the server sends, so the names can change but the numbers cannot.
    /// </summary>
    [Guid("15645760-D2FE-11D3-A1D0-444553540000")]
    public enum TCallState
    {
        
        csIdle = 0,
        
        csRinging = 1,
        
        csConnecting = 2,
        
        csConnected = 3,
        
        Disconnecting = 4,
        
        csDisconnected = 5,
        
        Parked = 6,
        
        Hold = 7,
        
        Holding = 8,
        
        Unholding = 9,
        
        Conferenced = 10,
    }
    
    /// <summary>
    /// The server raises these events through IDispatch, so each method is matched by its DispId,
    /// not by its position. The value 4096 is the FDispatchable type-library flag.
    /// </summary>
    [ComImport()]
    [Guid("98898143-96E2-11D3-A1D0-444553540000")]
    [TypeLibType(((short)4096))]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ICPhonerEvents
    {
        
        [DispId(5)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OnChangeState([In()] int CallID);
        
        [DispId(201)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OnFilePlayed();
        
        /// <summary>
        /// The digit arrives as a single byte, and the handler decides how to interpret it.
        /// </summary>
        [DispId(202)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OnDTMF([In()] int CallID, [In()] byte Digit);
    }

    /// <summary>
    /// With no InterfaceType attribute the runtime treats this interface as dual, and 4160 is FDual
    /// (64) plus FDispatchable (4096). Vtable slots follow declaration order here, so reordering or
    /// inserting members would call the wrong server method.
    /// </summary>
    [ComImport()]
    [Guid("98898141-96E2-11D3-A1D0-444553540000")]
    [TypeLibType(((short)4160))]
    public interface ICPhoner
    {

        [DispId(1)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void MakeCall([In(), MarshalAs(UnmanagedType.BStr)] string Number);

        /// <summary>
        /// Returns state, direction and both numbers in one round trip. The two strings come back
        /// as BSTRs converted to .NET strings. The meaning of the int result is defined by the
        /// server.
        /// </summary>
        [DispId(3)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        int GetCallInfo([In()] int CallID, out TCallState Status, out TDirection Direction,
                        [Out(), MarshalAs(UnmanagedType.BStr)] out string CallerID, [Out(), MarshalAs(UnmanagedType.BStr)] out string CalledID);

        [DispId(4)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void DisconnectCall([In()] int CallID);

        [DispId(5)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void SendSMS([In(), MarshalAs(UnmanagedType.BStr)] string Number, [In(), MarshalAs(UnmanagedType.BStr)] string Msg);

        [DispId(6)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void AnswerCall([In()] int CallID);

        [DispId(7)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void SendDTMF([In()] int CallID, [In(), MarshalAs(UnmanagedType.BStr)] string DTMF);

        [DispId(11)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void MakeCallOver([In(), MarshalAs(UnmanagedType.BStr)] string Number, [In(), MarshalAs(UnmanagedType.BStr)] string MSN);

        [DispId(201)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void SendWAVE([In()] int CallID, [In(), MarshalAs(UnmanagedType.BStr)] string FileName);

        /// <summary>
        /// These getters return a VARIANT marshalled as object. Callers must check its runtime type
        /// before casting, because the declaration does not fix one.
        /// </summary>
        [DispId(202)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void GetState([In()] int CallID, [Out, MarshalAs(UnmanagedType.Struct)] out object StateString);

        [DispId(203)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void GetDirection([In()] int CallID, [Out(), MarshalAs(UnmanagedType.Struct)] out object DirectionString);

        [DispId(204)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void GetCallerID([In()] int CallID, [Out(), MarshalAs(UnmanagedType.Struct)] out object CallerID);

        [DispId(205)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void GetCalledID([In()] int CallID, [Out(), MarshalAs(UnmanagedType.Struct)] out object CalledID);

        [DispId(206)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void GetRecordedWAVE([In()] int CallID, [Out(), MarshalAs(UnmanagedType.Struct)] out object FileName);

    }

    /// <summary>
    /// The value 2 is the FCanCreate flag, so the class can be instantiated directly. The
    /// ComSourceInterfaces string lists event interface names separated by null characters and ends
    /// with a double null. The runtime uses it to connect to ICPhonerEvents and surface the events
    /// declared below.
    /// </summary>
    [ComImport()]
    [TypeLibType(((short)2))]
    [Guid("98898145-96E2-11D3-A1D0-444553540000")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("Phoner.ICPhonerEvents\0\0")]
    public class CPhonerClass : ICPhoner, CPhoner, ICPhonerEvents_Event
    {

        /// <summary>
        /// Adding a handler makes the runtime connect to the server's event source. The CallID the
        /// handler receives can then be passed to GetCallInfo or the other per-call methods.
        /// </summary>
        public virtual extern event ICPhonerEvents_OnChangeStateEventHandler OnChangeState;
        public virtual extern event ICPhonerEvents_OnFilePlayedEventHandler OnFilePlayed;
        public virtual extern event ICPhonerEvents_OnDTMFEventHandler OnDTMF;

        /// <summary>
        /// These extern methods have no body, and the runtime forwards each to the COM object. Each
        /// DispId and parameter list must stay identical to its ICPhoner counterpart, or the call
        /// reaches the wrong member or fails to marshal.
        /// </summary>
        [DispId(1)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void MakeCall([In, MarshalAs(UnmanagedType.BStr)] string Number);
        
        [DispId(3)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetCallInfo([In] int CallID, out TCallState Status, out TDirection Direction,
                                              [MarshalAs(UnmanagedType.BStr), Out] out string CallerID,
                                              [MarshalAs(UnmanagedType.BStr), Out] out string CalledID);

        [DispId(4)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void DisconnectCall([In] int CallID);

        [DispId(5)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SendSMS([In, MarshalAs(UnmanagedType.BStr)] string Number, [In, MarshalAs(UnmanagedType.BStr)] string Msg);

        [DispId(6)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void AnswerCall([In] int CallID);

        [DispId(7)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SendDTMF([In] int CallID, [In, MarshalAs(UnmanagedType.BStr)] string DTMF);

        [DispId(11)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void MakeCallOver([In, MarshalAs(UnmanagedType.BStr)] string Number, [In, MarshalAs(UnmanagedType.BStr)] string MSN);

        [DispId(201)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SendWAVE([In] int CallID, [In, MarshalAs(UnmanagedType.BStr)] string FileName);

        [DispId(202)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void GetState([In] int CallID, [Out, MarshalAs(UnmanagedType.Struct)] out object StateString);

        [DispId(203)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void GetDirection([In] int CallID, [Out, MarshalAs(UnmanagedType.Struct)] out object DirectionString);

        [DispId(204)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void GetCallerID([In] int CallID, [Out, MarshalAs(UnmanagedType.Struct)] out object CallerID);

        [DispId(205)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void GetCalledID([In] int CallID, [Out, MarshalAs(UnmanagedType.Struct)] out object CalledID);

        [DispId(206)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void GetRecordedWAVE([In] int CallID, [Out, MarshalAs(UnmanagedType.Struct)] out object FileName);
    }
    
    /// <summary>
    /// The delegates are hidden from COM and serve only as .NET handler types for the events above.
    /// Their parameter lists mirror the matching ICPhonerEvents methods so event arguments pass
    /// through unchanged.
    /// </summary>
    [ComVisible(false)]
    public delegate void ICPhonerEvents_OnChangeStateEventHandler([In()] int CallID);
    
    [ComVisible(false)]
    public delegate void ICPhonerEvents_OnDTMFEventHandler([In()] int CallID, [In()] byte Digit);
    
    [ComVisible(false)]
    public delegate void ICPhonerEvents_OnFilePlayedEventHandler();
}
