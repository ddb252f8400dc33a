using Newtonsoft.Json.Serialization;
using System;
using System.Linq;
using System.Reflection;

namespace SolveVel.Base
{
    internal class JSONSerializationBinder : DefaultSerializationBinder
    {
        public override Type BindToType(string assemblyName, string typeName)
        {
            AssemblyName an = new AssemblyName(assemblyName);
            Assembly boundAssembly = AppDomain.CurrentDomain.GetAssemblies().FirstOrDefault(a => a.GetName().Name == an.Name);

            if (boundAssembly != null)
            {
                return boundAssembly.GetType(typeName);
            }
            else
            {
                return base.BindToType(assemblyName, typeName);
            }
        }
    }
}
