// Stand-in for the RE7 host program: its session and its shell. The session reads the stand-in's
// data file (JSON: constituents with addresses and phones, code tables, queries with their rows),
// on which every RE7 object of this folder works. The shell host hands that session to a plug-in.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Web.Script.Serialization;
using Eltelix.PIA.RE7.BBInterfaces;

namespace Eltelix.PIA.RE7.WELSANOR
{
    public class REStandInSession : IBBSessionContext
    {
        public REStandInSession(string dataFile)
        {
            DataFile = Path.GetFullPath(dataFile);
            var data = (IDictionary<string, object>)new JavaScriptSerializer().DeserializeObject(File.ReadAllText(DataFile));
            Constituents = Items(data, "constituents");
            Queries = Items(data, "queries");
            CodeTables = (IDictionary<string, object>)data["codeTables"];
        }

        /// <summary>
        /// Full path of the data file.
        /// </summary>
        public string DataFile { get; }

        internal List<IDictionary<string, object>> Constituents { get; }
        internal List<IDictionary<string, object>> Queries { get; }
        internal IDictionary<string, object> CodeTables { get; }

        internal static REStandInSession Of(IBBSessionContext sc)
        {
            return sc as REStandInSession ?? throw new COMException("The object needs a session of the host.");
        }

        /// <summary>
        /// A field of a data item: the key is the enum member's name less its prefix, so
        /// eRECORDS_FIRST_NAME is read from "FIRST_NAME". Null when the item has no such key.
        /// </summary>
        internal static object Field(IDictionary<string, object> item, Enum field, string prefix)
        {
            item.TryGetValue(field.ToString().Substring(prefix.Length), out object value);
            return value;
        }

        internal static List<IDictionary<string, object>> Items(IDictionary<string, object> item, string key)
        {
            return item.TryGetValue(key, out object value) && value is object[] items
                ? items.Cast<IDictionary<string, object>>().ToList()
                : new List<IDictionary<string, object>>();
        }
    }

    public class REStandInShellHost : IBBShellHost
    {
        public REStandInShellHost(IBBSessionContext session)
        {
            SessionContext = session;
        }

        public IBBSessionContext SessionContext { get; }
    }
}
