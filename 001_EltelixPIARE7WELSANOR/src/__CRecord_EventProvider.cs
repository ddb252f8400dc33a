/*
 * Connects the COM connection point for three record events (UpdateSpouseName, ShowFinancialInfo
 * and ShowConvertMessage) to .NET delegates. All three events share one connection point, one
 * helper list and one lock on the provider instance. Each add creates a separate
 * __CRecord_SinkHelper, advises it and sets only that event's delegate field. Each remove finds
 * the first helper whose field for that event holds an equal delegate, removes it and unadvises
 * it. The connection point is released only when the shared list held one helper before the
 * removal. That helper can belong to any of the three events.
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
    internal sealed partial class __CRecord_EventProvider
        : __CRecord_Event, IDisposable {
        /// <summary>
        /// Stored by the constructor and used only by Init to find the connection point.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Shared by all three events; it is created by Init and set to null when the last helper
        /// of any event is removed.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null until the first add of any event, and again after the last removal; each add method
        /// checks it to decide whether Init runs.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        private void Init() {
            IConnectionPoint connectionPoint = null;
            // The IID is given in string form here; it must match the source interface the
            // container exposes.
            Guid eventsGuid = new Guid("9D869505-4B9B-11D4-80B5-00B0D0119B1C");
            m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
            m_ConnectionPoint = connectionPoint;
            // A fresh list replaces any earlier one, which is null by this point because Init only
            // runs while the connection point is null.
            m_aEventSinkHelpers = new ArrayList();
        }
        /// <summary>
        /// Adding the same handler twice creates two helpers and two COM connections, so the
        /// handler runs twice per event.
        /// </summary>
        public void add_UpdateSpouseName(__CRecord_UpdateSpouseNameEventHandler handler) {
            Monitor.Enter(this);
            try {
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                __CRecord_SinkHelper tempSinkHelper = new __CRecord_SinkHelper();
                int cookie;
                // Advise runs before the delegate is stored or the helper is listed, so a failing
                // Advise leaves the list unchanged.
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_UpdateSpouseNameDelegate = handler;
                m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// With a null list or no equal delegate, the method returns without changing anything.
        /// </summary>
        public void remove_UpdateSpouseName(__CRecord_UpdateSpouseNameEventHandler handler) {
            Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    // count covers helpers of all three events. Example: one UpdateSpouseName and
                    // one ShowFinancialInfo helper give count 2. Removing UpdateSpouseName breaks
                    // at the count > 1 test and the connection stays. A later ShowFinancialInfo
                    // removal sees count 1 and releases it.
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < count)) {
                        do {
                            __CRecord_SinkHelper tempSinkHelper = (__CRecord_SinkHelper)(m_aEventSinkHelpers[i]);
                            // Only helpers whose field for this event is set can match; the other
                            // events' helpers have this field null and are skipped.
                            if (((tempSinkHelper.m_UpdateSpouseNameDelegate != null) && tempSinkHelper.m_UpdateSpouseNameDelegate.Equals(handler))) {
                                m_aEventSinkHelpers.RemoveAt(i);
                                // The helper is already out of the list; its stored cookie tells
                                // the source which connection to drop.
                                m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                                if ((count > 1)) {
                                    break;
                                }
                                // Reached only when the list held a single helper, which is now
                                // removed, so nothing is left listening.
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
        /// Works like add_UpdateSpouseName but fills m_ShowFinancialInfoDelegate, so this helper
        /// forwards only ShowFinancialInfo calls.
        /// </summary>
        public void add_ShowFinancialInfo(__CRecord_ShowFinancialInfoEventHandler handler) {
            Monitor.Enter(this);
            try {
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                __CRecord_SinkHelper tempSinkHelper = new __CRecord_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_ShowFinancialInfoDelegate = handler;
                m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Searches the shared list in add order and removes only the first helper whose
        /// ShowFinancialInfo delegate is equal.
        /// </summary>
        public void remove_ShowFinancialInfo(__CRecord_ShowFinancialInfoEventHandler handler) {
            Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < count)) {
                        do {
                            __CRecord_SinkHelper tempSinkHelper = (__CRecord_SinkHelper)(m_aEventSinkHelpers[i]);
                            if (((tempSinkHelper.m_ShowFinancialInfoDelegate != null) && tempSinkHelper.m_ShowFinancialInfoDelegate.Equals(handler))) {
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
        /// Creates a helper whose only delegate is the ShowConvertMessage handler and adds it to
        /// the list shared by all three events.
        /// </summary>
        public void add_ShowConvertMessage(__CRecord_ShowConvertMessageEventHandler handler) {
            Monitor.Enter(this);
            try {
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                __CRecord_SinkHelper tempSinkHelper = new __CRecord_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_ShowConvertMessageDelegate = handler;
                m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// The release test uses the count of helpers for all three events, so removing the last
        /// ShowConvertMessage handler keeps the connection while other events still have helpers.
        /// </summary>
        public void remove_ShowConvertMessage(__CRecord_ShowConvertMessageEventHandler handler) {
            Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < count)) {
                        do {
                            __CRecord_SinkHelper tempSinkHelper = (__CRecord_SinkHelper)(m_aEventSinkHelpers[i]);
                            if (((tempSinkHelper.m_ShowConvertMessageDelegate != null) && tempSinkHelper.m_ShowConvertMessageDelegate.Equals(handler))) {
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
        /// Only the container is kept; no COM call is made until the first handler is added.
        /// </summary>
        public __CRecord_EventProvider(object connectionPointContainer) {
            m_ConnectionPointContainer = (IConnectionPointContainer)(connectionPointContainer);
        }
        /// <summary>
        /// Runs Finalize on this instance through reflection, then suppresses finalization so it
        /// does not run a second time.
        /// </summary>
        public void Dispose() {
            typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }
    }
}
