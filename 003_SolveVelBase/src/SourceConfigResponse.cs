/*
 * Pairs a validity flag with a message.
 */
using System;

namespace SolveVel.Base
{
    public class SourceConfigResponse
    {
        public String Message { get; set; }
        public Boolean Valid { get; set; }
    }
}
