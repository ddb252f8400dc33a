namespace Eltelix.PIA.RE7.WELSANOR
{
	using System;
	using System.Runtime.InteropServices;
	using System.Runtime.InteropServices.ComTypes;
	using System.Collections;

	/// <summary>
	///  __COrgToOrgForm_EventProvider implements a strongly-typed Connection
	///  Point interface that accepts requests from event sinks implementing
	///  the source interface __COrgToOrgForm_Event (SRC_ITF).  When events are raised
	///  by the COM server, the Connection Point will call the event sinks
	///  registered through this interface.
	/// </summary>
	internal sealed partial class __COrgToOrgForm_EventProvider : __COrgToOrgForm_Event, IDisposable
	{
		/// <summary>
		/// Container the connection point is looked up from. The constructor sets it, and the code
		/// here never replaces it.
		/// </summary>
		IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds one sink helper per successful add call, each with one delegate and its Advise
		/// cookie. It is null before the first add and again after the last helper is removed.
		/// </summary>
		ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null means no connection point is held. Every add checks this and calls Init, so it also
		/// serves as the "not yet set up" flag.
		/// </summary>
		IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Only the add methods call this, and always under the provider lock. If
		/// FindConnectionPoint throws, m_ConnectionPoint stays null and the next add tries again.
		/// </summary>
		private void Init()
		{
			IConnectionPoint tmpConnectionPoint = null;

			/// <summary>
			///  Retrieve the IConnectionPoint corresponding to the ISRC_ITF source
			///  interface.
			/// </summary>
			Guid tmpGUID = new Guid(new byte[] { 110, 80, 204, 7, 21, 77, 212, 17, 128, 181, 0, 176, 208, 17, 155, 28 });
			{
				// The container throws a COMException if it does not expose a connection point for
				// this source interface.
				this.m_ConnectionPointContainer.FindConnectionPoint(ref tmpGUID, out tmpConnectionPoint);
			}
			m_ConnectionPoint = tmpConnectionPoint;

			/// <summary>
			///  Create ArrayList for the __COrgToOrgForm_SinkHelper objects
			/// </summary>
			m_aEventSinkHelpers = new ArrayList();

		}
		/// <summary>
		///  Creates __COrgToOrgForm_SinkHelper and registers for COM server events
		///  using the __COrgToOrgForm_Event (SRC_ITF).
		/// </summary>
		public void add_AddCreatedConstituent(__COrgToOrgForm_AddCreatedConstituentEventHandler handler)
		{
			// Locking on this makes add and remove calls exclusive of each other. That keeps the
			// helper list, the connection point and the count test in remove consistent.
			lock(this)
			{
				if (m_ConnectionPoint == null)
					this.Init();

				
				// Each handler gets its own helper and its own connection, so it can be unadvised
				// alone by its cookie. Adding the same delegate twice makes two connections, and
				// each remove call drops only one of them.
				__COrgToOrgForm_SinkHelper h = new __COrgToOrgForm_SinkHelper();
				int cookie = 0;
				// Advise runs before the helper enters the list, so if it throws, the list is left
				// unchanged.
				m_ConnectionPoint.Advise(h, out cookie);
				// Unadvise accepts only this cookie, so it has to stay with the helper.
				h.m_dwCookie = cookie;
				// The delegate is set after Advise. An event raised in between finds a null slot,
				// and the helper ignores it.
				h.m_AddCreatedConstituentDelegate  = handler;
				this.m_aEventSinkHelpers.Add(h);
			} // end lock
		}
		/// <summary>
		///  Removes registration for events for the __COrgToOrgForm_Event (SRC_ITF)
		///  corresponding to the passed delegate.  Also will free up the associated connection point.
		/// </summary>
		public void remove_AddCreatedConstituent(__COrgToOrgForm_AddCreatedConstituentEventHandler handler)
		{
			lock(this)
			{
			int hIndex = 0;
			// A null list means nothing is registered: either nothing was ever added or the last
			// helper was already removed. There is nothing to unadvise.
			if (null == m_aEventSinkHelpers)
				return;
			// The count is read once. It stays valid because the loop breaks right after its only
			// RemoveAt.
			int numHelpers = m_aEventSinkHelpers.Count;
			/// <summary>
			///  Walk the stored helpers until we find a delegate that matches the input one.
			/// </summary>
			while (hIndex < numHelpers)
			{
				__COrgToOrgForm_SinkHelper h = (__COrgToOrgForm_SinkHelper) m_aEventSinkHelpers[hIndex];
				// Helpers registered for other events of this interface leave this slot null and
				// are skipped.
				if 	(null != h.m_AddCreatedConstituentDelegate)
				{
					// This uses delegate equality, meaning the same target and method. If no
					// helper matches, or the handler is null, nothing changes.
					if (h.m_AddCreatedConstituentDelegate .Equals(handler)) 
					{
						/// <summary>
						///  We found the helper used to register the delegate for events.  Now remove it from the
						///  list of helpers.
						/// </summary>
						m_aEventSinkHelpers.RemoveAt(hIndex);
						// The cookie tells the server which of its connections to drop.
						m_ConnectionPoint.Unadvise(h.m_dwCookie);
						// numHelpers is the count before removal, so 1 means the list is now
						// empty. The connection point is released and both fields are nulled, so
						// the next add goes through Init again.
						if (numHelpers == 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						// Only the first matching helper is removed, so duplicates need one remove
						// call each.
						break;
					}
				} // end if
				hIndex += 1;
			} // end while
			} // end lock
		}
		/// <summary>
		///  Creates __COrgToOrgForm_SinkHelper and registers for COM server events
		///  using the __COrgToOrgForm_Event (SRC_ITF).
		/// </summary>
		public void add_RemoveCreatedConstituent(__COrgToOrgForm_RemoveCreatedConstituentEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					this.Init();

				
				// Same rule as the other add methods: one new helper and one connection per
				// handler.
				__COrgToOrgForm_SinkHelper h = new __COrgToOrgForm_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(h, out cookie);
				h.m_dwCookie = cookie;
				h.m_RemoveCreatedConstituentDelegate  = handler;
				this.m_aEventSinkHelpers.Add(h);
			} // end lock
		}
		/// <summary>
		///  Removes registration for events for the __COrgToOrgForm_Event (SRC_ITF)
		///  corresponding to the passed delegate.  Also will free up the associated connection point.
		/// </summary>
		public void remove_RemoveCreatedConstituent(__COrgToOrgForm_RemoveCreatedConstituentEventHandler handler)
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
				__COrgToOrgForm_SinkHelper h = (__COrgToOrgForm_SinkHelper) m_aEventSinkHelpers[hIndex];
				if 	(null != h.m_RemoveCreatedConstituentDelegate)
				{
					// Only helpers whose RemoveCreatedConstituent slot equals the handler are
					// removed.
					if (h.m_RemoveCreatedConstituentDelegate .Equals(handler)) 
					{
						/// <summary>
						///  We found the helper used to register the delegate for events.  Now remove it from the
						///  list of helpers.
						/// </summary>
						m_aEventSinkHelpers.RemoveAt(hIndex);
						m_ConnectionPoint.Unadvise(h.m_dwCookie);
						// Removing the last helper of any event type releases the shared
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
		///  Creates __COrgToOrgForm_SinkHelper and registers for COM server events
		///  using the __COrgToOrgForm_Event (SRC_ITF).
		/// </summary>
		public void add_AddDeletedConstituent(__COrgToOrgForm_AddDeletedConstituentEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					this.Init();

				
				// One helper and connection per handler, as with the other events.
				__COrgToOrgForm_SinkHelper h = new __COrgToOrgForm_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(h, out cookie);
				h.m_dwCookie = cookie;
				h.m_AddDeletedConstituentDelegate  = handler;
				this.m_aEventSinkHelpers.Add(h);
			} // end lock
		}
		/// <summary>
		///  Removes registration for events for the __COrgToOrgForm_Event (SRC_ITF)
		///  corresponding to the passed delegate.  Also will free up the associated connection point.
		/// </summary>
		public void remove_AddDeletedConstituent(__COrgToOrgForm_AddDeletedConstituentEventHandler handler)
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
				__COrgToOrgForm_SinkHelper h = (__COrgToOrgForm_SinkHelper) m_aEventSinkHelpers[hIndex];
				if 	(null != h.m_AddDeletedConstituentDelegate)
				{
					if (h.m_AddDeletedConstituentDelegate .Equals(handler)) 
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
		///  Creates __COrgToOrgForm_SinkHelper and registers for COM server events
		///  using the __COrgToOrgForm_Event (SRC_ITF).
		/// </summary>
		public void add_RemoveDeletedConstituent(__COrgToOrgForm_RemoveDeletedConstituentEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					this.Init();

				
				// Handlers for this event follow the same one-connection-per-add rule.
				__COrgToOrgForm_SinkHelper h = new __COrgToOrgForm_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(h, out cookie);
				h.m_dwCookie = cookie;
				h.m_RemoveDeletedConstituentDelegate  = handler;
				this.m_aEventSinkHelpers.Add(h);
			} // end lock
		}
		/// <summary>
		///  Removes registration for events for the __COrgToOrgForm_Event (SRC_ITF)
		///  corresponding to the passed delegate.  Also will free up the associated connection point.
		/// </summary>
		public void remove_RemoveDeletedConstituent(__COrgToOrgForm_RemoveDeletedConstituentEventHandler handler)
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
				__COrgToOrgForm_SinkHelper h = (__COrgToOrgForm_SinkHelper) m_aEventSinkHelpers[hIndex];
				if 	(null != h.m_RemoveDeletedConstituentDelegate)
				{
					if (h.m_RemoveDeletedConstituentDelegate .Equals(handler)) 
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
		///  Creates __COrgToOrgForm_SinkHelper and registers for COM server events
		///  using the __COrgToOrgForm_Event (SRC_ITF).
		/// </summary>
		public void add_RelationFormSaved(__COrgToOrgForm_RelationFormSavedEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					this.Init();

				
				// A separate connection per RelationFormSaved handler.
				__COrgToOrgForm_SinkHelper h = new __COrgToOrgForm_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(h, out cookie);
				h.m_dwCookie = cookie;
				h.m_RelationFormSavedDelegate  = handler;
				this.m_aEventSinkHelpers.Add(h);
			} // end lock
		}
		/// <summary>
		///  Removes registration for events for the __COrgToOrgForm_Event (SRC_ITF)
		///  corresponding to the passed delegate.  Also will free up the associated connection point.
		/// </summary>
		public void remove_RelationFormSaved(__COrgToOrgForm_RelationFormSavedEventHandler handler)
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
				__COrgToOrgForm_SinkHelper h = (__COrgToOrgForm_SinkHelper) m_aEventSinkHelpers[hIndex];
				if 	(null != h.m_RelationFormSavedDelegate)
				{
					if (h.m_RelationFormSavedDelegate .Equals(handler)) 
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
		/// connection point is looked up here; that waits for the first add.
		/// </summary>
		public __COrgToOrgForm_EventProvider(object CPCObj)
		{
			m_ConnectionPointContainer = (IConnectionPointContainer) CPCObj;
		}

		/// <summary>
		/// Calls Finalize directly, then SuppressFinalize stops the garbage collector from calling
		/// it a second time for this object.
		/// </summary>
		public void Dispose()
		{
			typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
			GC.SuppressFinalize(this);
		}

	}
}
