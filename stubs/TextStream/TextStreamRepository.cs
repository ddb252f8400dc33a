// Stand-in for the text-stream store's entity repository: each entity is kept as JSON in a stream
// named "<type name>.<entity ID>" of the StreamManager stand-in beside it.
using System.Collections.Generic;
using System.Linq;
using Eltelix.PIA.RE7.WELSANOR;
using Newtonsoft.Json;

namespace Lanroria.RE.TextStream
{
    /// <summary>
    /// An object kept in a text stream under its ID.
    /// </summary>
    public interface ITextStreamEntity
    {
        string ID { get; }
    }

    public class TextStreamRepository<T> where T : ITextStreamEntity
    {
        private readonly IBBSessionContext _session;
        private readonly string _prefix = typeof(T).Name + ".";

        public TextStreamRepository(IBBSessionContext session)
        {
            _session = session;
        }

        public void AddEntity(T entity)
        {
            SaveEntity(entity);
        }

        public void SaveEntity(T entity)
        {
            using (var mgr = new StreamManager(_session))
            {
                DBTextStream stream = mgr.GetStreamByName(_prefix + entity.ID);
                stream.Text = JsonConvert.SerializeObject(entity);
                mgr.SaveStream(stream);
            }
        }

        public void DeleteEntity(T entity)
        {
            using (var mgr = new StreamManager(_session))
            {
                mgr.DeleteStreamByName(_prefix + entity.ID);
            }
        }

        public IEnumerable<T> FindAll()
        {
            using (var mgr = new StreamManager(_session))
            {
                return mgr.FindStreams(_prefix + "%").Select(s => JsonConvert.DeserializeObject<T>(s.Text)).ToList();
            }
        }
    }
}
