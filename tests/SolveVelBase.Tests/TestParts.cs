/*
 * Shared parts for SolveVel.Base tests. StoreTest gives each test its own temp directory with an
 * empty JSON data file, and builds IOSession objects over it with chosen import and export rights.
 * ListSource and ArraySource feed string values as single-field "Value" records. PickyImport and
 * ListDestination decide for each value whether a record succeeds. ListSource logs each hook the
 * import framework calls, so tests can check the order of those calls; its reader only exists once
 * BeforeImport has fired.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net.Mail;
using Eltelix.PIA.RE7.WELSANOR;
using Newtonsoft.Json;
using SolveVel.Base;
using SolveVel.Base.Authorization;
using SolveVel.Base.Export;
using SolveVel.Base.Import;

namespace SolveVelBase.Tests
{
    /// <summary>
    /// Each test gets its own RE7 stand-in data file, so its text-stream store starts empty.
    /// </summary>
    public abstract class StoreTest : IDisposable
    {
        /// <summary>
        /// The GUID in "N" format (32 hex digits, no dashes) gives every test instance a directory
        /// of its own, so parallel tests do not share a data file.
        /// </summary>
        protected readonly string Dir = Path.Combine(Path.GetTempPath(), "svb" + Guid.NewGuid().ToString("N"));
        protected string DataFile => Path.Combine(Dir, "re7.json");

        protected StoreTest()
        {
            Directory.CreateDirectory(Dir);
            // Seeds empty constituent, query and code-table collections, so the session over this
            // file starts with no data.
            File.WriteAllText(DataFile, "{\"constituents\":[],\"queries\":[],\"codeTables\":{}}");
        }

        /// <summary>
        /// Import and export rights both default to ProfileRights.All; tests pass narrower rights
        /// to exercise authorization, and the mail client stays null unless given.
        /// </summary>
        protected IOSession Session(ProfileRights import = ProfileRights.All, ProfileRights export = ProfileRights.All, SmtpClient mail = null)
        {
            return new IOSession(new REStandInSession(DataFile), import, export, emailFromAddress: "tool@example.org", mailClient: mail);
        }

        public void Dispose()
        {
            // Recursive delete removes the data file together with anything else written into the
            // directory.
            Directory.Delete(Dir, true);
        }

        /// <summary>
        /// Reads only the first field; every record built by these parts has exactly one field.
        /// </summary>
        protected static string Value(Record r) => (string)r.Fields.First().Value;
    }

    /// <summary>
    /// An import source that, like a real one, builds its reader when the import starts.
    /// </summary>
    public class ListSource : ImportSourceBase
    {
        private IEnumerator<string> _reader;

        /// <summary>
        /// JsonIgnore keeps the log out of Json.NET serialization, while the public Values and
        /// Columns properties are serialized as usual.
        /// </summary>
        [JsonIgnore] public List<string> Log = new List<string>();
        public List<string> Values { get; set; } = new List<string>();
        public List<string> Columns { get; set; } = new List<string> { "Value" };

        public override string Name => "List source";
        public override Guid SourceID => new Guid("6A0C1D52-8C1B-4F0E-9D55-3E1B7A0F2C11");
        public override Version Version => new Version(1, 0);

        /// <summary>
        /// Yields one string MetaField per column name; with the default Columns that is a single
        /// "Value" field, matching the records InternalGetNextRecord builds.
        /// </summary>
        protected override IEnumerable<MetaField> InternalGetMetaData() => Columns.Select(c => new MetaField { Name = c, Type = typeof(string) });

        protected override Record InternalGetNextRecord()
        {
            Log.Add("read");
            // Returns null once the enumerator runs out, which ends the read. Every call logs
            // "read", including the closing null one, so three values give four "read" entries.
            return _reader.MoveNext() ? new Record(new[] { new Field { Name = "Value", Value = _reader.Current } }) : null;
        }

        protected override void SetDefaultsBeforeImport()
        {
            Log.Add("defaults");
            // The enumerator is created in the BeforeImport handler rather than here, so each run
            // restarts at the first value; the handler ignores its argument.
            ImportProfile.BeforeImport += e => { Log.Add("before import"); _reader = Values.GetEnumerator(); };
            ImportProfile.AfterImport += () => Log.Add("after import");
        }

        /// <summary>
        /// Logs the value with its ProcessedSuccessfully flag, e.g. "told b False" for a value
        /// PickyImport refused.
        /// </summary>
        protected override void RecordProcessed(Record record) => Log.Add("told " + Value(record) + " " + record.ProcessedSuccessfully);

        private static string Value(Record r) => (string)r.Fields.First().Value;
    }

    /// <summary>
    /// An import profile whose record import fails for the values it is given.
    /// </summary>
    public class PickyImport : ImportProfileBase
    {
        private readonly string[] _refused;

        public PickyImport(IIOSession session, params string[] refused) : base(session) { _refused = refused; }

        /// <summary>
        /// A record fails only when its first field's value is among the refused strings; with none
        /// refused, every record succeeds.
        /// </summary>
        protected override bool InternalProcessRecord(Record record) => !_refused.Contains((string)record.Fields.First().Value);
    }

    public class ArraySource : ExportSourceBase
    {
        /// <summary>
        /// Values are dequeued as they are read, so one instance yields its values once only.
        /// </summary>
        private readonly Queue<string> _values;

        public ArraySource(params string[] values) { _values = new Queue<string>(values); }

        public int Reads;
        public override string Name => "Array source";
        public override Guid SourceID => new Guid("0B7E4C36-2F7D-4B8A-A1F9-5C2D6E8F9A01");
        public override Version Version => new Version(1, 0);

        protected override IEnumerable<MetaField> InternalGetMetaData() => new[] { new MetaField { Name = "Value" } };

        protected override Record InternalGetNextRecord()
        {
            // The count rises before the empty check, so the closing null read counts too: two
            // values give Reads of 3 after a full read.
            Reads++;
            return _values.Count == 0 ? null : new Record(new[] { new Field { Name = "Value", Value = _values.Dequeue() } });
        }
    }

    /// <summary>
    /// A destination that writes what it gets to a list; its handler gives the outcome.
    /// </summary>
    public class ListDestination : ExportDestinationBase
    {
        private readonly string _name;
        private readonly Func<string, bool> _handle;
        public readonly List<string> Written = new List<string>();

        public ListDestination(string name, Func<string, bool> handle) { _name = name; _handle = handle; }

        /// <summary>
        /// A new Guid is made on every get, so two reads of DestinationID differ.
        /// </summary>
        public override Guid DestinationID => Guid.NewGuid();
        public override string Name => _name;
        public override Version Version => new Version(1, 0);

        protected override bool InternalProcessRecord(Record record)
        {
            string value = (string)record.Fields.First().Value;
            // The value is recorded before the handler decides the outcome, so a failed record
            // still appears in Written.
            Written.Add(value);
            return _handle(value);
        }
    }
}
