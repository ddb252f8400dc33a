/*
 * Declares eleven shell document event codes, numbered 1 through 11 with no gaps; COM sees only
 * the integer, so a member must keep its number even if renamed or reordered.
 */
namespace Eltelix.PIA.RE7.WELSANOR {
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    [GuidAttribute("659ADB50-33CA-11D3-9062-00C04F75D3B8")]
    public enum BBShellDocEvents
    {
        
        sdeInitiializeVBA = 1,
        
        sdeRefreshDocHeader = 2,
        
        sdeInitOleDrag = 3,
        
        sdeStatusMsg = 4,
        
        sdeProgressMax = 5,
        
        sdeProgressPos = 6,
        
        sdeHelpFile = 7,
        
        sdeHelpContextID = 8,
        
        sdeStatusMsg2 = 9,
        
        sdeStatusMsg3 = 10,
        
        sdePrintDoc = 11,
    }
}
