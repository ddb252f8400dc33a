// Stand-in for the host database's text-stream store (named text blobs kept in a table of the RE7
// database). Here the streams are kept in one JSON file beside the RE7 stand-in's data file
// (<DataFile>.streams.json), so what one process saves the next one loads. Name and text patterns
// take SQL LIKE's '%' and, as the database's default collation, ignore case.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using Eltelix.PIA.RE7.WELSANOR;
using Newtonsoft.Json;

namespace Lanroria.RE.TextStream
{
    /// <summary>
    /// One named text stream. A stream got by a name that is not stored is new and empty until saved.
    /// </summary>
    public class DBTextStream
    {
        internal DBTextStream(string name, string text)
        {
            Name = name;
            Text = text;
        }

        public string Name { get; private set; }
        public string Text { get; set; }
    }

    /// <summary>
    /// Reads and writes the text streams of the session's database.
    /// </summary>
    public class StreamManager : IDisposable
    {
        private readonly string _file;

        public StreamManager(IBBSessionContext session)
        {
            _file = ((REStandInSession)session).DataFile + ".streams.json";
        }

        public bool StreamExists(string name)
        {
            return Load().ContainsKey(name);
        }

        public DBTextStream GetStreamByName(string name)
        {
            Load().TryGetValue(name, out string text);
            return new DBTextStream(name, text);
        }

        public void SaveStream(DBTextStream stream)
        {
            var all = Load();
            all[stream.Name] = stream.Text;
            Store(all);
        }

        public void DeleteStreamByName(string name)
        {
            var all = Load();
            if (all.Remove(name)) { Store(all); }
        }

        /// <summary>
        /// The streams whose name matches namePattern and whose text matches textPattern.
        /// </summary>
        public IEnumerable<DBTextStream> FindStreams(string namePattern, string textPattern = "%")
        {
            Regex name = Like(namePattern), text = Like(textPattern);
            return Load().Where(s => name.IsMatch(s.Key) && text.IsMatch(s.Value ?? string.Empty))
                         .Select(s => new DBTextStream(s.Key, s.Value)).ToList();
        }

        private static Regex Like(string pattern)
        {
            return new Regex("^" + string.Join(".*", pattern.Split('%').Select(Regex.Escape)) + "$",
                             RegexOptions.Singleline | RegexOptions.IgnoreCase);
        }

        private Dictionary<string, string> Load()
        {
            return File.Exists(_file)
                ? JsonConvert.DeserializeObject<Dictionary<string, string>>(File.ReadAllText(_file))
                : new Dictionary<string, string>();
        }

        private void Store(Dictionary<string, string> all)
        {
            File.WriteAllText(_file, JsonConvert.SerializeObject(all, Formatting.Indented));
        }

        public void Dispose()
        {
        }
    }
}
