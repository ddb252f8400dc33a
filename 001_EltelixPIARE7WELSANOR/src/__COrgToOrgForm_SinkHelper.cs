/*
 * Forwards COM calls for the organization-to-organization form events to .NET delegates. If the
 * matching delegate field is null, the call returns without doing anything. The four constituent
 * methods pass IndividualId by reference, so a handler's reassignment reaches the COM caller. The
 * provider sets the delegate fields and cookie directly after construction.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;

namespace Eltelix.PIA.RE7.WELSANOR
{
    /// <summary>
    /// Sink for the organization-to-organization form events, advised by
    /// __COrgToOrgForm_EventProvider. Each instance forwards only the handler assigned to it.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __COrgToOrgForm_SinkHelper : __COrgToOrgForm
    {
        /// <summary>
        /// Public so code outside the class can set them after construction; a field left null
        /// makes its method ignore calls.
        /// </summary>
        public __COrgToOrgForm_AddCreatedConstituentEventHandler m_AddCreatedConstituentDelegate;
        public __COrgToOrgForm_RemoveCreatedConstituentEventHandler m_RemoveCreatedConstituentDelegate;
        public __COrgToOrgForm_AddDeletedConstituentEventHandler m_AddDeletedConstituentDelegate;
        public __COrgToOrgForm_RemoveDeletedConstituentEventHandler m_RemoveDeletedConstituentDelegate;
        public __COrgToOrgForm_RelationFormSavedEventHandler m_RelationFormSavedDelegate;
        /// <summary>
        /// Holds the connection cookie for this sink; it stays 0 until assigned from outside.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// The delegate fields are not set here but default to null, so every method ignores calls
        /// until a delegate is assigned.
        /// </summary>
        internal __COrgToOrgForm_SinkHelper()
        {
            m_dwCookie = 0;
        }

        /// <summary>
        /// The delegate receives IndividualId by reference, so an object it assigns replaces the
        /// one the COM caller passed.
        /// </summary>
        public void AddCreatedConstituent(ref IBBTopObject IndividualId)
        {
            if (m_AddCreatedConstituentDelegate != null)
                m_AddCreatedConstituentDelegate(ref IndividualId);
        }

        public void RemoveCreatedConstituent(ref IBBTopObject IndividualId)
        {
            if (m_RemoveCreatedConstituentDelegate != null)
                m_RemoveCreatedConstituentDelegate(ref IndividualId);
        }

        public void AddDeletedConstituent(ref IBBTopObject IndividualId)
        {
            if (m_AddDeletedConstituentDelegate != null)
                m_AddDeletedConstituentDelegate(ref IndividualId);
        }

        public void RemoveDeletedConstituent(ref IBBTopObject IndividualId)
        {
            if (m_RemoveDeletedConstituentDelegate != null)
                m_RemoveDeletedConstituentDelegate(ref IndividualId);
        }

        public void RelationFormSaved()
        {
            // No data is passed, so the handler only learns that the save happened.
            if (m_RelationFormSavedDelegate != null)
                m_RelationFormSavedDelegate();
        }
    }
}
