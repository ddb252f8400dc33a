using System;

namespace SolveVel.Base.Export
{
    /// <summary>
    /// Arguments for the dictionary events; Cancel is never null after construction.
    /// </summary>
    public class ExportEventArguments : EventArgs
    {
        public ExportEventArguments()
        {
            this.Cancel = new ExportCancel();
        }

        /// <summary>
        /// Gets and sets the cancel object.
        /// </summary>
        public ExportCancel Cancel { get; set; }
    }
}
