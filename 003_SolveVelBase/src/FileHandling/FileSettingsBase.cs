/*
 * Shared file settings. Delimiter defaults to a comma and both paths start as empty strings.
 * FileName is left out of JSON, so a deserialized instance has it empty.
 */
using System;

namespace SolveVel.Base.FileHandling
{
    public abstract class FileSettingsBase
    {
        public FileSettingsBase()
        {
            this.Delimiter = ",";
            this.FileLocation = String.Empty;
            this.FileName = String.Empty;
        }

        public string Delimiter { get; set; }
        public string FileLocation { get; set; }
        [Newtonsoft.Json.JsonIgnore]
        public string FileName { get; set; }
    }
}
