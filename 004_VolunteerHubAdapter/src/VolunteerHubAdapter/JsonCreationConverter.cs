using System;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace VolunteerHubAdapter
{
    /// <summary>
    /// Reads a JSON object whose concrete type the subclass picks from the object itself: the
    /// object is loaded, GetType names the type, and an instance of it is created and filled.
    /// </summary>
    public abstract class JsonCreationConverter<T> : JsonConverter
    {
        protected abstract Type GetType(Type objectType, JObject jObject);

        public override bool CanConvert(Type objectType)
        {
            return typeof(T).IsAssignableFrom(objectType);
        }

        public override object ReadJson(JsonReader reader, Type objectType, object existingValue, JsonSerializer serializer)
        {
            if (reader.TokenType == JsonToken.Null)
                return null;

            JObject jObject = JObject.Load(reader);
            T target = (T)Activator.CreateInstance(GetType(objectType, jObject));
            serializer.Populate(jObject.CreateReader(), target);
            return target;
        }
    }
}
