/*
 * Reads stored profile headers from the OMProfile. database streams through a session, without
 * building whole profiles. Each stream's JSON is parsed and its Info object becomes a ProfileInfo;
 * DeserializeProfileInfo also fills SourceName from the stored source object. Lookups by name
 * first narrow streams with a text pattern and then compare names exactly on the parsed Info. Any
 * stream that fails to parse stops the whole call with its exception.
 */
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using Lanroria.RE.TextStream;
using System;
using System.Collections.Generic;
using System.Linq;

namespace SolveVel.Base
{
    public class ProfileHelper : IDisposable
    {
        #region Constructors

        private IIOSession _session = null;

        public ProfileHelper(IIOSession session)
        {
            if (session == null) { throw new ArgumentNullException("A valid session must be provided."); }

            _session = session;
        }

        #endregion //Constructors

        #region Methods

        /// <summary>
        /// Returns Guid.Empty when no stored profile has exactly this name and throws when more
        /// than one has. Example: two profiles named Weekly give an exception; none named Weekly
        /// gives Guid.Empty.
        /// </summary>
        public Guid GetProfileIDFromName(String name)
        {                
            if (name == null || name == String.Empty) { throw new ArgumentNullException("A valid name must be provided."); }

            Guid profileID = Guid.Empty;

            using (StreamManager mgr = new StreamManager(_session.SessionContext))
            {
                // % is the wildcard in both patterns; the text pattern expects Name to be followed
                // directly by Description, the order ProfileInfo declares them in.
                var streams = mgr.FindStreams("OMProfile.%" , "%\"Name\":\"" + name + "\",\"Description\"%");
            
                List<ProfileInfo> infos = new List<ProfileInfo>();               

                foreach (DBTextStream s in streams)
                {
                    try
                    {
                        JObject jsonObject = JObject.Parse(s.Text);
                        JToken jsonInfo = jsonObject["Info"];
                        ProfileInfo info = JsonConvert.DeserializeObject<ProfileInfo>(jsonInfo.ToString());                    

                        infos.Add(info);
                    }
                    catch (Exception ex)
                    {
                        throw ex;
                    }
                }

                if (infos.Any())
                {
                    // The text search is only a filter, so names are compared again exactly and
                    // case-sensitively on the parsed Info.
                    if (infos.Where(p => p.Name == name).Count() == 1)
                    {
                        profileID = infos.First(p => p.Name == name).ID;
                    }
                    else if (infos.Any(p => p.Name == name))
                    {
                        throw new Exception("More than 1 profile matched the name provided.");
                    }
                }
            }

            return profileID;
        }

        /// <summary>
        /// True when no stored profile other than the one with this ID uses the name; the profile's
        /// own entry doesn't count. Example: only profile X is named A, so X with A gives true and
        /// Y with A gives false.
        /// </summary>
        public Boolean ProfileNameIsUniqueToID(Guid id, String name)
        {
            if (id == Guid.Empty) { throw new ArgumentNullException("A valid id must be provided."); }
            if (name == null || name == String.Empty) { throw new ArgumentNullException("A valid name must be provided."); }

            Boolean unique = false;

            using (StreamManager mgr = new StreamManager(_session.SessionContext))
            {
                // This pattern has no Description part, so it can also find a Name outside Info;
                // the exact check on the parsed Info filters those out.
                var streams = mgr.FindStreams("OMProfile.%", "%\"Name\":\"" + name + "\"%" );
                List<ProfileInfo> infos = new List<ProfileInfo>();

                foreach (DBTextStream s in streams)
                {
                    try
                    {
                        JObject jsonObject = JObject.Parse(s.Text);
                        JToken jsonInfo = jsonObject["Info"];
                        ProfileInfo info = JsonConvert.DeserializeObject<ProfileInfo>(jsonInfo.ToString());

                        infos.Add(info);
                    }
                    catch (Exception ex)
                    {
                        throw ex;
                    }
                }

                unique = !infos.Where(p => p.ID != id && p.Name == name).Any();
            }

            return unique;
        }

        /// <summary>
        /// Returns one ProfileInfo per OMProfile. stream, each with SourceName filled; an empty
        /// store gives an empty list.
        /// </summary>
        public List<ProfileInfo> GetProfileInfos()
        {
            List<ProfileInfo> infos = new List<ProfileInfo>();

            using (StreamManager mgr = new StreamManager(_session.SessionContext))
            {
                var streams = mgr.FindStreams("OMProfile.%");

                foreach (DBTextStream s in streams)
                {
                    try
                    {
                        infos.Add(DeserializeProfileInfo(s.Text));
                    }
                    catch (Exception ex)
                    {
                        throw ex;
                    }
                }
            }

            return infos;
        }

        /// <summary>
        /// Reads the stream named for this ID directly, with no existence check first.
        /// </summary>
        public ProfileInfo GetProfileInfo(Guid id) 
        {
            using (StreamManager mgr = new StreamManager(_session.SessionContext))
            {
                DBTextStream stream = mgr.GetStreamByName("OMProfile." + id.ToString());

                return DeserializeProfileInfo(stream.Text);		
            }		      
        }

        /// <summary>
        /// SourceName is excluded from Info by JsonIgnore, so it is taken from the Name of the
        /// stored ImportSource or, when that is absent, ExportSource; a stream with neither throws.
        /// </summary>
        private ProfileInfo DeserializeProfileInfo(String value)
        {               
            JObject jsonObject = JObject.Parse(value);

            JToken jsonInfo = jsonObject["Info"];
            JToken jsonSource = (jsonObject["ImportSource"] ?? jsonObject["ExportSource"])["Name"];

            ProfileInfo info = JsonConvert.DeserializeObject<ProfileInfo>(jsonInfo.ToString());

            info.SourceName = jsonSource.ToString();

            return info;
        }

        #region IDisposable Members

        /// <summary>
        /// Only drops the session reference; the helper can't be used for lookups afterwards.
        /// </summary>
        public void Dispose()
        {
            _session = null;
        }

        #endregion 
        //IDisposable Members

        #endregion //Methods
    }
}
