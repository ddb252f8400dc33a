/*
 * Lets .NET code subscribe to BeforeProcess and AfterProcess on a COM object that exposes
 * connection points. Each add finds the connection point on first use, creates a new
 * __MailVBARecord_SinkHelper, advises it, and keeps it and its cookie in one list shared by both
 * events. Each remove finds the first sink that holds an equal delegate, drops it from the list
 * and unadvises it. When the last sink goes, the connection point is released and the list is set
 * to null, so the next add starts over through Init. All add and remove calls lock on this
 * provider.
 */
#pragma warning disable 1591

namespace Eltelix.PIA.RE7.WELSANOR
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Collections;

    internal sealed partial class __MailVBARecord_EventProvider : __MailVBARecord_Event, IDisposable
    {
        private IConnectionPointContainer m_ConnectionPointContainer;        
        /// <summary>
        /// Holds the sinks of both events. Each sink carries only one delegate and leaves the other
        /// null, and the remove loops use that null to skip sinks of the other event. The list is
        /// null before the first add and again after the last remove.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        private IConnectionPoint m_ConnectionPoint;

        private void Init()
        {
            IConnectionPoint tmp = null;
            Guid iid = new Guid(
				new byte[] { 0x27, 0x76, 0xd8, 0x27, 0x24, 0x7, 0xd4, 0x11, 
					0xbe, 0x1a, 0x0, 0xc0, 0x4f, 0x20, 0xd2, 0xdd } );
			// The sixteen bytes form the interface ID that the container is asked for, and tmp
			// receives its connection point.
			m_ConnectionPointContainer.FindConnectionPoint(ref iid, out tmp );
            m_ConnectionPoint = tmp;
            m_aEventSinkHelpers = new ArrayList();
        }

        public void add_BeforeProcess(__MailVBARecord_BeforeProcessEventHandler tDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				// This is true both before the first add and after the last remove has released
				// the point, so Init also rebuilds the list.
				if(m_ConnectionPoint == null) 
				{
					Init();
				}

				__MailVBARecord_SinkHelper tSinkHelper = new __MailVBARecord_SinkHelper();
				int dwCookie = 0;
				// Advise runs before the delegate is stored. If it throws, nothing is added to the
				// list, and the finally block still releases the lock.
				m_ConnectionPoint.Advise(tSinkHelper, out dwCookie); 
				tSinkHelper.m_dwCookie = dwCookie;
				tSinkHelper.m_BeforeProcessDelegate = tDelegate;
				m_aEventSinkHelpers.Add(tSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		public void remove_BeforeProcess(__MailVBARecord_BeforeProcessEventHandler tDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if(m_aEventSinkHelpers != null)
				{
					int nCnt = m_aEventSinkHelpers.Count;
					for (int i = 0; i < nCnt; i++)
					{
						__MailVBARecord_SinkHelper tSinkHelper = (__MailVBARecord_SinkHelper)m_aEventSinkHelpers[i];
						if(tSinkHelper.m_BeforeProcessDelegate != null)
						{
							if(tSinkHelper.m_BeforeProcessDelegate.Equals(tDelegate))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(tSinkHelper.m_dwCookie);
								// nCnt was read before RemoveAt, so a value of 1 means the list is
								// now empty. For example, with two sinks the first removal sees
								// nCnt 2 and keeps the connection, and the second removal sees 1
								// and releases it.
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
        
        public void add_AfterProcess(__MailVBARecord_AfterProcessEventHandler tDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if(m_ConnectionPoint == null) 
				{
					Init();
				}

				__MailVBARecord_SinkHelper tSinkHelper = new __MailVBARecord_SinkHelper();
				int dwCookie = 0;
				m_ConnectionPoint.Advise(tSinkHelper, out dwCookie); 
				tSinkHelper.m_dwCookie = dwCookie;
				tSinkHelper.m_AfterProcessDelegate = tDelegate;
				m_aEventSinkHelpers.Add(tSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		public void remove_AfterProcess(__MailVBARecord_AfterProcessEventHandler tDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if(m_aEventSinkHelpers != null)
				{
					int nCnt = m_aEventSinkHelpers.Count;
					for (int i = 0; i < nCnt; i++)
					{
						__MailVBARecord_SinkHelper tSinkHelper = (__MailVBARecord_SinkHelper)m_aEventSinkHelpers[i];
						if(tSinkHelper.m_AfterProcessDelegate != null)
						{
							if(tSinkHelper.m_AfterProcessDelegate.Equals(tDelegate))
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
        public __MailVBARecord_EventProvider(object pContainer)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)pContainer;
        }

        #region IDisposable Members

        public void Dispose()
        {
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }

        #endregion        
    }
}
