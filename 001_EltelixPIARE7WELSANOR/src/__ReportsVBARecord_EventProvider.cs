/*
 * Bridges COM connection-point events to the .NET events BeforeProcess and AfterProcess. The
 * public event accessors only forward to private add and remove methods. An add looks up the
 * connection point through Init on first use, advises a new __ReportsVBARecord_SinkHelper, stores
 * the cookie and the delegate on it, and appends it to a list shared by both events. A remove
 * unadvises and drops the first sink that holds an equal delegate, and it releases the connection
 * point once no sinks remain. Every add and remove holds a lock on this object.
 */
namespace Eltelix.PIA.RE7.WELSANOR {
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    internal sealed partial class __ReportsVBARecord_EventProvider : object, __ReportsVBARecord_Event, IDisposable {
        
        // Fields
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Holds one sink for each subscription to either event. A sink's delegate field for the
        /// other event stays null, which lets the remove loops skip it. The list is null until Init
        /// runs and becomes null again after the last sink is removed.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        // Methods
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            // These bytes give the interface ID that the container is asked for, and pCP receives
            // its connection point.
            System.Guid g = new System.Guid(new byte[16] {36, 118, 216, 39, 36, 7, 212, 17, 190, 26, 0, 192, 79, 32, 210, 221});
            this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out pCP);
            this.m_ConnectionPoint = pCP;
            this.m_aEventSinkHelpers = new ArrayList();
        }
        
        void add___ReportsVBARecord_Event_BeforeProcess(__ReportsVBARecord_BeforeProcessEventHandler value) {
            try {
                System.Threading.Monitor.Enter(this);
                // This is also true after the last remove has released the point; Init then builds
                // a new, empty list.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                __ReportsVBARecord_SinkHelper oSink = new __ReportsVBARecord_SinkHelper();
                int dwCookie = 0;
                // The cookie returned by Advise is what Unadvise later takes, so it is kept on the
                // sink.
                this.m_ConnectionPoint.Advise(oSink, out dwCookie);
                oSink.m_dwCookie = dwCookie;
                oSink.m_BeforeProcessDelegate = value;
                this.m_aEventSinkHelpers.Add(oSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        void remove___ReportsVBARecord_Event_BeforeProcess(__ReportsVBARecord_BeforeProcessEventHandler value) {
            try {
                System.Threading.Monitor.Enter(this);
                if ((this.m_aEventSinkHelpers != null)) {
                    int cnt = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    // The loop stops at the first match, so a delegate that was added twice needs
                    // two removes. A delegate that was never added leaves everything unchanged.
                    while ((index < cnt)) {
                        __ReportsVBARecord_SinkHelper sinkHelper = ((__ReportsVBARecord_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        // Delegate Equals compares the target and the method, so a new delegate
                        // built from the same method and instance also matches.
                        if (((sinkHelper.m_BeforeProcessDelegate != null) 
                                    && sinkHelper.m_BeforeProcessDelegate.Equals(value))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // cnt was taken before RemoveAt, so 1 means this was the last sink of
                            // either event. For example, with one BeforeProcess sink and one
                            // AfterProcess sink, the first removal sees cnt 2 and keeps the
                            // connection, and the second sees 1 and releases it.
                            if ((cnt == 1)) {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index = (index + 1);
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        void add___ReportsVBARecord_Event_AfterProcess(__ReportsVBARecord_AfterProcessEventHandler value) {
            try {
                System.Threading.Monitor.Enter(this);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                __ReportsVBARecord_SinkHelper oSink = new __ReportsVBARecord_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(oSink, out dwCookie);
                oSink.m_dwCookie = dwCookie;
                oSink.m_AfterProcessDelegate = value;
                this.m_aEventSinkHelpers.Add(oSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        void remove___ReportsVBARecord_Event_AfterProcess(__ReportsVBARecord_AfterProcessEventHandler value) {
            try {
                System.Threading.Monitor.Enter(this);
                if ((this.m_aEventSinkHelpers != null)) {
                    int cnt = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    while ((index < cnt)) {
                        __ReportsVBARecord_SinkHelper sinkHelper = ((__ReportsVBARecord_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_AfterProcessDelegate != null) 
                                    && sinkHelper.m_AfterProcessDelegate.Equals(value))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // The same rule applies as for BeforeProcess: the connection point is
                            // released only when the removed sink was the last one in the shared
                            // list.
                            if ((cnt == 1)) {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index = (index + 1);
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        public __ReportsVBARecord_EventProvider(object connectionPointContainer) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(connectionPointContainer));
        }
        
        public void Dispose() {
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }
        
        // Event Implementers
        public event __ReportsVBARecord_BeforeProcessEventHandler BeforeProcess {
            // The accessors only hand the delegate to the private methods, which do the locking
            // and the connection-point work.
            add {
                this.add___ReportsVBARecord_Event_BeforeProcess(value);
            }
            remove {
                this.remove___ReportsVBARecord_Event_BeforeProcess(value);
            }
        }
        
        public event __ReportsVBARecord_AfterProcessEventHandler AfterProcess {
            add {
                this.add___ReportsVBARecord_Event_AfterProcess(value);
            }
            remove {
                this.remove___ReportsVBARecord_Event_AfterProcess(value);
            }
        }
    }
}
