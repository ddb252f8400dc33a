/*
 * Forwards six gift callbacks to delegates held in public fields, one field per callback. Any
 * callback whose field is null does nothing. Most callbacks pass results by reference, such as
 * bool flags and message-box results, so the values a handler assigns flow back to the caller.
 * m_dwCookie starts at 0 and is not changed by this class.
 */
namespace Eltelix.PIA.RE7.WELSANOR
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;

    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __CGift_SinkHelper : __CGift
    {
        public __CGift_ConfirmMatchingGiftEventHandler m_ConfirmMatchingGiftDelegate;
        public __CGift_DisplayMessageEventHandler m_DisplayMessageDelegate;
        public int m_dwCookie;
        public __CGift_PromptForAssignmentDataEventHandler m_PromptForAssignmentDataDelegate;
        public __CGift_PromptToAddAppealEventHandler m_PromptToAddAppealDelegate;
        public __CGift_PromptToAddSolicitorEventHandler m_PromptToAddSolicitorDelegate;
        public __CGift_PromptToCompleteGiftEventHandler m_PromptToCompleteGiftDelegate;

        /// <summary>
        /// Internal constructor; every delegate starts null, so each callback stays silent until a
        /// handler is assigned.
        /// </summary>
        internal __CGift_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_PromptToAddAppealDelegate = null;
            this.m_PromptToAddSolicitorDelegate = null;
            this.m_PromptForAssignmentDataDelegate = null;
            this.m_DisplayMessageDelegate = null;
            this.m_ConfirmMatchingGiftDelegate = null;
            this.m_PromptToCompleteGiftDelegate = null;
        }

        /// <summary>
        /// All three arguments are passed by reference; without a handler they return unchanged.
        /// </summary>
        public void ConfirmMatchingGift(ref _IBBMatchingGift a, ref bool b, ref bool c)
        {
            if (this.m_ConfirmMatchingGiftDelegate != null)
            {
                this.m_ConfirmMatchingGiftDelegate(ref a, ref b, ref c);
            }
        }

        /// <summary>
        /// The only callback with no ref argument, so nothing flows back from the handler.
        /// </summary>
        public void DisplayMessage(string a, bbVbMsgBoxStyle b)
        {
            if (this.m_DisplayMessageDelegate != null)
            {
                this.m_DisplayMessageDelegate(a, b);
            }
        }

        public void PromptForAssignmentData(ref object a, ref bool b)
        {
            if (this.m_PromptForAssignmentDataDelegate != null)
            {
                this.m_PromptForAssignmentDataDelegate(ref a, ref b);
            }
        }

        /// <summary>
        /// a is passed by value; b and c are passed by reference, so a handler can return its
        /// answer through them.
        /// </summary>
        public void PromptToAddAppeal(string a, ref bbVbMsgBoxResult b, ref CGiftAppealPrompt c)
        {
            if (this.m_PromptToAddAppealDelegate != null)
            {
                this.m_PromptToAddAppealDelegate(a, ref b, ref c);
            }
        }

        /// <summary>
        /// The handler's choice comes back through a; with no handler, a keeps the caller's value.
        /// </summary>
        public void PromptToAddSolicitor(ref bbVbMsgBoxResult a)
        {
            if (this.m_PromptToAddSolicitorDelegate != null)
            {
                this.m_PromptToAddSolicitorDelegate(ref a);
            }
        }

        /// <summary>
        /// The CGift is passed by value; only b can be changed by the handler.
        /// </summary>
        public void PromptToCompleteGift(CGift a, ref bool b)
        {
            if (this.m_PromptToCompleteGiftDelegate != null)
            {
                this.m_PromptToCompleteGiftDelegate(a, ref b);
            }
        }
    }
}
