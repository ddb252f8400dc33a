namespace Eltelix.PIA.RE7.WELSANOR
{
	using System;
	using System.Runtime.InteropServices;
	using System.Runtime.InteropServices.ComTypes;
	using System.Collections;

	/// <summary>
	///  __CMembershipTransaction_EventProvider implements a strongly-typed Connection
	///  Point interface that accepts requests from event sinks implementing
	///  the source interface __CMembershipTransaction_Event (SRC_ITF).  When events are raised
	///  by the COM server, the Connection Point will call the event sinks
	///  registered through this interface.
	/// </summary>
	internal sealed partial class __CMembershipTransaction_EventProvider : __CMembershipTransaction_Event, IDisposable
	{
		/// <summary>
		/// Container the connection point is found in. It is set only by the constructor.
		/// </summary>
		IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// One entry per add call. It is null before the first add and after the last remove.
		/// </summary>
		ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null means no connection point is held, which makes the next add run Init.
		/// </summary>
		IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Runs only under the lock, from an add method. A failed lookup leaves the connection
		/// point null so the next add retries.
		/// </summary>
		private void Init()
		{
			IConnectionPoint tmpConnectionPoint = null;

			/// <summary>
			///  Retrieve the IConnectionPoint corresponding to the ISRC_ITF source
			///  interface.
			/// </summary>
			Guid tmpGUID = new Guid(new byte[] { 16, 151, 100, 46, 156, 75, 212, 17, 128, 181, 0, 176, 208, 17, 155, 28 });
			{
				// Throws a COMException when the container has no connection point for this source
				// interface.
				this.m_ConnectionPointContainer.FindConnectionPoint(ref tmpGUID, out tmpConnectionPoint);
			}
			m_ConnectionPoint = tmpConnectionPoint;

			/// <summary>
			///  Create ArrayList for the __CMembershipTransaction_SinkHelper objects
			/// </summary>
			m_aEventSinkHelpers = new ArrayList();

		}
		/// <summary>
		///  Creates __CMembershipTransaction_SinkHelper and registers for COM server events
		///  using the __CMembershipTransaction_Event (SRC_ITF).
		/// </summary>
		public void add_PromptToAddGift(__CMembershipTransaction_PromptToAddGiftEventHandler handler)
		{
			// The lock keeps adds and removes from interleaving on the list and the connection
			// point.
			lock(this)
			{
				if (m_ConnectionPoint == null)
					this.Init();

				
				// Each handler gets a separate helper and connection. Adding the same delegate
				// twice needs two removes.
				__CMembershipTransaction_SinkHelper h = new __CMembershipTransaction_SinkHelper();
				int cookie = 0;
				// Advise comes before the helper is stored, so a failed Advise leaves the list as
				// it was.
				m_ConnectionPoint.Advise(h, out cookie);
				// Unadvise needs this cookie later.
				h.m_dwCookie = cookie;
				// Until this assignment, events reaching the helper find a null delegate and are
				// ignored.
				h.m_PromptToAddGiftDelegate  = handler;
				this.m_aEventSinkHelpers.Add(h);
			} // end lock
		}
		/// <summary>
		///  Removes registration for events for the __CMembershipTransaction_Event (SRC_ITF)
		///  corresponding to the passed delegate.  Also will free up the associated connection point.
		/// </summary>
		public void remove_PromptToAddGift(__CMembershipTransaction_PromptToAddGiftEventHandler handler)
		{
			lock(this)
			{
			int hIndex = 0;
			// Nothing has been registered, or everything has already been removed.
			if (null == m_aEventSinkHelpers)
				return;
			// Read once. This is safe because the loop stops right after removing an entry.
			int numHelpers = m_aEventSinkHelpers.Count;
			/// <summary>
			///  Walk the stored helpers until we find a delegate that matches the input one.
			/// </summary>
			while (hIndex < numHelpers)
			{
				__CMembershipTransaction_SinkHelper h = (__CMembershipTransaction_SinkHelper) m_aEventSinkHelpers[hIndex];
				// Helpers created for other events have this slot null.
				if 	(null != h.m_PromptToAddGiftDelegate)
				{
					// Delegate equality: same target and method. With no match, or a null handler,
					// nothing changes.
					if (h.m_PromptToAddGiftDelegate .Equals(handler)) 
					{
						/// <summary>
						///  We found the helper used to register the delegate for events.  Now remove it from the
						///  list of helpers.
						/// </summary>
						m_aEventSinkHelpers.RemoveAt(hIndex);
						m_ConnectionPoint.Unadvise(h.m_dwCookie);
						// A count of 1 before removal means the list is now empty. The connection
						// point is released and both fields are reset, so the next add starts over
						// with Init.
						if (numHelpers == 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						// Only the first match is removed.
						break;
					}
				} // end if
				hIndex += 1;
			} // end while
			} // end lock
		}
		/// <summary>
		///  Creates __CMembershipTransaction_SinkHelper and registers for COM server events
		///  using the __CMembershipTransaction_Event (SRC_ITF).
		/// </summary>
		public void add_PromptToAddSoftCredit(__CMembershipTransaction_PromptToAddSoftCreditEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					this.Init();

				
				// One helper and connection per PromptToAddSoftCredit handler.
				__CMembershipTransaction_SinkHelper h = new __CMembershipTransaction_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(h, out cookie);
				h.m_dwCookie = cookie;
				h.m_PromptToAddSoftCreditDelegate  = handler;
				this.m_aEventSinkHelpers.Add(h);
			} // end lock
		}
		/// <summary>
		///  Removes registration for events for the __CMembershipTransaction_Event (SRC_ITF)
		///  corresponding to the passed delegate.  Also will free up the associated connection point.
		/// </summary>
		public void remove_PromptToAddSoftCredit(__CMembershipTransaction_PromptToAddSoftCreditEventHandler handler)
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
				__CMembershipTransaction_SinkHelper h = (__CMembershipTransaction_SinkHelper) m_aEventSinkHelpers[hIndex];
				if 	(null != h.m_PromptToAddSoftCreditDelegate)
				{
					if (h.m_PromptToAddSoftCreditDelegate .Equals(handler)) 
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
		///  Creates __CMembershipTransaction_SinkHelper and registers for COM server events
		///  using the __CMembershipTransaction_Event (SRC_ITF).
		/// </summary>
		public void add_DisplayMessage(__CMembershipTransaction_DisplayMessageEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					this.Init();

				
				// One helper and connection per DisplayMessage handler.
				__CMembershipTransaction_SinkHelper h = new __CMembershipTransaction_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(h, out cookie);
				h.m_dwCookie = cookie;
				h.m_DisplayMessageDelegate  = handler;
				this.m_aEventSinkHelpers.Add(h);
			} // end lock
		}
		/// <summary>
		///  Removes registration for events for the __CMembershipTransaction_Event (SRC_ITF)
		///  corresponding to the passed delegate.  Also will free up the associated connection point.
		/// </summary>
		public void remove_DisplayMessage(__CMembershipTransaction_DisplayMessageEventHandler handler)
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
				__CMembershipTransaction_SinkHelper h = (__CMembershipTransaction_SinkHelper) m_aEventSinkHelpers[hIndex];
				if 	(null != h.m_DisplayMessageDelegate)
				{
					if (h.m_DisplayMessageDelegate .Equals(handler)) 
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
		///  Creates __CMembershipTransaction_SinkHelper and registers for COM server events
		///  using the __CMembershipTransaction_Event (SRC_ITF).
		/// </summary>
		public void add_ShowGiftForm(__CMembershipTransaction_ShowGiftFormEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					this.Init();

				
				// One helper and connection per ShowGiftForm handler.
				__CMembershipTransaction_SinkHelper h = new __CMembershipTransaction_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(h, out cookie);
				h.m_dwCookie = cookie;
				h.m_ShowGiftFormDelegate  = handler;
				this.m_aEventSinkHelpers.Add(h);
			} // end lock
		}
		/// <summary>
		///  Removes registration for events for the __CMembershipTransaction_Event (SRC_ITF)
		///  corresponding to the passed delegate.  Also will free up the associated connection point.
		/// </summary>
		public void remove_ShowGiftForm(__CMembershipTransaction_ShowGiftFormEventHandler handler)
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
				__CMembershipTransaction_SinkHelper h = (__CMembershipTransaction_SinkHelper) m_aEventSinkHelpers[hIndex];
				if 	(null != h.m_ShowGiftFormDelegate)
				{
					if (h.m_ShowGiftFormDelegate .Equals(handler)) 
					{
						/// <summary>
						///  We found the helper used to register the delegate for events.  Now remove it from the
						///  list of helpers.
						/// </summary>
						m_aEventSinkHelpers.RemoveAt(hIndex);
						m_ConnectionPoint.Unadvise(h.m_dwCookie);
						// Emptying the list through any event's remove method releases the shared
						// connection point.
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
		/// Throws InvalidCastException if CPCObj is not an IConnectionPointContainer. The lookup is
		/// deferred to the first add.
		/// </summary>
		public __CMembershipTransaction_EventProvider(object CPCObj)
		{
			m_ConnectionPointContainer = (IConnectionPointContainer) CPCObj;
		}

		/// <summary>
		/// Calls Finalize directly, then SuppressFinalize keeps the garbage collector from running
		/// it again.
		/// </summary>
		public void Dispose()
		{
			typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
			GC.SuppressFinalize(this);
		}

	}
}
