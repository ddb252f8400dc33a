/*
 * Connects the COM connection point for the membership DisplayMessage event to .NET delegates. The
 * constructor only stores the container. Init looks up the connection point and creates the helper
 * list on the first add. Each add advises a new __CMembership_SinkHelper and keeps it with its
 * cookie, and each remove unadvises one matching helper. Removing the last helper releases the
 * connection point and nulls both fields, so a later add starts over through Init. Add and remove
 * both hold the lock on the provider instance.
 */
namespace Eltelix.PIA.RE7.WELSANOR
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;

    internal sealed partial class __CMembership_EventProvider : __CMembership_Event, IDisposable
    {
        /// <summary>
        /// Null before the first add and again after the last removal; add tests this field to
        /// decide whether Init must run.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds the advised helpers in add order; remove reads each helper's cookie from here, and
        /// a null list makes remove do nothing.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;

        public __CMembership_EventProvider(object connectionPointContainer)
        {
            // No COM call happens here; the connection point is looked up only when the first
            // handler is added.
            this.m_ConnectionPointContainer = (IConnectionPointContainer) connectionPointContainer;
        }

        /// <summary>
        /// One helper and one COM connection per call, created under the provider lock, as in the
        /// other providers.
        /// </summary>
        public void add_DisplayMessage(__CMembership_DisplayMessageEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                __CMembership_SinkHelper helper;
                int cookie;
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                helper = new __CMembership_SinkHelper();
                cookie = 0;
                // Advise runs before the helper gets its delegate or joins the list, so if Advise
                // throws, the list is left unchanged.
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_DisplayMessageDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        public void Dispose()
        {
            // Calls Finalize on this instance through reflection, then suppresses finalization so
            // the runtime does not run it again.
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }

        private void Init()
        {
            IConnectionPoint point = null;
            // IID of the event source interface in System.Guid byte-array layout; it must match
            // the interface the container exposes.
            Guid guid = new Guid(new byte[] { 0x16, 0x97, 100, 0x2e, 0x9c, 0x4b, 0xd4, 0x11, 0x80, 0xb5, 0, 0xb0, 0xd0, 0x11, 0x9b, 0x1c });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out point);
            this.m_ConnectionPoint = point;
            // The list is created together with the connection point, and remove clears the two
            // together.
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Only the first helper whose delegate equals handler is removed. The connection point is
        /// released only when that helper was the last one.
        /// </summary>
        public void remove_DisplayMessage(__CMembership_DisplayMessageEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    // count is read before RemoveAt, so the test below uses the size before
                    // removal: with 2 helpers, removing one leaves 1 and keeps the connection;
                    // with 1, the list empties and the connection point is released.
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            __CMembership_SinkHelper helper = (__CMembership_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_DisplayMessageDelegate != null) && helper.m_DisplayMessageDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                // Uses the cookie stored at add time to detach exactly this helper
                                // from the COM source.
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count > 1)
                                {
                                    break;
                                }
                                // Releasing the connection point and nulling both fields makes the
                                // next add call Init again.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index++;
                        }
                        while (index < count);
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
    }
}
