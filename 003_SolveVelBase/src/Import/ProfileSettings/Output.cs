/*
 * Output options read through ImportProfileBase.Output. They cover renaming processed files,
 * performance logging, and an email flag with a recipient string, all unset by default.
 */
namespace SolveVel.Base.Import.ProfileSettings
{
    public class Output
    {
        #region Rename Processed File
        public bool RenameProcessedFiles { get; set; }

        #endregion
        #region Log Performance
        public bool LogPerformance { get; set; }

        #endregion
        public bool SendEmail { get; set; }
        public string EmailRecipient { get; set; }


    }
}
