/*
 * Receives the four prompt and display calls from the COM server and hands each one to its
 * delegate. The event provider builds one helper per added handler and sets only one delegate
 * field, plus the cookie from Advise. A helper therefore answers one event and does nothing for
 * the other three.
 */
namespace Eltelix.PIA.RE7.WELSANOR
{
	using System.Runtime.InteropServices;

	[ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden  /* 0x0040 */)]
	public sealed class __CMembershipTransaction_SinkHelper : __CMembershipTransaction
	{
		public __CMembershipTransaction_PromptToAddGiftEventHandler m_PromptToAddGiftDelegate;
		public __CMembershipTransaction_PromptToAddSoftCreditEventHandler m_PromptToAddSoftCreditDelegate;
		public __CMembershipTransaction_DisplayMessageEventHandler m_DisplayMessageDelegate;
		public __CMembershipTransaction_ShowGiftFormEventHandler m_ShowGiftFormDelegate;

		/// <summary>
		/// Stays zero until Advise succeeds and the provider stores the cookie here; remove_ later
		/// uses it for Unadvise.
		/// </summary>
		public int m_dwCookie;

		/// <summary>
		/// pResult is passed by ref, so whatever the handler assigns goes back to the COM caller;
		/// with no delegate set, the caller's value is left unchanged.
		/// </summary>
		public void PromptToAddGift(ref bbVbMsgBoxResult pResult)
		{
			if ((null != m_PromptToAddGiftDelegate))
			{
				m_PromptToAddGiftDelegate(ref pResult);
				return;
			};
		}

		public void PromptToAddSoftCredit(ref bbVbMsgBoxResult pResult)
		{
			if ((null != m_PromptToAddSoftCreditDelegate))
			{
				m_PromptToAddSoftCreditDelegate(ref pResult);
				return;
			};
		}

		public void DisplayMessage(string sMessage, bbVbMsgBoxStyle eDisplayStyle, ref bbVbMsgBoxResult pResult)
		{
			if ((null != m_DisplayMessageDelegate))
			{
				m_DisplayMessageDelegate(sMessage, eDisplayStyle, ref pResult);
				return;
			};
		}

		public void ShowGiftForm(ref IBBDataObject pGiftDataObj, ref bool pbCreditHonoraryName, ref bool pbShowNameFormatting)
		{
			if ((null != m_ShowGiftFormDelegate))
			{
				m_ShowGiftFormDelegate(ref pGiftDataObj, ref pbCreditHonoraryName, ref pbShowNameFormatting);
				return;
			};
		}

		internal 
		__CMembershipTransaction_SinkHelper() : base()
		{
			m_dwCookie = 0;

			m_PromptToAddGiftDelegate = null;
			m_PromptToAddSoftCreditDelegate = null;
			m_DisplayMessageDelegate = null;
			m_ShowGiftFormDelegate = null;

		}
	}
}
