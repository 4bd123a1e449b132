/*
 * Declares the managed view of a COM download control that accepts URL-to-file tasks, limits how
 * many run at once and reports back through events. Calls go through the dispatch interface
 * _DHttpDown, implemented by the imported class HttpDownClass, which forwards each property and
 * method to the COM object by its dispatch id. Events flow the other way: the control calls the
 * outgoing _DHttpDownEvents interface, and _DHttpDownEvents_SinkHelper passes each call to the
 * matching delegate field. The shared state is that set of delegate fields, one per event, where
 * null means nobody is listening.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace HTTPDOWNLib
{
    public enum ERROR_HTTPDOWN
    {
        EN1,
        EN2
    }

    /// <summary>
    /// Each delegate matches one method of _DHttpDownEvents exactly, and ComVisible(false) keeps
    /// them out of anything exported back to COM.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DHttpDownEvents_OnAllTaskComplateEventHandler();

    /// <summary>
    /// The error text arrives from COM as a BSTR and is marshalled to a managed string before the
    /// handler sees it.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DHttpDownEvents_OnErrorEventHandler(int nErrorCode, [MarshalAs(UnmanagedType.BStr)] string pszError);

    [ComVisible(false)]
    public delegate void _DHttpDownEvents_OnProgressChangeEventHandler(int nTaskId, int nPercentage, int nRecvBytes);

    [ComVisible(false)]
    public delegate void _DHttpDownEvents_OnTaskComplateEventHandler(int nTaskId);

    [ComVisible(false)]
    public delegate void _DHttpDownEvents_OnTaskStartEventHandler(int nTaskId);

    /// <summary>
    /// ClassInterface None means COM sees only the implemented _DHttpDownEvents dispatch interface,
    /// not an extra generated class interface.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed class _DHttpDownEvents_SinkHelper : _DHttpDownEvents
    {
        /// <summary>
        /// Each of the five delegate fields serves one event method below; a null field makes that
        /// callback do nothing.
        /// </summary>
        public _DHttpDownEvents_OnAllTaskComplateEventHandler m_OnAllTaskComplateDelegate;

        public _DHttpDownEvents_OnErrorEventHandler m_OnErrorDelegate;

        public _DHttpDownEvents_OnProgressChangeEventHandler m_OnProgressChangeDelegate;

        public _DHttpDownEvents_OnTaskComplateEventHandler m_OnTaskComplateDelegate;

        public _DHttpDownEvents_OnTaskStartEventHandler m_OnTaskStartDelegate;

        /// <summary>
        /// Starts at zero in the constructor; nothing in this class reads or changes it afterwards.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Every callback copies the same shape: test the delegate, then invoke it with the
        /// arguments unchanged, so a missing handler is silently skipped.
        /// </summary>
        public void OnError(int nErrorCode, string pszError)
        {
            if (m_OnErrorDelegate != null)
            {
                m_OnErrorDelegate(nErrorCode, pszError);
            }
        }

        public void OnProgressChange(int nTaskId, int nPercentage, int nRecvBytes)
        {
            if (m_OnProgressChangeDelegate != null)
            {
                m_OnProgressChangeDelegate(nTaskId, nPercentage, nRecvBytes);
            }
        }

        public void OnTaskComplate(int nTaskId)
        {
            if (m_OnTaskComplateDelegate != null)
            {
                m_OnTaskComplateDelegate(nTaskId);
            }
        }

        public void OnAllTaskComplate()
        {
            if (m_OnAllTaskComplateDelegate != null)
            {
                m_OnAllTaskComplateDelegate();
            }
        }

        public void OnTaskStart(int nTaskId)
        {
            if (m_OnTaskStartDelegate != null)
            {
                m_OnTaskStartDelegate(nTaskId);
            }
        }

        /// <summary>
        /// The internal constructor lets only this assembly create sinks, and each new sink starts
        /// with no handlers attached.
        /// </summary>
        internal _DHttpDownEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_OnErrorDelegate = null;
            m_OnProgressChangeDelegate = null;
            m_OnTaskComplateDelegate = null;
            m_OnAllTaskComplateDelegate = null;
            m_OnTaskStartDelegate = null;
        }
    }

    /// <summary>
    /// Because this is IDispatch-only, the control reaches these methods by DispId, so ids 1 to 5
    /// must match the control's type library, whatever order the methods are declared in.
    /// </summary>
    [ComImport, Guid("6A08368C-CD5B-4AA8-95D5-B1C87AD0E833"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DHttpDownEvents
    {
        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnError(int nErrorCode, [MarshalAs(UnmanagedType.BStr)] string pszError);

        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnProgressChange(int nTaskId, int nPercentage, int nRecvBytes);

        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnTaskComplate(int nTaskId);

        [DispId(4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnAllTaskComplate();

        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnTaskStart(int nTaskId);
    }

    /// <summary>
    /// Carries the same GUID as the HttpDown coclass interface, so both name one COM interface and
    /// a reference can be cast between them.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden), Guid("02299BDC-AF3A-4A7F-AC73-5F90034B903C"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DHttpDown
    {
        /// <summary>
        /// Properties use DispIds 1 to 3 and methods 4 to 6; the ids, not the declaration order,
        /// select the member on the COM side.
        /// </summary>
        [DispId(3)]
        int MaxRunTaskNum { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1)]
        string UserId { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(2)]
        string UserRegCode { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// The thread count is a 16-bit short, so callers must keep it within short range; the int
        /// returned comes straight from the control.
        /// </summary>
        [DispId(4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int AddDownTask([MarshalAs(UnmanagedType.BStr)] string lpszURL, [MarshalAs(UnmanagedType.BStr)] string lpszSaveFile, short nThreadNum);

        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int StopAllTask();

        [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int ClearDownTask();
    }

    /// <summary>
    /// As a ComImport class with extern members, constructing it creates the COM object for this
    /// GUID and every member call is forwarded to it; ComSourceInterfaces names the outgoing event
    /// interface in a double-null-terminated list.
    /// </summary>
    [Guid("EA799950-BC6F-46CA-B1C5-6CD9F458051B"), ComSourceInterfaces("HTTPDOWNLib._DHttpDownEvents\0\0"), TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl), ClassInterface(ClassInterfaceType.None), ComImport]
    public class HttpDownClass : _DHttpDown, HttpDown, _DHttpDownEvents_Event
    {
        /// <summary>
        /// Each DispId here must equal the one on _DHttpDown, since both declarations reach the
        /// same dispatch member.
        /// </summary>
        [DispId(3)]
        public virtual extern int MaxRunTaskNum { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1)]
        public virtual extern string UserId { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(2)]
        public virtual extern string UserRegCode { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// These extern events get their add and remove from the runtime, which uses the provider
        /// named on _DHttpDownEvents_Event to connect to the control.
        /// </summary>
        public virtual extern event _DHttpDownEvents_OnErrorEventHandler OnError;

        public virtual extern event _DHttpDownEvents_OnProgressChangeEventHandler OnProgressChange;

        public virtual extern event _DHttpDownEvents_OnTaskComplateEventHandler OnTaskComplate;

        public virtual extern event _DHttpDownEvents_OnAllTaskComplateEventHandler OnAllTaskComplate;

        public virtual extern event _DHttpDownEvents_OnTaskStartEventHandler OnTaskStart;

        /// <summary>
        /// Same member as _DHttpDown.AddDownTask, reached through DispId 4.
        /// </summary>
        [DispId(4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int AddDownTask([MarshalAs(UnmanagedType.BStr)] string lpszURL, [MarshalAs(UnmanagedType.BStr)] string lpszSaveFile, short nThreadNum);

        /// <summary>
        /// Stopping and clearing are separate calls with their own DispIds, 5 and 6, each returning
        /// the control's int result.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int StopAllTask();

        [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int ClearDownTask();
    }

    /// <summary>
    /// The control's events as .NET events; the runtime routes them through
    /// _DHttpDownEvents_EventProvider to the _DHttpDownEvents connection point.
    /// </summary>
    [ComEventInterface(typeof(_DHttpDownEvents), typeof(_DHttpDownEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _DHttpDownEvents_Event
    {
        /// <summary>
        /// Each event uses the delegate whose signature matches the same-named method of
        /// _DHttpDownEvents.
        /// </summary>
        event _DHttpDownEvents_OnErrorEventHandler OnError;

        event _DHttpDownEvents_OnProgressChangeEventHandler OnProgressChange;

        event _DHttpDownEvents_OnTaskComplateEventHandler OnTaskComplate;

        event _DHttpDownEvents_OnAllTaskComplateEventHandler OnAllTaskComplate;

        event _DHttpDownEvents_OnTaskStartEventHandler OnTaskStart;
    }

    /// <summary>
    /// The coclass interface: "new HttpDown()" creates an HttpDownClass.
    /// </summary>
    [ComImport, Guid("02299BDC-AF3A-4A7F-AC73-5F90034B903C"), CoClass(typeof(HttpDownClass))]
    public interface HttpDown : _DHttpDown, _DHttpDownEvents_Event
    {
    }
}
