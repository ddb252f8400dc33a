/*
 * Update-file settings on top of the base delimiter and location. IOMProcessesUpdateFile starts
 * true. Each Output flag and IncludeAllSourceRows starts false and is an independent switch.
 */
namespace SolveVel.Base.FileHandling
{
    public class UpdateFileSettings : FileSettingsBase
    {
        public UpdateFileSettings()
        {
            this.IOMProcessesUpdateFile = true;
        }

        public bool IOMProcessesUpdateFile { get; set; }
        public bool OutputConstituentImportID { get; set; }
        public bool OutputGiftImportID { get; set; }
        public bool OutputIndividualRelationshipImportID { get; set; }
        public bool OutputOrganizationRelationshipImportID { get; set; }
        public bool OutputParticipantImportID { get; set; }
        public bool OutputTributeImportID { get; set; }
        public bool OutputMembershipImportID { get; set; }
        public bool IncludeAllSourceRows { get; set; }
    }
}
