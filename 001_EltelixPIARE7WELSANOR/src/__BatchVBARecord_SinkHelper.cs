/*
 * Receives the four batch callbacks of the __BatchVBARecord interface and hands each one to the
 * delegate stored in its matching public field. When that field is null the callback does nothing.
 * Ref parameters are passed on by reference, so any value a handler writes into them goes back to
 * the caller of the callback. The delegate fields and m_dwCookie are set from outside; this class
 * only clears them in its constructor.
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
    public sealed class __BatchVBARecord_SinkHelper : __BatchVBARecord
    {
        public __BatchVBARecord_BeforePostEventHandler m_BeforePostDelegate;
        public __BatchVBARecord_AfterPostEventHandler m_AfterPostDelegate;
        public __BatchVBARecord_BeforePostRecordEventHandler m_BeforePostRecordDelegate;
        public __BatchVBARecord_HandleExceptionEventHandler m_HandleExceptionDelegate;
        /// <summary>
        /// Connection cookie for this sink. It starts at 0, and no code in this class changes it
        /// afterwards.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// varnewrec_id is forwarded by reference, so a handler can replace the record id that the
        /// caller sees after BeforePost returns.
        /// </summary>
        public void BeforePost(string bstrTableName, bbVBABatchTypes VBABatchType, ref object varnewrec_id)
        {
            if(m_BeforePostDelegate != null)
            {                
                m_BeforePostDelegate.Invoke(bstrTableName, VBABatchType, ref varnewrec_id);                
            }
            else
            {
                // With no handler attached, the callback is a no-op and every ref argument keeps
                // the value the caller passed.
                return;
            }
            
        }

        public void AfterPost(string bstrTableName, int varnew_record_id, int varBatch)
        {
            if(m_AfterPostDelegate != null)
            {                
                m_AfterPostDelegate.Invoke(bstrTableName, varnew_record_id, varBatch);    
            }
            else
            {
                return;
            }
        }

        /// <summary>
        /// All three ref arguments travel through to the handler, so the id, batch and attribute
        /// values the handler assigns are the ones the caller reads back.
        /// </summary>
        public void BeforePostRecord(string bstrTableName, bbVBABatchTypes VBABatchType, ref object varnewrec_id, ref object varBatch, ref object varAttribute)
        {
            if(m_BeforePostRecordDelegate != null)
            {                
                m_BeforePostRecordDelegate.Invoke(bstrTableName, VBABatchType, ref varnewrec_id, ref varBatch, ref varAttribute);    
            }
            else
            {
                return;
            }
        }

        public void HandleException(string bstrTableName, bbVBABatchExceptionCodes ExceptionType, ref object varnew_record_id, ref object varError)
        {
            if(m_HandleExceptionDelegate != null)
            {                
                m_HandleExceptionDelegate.Invoke(bstrTableName, ExceptionType, ref varnew_record_id, ref varError);    
            }
            else
            {
                return;
            }
        }

        /// <summary>
        /// Internal constructor: only code in this assembly can create a sink, and every handler
        /// starts out unset.
        /// </summary>
        internal __BatchVBARecord_SinkHelper()
        {
            m_dwCookie = 0;
            m_BeforePostDelegate = null;
            m_AfterPostDelegate = null;
            m_BeforePostRecordDelegate = null;
            m_HandleExceptionDelegate = null;
        }
    }
}
