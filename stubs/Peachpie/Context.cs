// Stands in for Pchp.Core.Context, ScriptAttribute, ScriptDiedException and PhpResource of the Peachpie runtime
// (package Peachpie.Runtime, not served here): the state of one PHP request. It finds compiled scripts by the
// path in their [Script] attribute for require, keeps which scripts ran and which classes are declared,
// holds $_GET, and writes echo to its output.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;

namespace Pchp.Core
{
    /// <summary>Marks a class as the compiled form of the script at Path (relative to the project root).</summary>
    [AttributeUsage(AttributeTargets.Class, Inherited = false)]
    public sealed class ScriptAttribute : Attribute
    {
        public ScriptAttribute(string path, long lastWriteTime) { Path = path; }

        public string Path { get; }
    }

    /// <summary>PHP's die/exit: ends the script; the host catches it.</summary>
    public class ScriptDiedException : Exception
    {
        public ScriptDiedException() : base("The script died.") { }
    }

    /// <summary>A PHP resource, such as an open file.</summary>
    public abstract class PhpResource : IDisposable
    {
        public bool IsValid { get; private set; } = true;

        protected abstract void FreeManaged();

        public void Dispose()
        {
            if (!IsValid) return;
            IsValid = false;
            FreeManaged();
        }
    }

    public class Context
    {
        static readonly object s_lock = new object();
        static readonly Dictionary<string, Type> s_scripts = new Dictionary<string, Type>(StringComparer.Ordinal);
        static readonly HashSet<Assembly> s_scanned = new HashSet<Assembly>();

        readonly HashSet<Type> _included = new HashSet<Type>();
        readonly HashSet<Type> _declaredTypes = new HashSet<Type>();

        public Context()
        {
            WorkingDirectory = Directory.GetCurrentDirectory();
        }

        /// <summary>Where echo goes.</summary>
        public TextWriter Output { get; set; } = Console.Out;

        /// <summary>Where binary output (e.g. a PDF sent inline) goes; flush Output before writing to it.</summary>
        public Stream OutputStream { get; set; } = Console.OpenStandardOutput();

        /// <summary>The encoding of PHP strings as bytes, for files and serialize.</summary>
        public Encoding StringEncoding { get; set; } = new UTF8Encoding(false);

        /// <summary>The folder relative file names are opened in.</summary>
        public string WorkingDirectory { get; set; }

        /// <summary>$_GET.</summary>
        public PhpArray Get { get; set; } = new PhpArray();

        /// <summary>What php_sapi_name() answers.</summary>
        public string ServerApi { get; set; } = "cli";

        public void Echo(string value) => Output.Write(value);

        /// <summary>Called first by every script body: the script counts as included from now on.</summary>
        public void OnInclude<TScript>() => _included.Add(typeof(TScript));

        public void DeclareType<T>() => _declaredTypes.Add(typeof(T));

        /// <summary>A class declared by another script must be declared by now, else PHP stops: "Class not found".</summary>
        public void ExpectTypeDeclared<T>()
        {
            if (!_declaredTypes.Contains(typeof(T))) throw new InvalidOperationException($"Class '{typeof(T).Name}' not found");
        }

        /// <summary>
        /// require of path from a script in folder dir (the scripts' includes all require: a missing script throws).
        /// The script's main method runs with the caller's locals and its result is the include's value. A script
        /// class without a main method only declares classes: the class itself counts as declared.
        /// </summary>
        public PhpValue Include(string dir, string path, PhpArray locals, object @this = null, RuntimeTypeHandle self = default, bool once = false, bool throwOnError = false)
        {
            var script = FindScript(string.IsNullOrEmpty(dir) ? path : dir + "/" + path)
                ?? throw new FileNotFoundException($"require(): Failed opening required '{path}'");
            if (once && _included.Contains(script)) return PhpValue.True;
            var main = script.GetMethods(BindingFlags.Public | BindingFlags.Static | BindingFlags.DeclaredOnly).FirstOrDefault(IsMainMethod);
            if (main == null)
            {
                _included.Add(script);
                _declaredTypes.Add(script);
                return PhpValue.Create(1L);
            }
            return PhpValue.FromClr(main.Invoke(null, BindingFlags.DoNotWrapExceptions, null, new object[] { this, locals, @this, self }, null));
        }

        static bool IsMainMethod(MethodInfo m)
        {
            var p = m.GetParameters();
            return m.ReturnType == typeof(long) && p.Length == 4 && p[0].ParameterType == typeof(Context)
                && p[1].ParameterType == typeof(PhpArray) && p[2].ParameterType == typeof(object) && p[3].ParameterType == typeof(RuntimeTypeHandle);
        }

        /// <summary>The script class compiled from path, looked up in every loaded assembly built on this runtime.</summary>
        static Type FindScript(string path)
        {
            lock (s_lock)
            {
                if (s_scripts.TryGetValue(path, out var type)) return type;
                var pending = new Queue<Assembly>(AppDomain.CurrentDomain.GetAssemblies());
                while (pending.Count > 0)
                {
                    var assembly = pending.Dequeue();
                    if (assembly.IsDynamic || !s_scanned.Add(assembly) || !UsesRuntime(assembly)) continue;
                    foreach (var t in LoadableTypes(assembly))
                    {
                        var attr = t.GetCustomAttribute<ScriptAttribute>();
                        if (attr != null) s_scripts[attr.Path] = t;
                    }
                    // Script assemblies not loaded yet are reached through the references of those that are.
                    foreach (var name in assembly.GetReferencedAssemblies())
                    {
                        try { pending.Enqueue(Assembly.Load(name)); } catch (IOException) { } catch (BadImageFormatException) { }
                    }
                }
                return s_scripts.TryGetValue(path, out type) ? type : null;
            }
        }

        static bool UsesRuntime(Assembly assembly) =>
            assembly == typeof(Context).Assembly || assembly.GetReferencedAssemblies().Any(n => n.Name == typeof(Context).Assembly.GetName().Name);

        static IEnumerable<Type> LoadableTypes(Assembly assembly)
        {
            try { return assembly.GetTypes(); }
            catch (ReflectionTypeLoadException e) { return e.Types.Where(t => t != null); }
        }
    }
}
