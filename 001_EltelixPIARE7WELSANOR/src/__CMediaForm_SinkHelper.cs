/*
 * Receives calls through the __CMediaForm interface and forwards each one to its matching delegate
 * field. Nothing happens when that field is null. Each method checks only its own field, so either
 * delegate can be set alone. m_dwCookie starts at zero, and this class never reads it.
 */
namespace Eltelix.PIA.RE7.WELSANOR {
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    [TypeLibTypeAttribute(TypeLibTypeFlags.FHidden)]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public sealed class __CMediaForm_SinkHelper : __CMediaForm {
        
        public __CMediaForm_RefreshGridEventHandler m_RefreshGridDelegate;
        
        public __CMediaForm_SetDefaultValuesEventHandler m_SetDefaultValuesDelegate;
        
        public int m_dwCookie;
        
        // Methods
        public void RefreshGrid(int pVal) {
            if ((m_RefreshGridDelegate != null)) {
                m_RefreshGridDelegate(pVal);
            }
        }
        
        /// <summary>
        /// A handler can replace pVal, and the caller then sees the new reference.
        /// </summary>
        public void SetDefaultValues(ref IBBMedia pVal) {
            if ((m_SetDefaultValuesDelegate != null)) {
                m_SetDefaultValuesDelegate(ref pVal);
            }
        }
        
        internal __CMediaForm_SinkHelper() {
            m_dwCookie = 0;
            m_RefreshGridDelegate = null;
            m_SetDefaultValuesDelegate = null;
        }
    }
}
