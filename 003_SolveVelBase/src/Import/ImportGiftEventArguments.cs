using Eltelix.PIA.RE7.WELSANOR;
using System.Linq;

namespace SolveVel.Base.Import
{
    /// <summary>
    /// Event Arguments for importing gifts from a profile
    /// </summary>
    public class ImportGiftEventArguments : ImportEventArguments
    {
        /// <summary>
        /// Gift
        /// </summary>
        public CGift Gift { get; set; }
    }
}
