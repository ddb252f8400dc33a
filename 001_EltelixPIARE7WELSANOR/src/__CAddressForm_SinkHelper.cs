/*
 * Sink for the RefreshAddress callback. It forwards the boolean argument to
 * m_RefreshAddressDelegate when that is set and ignores the call otherwise. m_dwCookie holds the
 * cookie the event provider stores after advising it.
 */
namespace Eltelix.PIA.RE7.WELSANOR
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;

    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed class __CAddressForm_SinkHelper : __CAddressForm
    {
        public __CAddressForm_RefreshAddressEventHandler m_RefreshAddressDelegate;
        public int m_dwCookie;

        internal __CAddressForm_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_RefreshAddressDelegate = null;
        }

        public void RefreshAddress(bool a)
        {
            if (this.m_RefreshAddressDelegate != null)
            {
                this.m_RefreshAddressDelegate(a);
            }
        }
    }
}
