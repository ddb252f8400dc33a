// Stand-in for the RE7 host's services: the object behind REServices that hands out the service
// objects, and the code tables server, which reads its tables from the stand-in session's data
// file (codeTables, keyed by the ECodeTableNumbers member's name; the tables hold active entries
// only, so bIncludeInactive changes nothing).
using System;
using System.Linq;
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
    public sealed class REServicesClass : REServices
    {
        private REStandInSession _session;

        public void Init(ref IBBSessionContext sc)
        {
            _session = REStandInSession.Of(sc);
        }

        public object CreateServiceObject(bbServiceObjects lObject)
        {
            if (_session == null)
                throw new COMException("The services object is not initialised.");
            switch (lObject)
            {
                case bbServiceObjects.eCodeTablesServer:
                    return new CCodeTablesServerClass();
                case bbServiceObjects.eSearchScreen:
                    return new REStandInSearchScreen();
                default:
                    throw new NotImplementedException();
            }
        }

        public void CloseDown()
        {
            _session = null;
        }
    }

    public sealed class CCodeTablesServerClass : CCodeTablesServer
    {
        private REStandInSession _session;

        public void Init(ref IBBSessionContext sc)
        {
            _session = REStandInSession.Of(sc);
        }

        /// <summary>
        /// Row 0 holds each entry's id (its 1-based position in the table), row 1 its description.
        /// </summary>
        public object CodeTableGetDataArray(ECodeTableNumbers lTable, bool bIncludeInactive, bool bSortByDescription)
        {
            if (!_session.CodeTables.TryGetValue(lTable.ToString(), out object table))
                throw new COMException("There is no code table " + lTable + ".");
            var entries = ((object[])table).Select((description, i) => new { Id = i + 1, Description = Convert.ToString(description) });
            if (bSortByDescription)
                entries = entries.OrderBy(e => e.Description, StringComparer.CurrentCultureIgnoreCase);
            var list = entries.ToList();
            var result = new object[2, list.Count];
            for (int i = 0; i < list.Count; i++)
            {
                result[0, i] = list[i].Id;
                result[1, i] = list[i].Description;
            }
            return result;
        }

        public void CloseDown()
        {
            _session = null;
        }
    }
}
