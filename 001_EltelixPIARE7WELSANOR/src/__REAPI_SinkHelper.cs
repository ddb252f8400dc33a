#pragma warning disable 1591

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
    public delegate void __REAPI_GetAdditionalInfoEventHandler(reOpenAdditionalInfo AdditionalInfo, ref System.Object Result);

    #pragma warning restore 1591

    /// <remarks>
    ///	Exposes all the events a cooperative sink can receive from this control
    /// </remarks>

    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __REAPI_SinkHelper : __REAPI
    {
        /// <summary>
        /// Assigned by add_GetAdditionalInfo after Advise; while it is null, callbacks return
        /// without effect.
        /// </summary>
        public __REAPI_GetAdditionalInfoEventHandler m_GetAdditionalInfoDelegate;

        /// <summary>
        /// Advise cookie that the provider passes to Unadvise; 0 until Advise returns.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Result is by ref, so whatever the handler stores is handed back to the COM caller. With
        /// no handler, it is returned unchanged.
        /// </summary>
        public void GetAdditionalInfo(reOpenAdditionalInfo AdditionalInfo, ref Object Result)
        {
            if (m_GetAdditionalInfoDelegate != null)
                m_GetAdditionalInfoDelegate(AdditionalInfo, ref Result);
        }

        internal __REAPI_SinkHelper()
        {
            m_dwCookie = 0;
            m_GetAdditionalInfoDelegate = null;
        }
    }

    #pragma warning restore 1591
}
