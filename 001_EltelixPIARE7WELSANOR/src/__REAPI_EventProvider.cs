/*
 * Forwards the GetAdditionalInfo event of a COM object to .NET delegates over a connection point.
 * The constructor stores the container, and the first add_GetAdditionalInfo calls Init to find the
 * connection point and create the helper list. Each add advises a new sink helper carrying the
 * handler and keeps it with its cookie. Remove unadvises the first helper with an equal delegate,
 * and when it was the only one it releases the connection point and nulls both fields so the next
 * add starts again with Init.
 */
#pragma warning disable 1591

namespace Eltelix.PIA.RE7.WELSANOR
{


    internal sealed partial class __REAPI_EventProvider : __REAPI_Event, System.IDisposable
    {

        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            // Interface ID passed by ref to FindConnectionPoint, which returns the matching
            // connection point in pCP.
            System.Guid tmp_guid = new System.Guid(new byte[] { 97, 236, 252, 19, 155, 75, 212, 17, 128, 181, 0, 176, 208, 17, 155, 28 });
            m_ConnectionPointContainer.FindConnectionPoint(ref tmp_guid, out pCP);
            m_ConnectionPoint = pCP;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public void add_GetAdditionalInfo(__REAPI_GetAdditionalInfoEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // Both the first call and any call after the last handler was removed find null
                // here.
                if (m_ConnectionPoint == null)
                    Init();

                __REAPI_SinkHelper helper = new __REAPI_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                // The delegate is set after Advise returns; the helper's GetAdditionalInfo checks
                // for null, so a callback arriving before this line does nothing.
                helper.m_GetAdditionalInfoDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        public void remove_GetAdditionalInfo(__REAPI_GetAdditionalInfoEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int size = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < size; index++)
                    {
                        __REAPI_SinkHelper helper = (__REAPI_SinkHelper)m_aEventSinkHelpers[index];
                        if ((helper.m_GetAdditionalInfoDelegate != null) && (helper.m_GetAdditionalInfoDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (size == 1)
                            {
                                // Drops this wrapper's reference to the connection point when the
                                // last helper is removed; the container stays held for a later
                                // Init.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }


        public __REAPI_EventProvider(object obj)
        {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)obj;
        }

        // public dtor (clean-up helper)
        public void Dispose()
        {
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            // Suppresses the finalizer after the reflective call so that cleanup is not repeated.
            System.GC.SuppressFinalize(this);
        }
    }
}
#pragma warning restore 1591
