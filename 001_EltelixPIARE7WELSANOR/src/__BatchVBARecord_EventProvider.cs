/*
 * Turns .NET subscriptions to four batch record events into COM connection-point advises. The
 * connection point is looked up on the first add and torn down when the last subscription of any
 * event is removed. In between, each add gets its own sink helper and cookie, kept in one shared
 * list. Every add and remove locks on the instance, so these calls don't interleave.
 */
#pragma warning disable 1591

namespace Eltelix.PIA.RE7.WELSANOR
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Collections;

    internal sealed partial class __BatchVBARecord_EventProvider : __BatchVBARecord_Event, IDisposable
    {
        /// <summary>
        /// Same subscription scheme as __CIndToOrgForm_EventProvider, for the four batch record
        /// events, on its own connection point.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;        
        /// <summary>
        /// Holds one helper per subscription across all four events. Each add sets one delegate
        /// field on its helper, and each remove looks only at the field for its own event.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null until the first add and again after the last remove; it is set and cleared together
        /// with the list.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Runs only from an add, under the lock, when m_ConnectionPoint is null.
        /// </summary>
        private void Init()
        {
            IConnectionPoint tmp = null;
            // IID of the event interface whose connection point is wanted, built from the GUID's
            // binary form.
            Guid iid = new Guid(
				new byte[] { 0x1c, 0x76, 0xd8, 0x27, 0x24, 0x7, 0xd4, 
					0x11, 0xbe, 0x1a, 0x0, 0xc0, 0x4f, 0x20, 0xd2, 
					0xdd } );
			m_ConnectionPointContainer.FindConnectionPoint(ref iid, out tmp );
            m_ConnectionPoint = tmp;
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Every call advises a new sink, even for a delegate that is already subscribed. Adding A
        /// twice gives two helpers and two cookies, and one remove_BeforePost(A) drops only one of
        /// them.
        /// </summary>
        public void add_BeforePost(__BatchVBARecord_BeforePostEventHandler tDelegate)
		{
			// Locking on the instance makes Init, Advise and the list update one step against
			// concurrent adds and removes.
			System.Threading.Monitor.Enter(this);
			try
			{
				if(m_ConnectionPoint == null) 
				{
					Init();
				}

				__BatchVBARecord_SinkHelper tSinkHelper = new __BatchVBARecord_SinkHelper();
				int dwCookie = 0;
				// Advise runs before the helper joins the list. If it throws, nothing is added,
				// and finally still releases the lock.
				m_ConnectionPoint.Advise(tSinkHelper, out dwCookie); 
				tSinkHelper.m_dwCookie = dwCookie;
				tSinkHelper.m_BeforePostDelegate = tDelegate;
				m_aEventSinkHelpers.Add(tSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		/// <summary>
		/// Removes at most one subscription, the first helper whose BeforePost delegate equals
		/// tDelegate. An unknown or null delegate removes nothing.
		/// </summary>
		public void remove_BeforePost(__BatchVBARecord_BeforePostEventHandler tDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if(m_aEventSinkHelpers != null)
				{
					// nCnt is read before RemoveAt; the break right after the removal keeps the
					// loop from reading past the shrunken list.
					int nCnt = m_aEventSinkHelpers.Count;
					for (int i = 0; i < nCnt; i++)
					{
						__BatchVBARecord_SinkHelper tSinkHelper = (__BatchVBARecord_SinkHelper)m_aEventSinkHelpers[i];
						if(tSinkHelper.m_BeforePostDelegate != null)
						{
							if(tSinkHelper.m_BeforePostDelegate.Equals(tDelegate))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(tSinkHelper.m_dwCookie);
								// nCnt <= 1 means the removed helper was the last one of any
								// event. After add_BeforePost(A) and add_AfterPost(B), removing A
								// sees nCnt 2 and keeps the connection point. Removing B then sees
								// 1, releases the point and nulls the list, so the next add runs
								// Init again.
								if(nCnt <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
        
        public void add_AfterPost(__BatchVBARecord_AfterPostEventHandler tDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if(m_ConnectionPoint == null) 
				{
					Init();
				}

				__BatchVBARecord_SinkHelper tSinkHelper = new __BatchVBARecord_SinkHelper();
				int dwCookie = 0;
				m_ConnectionPoint.Advise(tSinkHelper, out dwCookie); 
				tSinkHelper.m_dwCookie = dwCookie;
				tSinkHelper.m_AfterPostDelegate = tDelegate;
				m_aEventSinkHelpers.Add(tSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		/// <summary>
		/// Same as remove_BeforePost, but matches on the AfterPost field.
		/// </summary>
		public void remove_AfterPost(__BatchVBARecord_AfterPostEventHandler tDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if(m_aEventSinkHelpers != null)
				{
					int nCnt = m_aEventSinkHelpers.Count;
					for (int i = 0; i < nCnt; i++)
					{
						__BatchVBARecord_SinkHelper tSinkHelper = (__BatchVBARecord_SinkHelper)m_aEventSinkHelpers[i];
						if(tSinkHelper.m_AfterPostDelegate != null)
						{
							if(tSinkHelper.m_AfterPostDelegate.Equals(tDelegate))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(tSinkHelper.m_dwCookie);
								if(nCnt <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
        
        /// <summary>
        /// Same scheme as add_BeforePost, storing the delegate in the BeforePostRecord field.
        /// </summary>
        public void add_BeforePostRecord(__BatchVBARecord_BeforePostRecordEventHandler tDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if(m_ConnectionPoint == null) 
				{
					Init();
				}

				__BatchVBARecord_SinkHelper tSinkHelper = new __BatchVBARecord_SinkHelper();
				int dwCookie = 0;
				m_ConnectionPoint.Advise(tSinkHelper, out dwCookie); 
				tSinkHelper.m_dwCookie = dwCookie;
				tSinkHelper.m_BeforePostRecordDelegate = tDelegate;
				m_aEventSinkHelpers.Add(tSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		public void remove_BeforePostRecord(__BatchVBARecord_BeforePostRecordEventHandler tDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if(m_aEventSinkHelpers != null)
				{
					int nCnt = m_aEventSinkHelpers.Count;
					for (int i = 0; i < nCnt; i++)
					{
						__BatchVBARecord_SinkHelper tSinkHelper = (__BatchVBARecord_SinkHelper)m_aEventSinkHelpers[i];
						if(tSinkHelper.m_BeforePostRecordDelegate != null)
						{
							if(tSinkHelper.m_BeforePostRecordDelegate.Equals(tDelegate))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(tSinkHelper.m_dwCookie);
								if(nCnt <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}
        
        public void add_HandleException(__BatchVBARecord_HandleExceptionEventHandler tDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if(m_ConnectionPoint == null) 
				{
					Init();
				}

				__BatchVBARecord_SinkHelper tSinkHelper = new __BatchVBARecord_SinkHelper();
				int dwCookie = 0;
				m_ConnectionPoint.Advise(tSinkHelper, out dwCookie); 
				tSinkHelper.m_dwCookie = dwCookie;
				tSinkHelper.m_HandleExceptionDelegate = tDelegate;
				m_aEventSinkHelpers.Add(tSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		/// <summary>
		/// Same as remove_BeforePost, but matches on the HandleException field.
		/// </summary>
		public void remove_HandleException(__BatchVBARecord_HandleExceptionEventHandler tDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if(m_aEventSinkHelpers != null)
				{
					int nCnt = m_aEventSinkHelpers.Count;
					for (int i = 0; i < nCnt; i++)
					{
						__BatchVBARecord_SinkHelper tSinkHelper = (__BatchVBARecord_SinkHelper)m_aEventSinkHelpers[i];
						if(tSinkHelper.m_HandleExceptionDelegate != null)
						{
							if(tSinkHelper.m_HandleExceptionDelegate.Equals(tDelegate))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(tSinkHelper.m_dwCookie);
								if(nCnt <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

        /// <summary>
        /// Only stores the container. The cast throws InvalidCastException if pContainer doesn't
        /// implement IConnectionPointContainer, and no COM call happens until the first add.
        /// </summary>
        public __BatchVBARecord_EventProvider(object pContainer)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)pContainer;
        }

        #region IDisposable Members

        public void Dispose()
        {
            // MethodInfo.Invoke dispatches virtually, so this runs the type's own Finalize
            // override if there is one. SuppressFinalize then stops the GC from running it a
            // second time.
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }

        #endregion        
    }
}
