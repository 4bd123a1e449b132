using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Collections;
using System.Threading;

namespace HTTPDOWNLib
{
	sealed partial class _DHttpDownEvents_EventProvider: _DHttpDownEvents_Event, IDisposable
	{
		//Connection Point Container object managed by this helper class
		private IConnectionPointContainer m_ConnectionPointContainer;
	
		//internal array of EventSinks
		private ArrayList m_aEventSinkHelpers;

		// シンク オブジェクトに接続する
		private IConnectionPoint m_ConnectionPoint;
		private void Init()
		{
			//The first time a subscription is made, look up the connection point
			//on the connection point container object. Doing this here, rather
			//than at startup, ensures that nothing is looked up if nothing is
			//connected to us.
			IConnectionPoint tmp=null;
			// This IID selects the outgoing interface whose connection point is looked up.
			Guid iid = new Guid("6A08368C-CD5B-4AA8-95D5-B1C87AD0E833");
			// A failing HRESULT here surfaces as an exception. m_ConnectionPoint then stays null,
			// so the next add_ call tries the lookup again.
			m_ConnectionPointContainer.FindConnectionPoint(ref iid, out tmp);
			m_ConnectionPoint = tmp;
			// The list and the connection point are created and cleared together, so either both
			// are null or both are set.
			m_aEventSinkHelpers = new ArrayList();
		}
		//Subscription method for OnError. Follows the .NET standard for event subscription.
		public void add_OnError( _DHttpDownEvents_OnErrorEventHandler handler )
		{
			//We need to lock the object while we're changing the event handler
			//so that m_ConnectionPoint will not be null in the middle of the
			//operation.
			Monitor.Enter(this);
			// The lock is taken on this instance, so outside code that locks the same provider
			// object also blocks subscription changes.
			try
			{
				// All five events share one connection point. Each subscription gets its own
				// helper and its own Advise cookie.
				if (m_ConnectionPoint==null)
					Init();

				//Create a wrapper helper object for the eventhandler that
				//was passed in. This object is required because we need to
				//know the eventhandler delegate on unsubscription. Connection
				//points only provide us with an int cookie which cannot be used
				//to access the subscriber's delegate.
				_DHttpDownEvents_SinkHelper helper = new _DHttpDownEvents_SinkHelper();

				int cookie = 0;
				// If Advise throws, the helper is never added to the list, and the finally block
				// still releases the lock.
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnErrorDelegate = handler;
				m_aEventSinkHelpers.Add(helper);

			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		//Unsubscription method for OnError. Follows the .NET standard for event unsubscription.
		public void remove_OnError( _DHttpDownEvents_OnErrorEventHandler handler )
		{
			//Need to do the m_ConnectionPoint check and the Unadvise atomically.
			Monitor.Enter(this);
			try
			{
				// The list is null before the first subscription and after the last one is
				// removed; a remove call then does nothing.
				if (m_aEventSinkHelpers!=null)
				{
					int helperCount, helperIndex;
					for (helperIndex = 0, helperCount=m_aEventSinkHelpers.Count; helperIndex < helperCount; helperIndex++)
					{
						//We need to loop through our array of helpers to find the one that wraps
						//the eventhandler that the user wants to unsubscribe from.
						_DHttpDownEvents_SinkHelper helper = (_DHttpDownEvents_SinkHelper)m_aEventSinkHelpers[helperIndex];
						// Each helper carries exactly one delegate, and the other delegate fields
						// stay null. The null check skips helpers made for the other events, which
						// share this list. Delegate.Equals compares target and method, so a new
						// but equal delegate instance also matches.
						if (helper.m_OnErrorDelegate != null  &&  helper.m_OnErrorDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(helperIndex);
							// The cookie saved at Advise time is the only handle the connection
							// point accepts for ending this one subscription.
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							// helperCount was read before RemoveAt, so a value of 1 means the list
							// has just become empty and no subscriber of any of the five events is
							// left; only then is the connection point released.
							if (helperCount==1)
							{
								//there are no other subscribers
								Marshal.ReleaseComObject(m_ConnectionPoint);
								// Clearing both fields puts the provider back in its unconnected
								// state, so the next add_ call runs Init again and gets a fresh
								// connection point and a new list.
								m_ConnectionPoint = null;
								m_aEventSinkHelpers=null;
							}
							// Only the first matching helper is removed, so a handler added twice
							// must be removed twice, as with ordinary .NET events.
							break;
						}
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		//Subscription method for OnProgressChange. Follows the .NET standard for event subscription.
		public void add_OnProgressChange( _DHttpDownEvents_OnProgressChangeEventHandler handler )
		{
			//We need to lock the object while we're changing the event handler
			//so that m_ConnectionPoint will not be null in the middle of the
			//operation.
			Monitor.Enter(this);
			try
			{
				// Lazy connection as in add_OnError: the first subscription to any event performs
				// the lookup.
				if (m_ConnectionPoint==null)
					Init();

				//Create a wrapper helper object for the eventhandler that
				//was passed in. This object is required because we need to
				//know the eventhandler delegate on unsubscription. Connection
				//points only provide us with an int cookie which cannot be used
				//to access the subscriber's delegate.
				_DHttpDownEvents_SinkHelper helper = new _DHttpDownEvents_SinkHelper();

				int cookie = 0;
				// The cookie returned here is kept on the helper so remove_OnProgressChange can
				// Unadvise it.
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnProgressChangeDelegate = handler;
				m_aEventSinkHelpers.Add(helper);

			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		//Unsubscription method for OnProgressChange. Follows the .NET standard for event unsubscription.
		public void remove_OnProgressChange( _DHttpDownEvents_OnProgressChangeEventHandler handler )
		{
			//Need to do the m_ConnectionPoint check and the Unadvise atomically.
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers!=null)
				{
					int helperCount, helperIndex;
					for (helperIndex = 0, helperCount=m_aEventSinkHelpers.Count; helperIndex < helperCount; helperIndex++)
					{
						//We need to loop through our array of helpers to find the one that wraps
						//the eventhandler that the user wants to unsubscribe from.
						_DHttpDownEvents_SinkHelper helper = (_DHttpDownEvents_SinkHelper)m_aEventSinkHelpers[helperIndex];
						// Same matching rule as remove_OnError: only helpers created for
						// OnProgressChange have a non-null delegate here.
						if (helper.m_OnProgressChangeDelegate != null  &&  helper.m_OnProgressChangeDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(helperIndex);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							// helperCount predates RemoveAt, so 1 means the last subscriber of any
							// event has just left.
							if (helperCount==1)
							{
								//there are no other subscribers
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers=null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		//Subscription method for OnTaskComplate. Follows the .NET standard for event subscription.
		public void add_OnTaskComplate( _DHttpDownEvents_OnTaskComplateEventHandler handler )
		{
			//We need to lock the object while we're changing the event handler
			//so that m_ConnectionPoint will not be null in the middle of the
			//operation.
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint==null)
					Init();

				//Create a wrapper helper object for the eventhandler that
				//was passed in. This object is required because we need to
				//know the eventhandler delegate on unsubscription. Connection
				//points only provide us with an int cookie which cannot be used
				//to access the subscriber's delegate.
				_DHttpDownEvents_SinkHelper helper = new _DHttpDownEvents_SinkHelper();

				int cookie = 0;
				// The cookie returned here is kept on the helper so remove_OnTaskComplate can
				// Unadvise it.
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnTaskComplateDelegate = handler;
				m_aEventSinkHelpers.Add(helper);

			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		//Unsubscription method for OnTaskComplate. Follows the .NET standard for event unsubscription.
		public void remove_OnTaskComplate( _DHttpDownEvents_OnTaskComplateEventHandler handler )
		{
			//Need to do the m_ConnectionPoint check and the Unadvise atomically.
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers!=null)
				{
					int helperCount, helperIndex;
					for (helperIndex = 0, helperCount=m_aEventSinkHelpers.Count; helperIndex < helperCount; helperIndex++)
					{
						//We need to loop through our array of helpers to find the one that wraps
						//the eventhandler that the user wants to unsubscribe from.
						_DHttpDownEvents_SinkHelper helper = (_DHttpDownEvents_SinkHelper)m_aEventSinkHelpers[helperIndex];
						// Only helpers created for OnTaskComplate have a non-null delegate here.
						if (helper.m_OnTaskComplateDelegate != null  &&  helper.m_OnTaskComplateDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(helperIndex);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							// helperCount predates RemoveAt, so 1 means the last subscriber of any
							// event has just left.
							if (helperCount==1)
							{
								//there are no other subscribers
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers=null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		//Subscription method for OnAllTaskComplate. Follows the .NET standard for event subscription.
		public void add_OnAllTaskComplate( _DHttpDownEvents_OnAllTaskComplateEventHandler handler )
		{
			//We need to lock the object while we're changing the event handler
			//so that m_ConnectionPoint will not be null in the middle of the
			//operation.
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint==null)
					Init();

				//Create a wrapper helper object for the eventhandler that
				//was passed in. This object is required because we need to
				//know the eventhandler delegate on unsubscription. Connection
				//points only provide us with an int cookie which cannot be used
				//to access the subscriber's delegate.
				_DHttpDownEvents_SinkHelper helper = new _DHttpDownEvents_SinkHelper();

				int cookie = 0;
				// The cookie returned here is kept on the helper so remove_OnAllTaskComplate can
				// Unadvise it.
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnAllTaskComplateDelegate = handler;
				m_aEventSinkHelpers.Add(helper);

			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		//Unsubscription method for OnAllTaskComplate. Follows the .NET standard for event unsubscription.
		public void remove_OnAllTaskComplate( _DHttpDownEvents_OnAllTaskComplateEventHandler handler )
		{
			//Need to do the m_ConnectionPoint check and the Unadvise atomically.
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers!=null)
				{
					int helperCount, helperIndex;
					for (helperIndex = 0, helperCount=m_aEventSinkHelpers.Count; helperIndex < helperCount; helperIndex++)
					{
						//We need to loop through our array of helpers to find the one that wraps
						//the eventhandler that the user wants to unsubscribe from.
						_DHttpDownEvents_SinkHelper helper = (_DHttpDownEvents_SinkHelper)m_aEventSinkHelpers[helperIndex];
						// Only helpers created for OnAllTaskComplate have a non-null delegate
						// here.
						if (helper.m_OnAllTaskComplateDelegate != null  &&  helper.m_OnAllTaskComplateDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(helperIndex);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							// helperCount predates RemoveAt, so 1 means the last subscriber of any
							// event has just left.
							if (helperCount==1)
							{
								//there are no other subscribers
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers=null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		//Subscription method for OnTaskStart. Follows the .NET standard for event subscription.
		public void add_OnTaskStart( _DHttpDownEvents_OnTaskStartEventHandler handler )
		{
			//We need to lock the object while we're changing the event handler
			//so that m_ConnectionPoint will not be null in the middle of the
			//operation.
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint==null)
					Init();

				//Create a wrapper helper object for the eventhandler that
				//was passed in. This object is required because we need to
				//know the eventhandler delegate on unsubscription. Connection
				//points only provide us with an int cookie which cannot be used
				//to access the subscriber's delegate.
				_DHttpDownEvents_SinkHelper helper = new _DHttpDownEvents_SinkHelper();

				int cookie = 0;
				// The cookie returned here is kept on the helper so remove_OnTaskStart can
				// Unadvise it.
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_OnTaskStartDelegate = handler;
				m_aEventSinkHelpers.Add(helper);

			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		//Unsubscription method for OnTaskStart. Follows the .NET standard for event unsubscription.
		public void remove_OnTaskStart( _DHttpDownEvents_OnTaskStartEventHandler handler )
		{
			//Need to do the m_ConnectionPoint check and the Unadvise atomically.
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers!=null)
				{
					int helperCount, helperIndex;
					for (helperIndex = 0, helperCount=m_aEventSinkHelpers.Count; helperIndex < helperCount; helperIndex++)
					{
						//We need to loop through our array of helpers to find the one that wraps
						//the eventhandler that the user wants to unsubscribe from.
						_DHttpDownEvents_SinkHelper helper = (_DHttpDownEvents_SinkHelper)m_aEventSinkHelpers[helperIndex];
						// Only helpers created for OnTaskStart have a non-null delegate here.
						if (helper.m_OnTaskStartDelegate != null  &&  helper.m_OnTaskStartDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(helperIndex);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							// helperCount predates RemoveAt, so 1 means the last subscriber of any
							// event has just left.
							if (helperCount==1)
							{
								//there are no other subscribers
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers=null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		//Constructor. This object is constructed through casting.
		public _DHttpDownEvents_EventProvider( object revRCWObj )
		{
			//Get the IConnectionPointContainer object.
			m_ConnectionPointContainer = (IConnectionPointContainer) revRCWObj;
		}

		public void Dispose()
		{
			// GC.SuppressFinalize follows the explicit cleanup so the finalizer does not run it a
			// second time.
			this.Finalize();
			GC.SuppressFinalize(this);
		}
	}
}
