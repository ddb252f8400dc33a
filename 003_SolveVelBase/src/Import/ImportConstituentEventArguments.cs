using Eltelix.PIA.RE7.WELSANOR;
using System.Linq;

namespace SolveVel.Base.Import
{
    /// <summary>
    /// Event arguments for importing constituents from a profile
    /// </summary>
    public class ImportConstituentEventArguments : ImportEventArguments
    {
        /// <summary>
        /// Constituent
        /// </summary>
        public CRecord Record { get; set; }
    }
}
