/*
 * Routes the SaveParent event of a COM object to .NET delegates by way of a connection point.
 * Nothing is looked up until the first add_SaveParent, which calls Init to fetch the connection
 * point and start the helper list. Each add advises its own sink helper holding the handler and
 * cookie. Each remove unadvises one matching helper, and removing the last one releases the
 * connection point and nulls the list, returning the object to its initial state.
 */
#pragma warning disable 1591

namespace Eltelix.PIA.RE7.WELSANOR
{


    internal sealed partial class __CBankRelationForm_EventProvider : __CBankRelationForm_Event, System.IDisposable
    {

        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            // Event interface ID handed to FindConnectionPoint; the same bytes are rebuilt on each
            // Init call.
            System.Guid tmp_guid = new System.Guid(new byte[] { 88, 80, 204, 7, 21, 77, 212, 17, 128, 181, 0, 176, 208, 17, 155, 28 });
            m_ConnectionPointContainer.FindConnectionPoint(ref tmp_guid, out pCP);
            m_ConnectionPoint = pCP;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public void add_SaveParent(__CBankRelationForm_SaveParentEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // The connection point is null both before the first add and after the last
                // remove, so either case runs Init.
                if (m_ConnectionPoint == null)
                    Init();

                __CBankRelationForm_SinkHelper helper = new __CBankRelationForm_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_SaveParentDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        public void remove_SaveParent(__CBankRelationForm_SaveParentEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int size = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < size; index++)
                    {
                        __CBankRelationForm_SinkHelper helper = (__CBankRelationForm_SinkHelper)m_aEventSinkHelpers[index];
                        // Helpers with a null delegate are skipped, so a null handler is never
                        // matched; Delegate.Equals compares target and method, and only the first
                        // match is removed.
                        if ((helper.m_SaveParentDelegate != null) && (helper.m_SaveParentDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            // The helper leaves the list before its cookie is unadvised, and after
                            // Unadvise the source drops that sink.
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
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


        public __CBankRelationForm_EventProvider(object obj)
        {
            // A COM object that does not support IConnectionPointContainer makes this cast throw
            // InvalidCastException; nothing else is set until Init.
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)obj;
        }

        // public dtor (clean-up helper)
        public void Dispose()
        {
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }
    }
}
#pragma warning restore 1591
