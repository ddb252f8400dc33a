/*
 * Manages subscriptions of .NET handlers to seven events raised through one COM connection point.
 * The first add for any event calls Init, which looks up the connection point by a fixed interface
 * ID and starts an empty helper list. Each add advises a new __CIndToIndForm_SinkHelper, records
 * its cookie and stores the handler in the helper's field for that event. Each remove finds the
 * first helper whose field equals the handler, removes and unadvises it, and tears down the
 * connection when that helper was the last. Every add and remove locks this instance.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Runtime;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Security.Permissions;
using System.Threading;

namespace Eltelix.PIA.RE7.WELSANOR {
    internal sealed partial class __CIndToIndForm_EventProvider
        : __CIndToIndForm_Event, IDisposable {
        /// <summary>
        /// Supplied by the constructor and kept for the provider's lifetime. Init queries it
        /// whenever the connection point is null.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One entry per advised helper, shared by all seven events. It becomes null together with
        /// m_ConnectionPoint after a last removal, and the remove methods treat null as nothing
        /// subscribed.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null before the first add and after the last helper is removed. Each add method checks
        /// it to decide whether Init must run first.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Runs under an add method's lock. The null check in each add keeps it from running while
        /// helpers exist, because it replaces the helper list with an empty one.
        /// </summary>
        private void Init() {
            IConnectionPoint connectionPoint = null;
            // The string is the interface ID handed to FindConnectionPoint. Guid's string
            // constructor throws FormatException on a malformed value.
            Guid eventsGuid = new Guid("07CC5048-4D15-11D4-80B5-00B0D0119B1C");
            // If the lookup fails, the exception leaves before either field is assigned, so the
            // next add retries Init.
            m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
            m_ConnectionPoint = connectionPoint;
            m_aEventSinkHelpers = new ArrayList();
        }
        /// <summary>
        /// Subscribes handler to UpdateSpouseInfo. The other add methods repeat these steps and
        /// differ only in which helper field receives the handler.
        /// </summary>
        public void add_UpdateSpouseInfo(__CIndToIndForm_UpdateSpouseInfoEventHandler handler) {
            // Locking on this instance serializes all seven add and remove pairs against each
            // other, since they share the connection point and the list.
            Monitor.Enter(this);
            try {
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                // Each call creates a fresh helper. Adding the same handler twice advises two
                // helpers, and each needs its own remove.
                __CIndToIndForm_SinkHelper tempSinkHelper = new __CIndToIndForm_SinkHelper();
                int cookie;
                // Advise registers the helper with the COM source and returns the cookie that
                // remove later passes to Unadvise. Every advised helper receives all seven events
                // but forwards only through its non-null field.
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                // The handler is stored after Advise, so an event arriving in between finds every
                // field null and the helper ignores it.
                tempSinkHelper.m_UpdateSpouseInfoDelegate = handler;
                // The helper is listed only after Advise succeeds. If Advise throws, the list is
                // unchanged and finally still releases the lock.
                m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes at most one helper per call: the first whose UpdateSpouseInfo field equals
        /// handler. Helpers created for the other six events have null here and are skipped.
        /// </summary>
        public void remove_UpdateSpouseInfo(__CIndToIndForm_UpdateSpouseInfoEventHandler handler) {
            Monitor.Enter(this);
            try {
                // A null list means no active connection, so removing any handler does nothing.
                if ((m_aEventSinkHelpers != null)) {
                    // count is read once before the scan. After RemoveAt the list is shorter, but
                    // the loop always breaks right after a removal, so the old bound is never used
                    // again.
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < count)) {
                        do {
                            __CIndToIndForm_SinkHelper tempSinkHelper = (__CIndToIndForm_SinkHelper)(m_aEventSinkHelpers[i]);
                            // Delegate equality compares target and method, so a handler recreated
                            // from the same method and object still matches. A null handler never
                            // matches, because null fields are skipped.
                            if (((tempSinkHelper.m_UpdateSpouseInfoDelegate != null) && tempSinkHelper.m_UpdateSpouseInfoDelegate.Equals(handler))) {
                                m_aEventSinkHelpers.RemoveAt(i);
                                // The helper leaves the list first. If Unadvise then throws, the
                                // helper is already out of the list and the lock is released by
                                // finally.
                                m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                // Example: with three helpers and a match at index 2, count is 3,
                                // so the connection is kept and two helpers remain. With a single
                                // helper, count is 1 and the code below releases the connection.
                                if ((count > 1)) {
                                    break;
                                }
                                // Reached when the removed helper was the last one, whatever
                                // events the earlier helpers served. ReleaseComObject drops the
                                // runtime wrapper's reference to the connection point.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                // With both fields null, the provider is back to its state before
                                // the first add. All seven events stop until a later add runs Init
                                // again.
                                m_aEventSinkHelpers = null;
                                break;
                            }
                            // No match at i. If the scan ends without a match, nothing changes.
                            i = (i + 1);
                        }
                        while ((i < count));
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Same steps as add_UpdateSpouseInfo, filling the AddCreatedConstituent field.
        /// </summary>
        public void add_AddCreatedConstituent(__CIndToIndForm_AddCreatedConstituentEventHandler handler) {
            Monitor.Enter(this);
            try {
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                __CIndToIndForm_SinkHelper tempSinkHelper = new __CIndToIndForm_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_AddCreatedConstituentDelegate = handler;
                m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Same removal rule, comparing the AddCreatedConstituent field. Removing the last helper
        /// here also ends delivery of the other six events.
        /// </summary>
        public void remove_AddCreatedConstituent(__CIndToIndForm_AddCreatedConstituentEventHandler handler) {
            Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < count)) {
                        do {
                            __CIndToIndForm_SinkHelper tempSinkHelper = (__CIndToIndForm_SinkHelper)(m_aEventSinkHelpers[i]);
                            if (((tempSinkHelper.m_AddCreatedConstituentDelegate != null) && tempSinkHelper.m_AddCreatedConstituentDelegate.Equals(handler))) {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((count > 1)) {
                                    break;
                                }
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < count));
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Same steps, filling the RemoveCreatedConstituent field.
        /// </summary>
        public void add_RemoveCreatedConstituent(__CIndToIndForm_RemoveCreatedConstituentEventHandler handler) {
            Monitor.Enter(this);
            try {
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                __CIndToIndForm_SinkHelper tempSinkHelper = new __CIndToIndForm_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_RemoveCreatedConstituentDelegate = handler;
                m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Same removal rule, comparing the RemoveCreatedConstituent field.
        /// </summary>
        public void remove_RemoveCreatedConstituent(__CIndToIndForm_RemoveCreatedConstituentEventHandler handler) {
            Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < count)) {
                        do {
                            __CIndToIndForm_SinkHelper tempSinkHelper = (__CIndToIndForm_SinkHelper)(m_aEventSinkHelpers[i]);
                            if (((tempSinkHelper.m_RemoveCreatedConstituentDelegate != null) && tempSinkHelper.m_RemoveCreatedConstituentDelegate.Equals(handler))) {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((count > 1)) {
                                    break;
                                }
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < count));
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Same steps, filling the AddDeletedConstituent field.
        /// </summary>
        public void add_AddDeletedConstituent(__CIndToIndForm_AddDeletedConstituentEventHandler handler) {
            Monitor.Enter(this);
            try {
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                __CIndToIndForm_SinkHelper tempSinkHelper = new __CIndToIndForm_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_AddDeletedConstituentDelegate = handler;
                m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Same removal rule, comparing the AddDeletedConstituent field.
        /// </summary>
        public void remove_AddDeletedConstituent(__CIndToIndForm_AddDeletedConstituentEventHandler handler) {
            Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < count)) {
                        do {
                            __CIndToIndForm_SinkHelper tempSinkHelper = (__CIndToIndForm_SinkHelper)(m_aEventSinkHelpers[i]);
                            if (((tempSinkHelper.m_AddDeletedConstituentDelegate != null) && tempSinkHelper.m_AddDeletedConstituentDelegate.Equals(handler))) {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((count > 1)) {
                                    break;
                                }
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < count));
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Same steps, filling the RemoveDeletedConstituent field.
        /// </summary>
        public void add_RemoveDeletedConstituent(__CIndToIndForm_RemoveDeletedConstituentEventHandler handler) {
            Monitor.Enter(this);
            try {
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                __CIndToIndForm_SinkHelper tempSinkHelper = new __CIndToIndForm_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_RemoveDeletedConstituentDelegate = handler;
                m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Same removal rule, comparing the RemoveDeletedConstituent field.
        /// </summary>
        public void remove_RemoveDeletedConstituent(__CIndToIndForm_RemoveDeletedConstituentEventHandler handler) {
            Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < count)) {
                        do {
                            __CIndToIndForm_SinkHelper tempSinkHelper = (__CIndToIndForm_SinkHelper)(m_aEventSinkHelpers[i]);
                            if (((tempSinkHelper.m_RemoveDeletedConstituentDelegate != null) && tempSinkHelper.m_RemoveDeletedConstituentDelegate.Equals(handler))) {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((count > 1)) {
                                    break;
                                }
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < count));
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Same steps, filling the OpenIndividual field.
        /// </summary>
        public void add_OpenIndividual(__CIndToIndForm_OpenIndividualEventHandler handler) {
            Monitor.Enter(this);
            try {
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                __CIndToIndForm_SinkHelper tempSinkHelper = new __CIndToIndForm_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_OpenIndividualDelegate = handler;
                m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Same removal rule, comparing the OpenIndividual field.
        /// </summary>
        public void remove_OpenIndividual(__CIndToIndForm_OpenIndividualEventHandler handler) {
            Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < count)) {
                        do {
                            __CIndToIndForm_SinkHelper tempSinkHelper = (__CIndToIndForm_SinkHelper)(m_aEventSinkHelpers[i]);
                            if (((tempSinkHelper.m_OpenIndividualDelegate != null) && tempSinkHelper.m_OpenIndividualDelegate.Equals(handler))) {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((count > 1)) {
                                    break;
                                }
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < count));
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Same steps, filling the RelationFormSaved field.
        /// </summary>
        public void add_RelationFormSaved(__CIndToIndForm_RelationFormSavedEventHandler handler) {
            Monitor.Enter(this);
            try {
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                __CIndToIndForm_SinkHelper tempSinkHelper = new __CIndToIndForm_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_RelationFormSavedDelegate = handler;
                m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Same removal rule, comparing the RelationFormSaved field. A handler added under a
        /// different event is not found here, even if it is the same delegate.
        /// </summary>
        public void remove_RelationFormSaved(__CIndToIndForm_RelationFormSavedEventHandler handler) {
            Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < count)) {
                        do {
                            __CIndToIndForm_SinkHelper tempSinkHelper = (__CIndToIndForm_SinkHelper)(m_aEventSinkHelpers[i]);
                            if (((tempSinkHelper.m_RelationFormSavedDelegate != null) && tempSinkHelper.m_RelationFormSavedDelegate.Equals(handler))) {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((count > 1)) {
                                    break;
                                }
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                            i = (i + 1);
                        }
                        while ((i < count));
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Only casts and stores the container; the connection point is not looked up until the
        /// first add.
        /// </summary>
        public __CIndToIndForm_EventProvider(object connectionPointContainer) {
            // If the object does not implement IConnectionPointContainer, the cast throws
            // InvalidCastException and no provider is created.
            m_ConnectionPointContainer = (IConnectionPointContainer)(connectionPointContainer);
        }
        public void Dispose() {
            // Looks up the non-public instance Finalize declared on object and invokes it on this
            // provider through reflection, with no arguments.
            typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
            // Afterwards the runtime no longer queues this instance for finalization.
            GC.SuppressFinalize(this);
        }
    }
}
