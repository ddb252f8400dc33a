/*
 * Bridges a COM connection point to .NET delegates for a single RefreshGrid event that carries a
 * row number. The provider finds the connection point on the first subscription. For each added
 * handler it advises a new sink helper and keeps it, with its cookie, in a list. Removing the last
 * handler releases the connection point, so the next add runs Init again. Add and remove both lock
 * on the provider instance.
 */
using System;
using System.Collections;
using System.Threading;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace Eltelix.PIA.RE7.WELSANOR
{
	#region "CNotepadForm_SinkHelper"
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class __CNotepadForm_SinkHelper : __CNotepadForm
	{
		internal __CNotepadForm_SinkHelper()
		{
			m_dwCookie = 0;
			m_RefreshGridDelegate = null;
		}

		#region Class Event 
		public  __CNotepadForm_RefreshGridEventHandler m_RefreshGridDelegate;

		public void  RefreshGrid(int nRow)
		{
			if ( m_RefreshGridDelegate != null )
				m_RefreshGridDelegate(nRow);
		}
		public int m_dwCookie;
		#endregion
	}

	#endregion

	#region "__CNotepadForm_Event event provider class"

	/// <summary>
	/// __CNotepadForm_Event event provider class
	/// </summary>
	internal sealed partial class __CNotepadForm_EventProvider : __CNotepadForm_Event,  IDisposable
	{
		#region Methods 
		private void  Init()
		{
			IConnectionPoint pThisPoint = null;
			Guid thisGuid = new Guid(new Byte[]{0xB8,0x68,0xEB,0x34,0x9B,0x4B,0xD4,0x11,0x80,0xB5,0x00,0xB0,0xD0,0x11,0x9B,0x1C});

			// Looks up the connection point by the IID these bytes form. The list is created in
			// the same call, so both fields become non-null together.
			m_ConnectionPointContainer.FindConnectionPoint(ref thisGuid, out pThisPoint);
			m_ConnectionPoint = pThisPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		public void  add_RefreshGrid(__CNotepadForm_RefreshGridEventHandler Handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();
				int cookie = 0;
				__CNotepadForm_SinkHelper helper = new __CNotepadForm_SinkHelper();
				// Each add advises a separate helper, so adding one handler twice gives two
				// subscriptions and two calls per event. A callback made during Advise finds a
				// null delegate and is dropped.
				m_ConnectionPoint.Advise(helper,out cookie);
				helper.m_dwCookie = cookie;
				helper.m_RefreshGridDelegate = Handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		public void  remove_RefreshGrid(__CNotepadForm_RefreshGridEventHandler Handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers!= null)
				{
					// count is read before RemoveAt, so count == 1 means the list has just become
					// empty. The break right after removal means only the first matching helper
					// goes and the shrunken list is never indexed again.
					int count = m_aEventSinkHelpers.Count;
					for (int index = 0; index < count; index = index + 1)
					{
						__CNotepadForm_SinkHelper helper = (__CNotepadForm_SinkHelper) (m_aEventSinkHelpers[index]);
						if ((helper.m_RefreshGridDelegate != null) && (helper.m_RefreshGridDelegate.Equals(Handler)))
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

		public __CNotepadForm_EventProvider (object pNotepadForm)
		{
			m_ConnectionPointContainer = (IConnectionPointContainer)pNotepadForm;
		}

		// Call Finalize to dispose the class
		public void Dispose()
		{
			// Invokes Object.Finalize by reflection, which runs this instance's finalizer through
			// virtual dispatch. GC.SuppressFinalize then keeps the collector from running it a
			// second time.
			typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
			GC.SuppressFinalize(this);
		}
		#endregion

		#region Protected And Internal members 

		private IConnectionPointContainer	m_ConnectionPointContainer = null;
		private System.Collections.ArrayList m_aEventSinkHelpers = null;
		private IConnectionPoint			m_ConnectionPoint = null;
		#endregion
	}

	#endregion
}
