/*
 * Wraps an ActiveX download control as a Windows Forms control. AxHost creates the COM object,
 * AttachInterfaces stores its dispatch interface in ocx, and CreateSink connects an event sink to
 * the control's event interface. Properties and methods forward straight to ocx, and they throw
 * InvalidActiveXStateException while ocx is still null. COM events come back through the internal
 * RaiseOn methods, which hand argument objects to the public .NET events declared here. DetachSink
 * ends the event connection through the cookie saved by CreateSink.
 */
namespace AxHTTPDOWNLib
{
using System;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Windows.Forms;

    /// <summary>
    /// DefaultEvent makes the designer open an OnError handler on double-click. The Clsid attribute
    /// and the base constructor argument give the same class id, which AxHost uses to create the
    /// COM object.
    /// </summary>
    [DefaultEvent("OnError"), AxHost.Clsid("{ea799950-bc6f-46ca-b1c5-6cd9f458051b}"), DesignTimeVisible(true)]
    public class AxHttpDown : AxHost
    {
        /// <summary>
        /// Null until AttachInterfaces succeeds. Every forwarding member checks it first, so a call
        /// made before the control exists fails with InvalidActiveXStateException instead of a null
        /// reference.
        /// </summary>
        private HTTPDOWNLib._DHttpDown ocx;
        private AxHttpDownEventMulticaster eventMulticaster;
        /// <summary>
        /// Holds the connection made in CreateSink, which DetachSink needs in order to disconnect.
        /// </summary>
        private ConnectionPointCookie cookie;

        public AxHttpDown() : base("ea799950-bc6f-46ca-b1c5-6cd9f458051b")
        {
        }

