/*
 * Selectors for a version query, numbered 1 to 8 with no zero member, so default(BBVersionInfo)
 * matches no name. The API patch selector sits at 7, after the OS entries.
 */
namespace Eltelix.PIA.RE7.WELSANOR {
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    [GuidAttribute("8D4D9691-DA6D-11D3-BDEE-00C04F20D2DD")]
    public enum BBVersionInfo
    {
        
        BBVI_API_PRODUCT_VERSION = 1,
        
        BBVI_API_PRODUCT_BUILD = 2,
        
        BBVI_OS_PLATFORMID = 3,
        
        BBVI_OS_MAJOR = 4,
        
        BBVI_OS_MINOR = 5,
        
        BBVI_OS_BUILD = 6,
        
        BBVI_API_PRODUCT_PATCH = 7,
        
        BBVI_MF_DATABASE = 8,
    }
}
