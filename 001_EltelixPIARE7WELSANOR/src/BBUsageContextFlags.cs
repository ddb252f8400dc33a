/*
 * Bit flags that switch checks off or change them. Each value is a distinct power of two, so they
 * combine with OR, as 1 | 8 = 9. No Flags attribute is applied, so such a combination prints as
 * the number 9, not as names.
 */
namespace Eltelix.PIA.RE7.WELSANOR {
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    [GuidAttribute("EA5505E0-037D-11D5-A70E-00B0D043BE49")]
    public enum BBUsageContextFlags
    {
        
        EUsage_DontGetDates = 1,
        
        EUsage_DontGetImportId = 2,
        
        EUsage_DontValidateUniqueFields = 4,
        
        EUsage_UseCodeCache = 8,
        
        EUsage_DontValidateUserRequiredFields = 16,
    }
}
