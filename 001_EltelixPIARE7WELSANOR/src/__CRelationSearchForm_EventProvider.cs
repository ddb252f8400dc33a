/*
 * Turns UpdateSpouseInfo calls from a COM object into .NET delegate calls by way of a connection
 * point. Subscriptions are lazy: the constructor keeps only the container, and the first
 * add_UpdateSpouseInfo runs Init to locate the connection point and start an empty helper list.
 * Each subscription is a separate sink helper advised on its own and kept with its cookie. Remove
 * unadvises the first helper whose delegate equals the handler and, when that empties the list,
 * releases the connection point and clears both fields.
 */
#pragma warning disable 1591

namespace Eltelix.PIA.RE7.WELSANOR
{


    internal sealed partial class __CRelationSearchForm_EventProvider : __CRelationSearchForm_Event, System.IDisposable
    {

        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            System.Guid tmp_guid = new System.Guid(new byte[] { 125, 116, 58, 176, 211, 211, 213, 17, 167, 12, 0, 176, 208, 41, 167, 211 });
            m_ConnectionPointContainer.FindConnectionPoint(ref tmp_guid, out pCP);
            m_ConnectionPoint = pCP;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Holds the monitor on this instance for the whole call, so concurrent add and remove
        /// calls see a consistent list and connection point.
        /// </summary>
        public void add_UpdateSpouseInfo(__CRelationSearchForm_UpdateSpouseInfoEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();

                __CRelationSearchForm_SinkHelper helper = new __CRelationSearchForm_SinkHelper();
                int dwCookie = 0;
                // The cookie from Advise is stored on the helper, since remove needs it to
                // unadvise exactly that sink.
                m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_UpdateSpouseInfoDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        public void remove_UpdateSpouseInfo(__CRelationSearchForm_UpdateSpouseInfoEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // The list is null before the first add and after the last remove, so remove then
                // does nothing.
                if (m_aEventSinkHelpers != null)
                {
                    int size = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < size; index++)
                    {
                        __CRelationSearchForm_SinkHelper helper = (__CRelationSearchForm_SinkHelper)m_aEventSinkHelpers[index];
                        if ((helper.m_UpdateSpouseInfoDelegate != null) && (helper.m_UpdateSpouseInfoDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (size == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // Stopping after the first match means a handler added twice must be
                            // removed twice.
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


        public __CRelationSearchForm_EventProvider(object obj)
        {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)obj;
        }

        // public dtor (clean-up helper)
        public void Dispose()
        {
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            // Runs after the reflective Finalize call so the garbage collector does not finalize
            // this instance again.
            System.GC.SuppressFinalize(this);
        }
    }
}
#pragma warning restore 1591
