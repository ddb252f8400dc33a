/*
 * Module numbers passed to COM as plain integers, so each member's value is what crosses the
 * boundary, and renumbering one breaks callers on the other side.
 */
namespace Eltelix.PIA.RE7.WELSANOR {
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    [GuidAttribute("63550091-3EA8-11D2-BCB1-00E0290E1347")]
    public enum BBModuleNumber
    {
        
        BBMOD_RE_STANDALONE = 1,
        
        BBMOD_RE_AUTOMATION = 2,
        
        BBMOD_Eltelix_Utility = 3,
        
        BBMOD_WEB = 5,
        
        BBMOD_API = 6,
        
        BBMOD_UNKNOWN = 8,
        
        BBMOD_API_SERVER = 9,
        
        /// <summary>
        /// The values skip 4 and 7, so code must not treat 1 through 19 as a dense range. This
        /// member alone carries an extra type-library flag.
        /// </summary>
        [TypeLibVarAttribute(((short)(64)))]
        BBMOD_RE6_COMPAT = 10,
        
        BBMOD_ACADEMY = 11,
        
        BBMOD_QUEUE = 12,
        
        BBMOD_BizIntel = 13,
        
        BBMOD_Shelby = 14,
        
        BBMOD_API_LICENSEFREE = 15,
        
        BBMOD_API_SERVER_LICENSEFREE = 16,
        
        BBMOD_INTEGRATION = 17,
        
        BBMOD_SYCHRONIZATION = 18,
        
        BBMOD_WEBDASHBOARD = 19,
    }
}
