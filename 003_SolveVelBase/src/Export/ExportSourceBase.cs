using Newtonsoft.Json;

namespace SolveVel.Base.Export
{
    /// <summary>
    /// Base class for all exports.
    /// </summary>
    public abstract class ExportSourceBase : SourceBase
    {
        /// <summary>
        ///     Gets the profile that contains this source.
        /// </summary>
        [JsonIgnore]
        public ExportProfileBase ExportProfile
        {
            get
            {
                // Cast throws if Profile is some other profile type.
                return (ExportProfileBase)this.Profile;
            }
            internal set
            {
                this.Profile = value;
            }
        }
    }
}
