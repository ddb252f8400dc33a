/*
 * Picks the concrete FormAnswer subclass for each answer object by reading its "$type" name;
 * VolunteerHubHelper passes it to JsonConvert when reading users. Answers are never written back.
 */
using System;
using Newtonsoft.Json.Linq;
using VolunteerHubAdapter;

namespace VolunteerHub.Data.Api
{
    public class AnswerConverter : JsonCreationConverter<FormAnswer>
    {
        protected override Type GetType(Type objectType, JObject jObject)
        {
            string type = (string)jObject.Property("$type");
            // Any name that does not match exactly falls back to FormAnswerString.
            return VolunteerHubAdapter.VolunteerHubHelper.GetAnswerType(type);
        }

        public override void WriteJson(Newtonsoft.Json.JsonWriter writer, object value, Newtonsoft.Json.JsonSerializer serializer)
        {
            throw new NotSupportedException("Writing form answers is not supported.");
        }
    }
}
