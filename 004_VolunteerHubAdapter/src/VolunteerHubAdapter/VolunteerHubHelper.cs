using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Linq;
using System.Net;
using System.Text;
using VolunteerHubAdapter.Models;
using Newtonsoft.Json;
using VolunteerHub.Data.Api;
using SolveVel.Base;

namespace VolunteerHubAdapter
{

    /// <summary>
    /// Client for the volunteer service. Organization, Events and MetaData are fetched or built
    /// once per instance and cached; the paged Get methods call the service every time.
    /// </summary>
    public class VolunteerHubHelper : IDisposable
    {
        #region Private Variables

        string _authentication;

        NameValueCollection _headers;

        Settings _settings;

        Organization _organization;

        List<Event> _events;

        #endregion

        public VolunteerHubHelper(Settings settings)
        {
            if (settings == null)
                throw new ArgumentNullException("settings", "The settings model is null.");

            _settings = settings;
            // The credentials are joined as "User:Password", UTF-8 encoded and Base64 encoded once
            // here. Every request reuses this header, so changes to the settings after
            // construction have no effect.
            _authentication = Convert.ToBase64String(UTF8Encoding.UTF8.GetBytes(settings.User + ":" + settings.Password));
            _headers = new NameValueCollection(2);
            _headers.Add("Authorization", "Basic " + _authentication);
            // Every reader below wraps the response in a GZipStream, so the service must return
            // gzip bodies. Removing this header would break all reads.
            _headers.Add("Accept-Encoding", "gzip, deflate");
        }

        /// <summary>
        /// Gets the Organization.
        /// </summary>
        public Organization Organization
        {
            // The first access makes a network call and can throw WebException. A null result is
            // not cached, so the next access retries.
            get
            {
                //Check to see if we have a organization object yet.
                if (_organization == null)
                {
                    //Create the web request
                    HttpWebRequest req = WebRequest.Create(_settings.URL + "/api/v1/organization") as HttpWebRequest;

                    //Add the authentication headers
                    req.Headers.Add(_headers);

                    //Read the response, deserialize the JSON and return.
                    using (HttpWebResponse response = req.GetResponse() as HttpWebResponse)
                    {
                        System.IO.Stream stream = new System.IO.Compression.GZipStream(response.GetResponseStream(), System.IO.Compression.CompressionMode.Decompress);
                        System.IO.StreamReader reader = new System.IO.StreamReader(stream, System.Text.Encoding.UTF8);
                        _organization = JsonConvert.DeserializeObject(reader.ReadToEnd(), typeof (Organization)) as Organization;
                    }
                }
                return _organization;
            }
        }

        /// <summary>
        /// Gets the collection of events, starting from the first version.
        /// </summary>
        public List<Event> Events
        {
            // Only pages the service returns by default. Use GetEvents to walk the other pages.
            get
            {
                //Check to see if the we have any events cached.
                if (_events == null)
                {
                    //Create the web request
                    HttpWebRequest req = WebRequest.Create(_settings.URL + "/api/v1/events?query=Version&earliestVersion=1") as HttpWebRequest;

                    //Add the authentication headers
                    req.Headers.Add(_headers);

                    //Read the response stream
                    using (HttpWebResponse response = req.GetResponse() as HttpWebResponse)
                    {
                        System.IO.Stream stream = new System.IO.Compression.GZipStream(response.GetResponseStream(), System.IO.Compression.CompressionMode.Decompress);
                        System.IO.StreamReader reader = new System.IO.StreamReader(stream, System.Text.Encoding.UTF8);
                        _events = JsonConvert.DeserializeObject(reader.ReadToEnd(), typeof(List<Event>)) as List<Event>;
                    }
                }
                return _events;
            }
        }

        /// <summary>
        /// Any failure, including a network, gzip or JSON error, is thrown to the caller, so it is
        /// not taken for the end of the pages.
        /// </summary>
        public List<Event> GetEvents(int pageId)
        {

            List<Event> events = new List<Event>();
            try
            {
                //Create the web request
                HttpWebRequest req = WebRequest.Create(_settings.URL + "/api/v1/events?query=Version&earliestVersion=1&page=" + pageId) as HttpWebRequest;

                //Add the authentication headers
                req.Headers.Add(_headers);

                //Read the response stream
                using (HttpWebResponse response = req.GetResponse() as HttpWebResponse)
                {
                    System.IO.Stream stream = new System.IO.Compression.GZipStream(response.GetResponseStream(), System.IO.Compression.CompressionMode.Decompress);
                    System.IO.StreamReader reader = new System.IO.StreamReader(stream, System.Text.Encoding.UTF8);
                    // A JSON null body yields null here, so the method can return null as well as
                    // an empty list.
                    events = JsonConvert.DeserializeObject(reader.ReadToEnd(), typeof(List<Event>)) as List<Event>;
                }
            }
            catch (Exception)
            {
                throw;
            }

            return events;
        }

