/*
 * Bridges .NET handlers for the login and logout events onto one COM connection point. Each add
 * lazily finds the connection point through the container passed to the constructor. It then
 * advises a fresh sink helper that carries one delegate and records that helper in a shared list.
 * Each remove finds the first helper whose matching delegate equals the handler, unadvises it by
 * cookie, and releases the connection point when the list empties. A lock on the provider
 * serializes all adds and removes.
 */
namespace Eltelix.PIA.RE7.WELSANOR
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;

    internal sealed partial class __REApplicationMT_EventProvider : __REApplicationMT_Event, IDisposable
    {
        /// <summary>
        /// Null until the first add and again after the last remove. The adds treat null as the
        /// signal to run Init.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One entry per subscription, holding helpers of both kinds. Init creates it, and it is
        /// set to null together with m_ConnectionPoint.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;

        public __REApplicationMT_EventProvider(object connectionPointContainer)
        {
            // The cast throws InvalidCastException if the object does not expose
            // IConnectionPointContainer. No connection point is looked up until the first add.
            this.m_ConnectionPointContainer = (IConnectionPointContainer) connectionPointContainer;
        }

        /// <summary>
        /// Login and logout subscriptions share one connection point and one list. Removing the
        /// last subscription of either kind closes it for both.
        /// </summary>
        public void add_UserLogin(__REApplicationMT_UserLoginEventHandler handler)
        {
            // Enter sits outside the try, so the Exit in finally only runs once the lock is held.
            // The lock keeps Init, the list and the connection point from changing on two threads
            // at once.
            Monitor.Enter(this);
            try
            {
                __REApplicationMT_SinkHelper helper;
                int cookie;
                if (this.m_ConnectionPoint == null)
                {
                    // If FindConnectionPoint throws, m_ConnectionPoint stays null, so the next add
                    // runs Init again.
                    this.Init();
                }
                helper = new __REApplicationMT_SinkHelper();
                cookie = 0;
                // Each advised helper receives both login and logout callbacks and forwards only
                // the one whose delegate is set.
                this.m_ConnectionPoint.Advise(helper, out cookie);
                // Unadvise accepts only this cookie, so it is stored on the helper for the
                // matching remove.
                helper.m_dwCookie = cookie;
                // The delegate is set only after Advise returns. A login fired in that gap reaches
                // a helper whose delegate is still null and is dropped.
                helper.m_UserLoginDelegate = handler;
                // If Advise throws, this line is not reached, so the list never holds a helper
                // without a cookie.
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as add_UserLogin, but this fills the logout delegate. Adding one handler
        /// twice advises two helpers, so each logout then calls it twice.
        /// </summary>
        public void add_UserLogout(__REApplicationMT_UserLogoutEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                __REApplicationMT_SinkHelper helper;
                int cookie;
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                helper = new __REApplicationMT_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_UserLogoutDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        public void Dispose()
        {
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }

        private void Init()
        {
            IConnectionPoint point = null;
            // The array is read in System.Guid's byte layout, where the first three fields are
            // little-endian. It must match an interface the container exposes, or
            // FindConnectionPoint fails.
            Guid guid = new Guid(new byte[] { 0x2b, 0x76, 0xd8, 0x27, 0x24, 0x7, 0xd4, 0x11, 190, 0x1a, 0, 0xc0, 0x4f, 0x20, 210, 0xdd });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out point);
            this.m_ConnectionPoint = point;
            // Init runs only while m_ConnectionPoint is null, which happens before the first add
            // or after the last remove has already dropped the list.
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Matches only on the login field, so a logout subscription for the same target is left in
        /// place.
        /// </summary>
        public void remove_UserLogin(__REApplicationMT_UserLoginEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    // count is read before RemoveAt, so a count of 1 at a match means the list is
                    // now empty. For example, with one login and one logout helper, count is 2 and
                    // the point stays open after the login is removed.
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            // Helpers are checked in list order and only the first match is
                            // removed, so a handler added twice needs two removes.
                            __REApplicationMT_SinkHelper helper = (__REApplicationMT_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_UserLoginDelegate != null) && helper.m_UserLoginDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                // Unadvise uses the cookie saved by the add and stops the source
                                // from calling this helper.
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // Any remaining helper, login or logout, keeps the connection
                                // point open.
                                if (count > 1)
                                {
                                    break;
                                }
                                // Once the field and the list are null, a later remove does
                                // nothing and the next add runs Init for a fresh connection point.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            // A handler that was never added walks the whole list and changes
                            // nothing.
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

        /// <summary>
        /// Matches only on the logout field. This is the mirror of remove_UserLogin.
        /// </summary>
        public void remove_UserLogout(__REApplicationMT_UserLogoutEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            __REApplicationMT_SinkHelper helper = (__REApplicationMT_SinkHelper) this.m_aEventSinkHelpers[index];
                            // Helpers made by add_UserLogin have a null logout delegate and are
                            // skipped here.
                            if ((helper.m_UserLogoutDelegate != null) && helper.m_UserLogoutDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count > 1)
                                {
                                    break;
                                }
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
