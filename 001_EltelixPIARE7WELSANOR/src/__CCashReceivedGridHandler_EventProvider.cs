namespace Eltelix.PIA.RE7.WELSANOR
{
	using System;
	using System.Runtime.InteropServices;
	using System.Runtime.InteropServices.ComTypes;
	using System.Collections;

	/// <summary>
	///  __CCashReceivedGridHandler_EventProvider implements a strongly-typed Connection
	///  Point interface that accepts requests from event sinks implementing
	///  the source interface __CCashReceivedGridHandler_Event (SRC_ITF).  When events are raised
	///  by the COM server, the Connection Point will call the event sinks
	///  registered through this interface.
	/// </summary>
	internal sealed partial class __CCashReceivedGridHandler_EventProvider : __CCashReceivedGridHandler_Event, IDisposable
	{
		/// <summary>
		/// Container the connection point is found in. It is set once by the constructor.
		/// </summary>
		IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// One helper per add call. It is null before the first add and after the last remove.
		/// </summary>
		ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null means not set up, and the next add calls Init.
		/// </summary>
		IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Called only under the lock, from an add method. If the lookup throws, the connection
		/// point stays null and a later add retries.
		/// </summary>
		private void Init()
		{
			IConnectionPoint tmpConnectionPoint = null;

			/// <summary>
			///  Retrieve the IConnectionPoint corresponding to the ISRC_ITF source
			///  interface.
			/// </summary>
			Guid tmpGUID = new Guid(new byte[] { 39, 173, 187, 227, 202, 77, 67, 72, 155, 222, 140, 124, 119, 254, 212, 148 });
			{
				// Throws a COMException if the container has no connection point for this source
				// interface.
				this.m_ConnectionPointContainer.FindConnectionPoint(ref tmpGUID, out tmpConnectionPoint);
			}
			m_ConnectionPoint = tmpConnectionPoint;

			/// <summary>
			///  Create ArrayList for the __CCashReceivedGridHandler_SinkHelper objects
			/// </summary>
			m_aEventSinkHelpers = new ArrayList();

		}
		/// <summary>
		///  Creates __CCashReceivedGridHandler_SinkHelper and registers for COM server events
		///  using the __CCashReceivedGridHandler_Event (SRC_ITF).
		/// </summary>
		public void add_NewStatusMessage(__CCashReceivedGridHandler_NewStatusMessageEventHandler handler)
		{
			// Serializes adds and removes on the shared list and connection point.
			lock(this)
			{
				if (m_ConnectionPoint == null)
					this.Init();

				
				// Each handler gets its own helper and connection. Adding a delegate twice needs
				// two removes.
				__CCashReceivedGridHandler_SinkHelper h = new __CCashReceivedGridHandler_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(h, out cookie);
				// This cookie is the key Unadvise needs.
				h.m_dwCookie = cookie;
				h.m_NewStatusMessageDelegate  = handler;
				this.m_aEventSinkHelpers.Add(h);
			} // end lock
		}
		/// <summary>
		///  Removes registration for events for the __CCashReceivedGridHandler_Event (SRC_ITF)
		///  corresponding to the passed delegate.  Also will free up the associated connection point.
		/// </summary>
		public void remove_NewStatusMessage(__CCashReceivedGridHandler_NewStatusMessageEventHandler handler)
		{
			lock(this)
			{
			int hIndex = 0;
			// Nothing is registered, so there is nothing to unadvise.
			if (null == m_aEventSinkHelpers)
				return;
			// Read once. It stays correct because the loop breaks straight after RemoveAt.
			int numHelpers = m_aEventSinkHelpers.Count;
			/// <summary>
			///  Walk the stored helpers until we find a delegate that matches the input one.
			/// </summary>
			while (hIndex < numHelpers)
			{
				__CCashReceivedGridHandler_SinkHelper h = (__CCashReceivedGridHandler_SinkHelper) m_aEventSinkHelpers[hIndex];
				if 	(null != h.m_NewStatusMessageDelegate)
				{
					// Delegate equality. An unmatched or null handler leaves everything unchanged.
					if (h.m_NewStatusMessageDelegate .Equals(handler)) 
					{
						/// <summary>
						///  We found the helper used to register the delegate for events.  Now remove it from the
						///  list of helpers.
						/// </summary>
						m_aEventSinkHelpers.RemoveAt(hIndex);
						m_ConnectionPoint.Unadvise(h.m_dwCookie);
						// A count of 1 before removal means the list is now empty. The connection
						// point is released and the fields are reset, so the next add runs Init
						// again.
						if (numHelpers == 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				} // end if
				hIndex += 1;
			} // end while
			} // end lock
		}
		/// <summary>
		///  Creates __CCashReceivedGridHandler_SinkHelper and registers for COM server events
		///  using the __CCashReceivedGridHandler_Event (SRC_ITF).
		/// </summary>
		public void add_SaveConstituent(__CCashReceivedGridHandler_SaveConstituentEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					this.Init();

				
				// One helper and connection per SaveConstituent handler.
				__CCashReceivedGridHandler_SinkHelper h = new __CCashReceivedGridHandler_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(h, out cookie);
				h.m_dwCookie = cookie;
				h.m_SaveConstituentDelegate  = handler;
				this.m_aEventSinkHelpers.Add(h);
			} // end lock
		}
		/// <summary>
		///  Removes registration for events for the __CCashReceivedGridHandler_Event (SRC_ITF)
		///  corresponding to the passed delegate.  Also will free up the associated connection point.
		/// </summary>
		public void remove_SaveConstituent(__CCashReceivedGridHandler_SaveConstituentEventHandler handler)
		{
			lock(this)
			{
			int hIndex = 0;
			if (null == m_aEventSinkHelpers)
				return;
			int numHelpers = m_aEventSinkHelpers.Count;
			/// <summary>
			///  Walk the stored helpers until we find a delegate that matches the input one.
			/// </summary>
			while (hIndex < numHelpers)
			{
				__CCashReceivedGridHandler_SinkHelper h = (__CCashReceivedGridHandler_SinkHelper) m_aEventSinkHelpers[hIndex];
				if 	(null != h.m_SaveConstituentDelegate)
				{
					if (h.m_SaveConstituentDelegate .Equals(handler)) 
					{
						/// <summary>
						///  We found the helper used to register the delegate for events.  Now remove it from the
						///  list of helpers.
						/// </summary>
						m_aEventSinkHelpers.RemoveAt(hIndex);
						m_ConnectionPoint.Unadvise(h.m_dwCookie);
						if (numHelpers == 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				} // end if
				hIndex += 1;
			} // end while
			} // end lock
		}

		/// <summary>
		/// Throws InvalidCastException if CPCObj does not implement IConnectionPointContainer. No
		/// lookup happens until the first add.
		/// </summary>
		public __CCashReceivedGridHandler_EventProvider(object CPCObj)
		{
			m_ConnectionPointContainer = (IConnectionPointContainer) CPCObj;
		}

		/// <summary>
		/// Calls Finalize directly, then suppresses the garbage collector's own call to it.
		/// </summary>
		public void Dispose()
		{
			typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
			GC.SuppressFinalize(this);
		}

	}
}
