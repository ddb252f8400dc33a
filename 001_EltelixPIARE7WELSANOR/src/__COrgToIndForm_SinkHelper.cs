/*
 * Forwards five calls, received through the __COrgToIndForm interface, to five delegate fields,
 * one for each method. Each field is checked for null before it is invoked. Four of the methods
 * pass an IBBTopObject by reference, so a handler may replace it and the caller sees the new
 * reference; RelationFormSaved takes no argument. With no handler, a call returns at once and
 * leaves its argument as it was passed. The delegates are independent, so any subset may be set,
 * and m_dwCookie starts at zero and is never read here.
 */
#pragma warning disable 1591

namespace Eltelix.PIA.RE7.WELSANOR
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Collections;

    /// <summary>
    /// No class interface is generated, so COM clients reach this object only through
    /// __COrgToIndForm; FHidden keeps the type out of type library browsers.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __COrgToIndForm_SinkHelper : __COrgToIndForm
    {
        public __COrgToIndForm_AddCreatedConstituentEventHandler m_AddCreatedConstituentDelegate;
        public __COrgToIndForm_RemoveCreatedConstituentEventHandler m_RemoveCreatedConstituentDelegate;
        public __COrgToIndForm_AddDeletedConstituentEventHandler m_AddDeletedConstituentDelegate;
        public __COrgToIndForm_RemoveDeletedConstituentEventHandler m_RemoveDeletedConstituentDelegate;
        public __COrgToIndForm_RelationFormSavedEventHandler m_RelationFormSavedDelegate;
        public int m_dwCookie;

        public void AddCreatedConstituent(ref IBBTopObject IndividualId)
        {
            if(m_AddCreatedConstituentDelegate != null)
            {                
                m_AddCreatedConstituentDelegate.Invoke(ref IndividualId);                
            }
            else
            {
                return;
            }
        }

        public void RemoveCreatedConstituent(ref IBBTopObject IndividualId)
        {
            if(m_RemoveCreatedConstituentDelegate != null)
            {                
                m_RemoveCreatedConstituentDelegate.Invoke(ref IndividualId);                
            }
            else
            {
                return;
            }
        }

        public void AddDeletedConstituent(ref IBBTopObject IndividualId)
        {
            if(m_AddDeletedConstituentDelegate != null)
            {                
                m_AddDeletedConstituentDelegate.Invoke(ref IndividualId);                
            }
            else
            {
                return;
            }
        }

        public void RemoveDeletedConstituent(ref IBBTopObject IndividualId)
        {
            if(m_RemoveDeletedConstituentDelegate != null)
            {                
                m_RemoveDeletedConstituentDelegate.Invoke(ref IndividualId);                
            }
            else
            {
                return;
            }
        }

        public void RelationFormSaved()
        {
            if(m_RelationFormSavedDelegate != null)
            {                
                m_RelationFormSavedDelegate.Invoke();                
            }
            else
            {
                return;
            }
        }
        /// <summary>
        /// The constructor is internal, so only code in this assembly can create a helper. Every
        /// delegate starts null, which makes each method a no-op until a handler is assigned.
        /// </summary>
        internal __COrgToIndForm_SinkHelper()
        {
            m_dwCookie = 0;
            m_AddCreatedConstituentDelegate = null;
            m_RemoveCreatedConstituentDelegate = null;
            m_AddDeletedConstituentDelegate = null;
            m_RemoveDeletedConstituentDelegate = null;
            m_RelationFormSavedDelegate = null;
        }
    }
}
