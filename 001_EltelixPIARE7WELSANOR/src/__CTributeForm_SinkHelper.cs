/*
 * Forwards UpdateSpouseInfo calls, received through the __CTributeForm interface, to one delegate
 * field. bShowForm is passed on unchanged, and the call is skipped while the field is null.
 */
namespace Eltelix.PIA.RE7.WELSANOR {
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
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
        
        /// <summary>
        /// The zero cookie and the null delegate mean that calls do nothing until a handler is set.
        /// </summary>
        internal __CTributeForm_SinkHelper() {
            m_dwCookie = 0;
            m_UpdateSpouseInfoDelegate = null;
        }
    }
}
