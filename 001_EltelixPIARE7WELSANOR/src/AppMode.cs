/*
 * Two run modes, standalone at zero and server at one, so a default-initialized AppMode is
 * amStandalone.
 */
namespace Eltelix.PIA.RE7.WELSANOR {
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    [GuidAttribute("13FCEC60-4B9B-11D4-80B5-00B0D0119B1C")]
    public enum AppMode
    {
        
        amStandalone = 0,
        
        amServer = 1,
    }
}
