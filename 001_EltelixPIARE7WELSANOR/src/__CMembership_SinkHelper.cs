/*
 * Forwards DisplayMessage calls, received through the __CMembership interface, to the one delegate
 * field. c is passed by reference, so a handler can set the result that the caller reads back.
 */
namespace Eltelix.PIA.RE7.WELSANOR
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;

    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed class __CMembership_SinkHelper : __CMembership
    {
        public __CMembership_DisplayMessageEventHandler m_DisplayMessageDelegate;
        public int m_dwCookie;

        internal __CMembership_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_DisplayMessageDelegate = null;
        }

        public void DisplayMessage(string a, bbVbMsgBoxStyle b, ref bbVbMsgBoxResult c)
        {
            if (this.m_DisplayMessageDelegate != null)
            {
                // With no handler set, c goes back to the caller exactly as it was passed in.
                this.m_DisplayMessageDelegate(a, b, ref c);
            }
        }
    }
}
