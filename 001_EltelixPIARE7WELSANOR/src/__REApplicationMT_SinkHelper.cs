/*
 * Receives the source's login and logout callbacks for one subscription and forwards each to the
 * delegate the event provider stored. It does nothing when that delegate is null. The provider
 * sets the cookie and one delegate after Advise, so each instance relays only one of the two
 * events.
 */
namespace Eltelix.PIA.RE7.WELSANOR
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;

    /// <summary>
    /// Sink helper for the login and logout events. Neither event carries arguments, so handlers
    /// get no data from the source.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed class __REApplicationMT_SinkHelper : __REApplicationMT
    {
        /// <summary>
        /// Filled from Advise by the provider, which passes it back to Unadvise on remove.
        /// </summary>
        public int m_dwCookie;
        public __REApplicationMT_UserLoginEventHandler m_UserLoginDelegate;
        public __REApplicationMT_UserLogoutEventHandler m_UserLogoutDelegate;

        internal __REApplicationMT_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_UserLoginDelegate = null;
            this.m_UserLogoutDelegate = null;
        }

        public void UserLogin()
        {
            if (this.m_UserLoginDelegate != null)
            {
                this.m_UserLoginDelegate();
            }
        }

        public void UserLogout()
        {
            if (this.m_UserLogoutDelegate != null)
            {
                this.m_UserLogoutDelegate();
            }
        }
    }
}
