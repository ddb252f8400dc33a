/*
 * Exposes the six outgoing calls of a COM record source (BeforeOpen, BeforeSave, AfterSave,
 * BeforeDelete, CloseRecord, AfterDelete) as .NET delegate subscriptions. __RaisersEdgeRecord
 * declares the dispatch methods the source calls, and __RaisersEdgeRecord_Event with its delegates
 * gives the add and remove surface. ComEventInterface ties that surface to
 * __RaisersEdgeRecord_EventProvider. The provider advises one sink helper per added handler and
 * keeps them all in one list, releasing the connection point when the list empties. Every add and
 * remove serializes on a lock on the provider instance.
 */
using System;
using System.Collections;
using System.Threading;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace Eltelix.PIA.RE7.WELSANOR
{
	#region "__RaisersEdgeRecord_SinkHelper" 

	/// <summary>
	/// One helper is created per subscription, and only one of its six delegate fields is ever set.
	/// When the COM source calls the other five methods on it, the null checks turn them into
	/// no-ops.
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
	public sealed class __RaisersEdgeRecord_SinkHelper : __RaisersEdgeRecord
	{
		internal __RaisersEdgeRecord_SinkHelper()
		{
			m_dwCookie = 0;
			m_BeforeOpenDelegate = null;
			m_BeforeSaveDelegate = null;
			m_AfterSaveDelegate = null;
			m_BeforeDeleteDelegate = null;
			m_CloseRecordDelegate = null;
			m_AfterDeleteDelegate = null;
		}

		#region Class Event 
		public  __RaisersEdgeRecord_BeforeOpenEventHandler m_BeforeOpenDelegate;
		 
		public __RaisersEdgeRecord_BeforeSaveEventHandler m_BeforeSaveDelegate;
		

		public __RaisersEdgeRecord_AfterSaveEventHandler m_AfterSaveDelegate;
		public __RaisersEdgeRecord_BeforeDeleteEventHandler m_BeforeDeleteDelegate;
		
		public __RaisersEdgeRecord_CloseRecordEventHandler m_CloseRecordDelegate;

		public __RaisersEdgeRecord_AfterDeleteEventHandler m_AfterDeleteDelegate;

		/// <summary>
		/// iID is by ref, so a value the handler assigns goes back to the COM caller through the
		/// [In, Out] marshaling declared on __RaisersEdgeRecord.BeforeOpen.
		/// </summary>
		public  void  BeforeOpen( ref object iID)
		{
			if ( m_BeforeOpenDelegate != null )
				m_BeforeOpenDelegate(ref iID);
		}

		/// <summary>
		/// Both arguments are by ref, so whatever the handler leaves in iID or bSuccess is what the
		/// COM caller gets back.
		/// </summary>
		public void  BeforeSave( ref object iID, ref bool bSuccess)
		{
			if ( m_BeforeSaveDelegate != null )
				m_BeforeSaveDelegate(ref iID, ref bSuccess);
		}


		public void  AfterSave( ref object iID)
		{
			if ( m_AfterSaveDelegate != null )
				m_AfterSaveDelegate(ref iID);
		}

		public void  BeforeDelete( ref object iID, ref bool bSuccess)
		{
			if ( m_BeforeDeleteDelegate != null )
				m_BeforeDeleteDelegate(ref iID, ref bSuccess);
		}

		public void  CloseRecord()
		{
			if ( m_CloseRecordDelegate != null )
				m_CloseRecordDelegate();
		}

		/// <summary>
		/// Unlike the other events, iID arrives as a plain int and the string by value, so nothing
		/// a handler changes here reaches the caller.
		/// </summary>
		public void  AfterDelete(int iID,  string bstrIndDefSets)
		{
			if ( m_AfterDeleteDelegate != null )
				m_AfterDeleteDelegate(iID, bstrIndDefSets);
		}
		/// <summary>
		/// Filled from Advise's out value; Unadvise needs it to end this one subscription.
		/// </summary>
		public int m_dwCookie;
		#endregion
	}

	#endregion

	#region  "__RaisersEdgeRecord_Event event provider class" 

	/// <summary>
	/// __RaisersEdgeRecord_Event event provider class
	/// </summary>
	internal sealed partial class __RaisersEdgeRecord_EventProvider : __RaisersEdgeRecord_Event,  IDisposable
	{	
		#region Methods 
		private void  Init()
		{
			IConnectionPoint pThisPoint = null;
			// FindConnectionPoint looks up the source's connection point by the IID these bytes
			// form. The helper list is created alongside, so both fields are null or non-null
			// together.
			Guid thisGuid = new Guid(new Byte[]{0x17,0x76,0xD8,0x27,0x24,0x07,0xD4,0x11,0xBE,0x1A,0x00,0xC0,0x4F,0x20,0xD2,0xDD});
			
			m_ConnectionPointContainer.FindConnectionPoint(ref thisGuid, out pThisPoint);
			m_ConnectionPoint = pThisPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}
					
		/// <summary>
		/// Locks the provider instance, the same lock every add and remove here takes, so the lazy
		/// Init and the list updates never interleave. The finally block releases the lock even if
		/// Advise throws.
		/// </summary>
		public void  add_BeforeOpen(__RaisersEdgeRecord_BeforeOpenEventHandler Handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();
				int cookie = 0;
				__RaisersEdgeRecord_SinkHelper helper = new __RaisersEdgeRecord_SinkHelper();
				// If Advise throws, the helper is never stored. A callback made during Advise
				// finds m_BeforeOpenDelegate still null and is dropped.
				m_ConnectionPoint.Advise(helper,out cookie);
				helper.m_dwCookie = cookie;
				helper.m_BeforeOpenDelegate = Handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Does nothing when the list is null, meaning nothing has been added since the last
		/// release. A handler that matches no helper is also ignored.
		/// </summary>
		public void  remove_BeforeOpen(__RaisersEdgeRecord_BeforeOpenEventHandler Handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers!= null)
				{
					// count is taken before RemoveAt, and the loop breaks right after it, so the
					// list is never indexed past its new end. Example: with helpers [A, B] and
					// Handler matching B, count is 2, B is removed and unadvised, and the
					// connection point stays. With only B, count is 1 and it is released.
					int count = m_aEventSinkHelpers.Count;
					for (int index = 0; index < count; index = index + 1)
					{
						__RaisersEdgeRecord_SinkHelper helper = (__RaisersEdgeRecord_SinkHelper) (m_aEventSinkHelpers[index]);
						if ((helper.m_BeforeOpenDelegate != null) && (helper.m_BeforeOpenDelegate.Equals(Handler)))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							// count covers helpers for all six events, so the connection point is
							// released only when the last subscription of any kind is removed.
							// Nulling both fields makes the next add call Init again.
							if (count == 1)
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
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as add_BeforeOpen. Which delegate field gets filled decides which of the six
		/// sink methods reaches this handler.
		/// </summary>
		public void  add_BeforeSave(__RaisersEdgeRecord_BeforeSaveEventHandler Handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();
				int cookie = 0;
				__RaisersEdgeRecord_SinkHelper helper = new __RaisersEdgeRecord_SinkHelper();
				m_ConnectionPoint.Advise(helper,out cookie);
				helper.m_dwCookie = cookie;
				helper.m_BeforeSaveDelegate = Handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Compares only m_BeforeSaveDelegate, so helpers for other events are skipped even though
		/// all share one list.
		/// </summary>
		public void  remove_BeforeSave(__RaisersEdgeRecord_BeforeSaveEventHandler Handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers!= null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int index = 0; index < count; index = index + 1)
					{
						__RaisersEdgeRecord_SinkHelper helper = (__RaisersEdgeRecord_SinkHelper) (m_aEventSinkHelpers[index]);
						if ((helper.m_BeforeSaveDelegate != null) && (helper.m_BeforeSaveDelegate.Equals(Handler)))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							if (count == 1)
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
			finally
			{
				Monitor.Exit(this);
			}
		}
					
		/// <summary>
		/// Same pattern, filling m_AfterSaveDelegate.
		/// </summary>
		public void  add_AfterSave(__RaisersEdgeRecord_AfterSaveEventHandler Handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();
				int cookie = 0;
				__RaisersEdgeRecord_SinkHelper helper = new __RaisersEdgeRecord_SinkHelper();
				m_ConnectionPoint.Advise(helper,out cookie);
				helper.m_dwCookie = cookie;
				helper.m_AfterSaveDelegate = Handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		
		public void  remove_AfterSave(__RaisersEdgeRecord_AfterSaveEventHandler Handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers!= null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int index = 0; index < count; index = index + 1)
					{
						__RaisersEdgeRecord_SinkHelper helper = (__RaisersEdgeRecord_SinkHelper) (m_aEventSinkHelpers[index]);
						if ((helper.m_AfterSaveDelegate != null) && (helper.m_AfterSaveDelegate.Equals(Handler)))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							if (count == 1)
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
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same pattern, filling m_BeforeDeleteDelegate.
		/// </summary>
		public void  add_BeforeDelete(__RaisersEdgeRecord_BeforeDeleteEventHandler Handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();
				int cookie = 0;
				__RaisersEdgeRecord_SinkHelper helper = new __RaisersEdgeRecord_SinkHelper();
				m_ConnectionPoint.Advise(helper,out cookie);
				helper.m_dwCookie = cookie;
				helper.m_BeforeDeleteDelegate = Handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		
		public void  remove_BeforeDelete(__RaisersEdgeRecord_BeforeDeleteEventHandler Handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers!= null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int index = 0; index < count; index = index + 1)
					{
						__RaisersEdgeRecord_SinkHelper helper = (__RaisersEdgeRecord_SinkHelper) (m_aEventSinkHelpers[index]);
						if ((helper.m_BeforeDeleteDelegate != null) && (helper.m_BeforeDeleteDelegate.Equals(Handler)))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							if (count == 1)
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
			finally
			{
				Monitor.Exit(this);
			}
		}
					
		/// <summary>
		/// Same pattern, filling m_CloseRecordDelegate.
		/// </summary>
		public void  add_CloseRecord(__RaisersEdgeRecord_CloseRecordEventHandler Handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();
				int cookie = 0;
				__RaisersEdgeRecord_SinkHelper helper = new __RaisersEdgeRecord_SinkHelper();
				m_ConnectionPoint.Advise(helper,out cookie);
				helper.m_dwCookie = cookie;
				helper.m_CloseRecordDelegate = Handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Removes only the first matching helper, so a handler added twice needs two calls to
		/// stop.
		/// </summary>
		public void  remove_CloseRecord(__RaisersEdgeRecord_CloseRecordEventHandler Handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers!= null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int index = 0; index < count; index = index + 1)
					{
						__RaisersEdgeRecord_SinkHelper helper = (__RaisersEdgeRecord_SinkHelper) (m_aEventSinkHelpers[index]);
						if ((helper.m_CloseRecordDelegate != null) && (helper.m_CloseRecordDelegate.Equals(Handler)))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							if (count == 1)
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
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same pattern, filling m_AfterDeleteDelegate.
		/// </summary>
		public void  add_AfterDelete(__RaisersEdgeRecord_AfterDeleteEventHandler Handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();
				int cookie = 0;
				__RaisersEdgeRecord_SinkHelper helper = new __RaisersEdgeRecord_SinkHelper();
				m_ConnectionPoint.Advise(helper,out cookie);
				helper.m_dwCookie = cookie;
				helper.m_AfterDeleteDelegate = Handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		
		/// <summary>
		/// Same search-and-release steps as the other remove methods, keyed on
		/// m_AfterDeleteDelegate.
		/// </summary>
		public void  remove_AfterDelete(__RaisersEdgeRecord_AfterDeleteEventHandler Handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers!= null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int index = 0; index < count; index = index + 1)
					{
						__RaisersEdgeRecord_SinkHelper helper = (__RaisersEdgeRecord_SinkHelper) (m_aEventSinkHelpers[index]);
						if ((helper.m_AfterDeleteDelegate != null) && (helper.m_AfterDeleteDelegate.Equals(Handler)))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							if (count == 1)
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
			finally
			{
				Monitor.Exit(this);
			}
		}
		#endregion

		#region Constructors and Destructors 

		/// <summary>
		/// The cast throws InvalidCastException if the object is not a connection point container.
		/// Nothing is looked up until the first add.
		/// </summary>
		public __RaisersEdgeRecord_EventProvider (object pIndConstitFrm)
		{
			m_ConnectionPointContainer = (IConnectionPointContainer)pIndConstitFrm;
		}
		
		// Call Finalize to dispose the class
		public void Dispose()
		{
			// Invokes Object.Finalize by reflection, which dispatches to the finalizer declared
			// below. It then suppresses finalization so that cleanup is not repeated on
			// collection.
			typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
			GC.SuppressFinalize(this);
		}
		#endregion

		#region Protected And Internal members 

		/// <summary>
		/// Set only by the constructor; Init asks it for the connection point each time the helper
		/// list is rebuilt.
		/// </summary>
		private IConnectionPointContainer	m_ConnectionPointContainer;
		private System.Collections.ArrayList	m_aEventSinkHelpers;
		private IConnectionPoint				m_ConnectionPoint;
		#endregion
	}
	#endregion
}

namespace Eltelix.PIA.RE7.WELSANOR
{
    /// <summary>
    /// The dispatch interface the sink helpers implement for the COM source. Calls arrive by
    /// DispId, so the numbers, not the method names, pick which handler runs.
    /// </summary>
    [ComImport, Guid("27D87617-0724-11D4-BE1A-00C04F20D2DD"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __RaisersEdgeRecord
    {
        [DispId(1)]
        void BeforeOpen([In, Out, MarshalAs(UnmanagedType.Struct)] ref object iID);
        [DispId(2)]
        void BeforeSave([In, Out, MarshalAs(UnmanagedType.Struct)] ref object iID, [In, Out] ref bool bSuccess);
        [DispId(3)]
        void AfterSave([In, Out, MarshalAs(UnmanagedType.Struct)] ref object iID);
        [DispId(4)]
        void BeforeDelete([In, Out, MarshalAs(UnmanagedType.Struct)] ref object iID, [In, Out] ref bool bSuccess);
        [DispId(5)]
        void CloseRecord();
        [DispId(6)]
        void AfterDelete([In] int iID, [In, MarshalAs(UnmanagedType.BStr)] string bstrIndDefSets);
    }

    /// <summary>
    /// ComEventInterface pairs the source interface with the provider class, which the runtime
    /// creates when .NET code subscribes through these add_ and remove_ methods.
    /// </summary>
    [ComVisible(false), ComEventInterface(typeof(__RaisersEdgeRecord), typeof(__RaisersEdgeRecord_EventProvider)), TypeLibType((short)16)]
    public interface __RaisersEdgeRecord_Event
    {
        void add_BeforeOpen(__RaisersEdgeRecord_BeforeOpenEventHandler handler);
        void remove_BeforeOpen(__RaisersEdgeRecord_BeforeOpenEventHandler handler);
        void add_BeforeSave(__RaisersEdgeRecord_BeforeSaveEventHandler handler);
        void remove_BeforeSave(__RaisersEdgeRecord_BeforeSaveEventHandler handler);
        void add_AfterSave(__RaisersEdgeRecord_AfterSaveEventHandler handler);
        void remove_AfterSave(__RaisersEdgeRecord_AfterSaveEventHandler handler);
        void add_BeforeDelete(__RaisersEdgeRecord_BeforeDeleteEventHandler handler);
        void remove_BeforeDelete(__RaisersEdgeRecord_BeforeDeleteEventHandler handler);
        void add_CloseRecord(__RaisersEdgeRecord_CloseRecordEventHandler handler);
        void remove_CloseRecord(__RaisersEdgeRecord_CloseRecordEventHandler handler);
        void add_AfterDelete(__RaisersEdgeRecord_AfterDeleteEventHandler handler);
        void remove_AfterDelete(__RaisersEdgeRecord_AfterDeleteEventHandler handler);
    }

    /// <summary>
    /// Each delegate matches its __RaisersEdgeRecord method, ref parameters included, so sink
    /// helpers forward arguments unchanged.
    /// </summary>
    [ComVisible(false)]
    public delegate void __RaisersEdgeRecord_BeforeOpenEventHandler(ref object iID);
    [ComVisible(false)]
    public delegate void __RaisersEdgeRecord_BeforeSaveEventHandler(ref object iID, ref bool bSuccess);
    [ComVisible(false)]
    public delegate void __RaisersEdgeRecord_AfterSaveEventHandler(ref object iID);
    [ComVisible(false)]
    public delegate void __RaisersEdgeRecord_BeforeDeleteEventHandler(ref object iID, ref bool bSuccess);
    [ComVisible(false)]
    public delegate void __RaisersEdgeRecord_CloseRecordEventHandler();
    [ComVisible(false)]
    public delegate void __RaisersEdgeRecord_AfterDeleteEventHandler(int iID, string bstrIndDefSets);

    internal sealed partial class __RaisersEdgeRecord_EventProvider
    {
        ~__RaisersEdgeRecord_EventProvider()
        {
            // Passes the connection point and helper list by reference, plus a lambda that reads
            // each helper's m_dwCookie. This lets a shared release routine work without knowing
            // the helper type.
            EventProviderRelease.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, helper => ((__RaisersEdgeRecord_SinkHelper)helper).m_dwCookie);
        }
    }
}
