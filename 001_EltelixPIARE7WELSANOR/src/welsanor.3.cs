namespace Eltelix.PIA.RE7.WELSANOR {
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    internal sealed partial class __ReportsVBARecord_EventProvider : object, __ReportsVBARecord_Event, IDisposable {
        
        // Fields
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Holds one sink helper per subscription, of either event. It is null until the first add,
        /// and again after the last remove.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Only its cookie-based Advise and Unadvise calls are used, and it is released once no
        /// sinks remain.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        // Methods
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            // These 16 bytes are the event interface's IID in System.Guid's byte-array layout,
            // where the first three fields are little-endian. The value must match the source
            // interface exactly or the lookup fails.
            System.Guid g = new System.Guid(new byte[16] {36, 118, 216, 39, 36, 7, 212, 17, 190, 26, 0, 192, 79, 32, 210, 221});
            // A failure HRESULT surfaces as an exception before m_ConnectionPoint is assigned, so
            // the add that called Init fails with no sink registered.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out pCP);
            this.m_ConnectionPoint = ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(pCP));
            this.m_aEventSinkHelpers = new ArrayList();
        }
        
        /// <summary>
        /// Each subscription gets its own sink and its own Advise call, so adding the same delegate
        /// twice yields two sinks and two callbacks per event. The connection point is found lazily
        /// on the first subscription, or again after the last one was removed.
        /// </summary>
        void add___ReportsVBARecord_Event_BeforeProcess(__ReportsVBARecord_BeforeProcessEventHandler value) {
            try {
                // The lock on this provider serializes every add and remove, so Init, the sink
                // list and the connection point are never changed from two threads at once.
                System.Threading.Monitor.Enter(this);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                __ReportsVBARecord_SinkHelper oSink = new __ReportsVBARecord_SinkHelper();
                int dwCookie = 0;
                // If Advise throws, the sink is never added to the list, so nothing is left to
                // unadvise later.
                this.m_ConnectionPoint.Advise(oSink, out dwCookie);
                oSink.m_dwCookie = dwCookie;
                // The delegate is set only after Advise returns. An event fired in that gap
                // reaches a sink whose delegate is still null, and the sink's null check drops it.
                oSink.m_BeforeProcessDelegate = value;
                this.m_aEventSinkHelpers.Add(oSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Mirrors the add path. The sink is taken out of the list before Unadvise is called with
        /// the cookie that Advise returned.
        /// </summary>
        void remove___ReportsVBARecord_Event_BeforeProcess(__ReportsVBARecord_BeforeProcessEventHandler value) {
            try {
                System.Threading.Monitor.Enter(this);
                if ((this.m_aEventSinkHelpers != null)) {
                    int cnt = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    while ((index < cnt)) {
                        __ReportsVBARecord_SinkHelper sinkHelper = ((__ReportsVBARecord_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        // Delegate equality picks the first matching sink only. A delegate added
                        // twice needs two removes, and removing a delegate that was never added
                        // changes nothing.
                        if (((sinkHelper.m_BeforeProcessDelegate != null) 
                                    && sinkHelper.m_BeforeProcessDelegate.Equals(value))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // cnt was read before RemoveAt, so a value of 1 means the list is now
                            // empty. Sinks for both events share one list, so the connection point
                            // stays alive while either event still has a handler.
                            if ((cnt == 1)) {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                // With the list null, a later remove does nothing and the next add
                                // runs Init again to get a fresh connection point.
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
        /// The argument must be the COM object that exposes IConnectionPointContainer, or the cast
        /// throws InvalidCastException here.
        /// </summary>
        public __ReportsVBARecord_EventProvider(object connectionPointContainer) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(connectionPointContainer));
        }
        
        public void Dispose() {
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }
        
        // Event Implementers
        public event __ReportsVBARecord_BeforeProcessEventHandler BeforeProcess {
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
    
    [CompilerGeneratedAttribute()]
    [TypeLibTypeAttribute(((short)(2)))]
    [ComSourceInterfacesAttribute("Eltelix.PIA.RE7.WELSANOR.__CAPIListener\u0000\u0000")]
    [GuidAttribute("0D301167-0462-4D30-A8E9-BC3996C8BFD7")]
    [ClassInterfaceAttribute(((short)(0)))]
    [ComImportAttribute()]
    public class CAPIListenerClass : _CAPIListener, CAPIListener, __CAPIListener_Event, IBBObjectListener {
        
        /// <summary>
        /// The DispIds are the member identifiers from the type library and must not change.
        /// TypeLibFunc 1 is FRestricted, and PreserveSig passes the HRESULT back without turning it
        /// into an exception.
        /// </summary>
        [DispIdAttribute(((int)(1610743808)))]
        [TypeLibFuncAttribute(((short)(1)))]
        [MethodImplAttribute(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        public virtual extern void Missing7();
        
        [DispIdAttribute(((int)(1610743809)))]
        [TypeLibFuncAttribute(((short)(1)))]
        [MethodImplAttribute(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        public virtual extern void Missing8();
        
        [DispIdAttribute(((int)(1610743810)))]
        [TypeLibFuncAttribute(((short)(1)))]
        [MethodImplAttribute(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        public virtual extern void Missing9();

        /// <summary>
        /// oCallback is optional and passed by reference both in and out, so the callee may write a
        /// different callback back to the caller.
        /// </summary>
        [DispIdAttribute(((int)(1610809344)))]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Init([InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] IBBSessionContext oSC, [InAttribute()] [OutAttribute()] [OptionalAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] ref IBBAPIListenerCallback oCallback);
        
        [DispIdAttribute(((int)(1610809345)))]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void CloseDown();
        
        /// <summary>
        /// bCancel is passed both in and out, so a value the callee writes is seen by the caller
        /// after the call returns.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void ObjectEvent([InAttribute()] bbObjectEvents lObjectEvent, [InAttribute()] bbDataObjConstants lObjectType, [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] IBBDataObject oDataObject, [InAttribute()] [OutAttribute()] ref bool bCancel);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void MetaObjectEvent([InAttribute()] bbObjectEvents lObjectEvent, [InAttribute()] bbMetaObjects lObjectType, [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] IBBMetaField oMetaObject, [InAttribute()] [OutAttribute()] ref bool bCancel);
    }
    
    /// <summary>
    /// One instance serves one subscription, and only the delegate field for that event is
    /// non-null. Calls for the other event hit the null checks and are ignored.
    /// </summary>
    [TypeLibTypeAttribute(TypeLibTypeFlags.FHidden)]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public sealed class __CMediaForm_SinkHelper : __CMediaForm {
        
        public __CMediaForm_RefreshGridEventHandler m_RefreshGridDelegate;
        
        public __CMediaForm_SetDefaultValuesEventHandler m_SetDefaultValuesDelegate;
        
        public int m_dwCookie;
        
        // Methods
        public void RefreshGrid(int pVal) {
            if ((m_RefreshGridDelegate != null)) {
                m_RefreshGridDelegate(pVal);
            }
        }
        
        /// <summary>
        /// pVal is passed through by reference, so a handler that replaces the object hands the
        /// replacement back to the event source.
        /// </summary>
        public void SetDefaultValues(ref IBBMedia pVal) {
            if ((m_SetDefaultValuesDelegate != null)) {
                m_SetDefaultValuesDelegate(ref pVal);
            }
        }
        
        /// <summary>
        /// The cookie stays 0 until the provider stores the value returned by Advise.
        /// </summary>
        internal __CMediaForm_SinkHelper() {
            m_dwCookie = 0;
            m_RefreshGridDelegate = null;
            m_SetDefaultValuesDelegate = null;
        }
    }
    
    internal sealed partial class __CMediaForm_EventProvider : object, __CMediaForm_Event, IDisposable {
        
        // Fields
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        private ArrayList m_aEventSinkHelpers;
        
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        // Methods
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            // Same scheme as the report-record provider: lazy lookup of this IID, one sink per
            // subscription, and release when the last sink is removed.
            System.Guid g = new System.Guid(new byte[16] {190, 104, 235, 52, 155, 75, 212, 17, 128, 181, 0, 176, 208, 17, 155, 28});
            this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out pCP);
            this.m_ConnectionPoint = ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(pCP));
            this.m_aEventSinkHelpers = new ArrayList();
        }
        
        void add___CMediaForm_Event_RefreshGrid(__CMediaForm_RefreshGridEventHandler value) {
            try {
                System.Threading.Monitor.Enter(this);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                __CMediaForm_SinkHelper oSink = new __CMediaForm_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(oSink, out dwCookie);
                oSink.m_dwCookie = dwCookie;
                oSink.m_RefreshGridDelegate = value;
                this.m_aEventSinkHelpers.Add(oSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        void remove___CMediaForm_Event_RefreshGrid(__CMediaForm_RefreshGridEventHandler value) {
            try {
                System.Threading.Monitor.Enter(this);
                if ((this.m_aEventSinkHelpers != null)) {
                    int cnt = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    while ((index < cnt)) {
                        __CMediaForm_SinkHelper sinkHelper = ((__CMediaForm_SinkHelper)(this.m_aEventSinkHelpers[index]));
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
        
        public __CMediaForm_EventProvider(object connectionPointContainer) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(connectionPointContainer));
        }
        
        public void Dispose() {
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
    
    /// <summary>
    /// Sink helper for the single tribute-form event. It forwards only while its delegate is set.
    /// </summary>
    [TypeLibTypeAttribute(TypeLibTypeFlags.FHidden)]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public sealed class __CTributeForm_SinkHelper : __CTributeForm {
        
        public __CTributeForm_UpdateSpouseInfoEventHandler m_UpdateSpouseInfoDelegate;
        
        public int m_dwCookie;
        
        // Methods
        public void UpdateSpouseInfo(bool bShowForm) {
            if ((m_UpdateSpouseInfoDelegate != null)) {
                m_UpdateSpouseInfoDelegate(bShowForm);
            }
        }
        
        internal __CTributeForm_SinkHelper() {
            m_dwCookie = 0;
            m_UpdateSpouseInfoDelegate = null;
        }
    }
    
    internal sealed partial class __CTributeForm_EventProvider : object, __CTributeForm_Event, IDisposable {
        
        // Fields
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        private ArrayList m_aEventSinkHelpers;
        
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        // Methods
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            // IID bytes in System.Guid's byte-array layout. They must match the tribute-form
            // source interface.
            System.Guid g = new System.Guid(new byte[16] {137, 116, 58, 176, 211, 211, 213, 17, 167, 12, 0, 176, 208, 41, 167, 211});
            this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out pCP);
            this.m_ConnectionPoint = ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(pCP));
            this.m_aEventSinkHelpers = new ArrayList();
        }
        
        void add___CTributeForm_Event_UpdateSpouseInfo(__CTributeForm_UpdateSpouseInfoEventHandler value) {
            try {
                System.Threading.Monitor.Enter(this);
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                __CTributeForm_SinkHelper oSink = new __CTributeForm_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(oSink, out dwCookie);
                oSink.m_dwCookie = dwCookie;
                oSink.m_UpdateSpouseInfoDelegate = value;
                this.m_aEventSinkHelpers.Add(oSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        void remove___CTributeForm_Event_UpdateSpouseInfo(__CTributeForm_UpdateSpouseInfoEventHandler value) {
            try {
                System.Threading.Monitor.Enter(this);
                if ((this.m_aEventSinkHelpers != null)) {
                    int cnt = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    while ((index < cnt)) {
                        __CTributeForm_SinkHelper sinkHelper = ((__CTributeForm_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_UpdateSpouseInfoDelegate != null) 
                                    && sinkHelper.m_UpdateSpouseInfoDelegate.Equals(value))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // This provider has one event, so removing its last handler always
                            // releases the connection point.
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
        
        public __CTributeForm_EventProvider(object connectionPointContainer) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(connectionPointContainer));
        }
        
        public void Dispose() {
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }
        
        // Event Implementers
        public event __CTributeForm_UpdateSpouseInfoEventHandler UpdateSpouseInfo {
            add {
                this.add___CTributeForm_Event_UpdateSpouseInfo(value);
            }
            remove {
                this.remove___CTributeForm_Event_UpdateSpouseInfo(value);
            }
        }
    }
    
    /// <summary>
    /// Creatable COM class (TypeLibType 2 is FCanCreate). Its calls go to the COM object through
    /// the DispIds below, so those numbers must stay as declared.
    /// </summary>
    [ComImportAttribute()]
    [TypeLibTypeAttribute(((short)(2)))]
    [GuidAttribute("7FBE18D3-B4BA-45D5-94FE-9C67C3894215")]
    [ClassInterfaceAttribute(((short)(0)))]
    public class CAccountSummaryParamsFormClass : _CAccountSummaryParamsForm, CAccountSummaryParamsForm
    {
        
        [DispIdAttribute(((int)(1610809347)))]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void CloseDown();
        
        [DispIdAttribute(((int)(1610809348)))]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Init([InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] IBBSessionContext oSC);
        
        /// <summary>
        /// oFormToCenterOn is optional and marshalled as IDispatch, so any value passed must be a
        /// COM object that supports IDispatch.
        /// </summary>
        [DispIdAttribute(((int)(1610809349)))]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void ShowForm([InAttribute()] [OutAttribute()] [OptionalAttribute()] [MarshalAsAttribute(UnmanagedType.IDispatch)] ref object oFormToCenterOn);
    }
    
    /// <summary>
    /// Values come from the type library and are passed to COM as plain integers, so they must not
    /// be renumbered.
    /// </summary>
    [GuidAttribute("13FCEC60-4B9B-11D4-80B5-00B0D0119B1C")]
    public enum AppMode
    {
        
        amStandalone = 0,
        
        amServer = 1,
    }
    
    /// <summary>
    /// The numbers are not contiguous: 4 and 7 have no member. A value outside the list still
    /// converts to this type but matches no name.
    /// </summary>
    [GuidAttribute("63550091-3EA8-11D2-BCB1-00E0290E1347")]
    public enum BBModuleNumber
    {
        
        BBMOD_RE_STANDALONE = 1,
        
        BBMOD_RE_AUTOMATION = 2,
        
        BBMOD_Eltelix_Utility = 3,
        
        BBMOD_WEB = 5,
        
        BBMOD_API = 6,
        
        BBMOD_UNKNOWN = 8,
        
        BBMOD_API_SERVER = 9,
        
        /// <summary>
        /// TypeLibVar 64 is FHidden. The member stays valid but is hidden in type-library browsers.
        /// </summary>
        [TypeLibVarAttribute(((short)(64)))]
        BBMOD_RE6_COMPAT = 10,
        
        BBMOD_ACADEMY = 11,
        
        BBMOD_QUEUE = 12,
        
        BBMOD_BizIntel = 13,
        
        BBMOD_Shelby = 14,
        
        BBMOD_API_LICENSEFREE = 15,
        
        BBMOD_API_SERVER_LICENSEFREE = 16,
        
        BBMOD_INTEGRATION = 17,
        
        BBMOD_SYCHRONIZATION = 18,
        
        BBMOD_WEBDASHBOARD = 19,
    }
    
    [GuidAttribute("659ADB50-33CA-11D3-9062-00C04F75D3B8")]
    public enum BBShellDocEvents
    {
        
        sdeInitiializeVBA = 1,
        
        sdeRefreshDocHeader = 2,
        
        sdeInitOleDrag = 3,
        
        sdeStatusMsg = 4,
        
        sdeProgressMax = 5,
        
        sdeProgressPos = 6,
        
        sdeHelpFile = 7,
        
        sdeHelpContextID = 8,
        
        sdeStatusMsg2 = 9,
        
        sdeStatusMsg3 = 10,
        
        sdePrintDoc = 11,
    }
    
    /// <summary>
    /// Bit values meant to be OR-ed together, e.g. EUsage_DontGetDates |
    /// EUsage_DontValidateUniqueFields = 1 | 4 = 5. The enum has no FlagsAttribute, so ToString()
    /// on a combination prints the number 5 rather than member names.
    /// </summary>
    [GuidAttribute("EA5505E0-037D-11D5-A70E-00B0D043BE49")]
    public enum BBUsageContextFlags
    {
        
        EUsage_DontGetDates = 1,
        
        EUsage_DontGetImportId = 2,
        
        EUsage_DontValidateUniqueFields = 4,
        
        EUsage_UseCodeCache = 8,
        
        EUsage_DontValidateUserRequiredFields = 16,
    }
    
    /// <summary>
    /// Selector values passed to COM as integers. Each one names a single item to query, so they
    /// are not combined.
    /// </summary>
    [GuidAttribute("8D4D9691-DA6D-11D3-BDEE-00C04F20D2DD")]
    public enum BBVersionInfo
    {
        
        BBVI_API_PRODUCT_VERSION = 1,
        
        BBVI_API_PRODUCT_BUILD = 2,
        
        BBVI_OS_PLATFORMID = 3,
        
        BBVI_OS_MAJOR = 4,
        
        BBVI_OS_MINOR = 5,
        
        BBVI_OS_BUILD = 6,
        
        BBVI_API_PRODUCT_PATCH = 7,
        
        BBVI_MF_DATABASE = 8,
    }
}
