/*
 * Connects .NET delegates to the UpdateSpouseInfo event of a COM object through its connection
 * point. The constructor only casts and stores the container; the first add runs Init to find the
 * connection point and create the helper list. Every add advises a new sink helper and keeps it
 * with its cookie. Remove unadvises the first helper holding an equal delegate and releases the
 * connection point once the last helper is gone, so a later add runs Init again.
 */
#pragma warning disable 1591

namespace Eltelix.PIA.RE7.WELSANOR
{


    internal sealed partial class __CAddNewRelationForm_EventProvider : __CAddNewRelationForm_Event, System.IDisposable
    {

        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Called only while the connection point is null, under the lock held by
        /// add_UpdateSpouseInfo, and it also replaces the helper list with an empty one.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            System.Guid tmp_guid = new System.Guid(new byte[] { 121, 116, 58, 176, 211, 211, 213, 17, 167, 12, 0, 176, 208, 41, 167, 211 });
            m_ConnectionPointContainer.FindConnectionPoint(ref tmp_guid, out pCP);
            m_ConnectionPoint = pCP;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public void add_UpdateSpouseInfo(__CAddNewRelationForm_UpdateSpouseInfoEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();

                __CAddNewRelationForm_SinkHelper helper = new __CAddNewRelationForm_SinkHelper();
                int dwCookie = 0;
                // Each call registers a separate sink, so adding the same handler twice yields two
                // cookies and two callbacks per event.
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

        public void remove_UpdateSpouseInfo(__CAddNewRelationForm_UpdateSpouseInfoEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int size = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < size; index++)
                    {
                        __CAddNewRelationForm_SinkHelper helper = (__CAddNewRelationForm_SinkHelper)m_aEventSinkHelpers[index];
                        if ((helper.m_UpdateSpouseInfoDelegate != null) && (helper.m_UpdateSpouseInfoDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // size was read before RemoveAt, so 1 means the list is now empty; the
                            // connection point is then released and both fields reset, which makes
                            // the next add reinitialize.
                            if (size == 1)
                            {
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


        public __CAddNewRelationForm_EventProvider(object obj)
        {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)obj;
        }

        // public dtor (clean-up helper)
        public void Dispose()
        {
            // Invokes the Finalize method declared on object through reflection on this instance,
            // then suppresses later finalization of it.
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }
    }
}
#pragma warning restore 1591
