/*
 * List-management options read through ImportProfileBase.ListManagement; the strings stay null and
 * the flags false until set.
 */
namespace SolveVel.Base.Import.ProfileSettings
{
    public class ListManagement
    {
        public string Columns { get; set; }
        public bool MakeFullConstituent { get; set; }
        public bool ApplyWorkflow { get; set; }
        public string WorkflowToApply { get; set; }
    }
}
