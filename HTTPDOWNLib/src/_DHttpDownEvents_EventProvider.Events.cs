/*
 * Maps the five _DHttpDownEvents_Event events onto the provider's add_ and remove_ methods through
 * explicit interface implementations. Subscribing through the interface therefore advises one sink
 * helper per handler. Finalize takes the instance lock, unadvises every remaining helper cookie,
 * clears both fields and releases the connection point.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;

namespace HTTPDOWNLib
{
	sealed partial class _DHttpDownEvents_EventProvider
	{
		event _DHttpDownEvents_OnErrorEventHandler _DHttpDownEvents_Event.OnError
		{
			add { add_OnError(value); }
			remove { remove_OnError(value); }
		}

		event _DHttpDownEvents_OnProgressChangeEventHandler _DHttpDownEvents_Event.OnProgressChange
		{
			add { add_OnProgressChange(value); }
			remove { remove_OnProgressChange(value); }
		}

		event _DHttpDownEvents_OnTaskComplateEventHandler _DHttpDownEvents_Event.OnTaskComplate
		{
			add { add_OnTaskComplate(value); }
			remove { remove_OnTaskComplate(value); }
		}

		event _DHttpDownEvents_OnAllTaskComplateEventHandler _DHttpDownEvents_Event.OnAllTaskComplate
		{
			add { add_OnAllTaskComplate(value); }
			remove { remove_OnAllTaskComplate(value); }
		}

		event _DHttpDownEvents_OnTaskStartEventHandler _DHttpDownEvents_Event.OnTaskStart
		{
			add { add_OnTaskStart(value); }
			remove { remove_OnTaskStart(value); }
		}

		//Unadvises every remaining sink and releases the connection point.
#pragma warning disable CS0465
		public void Finalize()
#pragma warning restore CS0465
		{
			Monitor.Enter(this);
			try
			{
				// The connection point is null before the first subscription, after the last
				// removal and after an earlier Finalize, so a repeat call does nothing.
				if (m_ConnectionPoint != null)
				{
					foreach (_DHttpDownEvents_SinkHelper helper in m_aEventSinkHelpers)
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
					IConnectionPoint connectionPoint = m_ConnectionPoint;
					m_ConnectionPoint = null;
					m_aEventSinkHelpers = null;
					Marshal.ReleaseComObject(connectionPoint);
				}
			}
			catch (Exception)
			{
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
	}
}