        /// <summary>
        /// Gets one page of the user groups.
        /// </summary>
        public List<UserGroup> GetGroups(int pageId)
        {
            // Like GetEvents, any failure is thrown to the caller.
            List<UserGroup> groups = new List<UserGroup>();
            try
            {
                //Create the web request
                HttpWebRequest req = WebRequest.Create(_settings.URL + "/api/v1/userGroups?page=" + pageId) as HttpWebRequest;

                //Add the authentication headers
                req.Headers.Add(_headers);

                //Read the response stream
                using (HttpWebResponse response = req.GetResponse() as HttpWebResponse)
                {
                    System.IO.Stream stream = new System.IO.Compression.GZipStream(response.GetResponseStream(), System.IO.Compression.CompressionMode.Decompress);
                    System.IO.StreamReader reader = new System.IO.StreamReader(stream, System.Text.Encoding.UTF8);
                    groups = JsonConvert.DeserializeObject(reader.ReadToEnd(), typeof(List<UserGroup>)) as List<UserGroup>;
                }
            }
            catch (Exception)
            {
                throw;
            }
            return groups;
        }

        /// <summary>
        /// Retrieves the full user record for the specified user id
        /// </summary>
        /// <param name="id">The id of the user to retrieve</param>
        /// <returns>The full user record for the specified user id</returns>
        public VolunteerHubAdapter.Models.User GetSpecificUser(Guid id)
        {
                //Create the web request
            HttpWebRequest req = WebRequest.Create(_settings.URL + "/api/v1/users?id=" + id.ToString("B")) as HttpWebRequest;

                //Add the authentication headers
                req.Headers.Add(_headers);

                    VolunteerHubAdapter.Models.User user = null;
                
                //Read the response stream
                using (HttpWebResponse response = req.GetResponse() as HttpWebResponse)
                {
                    System.IO.Stream stream = new System.IO.Compression.GZipStream(response.GetResponseStream(), System.IO.Compression.CompressionMode.Decompress);
                    System.IO.StreamReader reader = new System.IO.StreamReader(stream, System.Text.Encoding.UTF8);
                    // AnswerConverter picks the concrete FormAnswer subclass for each answer.
                    // Without it, answers would deserialize as the base FormAnswer and lose their
                    // values.
                    user = JsonConvert.DeserializeObject(reader.ReadToEnd(),
                        typeof (VolunteerHubAdapter.Models.User),
                        new AnswerConverter()
                        ) as VolunteerHubAdapter.Models.User;
                }
            return user;
        }

        /// <summary>
        /// Gets the users that have updated after the last run date in the settings.
        /// </summary>
        /// <param name="page">The page of users to retrieve.</param>
        /// <returns>A collection of user records from the service</returns>
        public List<VolunteerHubAdapter.Models.User> GetUsers(int page)
        {
                // Like the page methods above, errors here propagate to the caller.
                List<VolunteerHubAdapter.Models.User> users;
                //Create the web request
                HttpWebRequest req = WebRequest.Create(_settings.URL + "/api/v1/users?query=LastUpdate&earliestLastUpdate=" + _settings.LastRunDate.ToString("yyyy-MM-ddTHH:mm:ss") + "&page=" + page) as HttpWebRequest;

                //Add the authentication headers
                req.Headers.Add(_headers);

                //Read the response stream
                using (HttpWebResponse response = req.GetResponse() as HttpWebResponse)
                {
                    System.IO.Stream stream = new System.IO.Compression.GZipStream(response.GetResponseStream(), System.IO.Compression.CompressionMode.Decompress);
                    System.IO.StreamReader reader = new System.IO.StreamReader(stream, System.Text.Encoding.UTF8);
                    users = JsonConvert.DeserializeObject(reader.ReadToEnd(), 
                        typeof(List<VolunteerHubAdapter.Models.User>),
                        new AnswerConverter()
                        ) as List<VolunteerHubAdapter.Models.User>;
                }
            return users;
        }

        /// <summary>
        /// Adds one string field per property of the answer type, named "Question - Property". The
        /// id property is skipped, and the comparison ignores case because the type declares
        /// FormQuestionUId. For example, a Name question "Contact" adds "Contact - FirstName",
        /// "Contact - MiddleName" and "Contact - LastName".
        /// </summary>
        internal void AddMetaDataForObject(List<MetaField> metaData, FormQuestion question, Type type)
        {
            foreach (System.Reflection.PropertyInfo property in type.GetProperties())
            {
                if (property.Name.ToUpper() != "FormQuestionUid".ToUpper())
                {
                    _metaData.Add(new MetaField 
                    { 
                        Name = question.Name + " - " + property.Name, 
                        Type = typeof(string)
                    });
                }
            }
        }

