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
        /// Connects the individual-to-organization form's connection point to .NET handlers. Each
        /// subscription gets its own sink object, advised on the connection point. The connection
        /// point and the sink list are null until the first subscription and go back to null when
        /// the last one is removed.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;        
        private ArrayList m_aEventSinkHelpers;
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Looks up the connection point for the outgoing interface named by this IID and starts an
        /// empty sink list. It runs only while no connection point is held.
        /// </summary>
        private void Init()
        {
            IConnectionPoint tmp = null;
            Guid card = new Guid(
				new byte[] { 0x4e, 0x50, 0xcc, 0x7, 0x15, 0x4d, 0xd4, 
					0x11, 0x80, 0xb5, 0x0, 0xb0, 0xd0, 0x11, 0x9b, 
					0x1c } );
			// If the container has no connection point for this IID, the call throws before either
			// field is set, so the next subscription tries again.
			m_ConnectionPointContainer.FindConnectionPoint(ref card, out tmp );
            m_ConnectionPoint = (IConnectionPoint)tmp;
            // The list is created together with the connection point, so the add methods can rely
            // on both being set once Init has run.
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Subscribes a handler. Adding the same delegate twice advises two sinks, and the handler
        /// then runs twice per event.
        /// </summary>
        public void add_AddCreatedConstituent(__CIndToOrgForm_AddCreatedConstituentEventHandler tDelegate)
		{
			// Locks the provider itself, so add and remove calls for every event on this instance
			// run one at a time and Init cannot run twice.
			System.Threading.Monitor.Enter(this);
			try
			{
				if(m_ConnectionPoint == null) 
				{
					Init();
				}

				__CIndToOrgForm_SinkHelper tSinkHelper = new __CIndToOrgForm_SinkHelper();
				int dwCookie = 0;
				// Advise returns the cookie that identifies this sink. It is kept on the sink
				// because Unadvise needs it later.
				m_ConnectionPoint.Advise(tSinkHelper, out dwCookie); 
				tSinkHelper.m_dwCookie = dwCookie;
				tSinkHelper.m_AddCreatedConstituentDelegate = tDelegate;
				m_aEventSinkHelpers.Add(tSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		/// <summary>
		/// Unsubscribes the first sink whose handler equals tDelegate. With no subscriptions, or
		/// with a handler that was never added, it does nothing.
		/// </summary>
		public void remove_AddCreatedConstituent(__CIndToOrgForm_AddCreatedConstituentEventHandler tDelegate)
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
						if(tSinkHelper.m_AddCreatedConstituentDelegate != null)
						{
							// Delegate equality compares target and method, so a new delegate
							// built over the same object and method matches the one that was
							// added.
							if(tSinkHelper.m_AddCreatedConstituentDelegate.Equals(tDelegate))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(tSinkHelper.m_dwCookie);
								// nCnt is the count before removal, so 1 means the list is now
								// empty. The runtime wrapper of the connection point is released
								// and both fields are cleared, so the next add runs Init again.
								if(nCnt <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								// Leaving the loop here is required, because RemoveAt shifted the
								// later entries and nCnt is now stale.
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
        /// Same scheme as add_AddCreatedConstituent; only the delegate field set on the new sink
        /// differs.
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
		/// Removes one matching sink; a delegate added twice needs two removals.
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
        /// Advises one more sink per call, even for a delegate already added.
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
		/// Does nothing if the list is null or no sink holds an equal delegate.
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
        /// Same lock, lazy Init and one-sink-per-handler rule as the other add methods.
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
		/// Releases the connection point only when the removed sink was the last one.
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
        /// Each call advises its own sink, and that sink forwards only the form-saved event.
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
		/// Matches by delegate equality and stops at the first hit.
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

        /// <summary>
        /// Only stores the container. The cast throws InvalidCastException if pContainer is not a
        /// connection point container, and no connection point is requested until the first handler
        /// is added.
        /// </summary>
        public __CIndToOrgForm_EventProvider(object pContainer)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)pContainer;
        }

        #region IDisposable Members

        public void Dispose()
        {
            // Runs the cleanup now, then suppresses finalization so it does not run again on the
            // finalizer thread.
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }

        #endregion        
    }
    
    /// <summary>
    /// Sink advised by the batch record provider. ClassInterface None exposes only the implemented
    /// event interface to COM, and FHidden keeps the class hidden in type library browsing.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __BatchVBARecord_SinkHelper : __BatchVBARecord
    {
        /// <summary>
        /// The provider sets only one of these delegates per sink. COM still calls every method of
        /// the interface on each sink, and methods whose delegate is null return without doing
        /// anything.
        /// </summary>
        public __BatchVBARecord_BeforePostEventHandler m_BeforePostDelegate;
        public __BatchVBARecord_AfterPostEventHandler m_AfterPostDelegate;
        public __BatchVBARecord_BeforePostRecordEventHandler m_BeforePostRecordDelegate;
        public __BatchVBARecord_HandleExceptionEventHandler m_HandleExceptionDelegate;
        /// <summary>
        /// Connection cookie from Advise. It stays 0 until Advise returns.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// varnewrec_id is passed by reference, so a value the handler assigns is written back to
        /// the caller.
        /// </summary>
        public void BeforePost(string bstrTableName, bbVBABatchTypes VBABatchType, ref object varnewrec_id)
        {
            if(m_BeforePostDelegate != null)
            {                
                m_BeforePostDelegate.Invoke(bstrTableName, VBABatchType, ref varnewrec_id);                
            }
            else
            {
                return;
            }
            
        }

        /// <summary>
        /// All arguments are by value; nothing the handler does flows back through them.
        /// </summary>
        public void AfterPost(string bstrTableName, int varnew_record_id, int varBatch)
        {
            if(m_AfterPostDelegate != null)
            {                
                m_AfterPostDelegate.Invoke(bstrTableName, varnew_record_id, varBatch);    
            }
            else
            {
                return;
            }
        }

        /// <summary>
        /// All three object arguments are by reference, so changes made by the handler reach the
        /// source.
        /// </summary>
        public void BeforePostRecord(string bstrTableName, bbVBABatchTypes VBABatchType, ref object varnewrec_id, ref object varBatch, ref object varAttribute)
        {
            if(m_BeforePostRecordDelegate != null)
            {                
                m_BeforePostRecordDelegate.Invoke(bstrTableName, VBABatchType, ref varnewrec_id, ref varBatch, ref varAttribute);    
            }
            else
            {
                return;
            }
        }

        /// <summary>
        /// varnew_record_id and varError are by reference, so the handler can replace either one.
        /// </summary>
        public void HandleException(string bstrTableName, bbVBABatchExceptionCodes ExceptionType, ref object varnew_record_id, ref object varError)
        {
            if(m_HandleExceptionDelegate != null)
            {                
                m_HandleExceptionDelegate.Invoke(bstrTableName, ExceptionType, ref varnew_record_id, ref varError);    
            }
            else
            {
                return;
            }
        }

        /// <summary>
        /// Internal, so only the providers in this assembly create sinks.
        /// </summary>
        internal __BatchVBARecord_SinkHelper()
        {
            m_dwCookie = 0;
            m_BeforePostDelegate = null;
            m_AfterPostDelegate = null;
            m_BeforePostRecordDelegate = null;
            m_HandleExceptionDelegate = null;
        }
    }
    internal sealed partial class __BatchVBARecord_EventProvider : __BatchVBARecord_Event, IDisposable
    {
        /// <summary>
        /// Same subscription scheme as the form provider, for the four batch record events, on its
        /// own connection point.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;        
        private ArrayList m_aEventSinkHelpers;
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Looks up the batch record connection point. Its IID differs from the form provider's.
        /// </summary>
        private void Init()
        {
            IConnectionPoint tmp = null;
            Guid card = new Guid(
				new byte[] { 0x1c, 0x76, 0xd8, 0x27, 0x24, 0x7, 0xd4, 
					0x11, 0xbe, 0x1a, 0x0, 0xc0, 0x4f, 0x20, 0xd2, 
					0xdd } );
			m_ConnectionPointContainer.FindConnectionPoint(ref card, out tmp );
            m_ConnectionPoint = (IConnectionPoint)tmp;
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Subscribing lazily acquires the connection point, then advises a new sink for this
        /// handler alone.
        /// </summary>
        public void add_BeforePost(__BatchVBARecord_BeforePostEventHandler tDelegate)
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
				tSinkHelper.m_BeforePostDelegate = tDelegate;
				m_aEventSinkHelpers.Add(tSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		/// <summary>
		/// Removes only the first matching sink and releases the connection point after the last
		/// one.
		/// </summary>
		public void remove_BeforePost(__BatchVBARecord_BeforePostEventHandler tDelegate)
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
						if(tSinkHelper.m_BeforePostDelegate != null)
						{
							if(tSinkHelper.m_BeforePostDelegate.Equals(tDelegate))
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
        /// One sink per call, even for a delegate already subscribed.
        /// </summary>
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
		/// A handler that was never added leaves the state unchanged.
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
        /// Same lock and lazy Init as the other batch add methods.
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


		/// <summary>
		/// The break after RemoveAt keeps the loop from reading past the shrunk list.
		/// </summary>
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
        
        /// <summary>
        /// The exception handler gets its own sink and cookie, like every other subscription.
        /// </summary>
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
		/// After the last removal the next add looks up the connection point again.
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
        /// Stores the container only; the cast throws if it is not a connection point container.
        /// </summary>
        public __BatchVBARecord_EventProvider(object pContainer)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)pContainer;
        }

        #region IDisposable Members

        /// <summary>
        /// Runs the cleanup directly and keeps the finalizer from repeating it.
        /// </summary>
        public void Dispose()
        {
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }

        #endregion        
    }
    
    /// <summary>
    /// Sink for the recurring mail events. A call whose handler is unset does nothing.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __MailVBARecord_SinkHelper : __MailVBARecord
    {
        public __MailVBARecord_BeforeProcessEventHandler m_BeforeProcessDelegate;
        public __MailVBARecord_AfterProcessEventHandler m_AfterProcessDelegate;
        public int m_dwCookie;

        /// <summary>
        /// blnReject is by reference, so whatever the handler leaves in it is returned to the
        /// source. varAttribute is passed by value.
        /// </summary>
        public void BeforeProcess(int varBatch, string bstrFunction, int varNewRecurTransParentId, ref bool blnReject, object varAttribute)
        {
            if(m_BeforeProcessDelegate != null)
            {                
                m_BeforeProcessDelegate.Invoke(varBatch, bstrFunction, varNewRecurTransParentId, ref blnReject, varAttribute);                
            }
            else
            {
                return;
            }
        }

        /// <summary>
        /// All arguments are by value, so the handler cannot change what the source holds.
        /// </summary>
        public void AfterProcess(int intBatchNumber, string bstrFunction, int varNewRecurTransId, string bstrNewTransactionId, object varAttribute)
        {
            if(m_AfterProcessDelegate != null)
            {                
                m_AfterProcessDelegate.Invoke(intBatchNumber, bstrFunction, varNewRecurTransId, bstrNewTransactionId, varAttribute);                
            }
            else
            {
                return;
            }
        }
        internal __MailVBARecord_SinkHelper()
        {
            m_dwCookie = 0;
            m_BeforeProcessDelegate = null;
            m_AfterProcessDelegate = null;
        }
    }
    internal sealed partial class __MailVBARecord_EventProvider : __MailVBARecord_Event, IDisposable
    {
        /// <summary>
        /// Provider for the two mail events, with the same lifecycle: the connection point is
        /// acquired on the first add and released when the last sink goes.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;        
        private ArrayList m_aEventSinkHelpers;
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Uses the mail connection point's own IID; nothing is looked up before the first
        /// subscription.
        /// </summary>
        private void Init()
        {
            IConnectionPoint tmp = null;
            Guid card = new Guid(
				new byte[] { 0x27, 0x76, 0xd8, 0x27, 0x24, 0x7, 0xd4, 0x11, 
					0xbe, 0x1a, 0x0, 0xc0, 0x4f, 0x20, 0xd2, 0xdd } );
			m_ConnectionPointContainer.FindConnectionPoint(ref card, out tmp );
            m_ConnectionPoint = (IConnectionPoint)tmp;
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Advises a new sink per call under the provider lock.
        /// </summary>
        public void add_BeforeProcess(__MailVBARecord_BeforeProcessEventHandler tDelegate)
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
				tSinkHelper.m_BeforeProcessDelegate = tDelegate;
				m_aEventSinkHelpers.Add(tSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		/// <summary>
		/// Stops at the first sink with an equal delegate; a list that is null or has no match
		/// leaves the state unchanged.
		/// </summary>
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
        /// Each call adds its own sink and cookie.
        /// </summary>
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


		/// <summary>
		/// Clears both fields when the last sink is removed, so the next add runs Init.
		/// </summary>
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
        /// <summary>
        /// The cast throws InvalidCastException for an object that is not a connection point
        /// container.
        /// </summary>
        public __MailVBARecord_EventProvider(object pContainer)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)pContainer;
        }

        #region IDisposable Members

        /// <summary>
        /// Suppressing finalization after the direct call keeps the cleanup from running twice.
        /// </summary>
        public void Dispose()
        {
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }

        #endregion        
    }

    /// <summary>
    /// Sink for the organization-to-individual form events. Each instance forwards only the handler
    /// assigned to it, and calls for events without a handler are ignored.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __COrgToIndForm_SinkHelper : __COrgToIndForm
    {
        public __COrgToIndForm_AddCreatedConstituentEventHandler m_AddCreatedConstituentDelegate;
        public __COrgToIndForm_RemoveCreatedConstituentEventHandler m_RemoveCreatedConstituentDelegate;
        public __COrgToIndForm_AddDeletedConstituentEventHandler m_AddDeletedConstituentDelegate;
        public __COrgToIndForm_RemoveDeletedConstituentEventHandler m_RemoveDeletedConstituentDelegate;
        public __COrgToIndForm_RelationFormSavedEventHandler m_RelationFormSavedDelegate;
        public int m_dwCookie;

        /// <summary>
        /// IndividualId is by reference, so a handler may replace the object the source sees
        /// afterwards.
        /// </summary>
        public void AddCreatedConstituent(ref IBBTopObject IndividualId)
        {
            if(m_AddCreatedConstituentDelegate != null)
            {                
                m_AddCreatedConstituentDelegate.Invoke(ref IndividualId);                
            }
            else
            {
                return;
            }
        }

        /// <summary>
        /// Same by-reference rule for IndividualId as in AddCreatedConstituent.
        /// </summary>
        public void RemoveCreatedConstituent(ref IBBTopObject IndividualId)
        {
            if(m_RemoveCreatedConstituentDelegate != null)
            {                
                m_RemoveCreatedConstituentDelegate.Invoke(ref IndividualId);                
            }
            else
            {
                return;
            }
        }

        public void AddDeletedConstituent(ref IBBTopObject IndividualId)
        {
            if(m_AddDeletedConstituentDelegate != null)
            {                
                m_AddDeletedConstituentDelegate.Invoke(ref IndividualId);                
            }
            else
            {
                return;
            }
        }

        public void RemoveDeletedConstituent(ref IBBTopObject IndividualId)
        {
            if(m_RemoveDeletedConstituentDelegate != null)
            {                
                m_RemoveDeletedConstituentDelegate.Invoke(ref IndividualId);                
            }
            else
            {
                return;
            }
        }

        /// <summary>
        /// Takes no arguments, so the handler only learns that a save happened.
        /// </summary>
        public void RelationFormSaved()
        {
            if(m_RelationFormSavedDelegate != null)
            {                
                m_RelationFormSavedDelegate.Invoke();                
            }
            else
            {
                return;
            }
        }
        /// <summary>
        /// Cookie and all delegates start cleared; the provider fills in one delegate and the
        /// cookie.
        /// </summary>
        internal __COrgToIndForm_SinkHelper()
        {
            m_dwCookie = 0;
            m_AddCreatedConstituentDelegate = null;
            m_RemoveCreatedConstituentDelegate = null;
            m_AddDeletedConstituentDelegate = null;
            m_RemoveDeletedConstituentDelegate = null;
            m_RelationFormSavedDelegate = null;
        }
    }
}
