/*
 * This is the sink object advised on the mail record's connection point. BeforeProcess and
 * AfterProcess forward to their delegate fields when those fields are set. The event provider
 * creates one helper for each subscription, sets only the delegate for that event, and stores the
 * Advise cookie in m_dwCookie for its later Unadvise.
 */
#pragma warning disable 1591

namespace Eltelix.PIA.RE7.WELSANOR
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Collections;

    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __MailVBARecord_SinkHelper : __MailVBARecord
    {
        public __MailVBARecord_BeforeProcessEventHandler m_BeforeProcessDelegate;
        public __MailVBARecord_AfterProcessEventHandler m_AfterProcessDelegate;
        public int m_dwCookie;

        /// <summary>
        /// blnReject reaches the handler by reference, so the handler can set the flag that the
        /// caller reads back; without a handler it stays as it was passed.
        /// </summary>
        public void BeforeProcess(int varBatch, string bstrFunction, int varNewRecurTransParentId, ref bool blnReject, object varAttribute)
        {
            if(m_BeforeProcessDelegate != null)
            {                
                m_BeforeProcessDelegate.Invoke(varBatch, bstrFunction, varNewRecurTransParentId, ref blnReject, varAttribute);                
            }
            else
            {
                return;
            }
        }

        public void AfterProcess(int intBatchNumber, string bstrFunction, int varNewRecurTransId, string bstrNewTransactionId, object varAttribute)
        {
            if(m_AfterProcessDelegate != null)
            {                
                m_AfterProcessDelegate.Invoke(intBatchNumber, bstrFunction, varNewRecurTransId, bstrNewTransactionId, varAttribute);                
            }
            else
            {
                return;
            }
        }
        internal __MailVBARecord_SinkHelper()
        {
            m_dwCookie = 0;
            m_BeforeProcessDelegate = null;
            m_AfterProcessDelegate = null;
        }
    }
}
