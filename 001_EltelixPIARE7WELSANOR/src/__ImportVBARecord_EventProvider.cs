/*
 * Connects .NET delegates to four events of a COM import object, BeforeImport, AfterImport,
 * BeforeImportRecord and HandleException, through one connection point. All four add methods share
 * Init, the connection point and a single helper list. Each add stores exactly one delegate on a
 * fresh sink helper whose other three delegates stay null, so the helper's null checks ignore the
 * events it was not made for. Each remove searches only its own delegate field, unadvises the
 * first match and releases the shared connection point once the list empties, whichever event the
 * last helper belonged to.
 */
#pragma warning disable 1591

namespace Eltelix.PIA.RE7.WELSANOR
{


    internal sealed partial class __ImportVBARecord_EventProvider : __ImportVBARecord_Event, System.IDisposable
    {

        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Runs only when no connection point is held; because the four events share one, it
        /// reaches the source once no matter which event is subscribed first.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            // Interface ID for FindConnectionPoint; one ID serves all four events since a single
            // sink helper type carries all of them.
            System.Guid tmp_guid = new System.Guid(new byte[] { 33, 118, 216, 39, 36, 7, 212, 17, 190, 26, 0, 192, 79, 32, 210, 221 });
            m_ConnectionPointContainer.FindConnectionPoint(ref tmp_guid, out pCP);
            m_ConnectionPoint = pCP;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public void add_BeforeImport(__ImportVBARecord_BeforeImportEventHandler handler)
        {
            // Locking on this instance serializes all eight add and remove methods, which share
            // the same fields.
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();

                __ImportVBARecord_SinkHelper helper = new __ImportVBARecord_SinkHelper();
                int dwCookie = 0;
                // Advise passes the helper to the source; if it throws, the helper is never
                // stored, but a connection point set up by Init stays in place.
                m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                // Only the BeforeImport slot is filled, so this helper forwards BeforeImport calls
                // and drops the other three events.
                helper.m_BeforeImportDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        public void remove_BeforeImport(__ImportVBARecord_BeforeImportEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int size = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < size; index++)
                    {
                        __ImportVBARecord_SinkHelper helper = (__ImportVBARecord_SinkHelper)m_aEventSinkHelpers[index];
                        // Matching looks only at BeforeImport delegates; helpers made for the
                        // other events have null here and are skipped.
                        if ((helper.m_BeforeImportDelegate != null) && (helper.m_BeforeImportDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (size == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                // Example: with one BeforeImport and one AfterImport helper,
                                // removing BeforeImport sees size 2 and keeps the connection
                                // point; removing AfterImport then sees size 1, empties the list
                                // and releases it.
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

        public void add_AfterImport(__ImportVBARecord_AfterImportEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();

                __ImportVBARecord_SinkHelper helper = new __ImportVBARecord_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                // Fills only the AfterImport slot; the helper's AfterImport passes its three
                // arguments straight to this handler.
                helper.m_AfterImportDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        public void remove_AfterImport(__ImportVBARecord_AfterImportEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int size = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < size; index++)
                    {
                        __ImportVBARecord_SinkHelper helper = (__ImportVBARecord_SinkHelper)m_aEventSinkHelpers[index];
                        // Searches AfterImport delegates only; the same target and method
                        // registered for another event sits in a different field and is not
                        // touched here.
                        if ((helper.m_AfterImportDelegate != null) && (helper.m_AfterImportDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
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

        public void add_BeforeImportRecord(__ImportVBARecord_BeforeImportRecordEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();

                __ImportVBARecord_SinkHelper helper = new __ImportVBARecord_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                // BeforeImportRecord has ref arguments, and the helper passes them on by ref, so
                // values the handler assigns are written back into the helper's parameters.
                helper.m_BeforeImportRecordDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        public void remove_BeforeImportRecord(__ImportVBARecord_BeforeImportRecordEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int size = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < size; index++)
                    {
                        __ImportVBARecord_SinkHelper helper = (__ImportVBARecord_SinkHelper)m_aEventSinkHelpers[index];
                        if ((helper.m_BeforeImportRecordDelegate != null) && (helper.m_BeforeImportRecordDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // size is the count read before RemoveAt, so this is true only when
                            // the removed helper was the last one of any event.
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

        public void add_HandleException(__ImportVBARecord_HandleExceptionEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();

                __ImportVBARecord_SinkHelper helper = new __ImportVBARecord_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                // Fills only the HandleException slot of the new helper, which also hands its ref
                // arguments on by reference.
                helper.m_HandleExceptionDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        public void remove_HandleException(__ImportVBARecord_HandleExceptionEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int size = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < size; index++)
                    {
                        __ImportVBARecord_SinkHelper helper = (__ImportVBARecord_SinkHelper)m_aEventSinkHelpers[index];
                        if ((helper.m_HandleExceptionDelegate != null) && (helper.m_HandleExceptionDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // A later add for any of the four events then finds the connection
                            // point null and calls Init again.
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


        public __ImportVBARecord_EventProvider(object obj)
        {
            // Only the container is kept; no connection point is looked up until the first add of
            // any event.
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)obj;
        }

        // public dtor (clean-up helper)
        public void Dispose()
        {
            // Calls the Finalize method declared on object by reflection on this instance, then
            // suppresses finalization so the garbage collector does not run it again.
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }
    }
}
#pragma warning restore 1591
