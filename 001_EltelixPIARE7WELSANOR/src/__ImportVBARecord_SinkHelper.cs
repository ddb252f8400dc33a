using System;
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR {
    /// <summary>
    ///  A user-defined event handler; defined for each event the control 
    ///  exposes.
    /// </summary>
    /// 
    /// <dev>
    ///  Each callback can be hooked up to a delegate if the client
    ///  wants to sink the event with a named function instead of a COM
    ///  IDispatch interface.  A delegate is stored for each event and is
    ///  set by the custom add_XXX method.  The callback then calls this
    ///  delegate, supplying parameters received from the dispinterface.
    ///  For events with dynamically added->removed delegates - null is checked
    ///  automatically.
    /// </dev>
    #pragma warning disable 1591
    [ComVisible(false)]
    public delegate void __ImportVBARecord_BeforeImportEventHandler(System.String ImportRecord, bbVBAImportTypes ImportType, ref System.Object RecordKeyValue);

    #pragma warning restore 1591
    /// <summary>
    ///  A user-defined event handler; defined for each event the control 
    ///  exposes.
    /// </summary>
    /// 
    /// <dev>
    ///  Each callback can be hooked up to a delegate if the client
    ///  wants to sink the event with a named function instead of a COM
    ///  IDispatch interface.  A delegate is stored for each event and is
    ///  set by the custom add_XXX method.  The callback then calls this
    ///  delegate, supplying parameters received from the dispinterface.
    ///  For events with dynamically added->removed delegates - null is checked
    ///  automatically.
    /// </dev>
    #pragma warning disable 1591
    [ComVisible(false)]
    public delegate void __ImportVBARecord_AfterImportEventHandler(System.String ImportRecord, System.Int32 cFound, System.Int32 cImported);

    #pragma warning restore 1591
    /// <summary>
    ///  A user-defined event handler; defined for each event the control 
    ///  exposes.
    /// </summary>
    /// 
    /// <dev>
    ///  Each callback can be hooked up to a delegate if the client
    ///  wants to sink the event with a named function instead of a COM
    ///  IDispatch interface.  A delegate is stored for each event and is
    ///  set by the custom add_XXX method.  The callback then calls this
    ///  delegate, supplying parameters received from the dispinterface.
    ///  For events with dynamically added->removed delegates - null is checked
    ///  automatically.
    /// </dev>
    #pragma warning disable 1591
    [ComVisible(false)]
    public delegate void __ImportVBARecord_BeforeImportRecordEventHandler(System.String ImportRecord, bbVBAImportTypes ImportType, ref System.Object RecordKeyValue, ref System.Object Record, ref System.Object Cancel);

    #pragma warning restore 1591
    /// <summary>
    ///  A user-defined event handler; defined for each event the control 
    ///  exposes.
    /// </summary>
    /// 
    /// <dev>
    ///  Each callback can be hooked up to a delegate if the client
    ///  wants to sink the event with a named function instead of a COM
    ///  IDispatch interface.  A delegate is stored for each event and is
    ///  set by the custom add_XXX method.  The callback then calls this
    ///  delegate, supplying parameters received from the dispinterface.
    ///  For events with dynamically added->removed delegates - null is checked
    ///  automatically.
    /// </dev>
    #pragma warning disable 1591
    [ComVisible(false)]
    public delegate void __ImportVBARecord_HandleExceptionEventHandler(System.String ImportRecord, bbVBAImportExceptionCodes ExceptionCode, ref System.Object RecordKeyValue, ref System.Object ImportValues);

    #pragma warning restore 1591

    /// <remarks>
    ///	Exposes all the events a cooperative sink can receive from this control
    /// </remarks>
    #pragma warning disable 1591
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __ImportVBARecord_SinkHelper : __ImportVBARecord {
        /// <summary>
        /// Each helper carries only the one delegate its add method set. The other three stay null,
        /// so the helper ignores every event but its own.
        /// </summary>
        public __ImportVBARecord_BeforeImportEventHandler m_BeforeImportDelegate;

        public __ImportVBARecord_AfterImportEventHandler m_AfterImportDelegate;

        public __ImportVBARecord_BeforeImportRecordEventHandler m_BeforeImportRecordDelegate;

        public __ImportVBARecord_HandleExceptionEventHandler m_HandleExceptionDelegate;

        /// <summary>
        /// Cookie from Advise, used by the provider to Unadvise this helper; 0 until Advise
        /// returns.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// RecordKeyValue is passed by ref, so a value the handler assigns goes back to the COM
        /// caller.
        /// </summary>
        public void BeforeImport(System.String ImportRecord, bbVBAImportTypes ImportType, ref System.Object RecordKeyValue)
        {
            if (m_BeforeImportDelegate != null)
                m_BeforeImportDelegate(ImportRecord, ImportType, ref RecordKeyValue);
        }

        /// <summary>
        /// All three arguments are passed by value, so the handler cannot change what the COM
        /// caller holds.
        /// </summary>
        public void AfterImport(System.String ImportRecord, System.Int32 cFound, System.Int32 cImported)
        {
            if (m_AfterImportDelegate != null)
                m_AfterImportDelegate(ImportRecord, cFound, cImported);
        }

        /// <summary>
        /// RecordKeyValue, Record and Cancel are by ref, so the handler can replace them and the
        /// COM caller sees the new values.
        /// </summary>
        public void BeforeImportRecord(System.String ImportRecord, bbVBAImportTypes ImportType, ref System.Object RecordKeyValue, ref System.Object Record, ref System.Object Cancel)
        {
            // With no handler attached, the ref arguments go back to COM untouched.
            if (m_BeforeImportRecordDelegate != null)
                m_BeforeImportRecordDelegate(ImportRecord, ImportType, ref RecordKeyValue, ref Record, ref Cancel);
        }

        /// <summary>
        /// RecordKeyValue and ImportValues are by ref, so the handler's changes reach the COM
        /// caller after it returns.
        /// </summary>
        public void HandleException(System.String ImportRecord, bbVBAImportExceptionCodes ExceptionCode, ref System.Object RecordKeyValue, ref System.Object ImportValues)
        {
            if (m_HandleExceptionDelegate != null)
                m_HandleExceptionDelegate(ImportRecord, ExceptionCode, ref RecordKeyValue, ref ImportValues);
        }



        /// <summary>
        /// Internal, so only code in this assembly creates helpers. All four delegates start null.
        /// </summary>
        internal __ImportVBARecord_SinkHelper()
        {
            m_dwCookie = 0;
            m_BeforeImportDelegate = null;
            m_AfterImportDelegate = null;
            m_BeforeImportRecordDelegate = null;
            m_HandleExceptionDelegate = null;
        }


    }
    #pragma warning restore 1591
}