        private List<MetaField> _metaData; 
        /// <summary>
        /// Question types without their own case, such as List, Photos or PhoneNumber, are listed
        /// as a single Value string field.
        /// </summary>
        internal void AddMetaDataForQuestionType(List<MetaField> metaData, FormQuestion question)
        {
            switch (question.FormQuestionType)
            {
                case VolunteerHub.Data.Api.FormQuestionType.Address:
                    AddMetaDataForObject(metaData, question, typeof(FormAnswerAddress));
                    break;

                case VolunteerHub.Data.Api.FormQuestionType.Boolean:
                    AddMetaDataForObject(metaData, question, typeof(FormAnswerBoolean));
                    break;

                case VolunteerHub.Data.Api.FormQuestionType.Date:
                    AddMetaDataForObject(metaData, question, typeof(FormAnswerDate));
                    break;

                case VolunteerHub.Data.Api.FormQuestionType.Integer:
                    AddMetaDataForObject(metaData, question, typeof(FormAnswerInteger));
                    break;

                case VolunteerHub.Data.Api.FormQuestionType.Name:
                    AddMetaDataForObject(metaData, question, typeof(FormAnswerName));
                    break;

                default:
                    AddMetaDataForObject(metaData, question, typeof(FormAnswerString));
                    break;
            }
        }

        /// <summary>
        /// Gets a list of all of the MetaData for this instance.
        /// </summary>
        public List<MetaField> MetaData
        {
            get
            {
                // The fixed event, group and registration columns always come first, ahead of the
                // form question columns, so field order stays stable.
                if(_metaData == null)
                {
                    // The questions are read before the list is made, so a failed organization
                    // request or an organization with no forms caches nothing and the next access
                    // tries again. Only the first form's questions are used.
                    FormQuestion[] questions = Organization.Forms[0].FormQuestions;
                    _metaData = new List<MetaField>();
                    _metaData.Add(new MetaField() { Name = "EventID", Type = typeof(string)});
                    _metaData.Add(new MetaField() { Name = "EventName", Type = typeof (string) });
                    _metaData.Add(new MetaField() { Name = "EventShortDescription", Type = typeof(string) });
                    _metaData.Add(new MetaField() { Name = "EventLongDescription", Type = typeof(string) });
                    _metaData.Add(new MetaField() { Name = "StartTime", Type = typeof(string) });
                    _metaData.Add(new MetaField() { Name = "EndTime", Type = typeof(string) });
                    _metaData.Add(new MetaField() { Name = "Location", Type = typeof(string) });
                    _metaData.Add(new MetaField() { Name = "UserGroupName", Type = typeof(string) });
                    _metaData.Add(new MetaField() { Name = "UserGroupDescription", Type = typeof(string) });
                    _metaData.Add(new MetaField() { Name = "UserRegistrationDate", Type = typeof(string) });
                    _metaData.Add(new MetaField() { Name = "UserRegistrationHours", Type = typeof(string) });
                    _metaData.Add(new MetaField() { Name = "UserRegistrationDeleted", Type = typeof(string) });
                    _metaData.Add(new MetaField() { Name = "UserId", Type = typeof(string) });
                    _metaData.Add(new MetaField() { Name = "Username", Type = typeof(string) });

                    foreach (FormQuestion question in questions)
                        AddMetaDataForQuestionType(_metaData, question);
                }
                return _metaData;
            }
        }

        /// <summary>
        /// Maps the "$type" value (full type name, assembly) to a model type. Any other or null
        /// value falls back to FormAnswerString.
        /// </summary>
        public static Type GetAnswerType(string type)
        {
            switch (type)
            {
                case "VolunteerHub.Data.Api.FormAnswerAddress, VolunteerHub.Data.Api":
                    return typeof (FormAnswerAddress);
                case "VolunteerHub.Data.Api.FormAnswerBoolean, VolunteerHub.Data.Api":
                    return typeof (FormAnswerBoolean);
                case "VolunteerHub.Data.Api.FormAnswerDate, VolunteerHub.Data.Api":
                    return typeof (FormAnswerDate);
                case "VolunteerHub.Data.Api.FormAnswerInteger, VolunteerHub.Data.Api":
                    return typeof (FormAnswerInteger);
                case "VolunteerHub.Data.Api.FormAnswerName, VolunteerHub.Data.Api":
                    return typeof (FormAnswerName);
                case "VolunteerHub.Data.Api.FormAnswerPhotos, VolunteerHub.Data.Api":
                    return typeof (FormAnswerPhotos);
                default:
                    return typeof (FormAnswerString);
            }
        }

        /// <summary>
        /// Test the connection to the organization.
        /// </summary>
        /// <returns>True of false depending if we were able to read organization.</returns>
        public bool TestConnection()
        {
            // A null Name counts as connected; only an empty Name fails. Network errors are thrown
            // rather than returned as false.
            return Organization != null && Organization.Name != String.Empty;
        }

        public void Dispose()
        {
        }
    }
}
