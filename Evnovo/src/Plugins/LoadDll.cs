/*
 * Creates objects by type name through reflection, either from an assembly file loaded at run time
 * or, when no file is given, through Type.GetType. Every path ends in GetInstance(Assembly, ...),
 * which resolves the type and throws when it is unknown. It then invokes a constructor matching
 * args, and if the public-only attempt throws, it retries with non-public constructors allowed.
 */
using System;
using System.Reflection;

namespace Evnovo.Plugins
{
    public class LoadDll
    {
        public LoadDll()
        {
        }

        public object GetInstanceFromFile(string filename, string typename, params object[] args)
        {
            if (string.IsNullOrEmpty(filename))
            {
                return this.GetInstance(null, typename, args);
            }

            // load the assembly into the AppDomain
            Assembly a = Assembly.LoadFrom(filename);

            // the type name must be fully qualified
            return this.GetInstance(a, typename, args);
        }

        public object GetInstance(string typename, params object[] args)
        {
            return this.GetInstance(null, typename, args);
        }

        public object GetInstance(Assembly assembly, string name, params object[] args)
        {
            // Without an assembly, Type.GetType searches only the calling assembly and mscorlib
            // unless the name is assembly-qualified; a miss returns null and leads to the
            // exception below.
            Type t = (assembly == null) ? Type.GetType(name) : assembly.GetType(name);

            if (t == null)
            {
                throw new System.Exception(string.Format("Unknown type '{0}'", name));
            }

            Object instance = null;

            try
            {
                instance = t.InvokeMember(name, BindingFlags.Static | BindingFlags.Instance | BindingFlags.Public | BindingFlags.CreateInstance, null, null, args);
            }
            catch (Exception)
            {
                // This retry propagates any exception it raises, so a type whose constructors all
                // fail surfaces the second error.
                instance = t.InvokeMember(name, BindingFlags.Static | BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.CreateInstance, null, null, args);
            }

            return instance;
        }
    }
}
