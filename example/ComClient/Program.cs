// Does what a late-bound COM client does: creates one instance of CLASS, then calls its public
// methods as standard input names them, one call a line: the name and its arguments, separated by |.
//   mono ComClient.exe BraviRo.SelredexSepasDLL < example/sepas.txt
using System;
using System.Globalization;
using System.Linq;
using System.Reflection;
using Newtonsoft.Json;

namespace ComClient
{
    public static class Program
    {
        public static int Main(string[] args)
        {
            if (args.Length != 1)
            {
                Console.Error.WriteLine("usage: ComClient.exe BraviRo.SelredexSepasDLL|QuateNor.QuateNorDLL < script");
                return 2;
            }
            // The class's assembly is named by the first part of its full name, as in a ProgId.
            Type type = Type.GetType(args[0] + ", " + args[0].Split('.')[0], true);
            object instance = Activator.CreateInstance(type);
            string line;
            while ((line = Console.ReadLine()) != null)
            {
                line = line.TrimEnd('\r');
                if (line.Trim() == "" || line.StartsWith("#"))
                {
                    continue;
                }
                string[] parts = line.Split('|');
                string name = parts[0].Trim();
                try
                {
                    MethodInfo method = type.GetMethods().FirstOrDefault(m => m.Name == name && m.GetParameters().Length == parts.Length - 1);
                    if (method == null)
                    {
                        throw new MissingMethodException(type.FullName, name + " with " + (parts.Length - 1) + " arguments");
                    }
                    object[] arguments = method.GetParameters()
                        .Select((p, i) => Convert.ChangeType(parts[i + 1], p.ParameterType, CultureInfo.InvariantCulture)).ToArray();
                    object result = method.Invoke(instance, arguments);
                    Console.WriteLine(name + ": " + (result as string ?? JsonConvert.SerializeObject(result)));
                }
                catch (Exception e)
                {
                    Exception cause = e is TargetInvocationException ? e.InnerException : e;
                    Console.WriteLine(name + ": " + cause.GetType().FullName + ": " + cause.Message);
                }
            }
            return 0;
        }
    }
}
