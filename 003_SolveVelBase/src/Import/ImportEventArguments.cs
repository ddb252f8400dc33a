using System;

namespace SolveVel.Base.Import
{
    /// <summary>
    /// Provides default class for all import classes
    /// </summary>
    public class ImportEventArguments : EventArgs
    {    
        /// <summary>
        /// Constructor
        /// </summary>
        public ImportEventArguments()
        {
            Cancel = new ImportCancel();
        }

        /// <summary>
        /// Cancel Import
        /// </summary>
        public ImportCancel Cancel { get; set; }
    }
}
