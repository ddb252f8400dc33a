/*
 * Receives NewStatusMessage and SaveConstituent calls from the COM server and passes each to a
 * stored delegate. The event provider makes one helper per added handler and sets only that
 * handler's field.
 */
namespace Eltelix.PIA.RE7.WELSANOR
{
	using System.Runtime.InteropServices;

	[ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden  /* 0x0040 */)]
	public sealed class __CCashReceivedGridHandler_SinkHelper : __CCashReceivedGridHandler
	{
		public __CCashReceivedGridHandler_NewStatusMessageEventHandler m_NewStatusMessageDelegate;
		public __CCashReceivedGridHandler_SaveConstituentEventHandler m_SaveConstituentDelegate;

		/// <summary>
		/// Holds the cookie that Advise returned; remove_ passes it to Unadvise to detach this
		/// helper.
		/// </summary>
		public int m_dwCookie;

		public void NewStatusMessage(string sMsg)
		{
			if ((null != m_NewStatusMessageDelegate))
			{
				m_NewStatusMessageDelegate(sMsg);
				return;
			};
		}

		public void SaveConstituent()
		{
			if ((null != m_SaveConstituentDelegate))
			{
				m_SaveConstituentDelegate();
				return;
			};
		}

		internal 
		__CCashReceivedGridHandler_SinkHelper() : base()
		{
			m_dwCookie = 0;

			m_NewStatusMessageDelegate = null;
			m_SaveConstituentDelegate = null;

		}
	}
}
