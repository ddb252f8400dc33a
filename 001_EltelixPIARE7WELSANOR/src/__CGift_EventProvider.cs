/*
 * Bridges a COM event source's connection point to .NET handlers for six gift events. Each add
 * method calls Init if no connection point exists yet. It then advises a new __CGift_SinkHelper,
 * stores the returned cookie and the handler in that helper, and appends the helper to a shared
 * list. Each remove method finds the first helper whose field for its event equals the handler,
 * takes it out of the list and unadvises its cookie. The connection point and the list are created
 * together and cleared together. Every add and remove locks this instance.
 */
namespace Eltelix.PIA.RE7.WELSANOR
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;

    internal sealed partial class __CGift_EventProvider : __CGift_Event, IDisposable
    {
        /// <summary>
        /// Null until the first add runs Init, and null again after a remove takes out the last
        /// helper. The add methods test this field to decide whether Init must run first.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Set once from the constructor argument. Init asks it for the connection point each time
        /// the connection has to be rebuilt.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One entry per successful add, in add order, shared by all six events. It is created with
        /// the connection point and becomes null with it, so the remove methods check it for null
        /// before scanning.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// The container is only stored here. Nothing is looked up from it until the first handler
        /// is added.
        /// </summary>
        public __CGift_EventProvider(object connectionPointContainer)
        {
            // If the object does not implement IConnectionPointContainer, the cast throws
            // InvalidCastException here, before any event is wired.
            this.m_ConnectionPointContainer = (IConnectionPointContainer) connectionPointContainer;
        }

        /// <summary>
        /// Follows the same subscribe pattern as the address provider. Each event type still gets
        /// its own helper and connection, although all six events share one connection point and
        /// one helper list.
        /// </summary>
        public void add_ConfirmMatchingGift(__CGift_ConfirmMatchingGiftEventHandler handler)
        {
            // Locking on the provider serializes every add and remove for all six events, because
            // they share the connection point field and the helper list.
            Monitor.Enter(this);
            try
            {
                __CGift_SinkHelper helper;
                int cookie;
                // A null connection point means that either no add has run yet or the last helper
                // was removed. Init then rebuilds the connection point and starts an empty helper
                // list.
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                // Each call creates a fresh helper. The same handler added twice gives two advised
                // helpers with separate cookies, and two remove calls are needed to drop both.
                helper = new __CGift_SinkHelper();
                cookie = 0;
                // Every helper advised on this connection point receives every gift event. Only
                // the helper whose matching delegate is set acts on it.
                this.m_ConnectionPoint.Advise(helper, out cookie);
                // The cookie stays on the helper because the remove methods must pass this exact
                // value to Unadvise.
                helper.m_dwCookie = cookie;
                // The delegate is stored after Advise, so an event raised in between reaches a
                // helper whose fields are all null, and that helper does nothing. A null handler
                // is advised as well, but no remove method can match it later, since they skip
                // null fields.
                helper.m_ConfirmMatchingGiftDelegate = handler;
                // The helper joins the list only after Advise succeeds. If Advise throws, nothing
                // is recorded and finally still releases the lock.
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as add_ConfirmMatchingGift, storing the handler in the new helper's
        /// DisplayMessage field.
        /// </summary>
        public void add_DisplayMessage(__CGift_DisplayMessageEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                __CGift_SinkHelper helper;
                int cookie;
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                helper = new __CGift_SinkHelper();
                cookie = 0;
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

        /// <summary>
        /// Same steps, storing the handler in the PromptForAssignmentData field.
        /// </summary>
        public void add_PromptForAssignmentData(__CGift_PromptForAssignmentDataEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                __CGift_SinkHelper helper;
                int cookie;
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                helper = new __CGift_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_PromptForAssignmentDataDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps, storing the handler in the PromptToAddAppeal field.
        /// </summary>
        public void add_PromptToAddAppeal(__CGift_PromptToAddAppealEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                __CGift_SinkHelper helper;
                int cookie;
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                helper = new __CGift_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_PromptToAddAppealDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps, storing the handler in the PromptToAddSolicitor field.
        /// </summary>
        public void add_PromptToAddSolicitor(__CGift_PromptToAddSolicitorEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                __CGift_SinkHelper helper;
                int cookie;
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                helper = new __CGift_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_PromptToAddSolicitorDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps, storing the handler in the PromptToCompleteGift field.
        /// </summary>
        public void add_PromptToCompleteGift(__CGift_PromptToCompleteGiftEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                __CGift_SinkHelper helper;
                int cookie;
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                helper = new __CGift_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_PromptToCompleteGiftDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        public void Dispose()
        {
            // GetMethod finds the non-public instance Finalize declared on object, and Invoke runs
            // it on this provider with no arguments.
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            // Afterwards the runtime no longer runs finalization for this instance.
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Runs inside the add methods' lock and only when m_ConnectionPoint is null. It replaces
        /// the helper list with a new empty one.
        /// </summary>
        private void Init()
        {
            IConnectionPoint point = null;
            // These sixteen bytes form the interface ID passed to FindConnectionPoint. The
            // Guid(byte[]) constructor throws if the array is not exactly 16 bytes long.
            Guid guid = new Guid(new byte[] { 0xfe, 0x52, 0xe4, 0xef, 0x9b, 0x4b, 0xd4, 0x11, 0x80, 0xb5, 0, 0xb0, 0xd0, 0x11, 0x9b, 0x1c });
            // A failing HRESULT from FindConnectionPoint surfaces as an exception before either
            // field is assigned, so m_ConnectionPoint stays null and the next add calls Init
            // again.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out point);
            this.m_ConnectionPoint = point;
            // The list is created here so that its lifetime matches the connection point: both
            // exist from the first add until the last remove.
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// The loop checks only the ConfirmMatchingGift field of each helper, so helpers added for
        /// the other five events are never matched here.
        /// </summary>
        public void remove_ConfirmMatchingGift(__CGift_ConfirmMatchingGiftEventHandler handler)
        {
            // This is the same lock as the add methods use, so the list cannot change while it is
            // scanned.
            Monitor.Enter(this);
            try
            {
                // A null list means there is no active connection, so the call returns without
                // effect. Removing a handler that was never added is also a no-op.
                if (this.m_aEventSinkHelpers != null)
                {
                    // count is read once, before any removal. It serves both as the loop bound and
                    // as the test for whether the removed helper was the last.
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            __CGift_SinkHelper helper = (__CGift_SinkHelper) this.m_aEventSinkHelpers[index];
                            // Delegate.Equals compares target and method, so a handler rebuilt
                            // from the same method and object still matches. Helpers created for
                            // the other five events have null here and are skipped.
                            if ((helper.m_ConfirmMatchingGiftDelegate != null) && helper.m_ConfirmMatchingGiftDelegate.Equals(handler))
                            {
                                // Only the first match is removed, because every path after a
                                // match breaks out of the loop. Example: with helpers [A, B, A],
                                // removing A gives count 3, RemoveAt(0) and an Unadvise of A's
                                // cookie. Since count > 1 the loop breaks, leaving [B, A].
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                // The helper leaves the list before Unadvise runs. If Unadvise
                                // throws, the helper is already gone from the list, and the
                                // exception passes out after finally releases the lock.
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // count > 1 means other helpers remain after this removal, so the
                                // shared connection stays up for them.
                                if (count > 1)
                                {
                                    break;
                                }
                                // Reached only when the removed helper was the only one in the
                                // list, whichever gift event the other helpers had served. After
                                // this, every gift event needs a new add call to be delivered
                                // again.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                // Nulling both fields returns the provider to its state before the
                                // first add: later removes return at once, and the next add runs
                                // Init.
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            // No match at this index, so the scan moves on. If it ends without a
                            // match, the list and the connection are left unchanged.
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
        /// Same removal rule as above, but matching on the DisplayMessage field.
        /// </summary>
        public void remove_DisplayMessage(__CGift_DisplayMessageEventHandler handler)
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
                            __CGift_SinkHelper helper = (__CGift_SinkHelper) this.m_aEventSinkHelpers[index];
                            // Only the DisplayMessage field is compared. A helper created by
                            // another add method has null here and is never removed by this call.
                            if ((helper.m_DisplayMessageDelegate != null) && helper.m_DisplayMessageDelegate.Equals(handler))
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

        /// <summary>
        /// Same removal rule, matching the PromptForAssignmentData field. Removing the last helper
        /// here also stops the other five events.
        /// </summary>
        public void remove_PromptForAssignmentData(__CGift_PromptForAssignmentDataEventHandler handler)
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
                            __CGift_SinkHelper helper = (__CGift_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_PromptForAssignmentDataDelegate != null) && helper.m_PromptForAssignmentDataDelegate.Equals(handler))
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

        /// <summary>
        /// Same removal rule, matching the PromptToAddAppeal field.
        /// </summary>
        public void remove_PromptToAddAppeal(__CGift_PromptToAddAppealEventHandler handler)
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
                            __CGift_SinkHelper helper = (__CGift_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_PromptToAddAppealDelegate != null) && helper.m_PromptToAddAppealDelegate.Equals(handler))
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

        /// <summary>
        /// Same removal rule, matching the PromptToAddSolicitor field.
        /// </summary>
        public void remove_PromptToAddSolicitor(__CGift_PromptToAddSolicitorEventHandler handler)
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
                            __CGift_SinkHelper helper = (__CGift_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_PromptToAddSolicitorDelegate != null) && helper.m_PromptToAddSolicitorDelegate.Equals(handler))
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

        /// <summary>
        /// Same removal rule, matching the PromptToCompleteGift field.
        /// </summary>
        public void remove_PromptToCompleteGift(__CGift_PromptToCompleteGiftEventHandler handler)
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
                            __CGift_SinkHelper helper = (__CGift_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_PromptToCompleteGiftDelegate != null) && helper.m_PromptToCompleteGiftDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count > 1)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Once this runs, m_aEventSinkHelpers is null too, so later
                                // removes for any gift event return without scanning.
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
