/*
 * Connects the COM connection point for the single tribute-form event UpdateSpouseInfo to .NET
 * delegates. The public event's add and remove accessors route to private methods. These keep one
 * __CTributeForm_SinkHelper, with its own cookie, for each handler added. Init runs lazily on the
 * first add and creates both the connection point and the helper list. Removing the last helper
 * releases the connection point and clears both fields. Both routes hold the lock on the provider
 * instance.
 */
namespace Eltelix.PIA.RE7.WELSANOR {
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    internal sealed partial class __CTributeForm_EventProvider : object, __CTributeForm_Event, IDisposable {
        
        // Fields
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Holds one helper per added handler in add order; null before the first add and after the
        /// last removal.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// The add method tests this field for null to decide whether Init must run.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        // Methods
        private void Init() {
            // Set by FindConnectionPoint through its out parameter and then stored in the field.
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            // IID bytes in System.Guid's byte-array layout. They must match the tribute-form
            // source interface.
            System.Guid g = new System.Guid(new byte[16] {137, 116, 58, 176, 211, 211, 213, 17, 167, 12, 0, 176, 208, 41, 167, 211});
            this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out pCP);
            this.m_ConnectionPoint = pCP;
            this.m_aEventSinkHelpers = new ArrayList();
        }
        
        /// <summary>
        /// Each call advises a new helper, so adding the same handler twice gives two connections
        /// and two calls per event.
        /// </summary>
        void add___CTributeForm_Event_UpdateSpouseInfo(__CTributeForm_UpdateSpouseInfoEventHandler value) {
            try {
                // The lock is taken inside the try, and the finally releases it after both add and
                // remove.
                System.Threading.Monitor.Enter(this);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                __CTributeForm_SinkHelper oSink = new __CTributeForm_SinkHelper();
                int dwCookie = 0;
                // Advise comes before the delegate is assigned and the helper is listed, so a
                // failing Advise leaves the list unchanged.
                this.m_ConnectionPoint.Advise(oSink, out dwCookie);
                oSink.m_dwCookie = dwCookie;
                oSink.m_UpdateSpouseInfoDelegate = value;
                this.m_aEventSinkHelpers.Add(oSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// A null list or a handler with no equal delegate leaves everything unchanged.
        /// </summary>
        void remove___CTributeForm_Event_UpdateSpouseInfo(__CTributeForm_UpdateSpouseInfoEventHandler value) {
            try {
                System.Threading.Monitor.Enter(this);
                if ((this.m_aEventSinkHelpers != null)) {
                    int cnt = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    // The loop test also covers an empty list, which gives cnt 0, so no separate
                    // count check is needed.
                    while ((index < cnt)) {
                        __CTributeForm_SinkHelper sinkHelper = ((__CTributeForm_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_UpdateSpouseInfoDelegate != null) 
                                    && sinkHelper.m_UpdateSpouseInfoDelegate.Equals(value))) {
                            // The helper leaves the list before Unadvise, and cnt still holds the
                            // size before removal for the release test below.
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // This provider has one event, so removing its last handler always
                            // releases the connection point.
                            if ((cnt == 1)) {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            // Only the first equal delegate is removed; a handler added twice
                            // needs two removes.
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
        /// Only the container is stored; the connection point is looked up later by Init.
        /// </summary>
        public __CTributeForm_EventProvider(object connectionPointContainer) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(connectionPointContainer));
        }
        
        /// <summary>
        /// Calls Finalize on this instance through reflection, then suppresses finalization so it
        /// does not run again.
        /// </summary>
        public void Dispose() {
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }
        
        // Event Implementers
        public event __CTributeForm_UpdateSpouseInfoEventHandler UpdateSpouseInfo {
            // The event has no backing delegate field; adding a handler always goes through the
            // COM subscription path.
            add {
                this.add___CTributeForm_Event_UpdateSpouseInfo(value);
            }
            // Removing a handler that was never added finds no match and changes nothing.
            remove {
                this.remove___CTributeForm_Event_UpdateSpouseInfo(value);
            }
        }
    }
}
