using Eltelix.PIA.RE7.WELSANOR;
using System.Linq;

namespace SolveVel.Base.Import
{
    /// <summary>
    /// Event arguments for importing participants from a profile
    /// </summary>
    public class ImportParticipantEventArguments : ImportEventArguments
    {
        /// <summary>
        /// Participant
        /// </summary>
        public CParticipant Participant { get; set; }
    }
}