        /// <summary>
        /// DispId matches this member's dispatch id in the COM interface. Hidden stops the designer
        /// from writing the value into generated code, so the program sets it at run time once the
        /// control exists.
        /// </summary>
        [DispId(3), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int MaxRunTaskNum
        {
            get
            {
                if (ocx == null)
                {
                    throw new InvalidActiveXStateException("MaxRunTaskNum", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.MaxRunTaskNum;
            }
            set
            {
                if (ocx == null)
                {
                    throw new InvalidActiveXStateException("MaxRunTaskNum", ActiveXInvokeKind.PropertySet);
                }
                ocx.MaxRunTaskNum = value;
            }
        }

        [DispId(1), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string UserId
        {
            get
            {
                if (ocx == null)
                {
                    throw new InvalidActiveXStateException("UserId", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.UserId;
            }
            set
            {
                if (ocx == null)
                {
                    throw new InvalidActiveXStateException("UserId", ActiveXInvokeKind.PropertySet);
                }
                ocx.UserId = value;
            }
        }

        [DispId(2), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string UserRegCode
        {
            get
            {
                if (ocx == null)
                {
                    throw new InvalidActiveXStateException("UserRegCode", ActiveXInvokeKind.PropertyGet);
                }
                return ocx.UserRegCode;
            }
            set
            {
                if (ocx == null)
                {
                    throw new InvalidActiveXStateException("UserRegCode", ActiveXInvokeKind.PropertySet);
                }
                ocx.UserRegCode = value;
            }
        }

        public event _DHttpDownEvents_OnErrorEventHandler OnError;

        public event _DHttpDownEvents_OnProgressChangeEventHandler OnProgressChange;

        public event _DHttpDownEvents_OnTaskComplateEventHandler OnTaskComplate;

        public event EventHandler OnAllTaskComplate;

        public event _DHttpDownEvents_OnTaskStartEventHandler OnTaskStart;

        /// <summary>
        /// Passes the URL, save path and thread count unchanged and returns the integer the control
        /// returns. No argument is checked on this side.
        /// </summary>
        public virtual int AddDownTask(string lpszURL, string lpszSaveFile, short nThreadNum)
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("AddDownTask", ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.AddDownTask(lpszURL, lpszSaveFile, nThreadNum);
        }

        public virtual int StopAllTask()
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("StopAllTask", ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.StopAllTask();
        }

        public virtual int ClearDownTask()
        {
            if (ocx == null)
            {
                throw new InvalidActiveXStateException("ClearDownTask", ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.ClearDownTask();
        }

        /// <summary>
        /// AxHost calls this once ocx is attached. The multicaster is given this control so that
        /// events can be routed back to it. ConnectionPointCookie then advises it on ocx's
        /// connection point for _DHttpDownEvents. Any exception here is discarded, which leaves the
        /// events unconnected.
        /// </summary>
        protected override void CreateSink()
        {
            // Create a new Connection Point.
            try
            {
                eventMulticaster = new AxHttpDownEventMulticaster(this);
                cookie = new ConnectionPointCookie(ocx, eventMulticaster, typeof(HTTPDOWNLib._DHttpDownEvents));
            }
            catch (Exception)
            {
            }
        }

        protected override void DetachSink()
        {
            // Disconnect the Connection Point.
            try
            {
                // If CreateSink did not set cookie, the exception this raises is absorbed by the
                // catch below.
                cookie.Disconnect();
            }
            catch (Exception)
            {
            }
        }

        protected override void AttachInterfaces()
        {
            // Creates the wrapper instance of the ActiveX control.
            try
            {
                // GetOcx returns the underlying COM object. If the object does not implement
                // _DHttpDown, the cast throws, and the catch leaves ocx null, so later member
                // calls throw InvalidActiveXStateException.
                ocx = (HTTPDOWNLib._DHttpDown)GetOcx();
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Invokes OnError only when at least one handler is subscribed, passing the given sender
        /// and arguments through unchanged. The other RaiseOn methods follow the same pattern.
        /// </summary>
        internal void RaiseOnOnError(object sender, AxHTTPDOWNLib._DHttpDownEvents_OnErrorEvent e)
        {
            if (OnError != null)
            {
                OnError(sender, e);
            }
        }

        internal void RaiseOnOnProgressChange(object sender, AxHTTPDOWNLib._DHttpDownEvents_OnProgressChangeEvent e)
        {
            if (OnProgressChange != null)
            {
                OnProgressChange(sender, e);
            }
        }

        internal void RaiseOnOnTaskComplate(object sender, AxHTTPDOWNLib._DHttpDownEvents_OnTaskComplateEvent e)
        {
            if (OnTaskComplate != null)
            {
                OnTaskComplate(sender, e);
            }
        }

        /// <summary>
        /// OnAllTaskComplate carries no data, so it uses the standard EventHandler and EventArgs.
        /// </summary>
        internal void RaiseOnOnAllTaskComplate(object sender, System.EventArgs e)
        {
            if (OnAllTaskComplate != null)
            {
                OnAllTaskComplate(sender, e);
            }
        }

        internal void RaiseOnOnTaskStart(object sender, AxHTTPDOWNLib._DHttpDownEvents_OnTaskStartEvent e)
        {
            if (OnTaskStart != null)
            {
                OnTaskStart(sender, e);
            }
        }
    }

    /// <summary>
    /// Argument holder for OnError. The constructor copies the error code and text into public
    /// fields that handlers read directly.
    /// </summary>
    public class _DHttpDownEvents_OnErrorEvent
    {
        public int nErrorCode;
        public string pszError;

        public _DHttpDownEvents_OnErrorEvent(int nErrorCode, string pszError)
        {
            this.nErrorCode = nErrorCode;
            this.pszError = pszError;
        }
    }

    /// <summary>
    /// Each task event class carries an nTaskId field, so handlers can relate progress, start and
    /// completion reports to one task.
    /// </summary>
    public class _DHttpDownEvents_OnProgressChangeEvent
    {
        public int nTaskId;
        public int nPercentage;
        public int nRecvBytes;

        public _DHttpDownEvents_OnProgressChangeEvent(int nTaskId, int nPercentage, int nRecvBytes)
        {
            this.nTaskId = nTaskId;
            this.nPercentage = nPercentage;
            this.nRecvBytes = nRecvBytes;
        }
    }

    public class _DHttpDownEvents_OnTaskComplateEvent
    {
        public int nTaskId;

        public _DHttpDownEvents_OnTaskComplateEvent(int nTaskId)
        {
            this.nTaskId = nTaskId;
        }
    }

    public class _DHttpDownEvents_OnTaskStartEvent
    {
        public int nTaskId;

        public _DHttpDownEvents_OnTaskStartEvent(int nTaskId)
        {
            this.nTaskId = nTaskId;
        }
    }

    /// <summary>
    /// Delegate types for the events that carry data, each taking the sender and its matching
    /// argument class.
    /// </summary>
    public delegate void _DHttpDownEvents_OnErrorEventHandler(object sender, _DHttpDownEvents_OnErrorEvent e);
    public delegate void _DHttpDownEvents_OnProgressChangeEventHandler(object sender, _DHttpDownEvents_OnProgressChangeEvent e);
    public delegate void _DHttpDownEvents_OnTaskComplateEventHandler(object sender, _DHttpDownEvents_OnTaskComplateEvent e);
    public delegate void _DHttpDownEvents_OnTaskStartEventHandler(object sender, _DHttpDownEvents_OnTaskStartEvent e);

}
