/*
 * A sink object for one SaveParent handler. The COM source calls SaveParent on it, and the call is
 * forwarded only when m_SaveParentDelegate is set; m_dwCookie holds the Advise cookie.
 */
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
	#region "CBankRelationForm_SinkHelper"
	[TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
	public sealed class __CBankRelationForm_SinkHelper : __CBankRelationForm
	{
		internal __CBankRelationForm_SinkHelper()
		{
			m_dwCookie = 0;
			m_SaveParentDelegate = null;
		}

		#region Class Event 
		public  __CBankRelationForm_SaveParentEventHandler m_SaveParentDelegate;

		public void  SaveParent()
		{
			if ( m_SaveParentDelegate != null )
				m_SaveParentDelegate();
		}
		public int m_dwCookie;
		#endregion
	}

	#endregion

}
