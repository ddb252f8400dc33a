/*
 * Receives the individual-to-organization form's five event callbacks and passes each one to its
 * matching public delegate field, dropping any callback whose field is null. The event provider
 * creates one sink per subscription and sets exactly one delegate on it. It then stores the Advise
 * cookie in m_dwCookie and later passes that cookie to Unadvise, after finding the sink by
 * delegate equality. Although each sink receives all five callbacks, it forwards only one of them.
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
    /// <summary>
    /// The hidden flag keeps the sink out of type library browsers, and with no class interface,
    /// COM sees only __CIndToOrgForm.
    /// </summary>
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
        /// <summary>
        /// The ref lets a handler replace Child, and the new reference flows back to the form's
        /// call.
        /// </summary>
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
        /// <summary>
        /// Holds the cookie that Advise returned for this sink; it stays zero until the provider
        /// assigns it.
        /// </summary>
        public int m_dwCookie;
    }
}
