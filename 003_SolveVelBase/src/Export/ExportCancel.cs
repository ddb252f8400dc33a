namespace SolveVel.Base.Export
{
    /// <summary>
    /// Cancellation state passed to event handlers. Cancelled is set by both methods;
    /// ExportCancelled only by CancelExport, so it distinguishes stopping the whole export from
    /// skipping one row.
    /// </summary>
    public class ExportCancel
    {
        internal bool Cancelled = false;
        internal bool ExportCancelled = false;
        internal string Reason = null;

        /// <summary>
        /// Cancel export or cancel gift.
        /// </summary>
        /// <param name="reason">The reason to cancel</param>
        public void CancelRow(string reason)
        {
            this.Cancelled = true;
            this.Reason = reason;
        }

        /// <summary>
        /// Cancels the current and all future exports
        /// </summary>
        /// <param name="reason"></param>
        public void CancelExport(string reason)
        {
            // Cancelled is set as well, so code that checks only Cancelled also stops the current
            // row.
            this.Cancelled = true;
            this.Reason = reason;
            this.ExportCancelled = true;
        }
    }
}
