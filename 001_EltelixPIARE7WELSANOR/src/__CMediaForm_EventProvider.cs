/*
 * Lets .NET code subscribe to the media form's RefreshGrid and SetDefaultValues events with
 * ordinary event syntax. Each add, under a lock on the provider, looks up the connection point on
 * first use, advises a new __CMediaForm_SinkHelper carrying the handler, and records it in a list
 * shared by both events. Each remove unadvises the first sink holding an equal delegate. When the
 * list empties, remove releases the connection point, so the next add looks it up again.
 */
namespace Eltelix.PIA.RE7.WELSANOR {
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    internal sealed partial class __CMediaForm_EventProvider : object, __CMediaForm_Event, IDisposable {
        
        // Fields
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Holds the sinks for both events; it is null exactly when m_ConnectionPoint is null.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        // Methods
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            // Same scheme as the report-record provider: lazy lookup of this IID, one sink per
            // subscription, and release when the last sink is removed.
            System.Guid g = new System.Guid(new byte[16] {190, 104, 235, 52, 155, 75, 212, 17, 128, 181, 0, 176, 208, 17, 155, 28});
            // If the container has no connection point for this IID, the call throws before either
            // field is set, so the next add retries.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out pCP);
            this.m_ConnectionPoint = pCP;
            this.m_aEventSinkHelpers = new ArrayList();
        }
        
        /// <summary>
        /// Every call advises a separate sink, so adding the same handler twice makes it run twice
        /// per RefreshGrid event.
        /// </summary>
        void add___CMediaForm_Event_RefreshGrid(__CMediaForm_RefreshGridEventHandler value) {
            try {
                System.Threading.Monitor.Enter(this);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                __CMediaForm_SinkHelper oSink = new __CMediaForm_SinkHelper();
                int dwCookie = 0;
                // The sink is added to the list only after Advise returns, so a failed Advise
                // leaves no list entry.
                this.m_ConnectionPoint.Advise(oSink, out dwCookie);
                oSink.m_dwCookie = dwCookie;
                oSink.m_RefreshGridDelegate = value;
                this.m_aEventSinkHelpers.Add(oSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Does nothing when nothing was added or when no sink holds an equal delegate.
        /// </summary>
        void remove___CMediaForm_Event_RefreshGrid(__CMediaForm_RefreshGridEventHandler value) {
            try {
                System.Threading.Monitor.Enter(this);
                if ((this.m_aEventSinkHelpers != null)) {
                    // cnt is the count before removal; the loop stops at the first match, so it
                    // never goes on past RemoveAt with a stale cnt.
                    int cnt = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    while ((index < cnt)) {
                        __CMediaForm_SinkHelper sinkHelper = ((__CMediaForm_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        // Sinks added for SetDefaultValues have a null RefreshGrid delegate and
                        // are skipped. Equals compares target and method, so a new delegate over
                        // the same method matches.
                        if (((sinkHelper.m_RefreshGridDelegate != null) 
                                    && sinkHelper.m_RefreshGridDelegate.Equals(value))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Sinks for RefreshGrid and SetDefaultValues share this list, so the
                            // connection is dropped only when neither event has a handler left.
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
        
        void add___CMediaForm_Event_SetDefaultValues(__CMediaForm_SetDefaultValuesEventHandler value) {
            try {
                System.Threading.Monitor.Enter(this);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                __CMediaForm_SinkHelper oSink = new __CMediaForm_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(oSink, out dwCookie);
                oSink.m_dwCookie = dwCookie;
                oSink.m_SetDefaultValuesDelegate = value;
                this.m_aEventSinkHelpers.Add(oSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        void remove___CMediaForm_Event_SetDefaultValues(__CMediaForm_SetDefaultValuesEventHandler value) {
            try {
                System.Threading.Monitor.Enter(this);
                if ((this.m_aEventSinkHelpers != null)) {
                    int cnt = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    while ((index < cnt)) {
                        __CMediaForm_SinkHelper sinkHelper = ((__CMediaForm_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_SetDefaultValuesDelegate != null) 
                                    && sinkHelper.m_SetDefaultValuesDelegate.Equals(value))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // cnt == 1 means the removed sink was the only one. For example, with
                            // one sink per event, removing either leaves cnt at 2 and keeps the
                            // connection.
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
        
        /// <summary>
        /// Only casts and stores the container, which throws InvalidCastException for an object
        /// that is not a connection point container.
        /// </summary>
        public __CMediaForm_EventProvider(object connectionPointContainer) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(connectionPointContainer));
        }
        
        public void Dispose() {
            // Reflection dispatches to this instance's Finalize override if one exists;
            // SuppressFinalize then stops the GC from finalizing the object again.
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }
        
        // Event Implementers
        public event __CMediaForm_RefreshGridEventHandler RefreshGrid {
            add {
                this.add___CMediaForm_Event_RefreshGrid(value);
            }
            remove {
                this.remove___CMediaForm_Event_RefreshGrid(value);
            }
        }
        
        public event __CMediaForm_SetDefaultValuesEventHandler SetDefaultValues {
            add {
                this.add___CMediaForm_Event_SetDefaultValues(value);
            }
            remove {
                this.remove___CMediaForm_Event_SetDefaultValues(value);
            }
        }
    }
}
