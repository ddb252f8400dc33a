namespace Eltelix.PIA.RE7.WELSANOR
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;

    /// <summary>
    /// FHidden marks the type as hidden in the type library. ClassInterface None exposes no
    /// generated class interface, so COM reaches the helper only through the event interface it
    /// implements.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed class __CAddressForm_SinkHelper : __CAddressForm
    {
        public __CAddressForm_RefreshAddressEventHandler m_RefreshAddressDelegate;
        public int m_dwCookie;

        internal __CAddressForm_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_RefreshAddressDelegate = null;
        }

        /// <summary>
        /// Called by the COM source. With no handler set, the call returns without effect.
        /// </summary>
        public void RefreshAddress(bool a)
        {
            if (this.m_RefreshAddressDelegate != null)
            {
                this.m_RefreshAddressDelegate(a);
            }
        }
    }

    internal sealed partial class __CAddressForm_EventProvider : __CAddressForm_Event, IDisposable
    {
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// The argument must implement IConnectionPointContainer. Otherwise the cast throws
        /// InvalidCastException here in the constructor, not at the first subscription.
        /// </summary>
        public __CAddressForm_EventProvider(object connectionPointContainer)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer) connectionPointContainer;
        }

        /// <summary>
        /// Every call makes its own sink helper and its own COM connection, even for a handler
        /// already added. A handler added twice is therefore invoked twice per event.
        /// </summary>
        public void add_RefreshAddress(__CAddressForm_RefreshAddressEventHandler handler)
        {
            // Add and remove both lock on the provider instance, so they never interleave over the
            // connection point and the helper list. The finally block releases the lock even when
            // Init or Advise throws.
            Monitor.Enter(this);
            try
            {
                __CAddressForm_SinkHelper helper;
                int cookie;
                // The connection point is looked up lazily, on the first subscription and again
                // after the last subscription was removed.
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                helper = new __CAddressForm_SinkHelper();
                cookie = 0;
                // Advise runs before the cookie and handler are stored on the helper. If Advise
                // throws, no helper enters the list and the finally block still releases the lock.
                // A callback arriving before the delegate is set finds a null field and does
                // nothing.
                this.m_ConnectionPoint.Advise(helper, out cookie);
                // The cookie is the only value Unadvise accepts for this connection, so it is kept
                // with the helper for removal.
                helper.m_dwCookie = cookie;
                helper.m_RefreshAddressDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Runs the finalizer logic now and then suppresses the runtime's later finalizer call, so
        /// that logic does not run a second time.
        /// </summary>
        public void Dispose()
        {
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Finds the connection point for the event interface named by the GUID and creates the
        /// helper list. Both fields are set together here and cleared together in remove, so a
        /// non-null connection point always comes with a list. FindConnectionPoint throws on a
        /// failing result, which leaves both fields unset.
        /// </summary>
        private void Init()
        {
            IConnectionPoint point = null;
            Guid guid = new Guid(new byte[] { 0x7b, 0x50, 0xcc, 7, 0x15, 0x4d, 0xd4, 0x11, 0x80, 0xb5, 0, 0xb0, 0xd0, 0x11, 0x9b, 0x1c });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out point);
            this.m_ConnectionPoint = (IConnectionPoint) point;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Detaches one subscription of handler: it drops its helper, ends that helper's COM
        /// connection by cookie, and closes the connection point once no helpers remain.
        /// </summary>
        public void remove_RefreshAddress(__CAddressForm_RefreshAddressEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                // Null means either Init has not run yet or the last subscription was removed. In
                // both cases removal is a no-op.
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            __CAddressForm_SinkHelper helper = (__CAddressForm_SinkHelper) this.m_aEventSinkHelpers[index];
                            // Delegate Equals compares target and method. Only the first matching
                            // helper is removed per call, so a handler added twice must be removed
                            // twice. A null handler, or one never added, matches nothing, and the
                            // call returns with no change.
                            if ((helper.m_RefreshAddressDelegate != null) && helper.m_RefreshAddressDelegate.Equals(handler))
                            {
                                // The helper leaves the list before Unadvise runs, so if Unadvise
                                // throws, the list no longer refers to it.
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // count was read before RemoveAt, so count > 1 means at least one
                                // other helper is still advised on this connection point, which
                                // must stay open. For example, with 3 helpers, removing one leaves
                                // 2 and the method stops here.
                                if (count > 1)
                                {
                                    break;
                                }
                                // Reached only when the removed helper was the last one. The
                                // connection point is released and both fields go back to null.
                                // The next add call then runs Init again, and the null check at
                                // the top makes further removals do nothing.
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

    /// <summary>
    /// Holds one delegate field per event. Each add method in the provider sets exactly one of
    /// them, so each helper instance forwards a single event and ignores the other five.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __CGift_SinkHelper : __CGift
    {
        public __CGift_ConfirmMatchingGiftEventHandler m_ConfirmMatchingGiftDelegate;
        public __CGift_DisplayMessageEventHandler m_DisplayMessageDelegate;
        public int m_dwCookie;
        public __CGift_PromptForAssignmentDataEventHandler m_PromptForAssignmentDataDelegate;
        public __CGift_PromptToAddAppealEventHandler m_PromptToAddAppealDelegate;
        public __CGift_PromptToAddSolicitorEventHandler m_PromptToAddSolicitorDelegate;
        public __CGift_PromptToCompleteGiftEventHandler m_PromptToCompleteGiftDelegate;

        internal __CGift_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_PromptToAddAppealDelegate = null;
            this.m_PromptToAddSolicitorDelegate = null;
            this.m_PromptForAssignmentDataDelegate = null;
            this.m_DisplayMessageDelegate = null;
            this.m_ConfirmMatchingGiftDelegate = null;
            this.m_PromptToCompleteGiftDelegate = null;
        }

        /// <summary>
        /// All three arguments are by reference. A handler may overwrite them, and the new values
        /// are passed back to the COM caller. With no handler, they return unchanged.
        /// </summary>
        public void ConfirmMatchingGift(ref _IBBMatchingGift a, ref bool b, ref bool c)
        {
            if (this.m_ConfirmMatchingGiftDelegate != null)
            {
                this.m_ConfirmMatchingGiftDelegate(ref a, ref b, ref c);
            }
        }

        public void DisplayMessage(string a, bbVbMsgBoxStyle b)
        {
            if (this.m_DisplayMessageDelegate != null)
            {
                this.m_DisplayMessageDelegate(a, b);
            }
        }

        /// <summary>
        /// The handler may replace a and set b. Both flow back to the COM caller by reference.
        /// </summary>
        public void PromptForAssignmentData(ref object a, ref bool b)
        {
            if (this.m_PromptForAssignmentDataDelegate != null)
            {
                this.m_PromptForAssignmentDataDelegate(ref a, ref b);
            }
        }

        /// <summary>
        /// b and c are by reference, so the handler's answer to the prompt reaches the COM caller.
        /// Without a handler, the caller gets back the values it passed in.
        /// </summary>
        public void PromptToAddAppeal(string a, ref bbVbMsgBoxResult b, ref CGiftAppealPrompt c)
        {
            if (this.m_PromptToAddAppealDelegate != null)
            {
                this.m_PromptToAddAppealDelegate(a, ref b, ref c);
            }
        }

        /// <summary>
        /// a carries the prompt result back to the COM caller. It stays as passed in when no
        /// handler is set.
        /// </summary>
        public void PromptToAddSolicitor(ref bbVbMsgBoxResult a)
        {
            if (this.m_PromptToAddSolicitorDelegate != null)
            {
                this.m_PromptToAddSolicitorDelegate(ref a);
            }
        }

        /// <summary>
        /// Only b is by reference. The handler can change b, but it cannot replace the gift object
        /// a for the caller.
        /// </summary>
        public void PromptToCompleteGift(CGift a, ref bool b)
        {
            if (this.m_PromptToCompleteGiftDelegate != null)
            {
                this.m_PromptToCompleteGiftDelegate(a, ref b);
            }
        }
    }

    internal sealed partial class __CGift_EventProvider : __CGift_Event, IDisposable
    {
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;

        public __CGift_EventProvider(object connectionPointContainer)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer) connectionPointContainer;
        }

        /// <summary>
        /// Follows the same subscribe pattern as the address provider. Each event type still gets
        /// its own helper and connection, although all six events share one connection point and
        /// one helper list.
        /// </summary>
        public void add_ConfirmMatchingGift(__CGift_ConfirmMatchingGiftEventHandler handler)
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
                // Every helper advised on this connection point receives every gift event. Only
                // the helper whose matching delegate is set acts on it.
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ConfirmMatchingGiftDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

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
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }

        private void Init()
        {
            IConnectionPoint point = null;
            Guid guid = new Guid(new byte[] { 0xfe, 0x52, 0xe4, 0xef, 0x9b, 0x4b, 0xd4, 0x11, 0x80, 0xb5, 0, 0xb0, 0xd0, 0x11, 0x9b, 0x1c });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out point);
            this.m_ConnectionPoint = (IConnectionPoint) point;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// The loop checks only the ConfirmMatchingGift field of each helper, so helpers added for
        /// the other five events are never matched here.
        /// </summary>
        public void remove_ConfirmMatchingGift(__CGift_ConfirmMatchingGiftEventHandler handler)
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
                            if ((helper.m_ConfirmMatchingGiftDelegate != null) && helper.m_ConfirmMatchingGiftDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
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

    /// <summary>
    /// Sink helper for the single membership event. Its DisplayMessage returns a result to the
    /// caller by reference, unlike the gift DisplayMessage.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed class __CMembership_SinkHelper : __CMembership
    {
        public __CMembership_DisplayMessageEventHandler m_DisplayMessageDelegate;
        public int m_dwCookie;

        internal __CMembership_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_DisplayMessageDelegate = null;
        }

        /// <summary>
        /// c is by reference, so the handler's choice is passed back to the COM caller. With no
        /// handler, c returns as passed in.
        /// </summary>
        public void DisplayMessage(string a, bbVbMsgBoxStyle b, ref bbVbMsgBoxResult c)
        {
            if (this.m_DisplayMessageDelegate != null)
            {
                this.m_DisplayMessageDelegate(a, b, ref c);
            }
        }
    }

    internal sealed partial class __CMembership_EventProvider : __CMembership_Event, IDisposable
    {
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;

        public __CMembership_EventProvider(object connectionPointContainer)
        {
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
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }

        private void Init()
        {
            IConnectionPoint point = null;
            Guid guid = new Guid(new byte[] { 0x16, 0x97, 100, 0x2e, 0x9c, 0x4b, 0xd4, 0x11, 0x80, 0xb5, 0, 0xb0, 0xd0, 0x11, 0x9b, 0x1c });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out point);
            this.m_ConnectionPoint = (IConnectionPoint) point;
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

    /// <summary>
    /// Sink helper for the education form events, one delegate field per event, with the same
    /// null-check forwarding.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed class __CEducationForm_SinkHelper : __CEducationForm
    {
        public __CEducationForm_AddCreatedConstituentEventHandler m_AddCreatedConstituentDelegate;
        public int m_dwCookie;
        public __CEducationForm_RemoveCreatedConstituentEventHandler m_RemoveCreatedConstituentDelegate;

        internal __CEducationForm_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_AddCreatedConstituentDelegate = null;
            this.m_RemoveCreatedConstituentDelegate = null;
        }

        /// <summary>
        /// a is by reference, so a handler may swap the object the COM caller sees after the call.
        /// </summary>
        public void AddCreatedConstituent(ref IBBTopObject a)
        {
            if (this.m_AddCreatedConstituentDelegate != null)
            {
                this.m_AddCreatedConstituentDelegate(ref a);
            }
        }

        public void RemoveCreatedConstituent(ref IBBTopObject a)
        {
            if (this.m_RemoveCreatedConstituentDelegate != null)
            {
                this.m_RemoveCreatedConstituentDelegate(ref a);
            }
        }
    }

    /// <summary>
    /// Sink helper for the login and logout events. Neither event carries arguments, so handlers
    /// get no data from the source.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed class __REApplicationMT_SinkHelper : __REApplicationMT
    {
        public int m_dwCookie;
        public __REApplicationMT_UserLoginEventHandler m_UserLoginDelegate;
        public __REApplicationMT_UserLogoutEventHandler m_UserLogoutDelegate;

        internal __REApplicationMT_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_UserLoginDelegate = null;
            this.m_UserLogoutDelegate = null;
        }

        public void UserLogin()
        {
            if (this.m_UserLoginDelegate != null)
            {
                this.m_UserLoginDelegate();
            }
        }

        public void UserLogout()
        {
            if (this.m_UserLogoutDelegate != null)
            {
                this.m_UserLogoutDelegate();
            }
        }
    }

    internal sealed partial class __REApplicationMT_EventProvider : __REApplicationMT_Event, IDisposable
    {
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;

        public __REApplicationMT_EventProvider(object connectionPointContainer)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer) connectionPointContainer;
        }

        /// <summary>
        /// Login and logout subscriptions share one connection point and one list. Removing the
        /// last subscription of either kind closes it for both.
        /// </summary>
        public void add_UserLogin(__REApplicationMT_UserLoginEventHandler handler)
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
                // Each advised helper receives both login and logout callbacks and forwards only
                // the one whose delegate is set.
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_UserLoginDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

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
            Guid guid = new Guid(new byte[] { 0x2b, 0x76, 0xd8, 0x27, 0x24, 0x7, 0xd4, 0x11, 190, 0x1a, 0, 0xc0, 0x4f, 0x20, 210, 0xdd });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out point);
            this.m_ConnectionPoint = (IConnectionPoint) point;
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
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        do
                        {
                            __REApplicationMT_SinkHelper helper = (__REApplicationMT_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_UserLoginDelegate != null) && helper.m_UserLoginDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // Any remaining helper, login or logout, keeps the connection
                                // point open.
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
