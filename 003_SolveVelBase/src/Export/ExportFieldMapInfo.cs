/*
 * Field map entry that ExportFieldRemapper creates and casts to; it adds nothing to
 * FieldMapInfoBase.
 */
namespace SolveVel.Base.Export
{
    public class ExportFieldMapInfo : FieldMapInfoBase
    {
        public ExportFieldMapInfo()
        {
        }
    }
}
