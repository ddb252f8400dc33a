/*
 * Receives the individual-to-individual form's seven event callbacks through the __CIndToIndForm
 * interface and passes each one to the matching public delegate field. A callback whose field is
 * null is dropped without error. A sink with only one delegate set therefore reacts to that event
 * alone. The cookie field sits beside the delegates so the code that advises the sink can keep the
 * value needed to unadvise it.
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
    /// No class interface is generated, so COM clients reach this object only through
    /// __CIndToIndForm, and the hidden flag keeps it out of type library browsers.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __CIndToIndForm_SinkHelper : __CIndToIndForm {
        /// <summary>
        /// Every callback is a no-op until a delegate field is assigned, and the cookie stays zero
        /// until it is set.
        /// </summary>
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
        /// <summary>
        /// ALink is passed through unchanged; with no handler the call returns without doing
        /// anything.
        /// </summary>
        public void UpdateSpouseInfo(bool ALink) {
            if ((m_UpdateSpouseInfoDelegate != null)) {
                m_UpdateSpouseInfoDelegate(ALink);
            }
        }
        /// <summary>
        /// Child is passed by ref, so a handler that assigns another object to it hands that
        /// reference back to the caller of this callback.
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
        /// <summary>
        /// Only the Id value reaches the handler.
        /// </summary>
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
        /// <summary>
        /// Zero from the constructor until it is assigned; none of the callbacks read it.
        /// </summary>
        public int m_dwCookie;
    }
}
