using System;
using System.Reflection;
using Xunit;

// Form1 and Module1 hold shared state: the tests run one after another.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace DravaVia.Tests
{
    // Form1's routines and fields are private, as the program has them: the tests reach them by name.
    static class Prive
    {
        const BindingFlags Tous = BindingFlags.Instance | BindingFlags.Static | BindingFlags.NonPublic | BindingFlags.Public;

        public static object Appel(object o, string nom, params object[] args) =>
            o.GetType().GetMethod(nom, Tous, null, Array.ConvertAll(args, a => a.GetType()), null).Invoke(o, args);

        public static object Lire(object o, string nom) =>
            o.GetType().GetField(nom, Tous) is FieldInfo f ? f.GetValue(o) : o.GetType().GetProperty(nom, Tous).GetValue(o);

        public static void Ecrire(object o, string nom, object v)
        {
            var f = o.GetType().GetField(nom, Tous);
            if (f != null) f.SetValue(o, v); else o.GetType().GetProperty(nom, Tous).SetValue(o, v);
        }
    }
}
