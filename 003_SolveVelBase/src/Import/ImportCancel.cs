/*
 * Lets an import event handler cancel the current row or the whole import, giving a reason either
 * way.
 */
using System;

namespace SolveVel.Base.Import
{
    /// <summary>
    /// Object for cancelling an import 
    /// </summary>
    public class ImportCancel
    {
        internal bool Cancelled = false ;
        internal bool ImportCancelled = false;
        internal string Reason;

        public void CancelRow(string reason)
        {
            Cancelled = true ;
            Reason = reason;
        }

        public void CancelImport(string reason)
        {
            // CancelImport sets the row flag as well, so Cancelled is true whenever
            // ImportCancelled is.
            Cancelled = true;
            Reason = reason;
            ImportCancelled = true;
        }
    }
}
