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
        private IConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;
        private IConnectionPoint m_ConnectionPoint;
        private void Init() {
            IConnectionPoint connectionPoint = null;
            Guid eventsGuid = new Guid("9D869505-4B9B-11D4-80B5-00B0D0119B1C");
            m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
            m_ConnectionPoint = connectionPoint;
            m_aEventSinkHelpers = new ArrayList();
        }
        public void add_UpdateSpouseName(__CRecord_UpdateSpouseNameEventHandler handler) {
            Monitor.Enter((object)(this));
            try {
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                __CRecord_SinkHelper tempSinkHelper = new __CRecord_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_UpdateSpouseNameDelegate = handler;
                m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                Monitor.Exit((object)(this));
            }
        }
        public void remove_UpdateSpouseName(__CRecord_UpdateSpouseNameEventHandler handler) {
            Monitor.Enter((object)(this));
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < count)) {
                        do {
                            __CRecord_SinkHelper tempSinkHelper = (__CRecord_SinkHelper)(m_aEventSinkHelpers[i]);
                            if (((tempSinkHelper.m_UpdateSpouseNameDelegate != null) && tempSinkHelper.m_UpdateSpouseNameDelegate.Equals(handler))) {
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
                Monitor.Exit((object)(this));
            }
        }
        public void add_ShowFinancialInfo(__CRecord_ShowFinancialInfoEventHandler handler) {
            Monitor.Enter((object)(this));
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
                Monitor.Exit((object)(this));
            }
        }
        public void remove_ShowFinancialInfo(__CRecord_ShowFinancialInfoEventHandler handler) {
            Monitor.Enter((object)(this));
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
                Monitor.Exit((object)(this));
            }
        }
        public void add_ShowConvertMessage(__CRecord_ShowConvertMessageEventHandler handler) {
            Monitor.Enter((object)(this));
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
                Monitor.Exit((object)(this));
            }
        }
        public void remove_ShowConvertMessage(__CRecord_ShowConvertMessageEventHandler handler) {
            Monitor.Enter((object)(this));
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
                Monitor.Exit((object)(this));
            }
        }
        public __CRecord_EventProvider(object connectionPointContainer) {
            m_ConnectionPointContainer = (IConnectionPointContainer)(connectionPointContainer);
        }
        public void Dispose() {
            typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }
    }
}
namespace Eltelix.PIA.RE7.WELSANOR {
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __CIndToIndForm_SinkHelper : __CIndToIndForm {
        internal __CIndToIndForm_SinkHelper() {
            m_dwCookie = 0;
            m_UpdateSpouseInfoDelegate = null;
            m_AddCreatedConstituentDelegate = null;
            m_RemoveCreatedConstituentDelegate = null;
            m_AddDeletedConstituentDelegate = null;
            m_RemoveDeletedConstituentDelegate = null;
            m_OpenIndividualDelegate = null;
            m_RelationFormSavedDelegate = null;
        }
        public void UpdateSpouseInfo(bool ALink) {
            if ((m_UpdateSpouseInfoDelegate != null)) {
                m_UpdateSpouseInfoDelegate(ALink);
            }
        }
        public void AddCreatedConstituent(ref IBBTopObject Child) {
            if ((m_AddCreatedConstituentDelegate != null)) {
                m_AddCreatedConstituentDelegate(ref Child);
            }
        }
        public void RemoveCreatedConstituent(ref IBBTopObject Child) {
            if ((m_RemoveCreatedConstituentDelegate != null)) {
                m_RemoveCreatedConstituentDelegate(ref Child);
            }
        }
        public void AddDeletedConstituent(ref IBBTopObject Child) {
            if ((m_AddDeletedConstituentDelegate != null)) {
                m_AddDeletedConstituentDelegate(ref Child);
            }
        }
        public void RemoveDeletedConstituent(ref IBBTopObject Child) {
            if ((m_RemoveDeletedConstituentDelegate != null)) {
                m_RemoveDeletedConstituentDelegate(ref Child);
            }
        }
        public void OpenIndividual(int Id) {
            if ((m_OpenIndividualDelegate != null)) {
                m_OpenIndividualDelegate(Id);
            }
        }
        public void RelationFormSaved() {
            if ((m_RelationFormSavedDelegate != null)) {
                m_RelationFormSavedDelegate();
            }
        }
        public __CIndToIndForm_UpdateSpouseInfoEventHandler m_UpdateSpouseInfoDelegate;
        public __CIndToIndForm_AddCreatedConstituentEventHandler m_AddCreatedConstituentDelegate;
        public __CIndToIndForm_RemoveCreatedConstituentEventHandler m_RemoveCreatedConstituentDelegate;
        public __CIndToIndForm_AddDeletedConstituentEventHandler m_AddDeletedConstituentDelegate;
        public __CIndToIndForm_RemoveDeletedConstituentEventHandler m_RemoveDeletedConstituentDelegate;
        public __CIndToIndForm_OpenIndividualEventHandler m_OpenIndividualDelegate;
        public __CIndToIndForm_RelationFormSavedEventHandler m_RelationFormSavedDelegate;
        public int m_dwCookie;
    }
}
namespace Eltelix.PIA.RE7.WELSANOR {
    internal sealed partial class __CIndToIndForm_EventProvider
        : __CIndToIndForm_Event, IDisposable {
        private IConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;
        private IConnectionPoint m_ConnectionPoint;
        private void Init() {
            IConnectionPoint connectionPoint = null;
            Guid eventsGuid = new Guid("07CC5048-4D15-11D4-80B5-00B0D0119B1C");
            m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
            m_ConnectionPoint = connectionPoint;
            m_aEventSinkHelpers = new ArrayList();
        }
        public void add_UpdateSpouseInfo(__CIndToIndForm_UpdateSpouseInfoEventHandler handler) {
            Monitor.Enter((object)(this));
            try {
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                __CIndToIndForm_SinkHelper tempSinkHelper = new __CIndToIndForm_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                tempSinkHelper.m_UpdateSpouseInfoDelegate = handler;
                m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally {
                Monitor.Exit((object)(this));
            }
        }
        public void remove_UpdateSpouseInfo(__CIndToIndForm_UpdateSpouseInfoEventHandler handler) {
            Monitor.Enter((object)(this));
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    int i = 0;
                    if ((0 < count)) {
                        do {
                            __CIndToIndForm_SinkHelper tempSinkHelper = (__CIndToIndForm_SinkHelper)(m_aEventSinkHelpers[i]);
                            if (((tempSinkHelper.m_UpdateSpouseInfoDelegate != null) && tempSinkHelper.m_UpdateSpouseInfoDelegate.Equals(handler))) {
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
                Monitor.Exit((object)(this));
            }
        }
        public void add_AddCreatedConstituent(__CIndToIndForm_AddCreatedConstituentEventHandler handler) {
            Monitor.Enter((object)(this));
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
                Monitor.Exit((object)(this));
            }
        }
        public void remove_AddCreatedConstituent(__CIndToIndForm_AddCreatedConstituentEventHandler handler) {
            Monitor.Enter((object)(this));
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
                Monitor.Exit((object)(this));
            }
        }
        public void add_RemoveCreatedConstituent(__CIndToIndForm_RemoveCreatedConstituentEventHandler handler) {
            Monitor.Enter((object)(this));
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
                Monitor.Exit((object)(this));
            }
        }
        public void remove_RemoveCreatedConstituent(__CIndToIndForm_RemoveCreatedConstituentEventHandler handler) {
            Monitor.Enter((object)(this));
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
                Monitor.Exit((object)(this));
            }
        }
        public void add_AddDeletedConstituent(__CIndToIndForm_AddDeletedConstituentEventHandler handler) {
            Monitor.Enter((object)(this));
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
                Monitor.Exit((object)(this));
            }
        }
        public void remove_AddDeletedConstituent(__CIndToIndForm_AddDeletedConstituentEventHandler handler) {
            Monitor.Enter((object)(this));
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
                Monitor.Exit((object)(this));
            }
        }
        public void add_RemoveDeletedConstituent(__CIndToIndForm_RemoveDeletedConstituentEventHandler handler) {
            Monitor.Enter((object)(this));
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
                Monitor.Exit((object)(this));
            }
        }
        public void remove_RemoveDeletedConstituent(__CIndToIndForm_RemoveDeletedConstituentEventHandler handler) {
            Monitor.Enter((object)(this));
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
                Monitor.Exit((object)(this));
            }
        }
        public void add_OpenIndividual(__CIndToIndForm_OpenIndividualEventHandler handler) {
            Monitor.Enter((object)(this));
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
                Monitor.Exit((object)(this));
            }
        }
        public void remove_OpenIndividual(__CIndToIndForm_OpenIndividualEventHandler handler) {
            Monitor.Enter((object)(this));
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
                Monitor.Exit((object)(this));
            }
        }
        public void add_RelationFormSaved(__CIndToIndForm_RelationFormSavedEventHandler handler) {
            Monitor.Enter((object)(this));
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
                Monitor.Exit((object)(this));
            }
        }
        public void remove_RelationFormSaved(__CIndToIndForm_RelationFormSavedEventHandler handler) {
            Monitor.Enter((object)(this));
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
                Monitor.Exit((object)(this));
            }
        }
        public __CIndToIndForm_EventProvider(object connectionPointContainer) {
            m_ConnectionPointContainer = (IConnectionPointContainer)(connectionPointContainer);
        }
        public void Dispose() {
            typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }
    }
}
namespace Eltelix.PIA.RE7.WELSANOR {
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class __CIndToOrgForm_SinkHelper : __CIndToOrgForm {
        internal __CIndToOrgForm_SinkHelper() {
            m_dwCookie = 0;
            m_AddCreatedConstituentDelegate = null;
            m_RemoveCreatedConstituentDelegate = null;
            m_AddDeletedConstituentDelegate = null;
            m_RemoveDeletedConstituentDelegate = null;
            m_RelationFormSavedDelegate = null;
        }
        public void AddCreatedConstituent(ref IBBTopObject Child) {
            if ((m_AddCreatedConstituentDelegate != null)) {
                m_AddCreatedConstituentDelegate(ref Child);
            }
        }
        public void RemoveCreatedConstituent(ref IBBTopObject Child) {
            if ((m_RemoveCreatedConstituentDelegate != null)) {
                m_RemoveCreatedConstituentDelegate(ref Child);
            }
        }
        public void AddDeletedConstituent(ref IBBTopObject Child) {
            if ((m_AddDeletedConstituentDelegate != null)) {
                m_AddDeletedConstituentDelegate(ref Child);
            }
        }
        public void RemoveDeletedConstituent(ref IBBTopObject Child) {
            if ((m_RemoveDeletedConstituentDelegate != null)) {
                m_RemoveDeletedConstituentDelegate(ref Child);
            }
        }
        public void RelationFormSaved() {
            if ((m_RelationFormSavedDelegate != null)) {
                m_RelationFormSavedDelegate();
            }
        }
        public __CIndToOrgForm_AddCreatedConstituentEventHandler m_AddCreatedConstituentDelegate;
        public __CIndToOrgForm_RemoveCreatedConstituentEventHandler m_RemoveCreatedConstituentDelegate;
        public __CIndToOrgForm_AddDeletedConstituentEventHandler m_AddDeletedConstituentDelegate;
        public __CIndToOrgForm_RemoveDeletedConstituentEventHandler m_RemoveDeletedConstituentDelegate;
        public __CIndToOrgForm_RelationFormSavedEventHandler m_RelationFormSavedDelegate;
        public int m_dwCookie;
    }
}
