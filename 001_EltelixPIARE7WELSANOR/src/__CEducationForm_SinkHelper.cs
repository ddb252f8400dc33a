/*
 * Sink for both education-form callbacks. Each one forwards its IBBTopObject argument by reference
 * to its own delegate field, so a handler may replace the object the caller sees. A null field
 * makes that callback a no-op, and the provider sets only one of the two fields on each sink.
 */
namespace Eltelix.PIA.RE7.WELSANOR
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;

    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed class __CEducationForm_SinkHelper : __CEducationForm
    {
        public __CEducationForm_AddCreatedConstituentEventHandler m_AddCreatedConstituentDelegate;
        /// <summary>
        /// Cookie from Advise; it is needed to unadvise this sink.
        /// </summary>
        public int m_dwCookie;
        public __CEducationForm_RemoveCreatedConstituentEventHandler m_RemoveCreatedConstituentDelegate;

        internal __CEducationForm_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_AddCreatedConstituentDelegate = null;
            this.m_RemoveCreatedConstituentDelegate = null;
        }

        public void AddCreatedConstituent(ref IBBTopObject a)
        {
            if (this.m_AddCreatedConstituentDelegate != null)
            {
                this.m_AddCreatedConstituentDelegate(ref a);
            }
        }

        public void RemoveCreatedConstituent(ref IBBTopObject a)
        {
            if (this.m_RemoveCreatedConstituentDelegate != null)
            {
                this.m_RemoveCreatedConstituentDelegate(ref a);
            }
        }
    }
}
