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
    public delegate void __ReportsVBARecord_BeforeProcessEventHandler(System.Int32 RecNum, System.String Alias, System.Int32 Count, ref System.Boolean Cancel, System.Object Tag);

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
    public delegate void __ReportsVBARecord_AfterProcessEventHandler(System.Int32 RecNum, System.String Alias, System.Int32 Count, System.String FileNme, System.Object Tag);

    #pragma warning restore 1591

    /// <remarks>
    ///	Exposes all the events a cooperative sink can receive from this control
    /// </remarks>
    #pragma warning disable 1591
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __ReportsVBARecord_SinkHelper : __ReportsVBARecord {
        /// <summary>
        /// Either delegate may be null, and a null one makes its event a no-op for this helper.
        /// </summary>
        public __ReportsVBARecord_BeforeProcessEventHandler m_BeforeProcessDelegate;

        public __ReportsVBARecord_AfterProcessEventHandler m_AfterProcessDelegate;

        /// <summary>
        /// Advise cookie identifying this helper to its connection point; 0 until one is assigned.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Cancel is by ref, so a handler that sets it true hands that value back to the COM
        /// caller; with no handler, it comes back unchanged. Tag is passed by value.
        /// </summary>
        public void BeforeProcess(System.Int32 RecNum, System.String Alias, System.Int32 Count, ref System.Boolean Cancel, System.Object Tag)
        {
            if (m_BeforeProcessDelegate != null)
                m_BeforeProcessDelegate(RecNum, Alias, Count, ref Cancel, Tag);
        }

        /// <summary>
        /// No argument is by ref, so the handler cannot replace any value the COM caller sees.
        /// </summary>
        public void AfterProcess(System.Int32 RecNum, System.String Alias, System.Int32 Count, System.String FileNme, System.Object Tag)
        {
            if (m_AfterProcessDelegate != null)
                m_AfterProcessDelegate(RecNum, Alias, Count, FileNme, Tag);
        }



        /// <summary>
        /// Internal, so only code in this assembly can create helpers. Both delegates start null
        /// and the cookie starts at 0.
        /// </summary>
        internal __ReportsVBARecord_SinkHelper()
        {
            m_dwCookie = 0;
            m_BeforeProcessDelegate = null;
            m_AfterProcessDelegate = null;
        }


    }
    #pragma warning restore 1591
}
