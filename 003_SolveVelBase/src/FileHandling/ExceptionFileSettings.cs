/*
 * Exception-file settings on top of the base delimiter and location. IOMProcessesExceptionFile
 * defaults to true and the other flags to false.
 */
namespace SolveVel.Base.FileHandling
{
    public class ExceptionFileSettings : FileSettingsBase
    {
        public ExceptionFileSettings()
        {
            IOMProcessesExceptionFile = true;
        }

        public bool IOMProcessesExceptionFile { get; set; }
        public bool RenameSourceFiles { get; set; }
        public bool FirstRowAsColumnNames { get; set; }
    }
}
