/*
 * Subscribes .NET handlers to five outgoing COM events: AddCreatedConstituent,
 * RemoveCreatedConstituent, AddDeletedConstituent, RemoveDeletedConstituent and RelationFormSaved.
 * Each add_ method lazily finds the connection point, advises a new __COrgToIndForm_SinkHelper,
 * fills one of its delegate fields and stores it in a shared list. Each remove_ method unadvises
 * the first helper whose matching field equals the handler. When the last helper of any kind goes,
 * both fields are nulled so a later add starts from Init again. A lock on the provider instance
 * orders all of these calls.
 */
using System;
using System.Collections;
using System.Threading;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace Eltelix.PIA.RE7.WELSANOR
{
	/// <summary>
	/// Provides the connection point functionality for component classes that implement outgoing interfaces 
	/// </summary>
	internal sealed partial class __COrgToIndForm_EventProvider: __COrgToIndForm_Event,IDisposable
	{
		#region Methods 
		private void Init()
		{
			IConnectionPoint pThisPoint = null;

			// FindConnectionPoint takes the IID these bytes form. The list is created in the same
			// step, so both fields are set together.
			Guid thisGuid = new Guid(new Byte[]{0x50,0x50,0xCC,0x07,0x15,0x4D,0xD4,0x11,0x80,0xB5,0x00,0xB0,0xD0,0x11,0x9B,0x1C});

			m_ConnectionPointContainer.FindConnectionPoint(ref thisGuid, out pThisPoint);
			m_ConnectionPoint = pThisPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// Init runs only while m_ConnectionPoint is null, that is, on the first add or the first
		/// after a full release. The lock is released in finally even if Advise throws.
		/// </summary>
		public void add_AddCreatedConstituent(__COrgToIndForm_AddCreatedConstituentEventHandler Handler) 
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();
				int cookie = 0;
				__COrgToIndForm_SinkHelper helper = new __COrgToIndForm_SinkHelper();
				// The cookie and delegate are stored after Advise, so a failed Advise leaves the
				// list unchanged. A callback arriving during Advise sees a null delegate and is
				// dropped.
				m_ConnectionPoint.Advise(helper,out cookie);
				helper.m_dwCookie = cookie;
				helper.m_AddCreatedConstituentDelegate = Handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// A null list means there are no subscriptions, and the call returns without effect, as it
		/// does when no helper matches.
		/// </summary>
		public void remove_AddCreatedConstituent(__COrgToIndForm_AddCreatedConstituentEventHandler Handler) 
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers!= null)
				{
					// count is read before RemoveAt and the loop breaks right after it. Example:
					// with three helpers and a match at index 0, the list drops to two and the
					// connection point stays. With one helper, count 1 triggers the release.
					int count = m_aEventSinkHelpers.Count;
					for (int index = 0; index < count; index = index + 1)
					{
						__COrgToIndForm_SinkHelper helper = (__COrgToIndForm_SinkHelper) (m_aEventSinkHelpers[index]);
						if ((helper.m_AddCreatedConstituentDelegate != null) && (helper.m_AddCreatedConstituentDelegate.Equals(Handler)))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							// count spans helpers for all five events, so releasing happens only
							// when the list really becomes empty.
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
		/// Same pattern, filling m_RemoveCreatedConstituentDelegate.
		/// </summary>
		public void add_RemoveCreatedConstituent(__COrgToIndForm_RemoveCreatedConstituentEventHandler Handler) 
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();
				int cookie = 0;
				__COrgToIndForm_SinkHelper helper = new __COrgToIndForm_SinkHelper();
				m_ConnectionPoint.Advise(helper,out cookie);
				helper.m_dwCookie = cookie;
				helper.m_RemoveCreatedConstituentDelegate = Handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Matches on m_RemoveCreatedConstituentDelegate only.
		/// </summary>
		public void remove_RemoveCreatedConstituent(__COrgToIndForm_RemoveCreatedConstituentEventHandler Handler) 
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers!= null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int index = 0; index < count; index = index + 1)
					{
						__COrgToIndForm_SinkHelper helper = (__COrgToIndForm_SinkHelper) (m_aEventSinkHelpers[index]);
						if ((helper.m_RemoveCreatedConstituentDelegate != null) && (helper.m_RemoveCreatedConstituentDelegate.Equals(Handler)))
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
		/// Same pattern, filling m_AddDeletedConstituentDelegate.
		/// </summary>
		public void add_AddDeletedConstituent(__COrgToIndForm_AddDeletedConstituentEventHandler Handler) 
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();
				int cookie = 0;
				__COrgToIndForm_SinkHelper helper = new __COrgToIndForm_SinkHelper();
				m_ConnectionPoint.Advise(helper,out cookie);
				helper.m_dwCookie = cookie;
				helper.m_AddDeletedConstituentDelegate = Handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Matches on m_AddDeletedConstituentDelegate only.
		/// </summary>
		public void remove_AddDeletedConstituent(__COrgToIndForm_AddDeletedConstituentEventHandler Handler) 
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers!= null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int index = 0; index < count; index = index + 1)
					{
						__COrgToIndForm_SinkHelper helper = (__COrgToIndForm_SinkHelper) (m_aEventSinkHelpers[index]);
						if ((helper.m_AddDeletedConstituentDelegate != null) && (helper.m_AddDeletedConstituentDelegate.Equals(Handler)))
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
		/// Same pattern, filling m_RemoveDeletedConstituentDelegate.
		/// </summary>
		public void add_RemoveDeletedConstituent(__COrgToIndForm_RemoveDeletedConstituentEventHandler Handler) 
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();
				int cookie = 0;
				__COrgToIndForm_SinkHelper helper = new __COrgToIndForm_SinkHelper();
				m_ConnectionPoint.Advise(helper,out cookie);
				helper.m_dwCookie = cookie;
				helper.m_RemoveDeletedConstituentDelegate = Handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Matches on m_RemoveDeletedConstituentDelegate only.
		/// </summary>
		public void remove_RemoveDeletedConstituent(__COrgToIndForm_RemoveDeletedConstituentEventHandler Handler) 
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers!= null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int index = 0; index < count; index = index + 1)
					{
						__COrgToIndForm_SinkHelper helper = (__COrgToIndForm_SinkHelper) (m_aEventSinkHelpers[index]);
						if ((helper.m_RemoveDeletedConstituentDelegate != null) && (helper.m_RemoveDeletedConstituentDelegate.Equals(Handler)))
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
		/// Same pattern, filling m_RelationFormSavedDelegate.
		/// </summary>
		public void add_RelationFormSaved(__COrgToIndForm_RelationFormSavedEventHandler Handler) 
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();
				int cookie = 0;
				__COrgToIndForm_SinkHelper helper = new __COrgToIndForm_SinkHelper();
				m_ConnectionPoint.Advise(helper,out cookie);
				helper.m_dwCookie = cookie;
				helper.m_RelationFormSavedDelegate = Handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Matches on m_RelationFormSavedDelegate only; one call removes one subscription.
		/// </summary>
		public void remove_RelationFormSaved(__COrgToIndForm_RelationFormSavedEventHandler Handler) 
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers!= null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int index = 0; index < count; index = index + 1)
					{
						__COrgToIndForm_SinkHelper helper = (__COrgToIndForm_SinkHelper) (m_aEventSinkHelpers[index]);
						if ((helper.m_RelationFormSavedDelegate != null) && (helper.m_RelationFormSavedDelegate.Equals(Handler)))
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
		/// The cast throws InvalidCastException when the object is not a connection point
		/// container. No connection point is requested until the first add.
		/// </summary>
		public __COrgToIndForm_EventProvider (object pIndConstitFrm)
		{
			m_ConnectionPointContainer = (IConnectionPointContainer)pIndConstitFrm;
		}

		// Call Finalize to dispose the class
		public void Dispose()
		{
			// Runs this instance's finalizer through a reflected, virtually dispatched Finalize
			// call, then suppresses finalization so it does not run twice.
			typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
			GC.SuppressFinalize(this);
		}
		#endregion

		#region Protected And Internal members 

		/// <summary>
		/// Fixed by the constructor; the other two fields are rebuilt by Init and cleared together
		/// when the last helper is removed.
		/// </summary>
		private IConnectionPointContainer	m_ConnectionPointContainer;
		private System.Collections.ArrayList	m_aEventSinkHelpers;
		private IConnectionPoint				m_ConnectionPoint;
		#endregion

	}
}
