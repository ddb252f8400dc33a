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
    public delegate void __CAddNewRelationForm_UpdateSpouseInfoEventHandler(System.Boolean FeculateAge);
    #pragma warning restore 1591

    /// <remarks>
    ///	Exposes all the events a cooperative sink can receive from this control
    /// </remarks>
    #pragma warning disable 1591
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __CAddNewRelationForm_SinkHelper : __CAddNewRelationForm {
        /// <summary>
        /// Set by the provider's add method after Advise. It is null until then, and callbacks are
        /// ignored while it is null.
        /// </summary>
        public __CAddNewRelationForm_UpdateSpouseInfoEventHandler m_UpdateSpouseInfoDelegate;

        /// <summary>
        /// Advise cookie, kept so the provider can Unadvise this exact helper; 0 until Advise
        /// returns.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Called by the COM source through the event interface; the flag reaches the handler
        /// unchanged.
        /// </summary>
        public void UpdateSpouseInfo(System.Boolean FeculateAge)
        {
            if (m_UpdateSpouseInfoDelegate != null)
                m_UpdateSpouseInfoDelegate(FeculateAge);
        }



        internal __CAddNewRelationForm_SinkHelper()
        {
            m_dwCookie = 0;
            m_UpdateSpouseInfoDelegate = null;
        }


    }
    #pragma warning restore 1591
}
