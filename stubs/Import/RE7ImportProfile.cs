// Stand-in for the import tool's engine: the import profile that writes each record into the RE7
// database. Compiled into SolveVelBase, as its constituent notifiers are internal. For each record
// it opens an RE7 constituent record object on the session and raises the constituent save events
// around it; it writes nothing into the RE7 data.
using System;
using Eltelix.PIA.RE7.WELSANOR;

namespace SolveVel.Base.Import
{
    public class RE7ImportProfile : ImportProfileBase
    {
        public RE7ImportProfile(IIOSession session) : base(session) { }
        public RE7ImportProfile(Guid ID, IIOSession session) : base(ID, session) { }

        protected override bool InternalProcessRecord(Record record)
        {
            CRecord constituent = new CRecord();
            try
            {
                IBBSessionContext context = this.Session.SessionContext;
                constituent.Init(ref context);
                ImportConstituentEventArguments e = new ImportConstituentEventArguments { Record = constituent };
                this.NotifyBeforeConstituentSave(e);
                if (e.Cancel.Cancelled) return false;
                this.NotifyAfterConstituentSave(e);
                return true;
            }
            finally
            {
                constituent.CloseDown();
            }
        }
    }
}
