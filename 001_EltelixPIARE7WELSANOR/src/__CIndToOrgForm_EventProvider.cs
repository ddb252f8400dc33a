/*
 * Connects five COM events of the IndToOrg form to .NET handlers: AddCreatedConstituent,
 * RemoveCreatedConstituent, AddDeletedConstituent, RemoveDeletedConstituent and RelationFormSaved.
 * All five share one connection point, found lazily by Init, and one ArrayList of sink helpers.
 * Each add accessor creates and advises its own __CIndToOrgForm_SinkHelper with only that event's
 * delegate set, and stores the Advise cookie on it. Each remove accessor unadvises the first
 * helper whose delegate for that event equals the handler. When that helper was the only one left,
 * it releases the connection point and nulls the list, so the next add reinitializes. Every
 * accessor holds the instance lock for its whole body.
 */
#pragma warning disable 1591

namespace Eltelix.PIA.RE7.WELSANOR
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Collections;

    internal sealed partial class __CIndToOrgForm_EventProvider : __CIndToOrgForm_Event, IDisposable
    {
        /// <summary>
        /// Set once by the constructor and then kept; only the connection point obtained from it is
        /// released.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;        
        /// <summary>
        /// Holds helpers of all five events together; its count decides when the connection point
        /// is released.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Must run before any Advise; the add accessors call it whenever m_ConnectionPoint is
        /// null.
        /// </summary>
        private void Init()
        {
            IConnectionPoint tmp = null;
            // Guid passed to FindConnectionPoint, built from these 16 bytes.
            Guid iid = new Guid(
				new byte[] { 0x4e, 0x50, 0xcc, 0x7, 0x15, 0x4d, 0xd4, 
					0x11, 0x80, 0xb5, 0x0, 0xb0, 0xd0, 0x11, 0x9b, 
					0x1c } );
			m_ConnectionPointContainer.FindConnectionPoint(ref iid, out tmp );
            m_ConnectionPoint = tmp;
            m_aEventSinkHelpers = new ArrayList();
        }

        public void add_AddCreatedConstituent(__CIndToOrgForm_AddCreatedConstituentEventHandler tDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				// True on first use and after the last helper of any event has been removed.
				if(m_ConnectionPoint == null) 
				{
					Init();
				}

				__CIndToOrgForm_SinkHelper tSinkHelper = new __CIndToOrgForm_SinkHelper();
				int dwCookie = 0;
				// If Advise throws, the helper is not stored and finally still exits the monitor.
				m_ConnectionPoint.Advise(tSinkHelper, out dwCookie); 
				tSinkHelper.m_dwCookie = dwCookie;
				// Only this delegate is set, so the helper ignores the other four callbacks.
				tSinkHelper.m_AddCreatedConstituentDelegate = tDelegate;
				m_aEventSinkHelpers.Add(tSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		public void remove_AddCreatedConstituent(__CIndToOrgForm_AddCreatedConstituentEventHandler tDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if(m_aEventSinkHelpers != null)
				{
					// Count before removal; nCnt <= 1 below holds only when the matched helper was
					// the last one in the list.
					int nCnt = m_aEventSinkHelpers.Count;
					for (int i = 0; i < nCnt; i++)
					{
						__CIndToOrgForm_SinkHelper tSinkHelper = (__CIndToOrgForm_SinkHelper)m_aEventSinkHelpers[i];
						// Helpers added for other events have a null delegate here and are passed
						// over.
						if(tSinkHelper.m_AddCreatedConstituentDelegate != null)
						{
							if(tSinkHelper.m_AddCreatedConstituentDelegate.Equals(tDelegate))
							{
								// Removing from the list inside the loop is safe only because
								// break follows right after.
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(tSinkHelper.m_dwCookie);
								// Example: with AddCreatedConstituent and RelationFormSaved
								// subscribed, nCnt is 2, so the first remove keeps the connection.
								// The second remove sees nCnt 1 and releases it.
								if(nCnt <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								// Only the first equal handler is removed, so a handler added
								// twice needs two remove calls.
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
        /// Same steps as add_AddCreatedConstituent, but only the RemoveCreatedConstituent delegate
        /// is set.
        /// </summary>
        public void add_RemoveCreatedConstituent(__CIndToOrgForm_RemoveCreatedConstituentEventHandler tDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if(m_ConnectionPoint == null) 
				{
					Init();
				}

				__CIndToOrgForm_SinkHelper tSinkHelper = new __CIndToOrgForm_SinkHelper();
				int dwCookie = 0;
				m_ConnectionPoint.Advise(tSinkHelper, out dwCookie); 
				tSinkHelper.m_dwCookie = dwCookie;
				tSinkHelper.m_RemoveCreatedConstituentDelegate = tDelegate;
				m_aEventSinkHelpers.Add(tSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		/// <summary>
		/// Same search as remove_AddCreatedConstituent, matching on the RemoveCreatedConstituent
		/// delegate; the last removal of any event releases the shared connection point.
		/// </summary>
		public void remove_RemoveCreatedConstituent(__CIndToOrgForm_RemoveCreatedConstituentEventHandler tDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if(m_aEventSinkHelpers != null)
				{
					int nCnt = m_aEventSinkHelpers.Count;
					for (int i = 0; i < nCnt; i++)
					{
						__CIndToOrgForm_SinkHelper tSinkHelper = (__CIndToOrgForm_SinkHelper)m_aEventSinkHelpers[i];
						if(tSinkHelper.m_RemoveCreatedConstituentDelegate != null)
						{
							if(tSinkHelper.m_RemoveCreatedConstituentDelegate.Equals(tDelegate))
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
        /// Same steps as the other add accessors, setting only the AddDeletedConstituent delegate
        /// on a new helper.
        /// </summary>
        public void add_AddDeletedConstituent(__CIndToOrgForm_AddDeletedConstituentEventHandler tDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if(m_ConnectionPoint == null) 
				{
					Init();
				}

				__CIndToOrgForm_SinkHelper tSinkHelper = new __CIndToOrgForm_SinkHelper();
				int dwCookie = 0;
				m_ConnectionPoint.Advise(tSinkHelper, out dwCookie); 
				tSinkHelper.m_dwCookie = dwCookie;
				tSinkHelper.m_AddDeletedConstituentDelegate = tDelegate;
				m_aEventSinkHelpers.Add(tSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		/// <summary>
		/// Matches on the AddDeletedConstituent delegate and skips helpers where it is null.
		/// </summary>
		public void remove_AddDeletedConstituent(__CIndToOrgForm_AddDeletedConstituentEventHandler tDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if(m_aEventSinkHelpers != null)
				{
					int nCnt = m_aEventSinkHelpers.Count;
					for (int i = 0; i < nCnt; i++)
					{
						__CIndToOrgForm_SinkHelper tSinkHelper = (__CIndToOrgForm_SinkHelper)m_aEventSinkHelpers[i];
						if(tSinkHelper.m_AddDeletedConstituentDelegate != null)
						{
							if(tSinkHelper.m_AddDeletedConstituentDelegate.Equals(tDelegate))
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
        /// Same steps as the other add accessors, setting only the RemoveDeletedConstituent
        /// delegate.
        /// </summary>
        public void add_RemoveDeletedConstituent(__CIndToOrgForm_RemoveDeletedConstituentEventHandler tDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if(m_ConnectionPoint == null) 
				{
					Init();
				}

				__CIndToOrgForm_SinkHelper tSinkHelper = new __CIndToOrgForm_SinkHelper();
				int dwCookie = 0;
				m_ConnectionPoint.Advise(tSinkHelper, out dwCookie); 
				tSinkHelper.m_dwCookie = dwCookie;
				tSinkHelper.m_RemoveDeletedConstituentDelegate = tDelegate;
				m_aEventSinkHelpers.Add(tSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		/// <summary>
		/// Matches on the RemoveDeletedConstituent delegate; the teardown depends on the shared
		/// list count, not on how many handlers this event has.
		/// </summary>
		public void remove_RemoveDeletedConstituent(__CIndToOrgForm_RemoveDeletedConstituentEventHandler tDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if(m_aEventSinkHelpers != null)
				{
					int nCnt = m_aEventSinkHelpers.Count;
					for (int i = 0; i < nCnt; i++)
					{
						__CIndToOrgForm_SinkHelper tSinkHelper = (__CIndToOrgForm_SinkHelper)m_aEventSinkHelpers[i];
						if(tSinkHelper.m_RemoveDeletedConstituentDelegate != null)
						{
							if(tSinkHelper.m_RemoveDeletedConstituentDelegate.Equals(tDelegate))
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
        /// Same steps as the other add accessors, setting only the RelationFormSaved delegate.
        /// </summary>
        public void add_RelationFormSaved(__CIndToOrgForm_RelationFormSavedEventHandler tDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if(m_ConnectionPoint == null) 
				{
					Init();
				}

				__CIndToOrgForm_SinkHelper tSinkHelper = new __CIndToOrgForm_SinkHelper();
				int dwCookie = 0;
				m_ConnectionPoint.Advise(tSinkHelper, out dwCookie); 
				tSinkHelper.m_dwCookie = dwCookie;
				tSinkHelper.m_RelationFormSavedDelegate = tDelegate;
				m_aEventSinkHelpers.Add(tSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		/// <summary>
		/// Matches on the RelationFormSaved delegate; an unknown handler leaves the list and the
		/// connection untouched.
		/// </summary>
		public void remove_RelationFormSaved(__CIndToOrgForm_RelationFormSavedEventHandler tDelegate)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if(m_aEventSinkHelpers != null)
				{
					int nCnt = m_aEventSinkHelpers.Count;
					for (int i = 0; i < nCnt; i++)
					{
						__CIndToOrgForm_SinkHelper tSinkHelper = (__CIndToOrgForm_SinkHelper)m_aEventSinkHelpers[i];
						if(tSinkHelper.m_RelationFormSavedDelegate != null)
						{
							if(tSinkHelper.m_RelationFormSavedDelegate.Equals(tDelegate))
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

        public __CIndToOrgForm_EventProvider(object pContainer)
        {
            // The cast throws InvalidCastException if pContainer is not a connection-point
            // container; no connection is made until the first add.
            m_ConnectionPointContainer = (IConnectionPointContainer)pContainer;
        }

        #region IDisposable Members

        public void Dispose()
        {
            // Finalize is invoked through reflection because C# allows no direct call to it;
            // SuppressFinalize then stops the collector from finalizing the object a second time.
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }

        #endregion        
    }
}
