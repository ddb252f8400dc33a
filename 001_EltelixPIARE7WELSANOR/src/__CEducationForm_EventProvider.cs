/*
 * The AddCreatedConstituent and RemoveCreatedConstituent events share one connection point and one
 * list of sink helpers. Each add creates a separate helper with only its own delegate set, so a
 * helper ignores callbacks of the other event because that delegate stays null. A remove searches
 * only helpers whose matching delegate is non-null. The connection point is released only when the
 * helper removed was the last one in the shared list, whichever event it belonged to. All four
 * accessors lock on the instance.
 */
#pragma warning disable 1591

namespace Eltelix.PIA.RE7.WELSANOR
{


    /// <summary>
    /// Event provider of the education form: it advises one __CEducationForm_SinkHelper per handler.
    /// </summary>
    internal sealed partial class __CEducationForm_EventProvider : __CEducationForm_Event, System.IDisposable
    {

        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null until the first add and again after the last remove; Init must run before Advise
        /// can be called on it.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            // Guid of the connection point to look up, built from these 16 bytes by the
            // Guid(byte[]) constructor.
            System.Guid tmp_guid = new System.Guid(new byte[] { 238, 222, 48, 82, 110, 142, 0, 70, 186, 80, 123, 195, 156, 70, 183, 1 });
            m_ConnectionPointContainer.FindConnectionPoint(ref tmp_guid, out pCP);
            m_ConnectionPoint = pCP;
            // A fresh list is made each time Init runs, because the last remove sets it to null.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public void add_AddCreatedConstituent(__CEducationForm_AddCreatedConstituentEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();

                __CEducationForm_SinkHelper helper = new __CEducationForm_SinkHelper();
                int dwCookie = 0;
                // Advise returns the cookie that Unadvise needs later, so the cookie is kept on
                // the helper.
                m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                helper.m_AddCreatedConstituentDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        public void remove_AddCreatedConstituent(__CEducationForm_AddCreatedConstituentEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Size is taken before RemoveAt, so size == 1 below means the list has just
                    // become empty.
                    int size = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < size; index++)
                    {
                        __CEducationForm_SinkHelper helper = (__CEducationForm_SinkHelper)m_aEventSinkHelpers[index];
                        // Helpers added for RemoveCreatedConstituent have a null delegate here and
                        // are skipped.
                        if ((helper.m_AddCreatedConstituentDelegate != null) && (helper.m_AddCreatedConstituentDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: one helper per event gives size 2, so removing the first
                            // handler keeps the connection point. Removing the second, with size
                            // 1, releases it and nulls both fields.
                            if (size == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // The search stops after the first match, so a handler added twice
                            // needs two removes.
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


        public void add_RemoveCreatedConstituent(__CEducationForm_RemoveCreatedConstituentEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();

                __CEducationForm_SinkHelper helper = new __CEducationForm_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(helper, out dwCookie);
                helper.m_dwCookie = dwCookie;
                // Only this delegate is set, so the helper forwards nothing for
                // AddCreatedConstituent.
                helper.m_RemoveCreatedConstituentDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        public void remove_RemoveCreatedConstituent(__CEducationForm_RemoveCreatedConstituentEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int size = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < size; index++)
                    {
                        __CEducationForm_SinkHelper helper = (__CEducationForm_SinkHelper)m_aEventSinkHelpers[index];
                        // Same search as for AddCreatedConstituent, skipping helpers whose
                        // RemoveCreatedConstituent delegate is null.
                        if ((helper.m_RemoveCreatedConstituentDelegate != null) && (helper.m_RemoveCreatedConstituentDelegate.Equals(handler)))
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

        public __CEducationForm_EventProvider(object obj)
        {
            // Throws InvalidCastException if obj is not a connection-point container; no
            // connection is made until the first add.
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)obj;
        }

        // public dtor (clean-up helper)
        public void Dispose()
        {
            // Finalize cannot be called directly in C#, so it is invoked through reflection, and
            // the object is then removed from finalization.
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }
    }
}
#pragma warning restore 1591
