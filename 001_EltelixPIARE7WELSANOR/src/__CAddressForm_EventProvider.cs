/*
 * Lets .NET handlers subscribe to the RefreshAddress event of a COM object that acts as a
 * connection-point container. The first add_RefreshAddress calls Init to look up the connection
 * point. Each add then advises a fresh __CAddressForm_SinkHelper carrying the handler and records
 * it, with its cookie, in m_aEventSinkHelpers. remove_RefreshAddress unadvises the first helper
 * whose delegate equals the given handler; when that was the last helper, it releases the
 * connection point and nulls both fields, so a later add runs Init again. Both methods lock on the
 * provider instance, so adds and removes never interleave.
 */
namespace Eltelix.PIA.RE7.WELSANOR
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;

    internal sealed partial class __CAddressForm_EventProvider : __CAddressForm_Event, IDisposable
    {
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;

        public __CAddressForm_EventProvider(object connectionPointContainer)
        {
            // The cast throws InvalidCastException when the object does not implement
            // IConnectionPointContainer.
            this.m_ConnectionPointContainer = (IConnectionPointContainer) connectionPointContainer;
        }

        public void add_RefreshAddress(__CAddressForm_RefreshAddressEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                __CAddressForm_SinkHelper helper;
                int cookie;
                if (this.m_ConnectionPoint == null)
                {
                    // m_ConnectionPoint is null both before the first subscription and after the
                    // last one has been removed.
                    this.Init();
                }
                helper = new __CAddressForm_SinkHelper();
                cookie = 0;
                // Advise runs before the helper is stored; if it throws, the helper never enters
                // the list and finally still releases the lock.
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_RefreshAddressDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        public void Dispose()
        {
            // C# does not allow calling Finalize directly, so it is reached through reflection;
            // SuppressFinalize then stops the garbage collector from finalizing this object again.
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }

        private void Init()
        {
            IConnectionPoint point = null;
            // The connection point is located by this Guid, built from the 16 bytes; every sink on
            // this provider is advised on that same point.
            Guid guid = new Guid(new byte[] { 0x7b, 0x50, 0xcc, 7, 0x15, 0x4d, 0xd4, 0x11, 0x80, 0xb5, 0, 0xb0, 0xd0, 0x11, 0x9b, 0x1c });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out point);
            this.m_ConnectionPoint = point;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        public void remove_RefreshAddress(__CAddressForm_RefreshAddressEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    // Count is read before any removal, so below it tells whether the matched
                    // helper was the only one.
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            __CAddressForm_SinkHelper helper = (__CAddressForm_SinkHelper) this.m_aEventSinkHelpers[index];
                            // Delegate equality compares target and method. Only the first equal
                            // subscription is removed per call, and an unknown handler leaves
                            // everything unchanged.
                            if ((helper.m_RefreshAddressDelegate != null) && helper.m_RefreshAddressDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count > 1)
                                {
                                    break;
                                }
                                // Reached only when count was 1. For example, adding one handler
                                // and then removing it empties the list, so the connection point
                                // is released and the provider returns to its state before Init.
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
