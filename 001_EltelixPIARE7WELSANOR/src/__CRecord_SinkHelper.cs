/*
 * Receives UpdateSpouseName, ShowFinancialInfo and ShowConvertMessage calls from the COM source.
 * Each call is forwarded to its delegate field when that field is set; otherwise the call does
 * nothing.
 */
namespace Eltelix.PIA.RE7.WELSANOR
{
	using System.Runtime.InteropServices;

	[ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden  /* 0x0040 */)]
	public sealed class __CRecord_SinkHelper : __CRecord
	{
		public __CRecord_UpdateSpouseNameEventHandler m_UpdateSpouseNameDelegate;
		public __CRecord_ShowFinancialInfoEventHandler m_ShowFinancialInfoDelegate;
		public __CRecord_ShowConvertMessageEventHandler m_ShowConvertMessageDelegate;

		/// <summary>
		/// Starts at zero; it is public so the code that registers this sink can store the Advise
		/// cookie here.
		/// </summary>
		public int m_dwCookie;

		public void UpdateSpouseName(string bstrSpouseName)
		{
			if ((null != m_UpdateSpouseNameDelegate))
			{
				m_UpdateSpouseNameDelegate(bstrSpouseName);
				return;
			};
		}

		public void ShowFinancialInfo(ref IBBDataObject pConsDataObj, ref bool pbSetGeneratesGivingAccepted)
		{
			if ((null != m_ShowFinancialInfoDelegate))
			{
				m_ShowFinancialInfoDelegate(ref pConsDataObj, ref pbSetGeneratesGivingAccepted);
				return;
			};
		}

		/// <summary>
		/// pbContinue is passed by ref: the value the handler assigns is what the COM caller reads
		/// back, and with no delegate it stays unchanged.
		/// </summary>
		public void ShowConvertMessage(string sMsg, ref bool pbContinue)
		{
			if ((null != m_ShowConvertMessageDelegate))
			{
				m_ShowConvertMessageDelegate(sMsg, ref pbContinue);
				return;
			};
		}

		internal 
		__CRecord_SinkHelper() : base()
		{
			m_dwCookie = 0;

			m_UpdateSpouseNameDelegate = null;
			m_ShowFinancialInfoDelegate = null;
			m_ShowConvertMessageDelegate = null;

		}
	}
}
