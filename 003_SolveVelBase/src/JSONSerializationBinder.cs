using Newtonsoft.Json;
using Newtonsoft.Json.Serialization;
using System;
using System.Linq;
using System.Reflection;

namespace SolveVel.Base
{
    /// <summary>
    /// Binds the type names of a stored profile. Only profile types are bound: those of this
    /// library and of the sources and destinations built on it, and the arrays, generic
    /// collections, versions and system values that hold them; any other type name is refused.
    /// </summary>
    internal class JSONSerializationBinder : DefaultSerializationBinder
    {
        public override Type BindToType(string assemblyName, string typeName)
        {
            AssemblyName an = new AssemblyName(assemblyName);
            Assembly boundAssembly = AppDomain.CurrentDomain.GetAssemblies().FirstOrDefault(a => a.GetName().Name == an.Name);

            if (boundAssembly != null)
            {
                return ProfileType(boundAssembly.GetType(typeName), typeName);
            }
            else
            {
                return ProfileType(base.BindToType(assemblyName, typeName), typeName);
            }
        }

        private static Type ProfileType(Type type, string typeName)
        {
            if (type != null && !IsProfileType(type))
            {
                throw new JsonSerializationException("A stored profile can't hold the type " + typeName + ".");
            }
            return type;
        }

        private static bool IsProfileType(Type type)
        {
            if (type.IsArray)
            {
                return IsProfileType(type.GetElementType());
            }
            if (type.IsGenericType && !type.GetGenericArguments().All(IsProfileType))
            {
                return false;
            }

            string own = typeof(ProfileBase).Assembly.GetName().Name;
            return (type.IsValueType && type.Assembly == typeof(object).Assembly) || type == typeof(string) || type == typeof(Version)
                || (type.IsGenericType && type.Namespace == "System.Collections.Generic")
                || type.Assembly.GetName().Name == own
                || type.Assembly.GetReferencedAssemblies().Any(a => a.Name == own);
        }
    }
}
