// Stands in for Pchp.Core.Dynamic (BinderFactory, CallerTypeParam, RuntimeChain), Pchp.Core.Utilities.Helpers
// and Pchp.CodeAnalysis.Semantics.AccessMask of the Peachpie runtime (package Peachpie.Runtime, not served here):
// the dynamic call sites through which the scripts call methods and read properties of objects by name.
//
// A call site's delegate is (CallSite, PhpValue target, Context, CallerTypeParam, args...). The binder reads the
// arguments as PHP arguments: an IndirectLocal is the local's value at call time, and an IndirectLocal followed
// by an ArrayItem chain is ONE argument, $local[key]. It then finds the public instance method of the target's
// CLR type by name, ignoring case, converts each PHP argument to its parameter type (the PDF, PDO and mysqli
// stand-ins take double, long, bool, string and PhpArray; null stays null for string and PhpArray), fills missing
// optional parameters with their defaults, and gives back the result as a PhpValue.
using System;
using System.Collections.ObjectModel;
using System.Linq;
using System.Linq.Expressions;
using System.Reflection;
using System.Runtime.CompilerServices;
using Pchp.Core.Reflection;

namespace Pchp.CodeAnalysis.Semantics
{
    /// <summary>How a field is accessed; the scripts only read.</summary>
    public enum AccessMask { Read = 1 }
}

namespace Pchp.Core.Utilities
{
    public static class Helpers
    {
        public static readonly RuntimeTypeHandle EmptyRuntimeTypeHandle = default;
    }
}

namespace Pchp.Core.Dynamic
{
    /// <summary>The class the call is made from (for visibility); the scripts call from no class.</summary>
    public readonly struct CallerTypeParam
    {
        public CallerTypeParam(RuntimeTypeHandle value) { }
    }

    /// <summary>A step applied to a value passed by reference, such as [key].</summary>
    public interface IRuntimeChain
    {
        PhpValue Apply(PhpValue value);
    }

    public static class RuntimeChain
    {
        public struct ChainEnd : IRuntimeChain
        {
            public PhpValue Apply(PhpValue value) => value;
        }

        /// <summary>[Key], then the Next step.</summary>
        public struct ArrayItem<TNext> : IRuntimeChain where TNext : struct, IRuntimeChain
        {
            public PhpValue Key;
            public TNext Next;

            public PhpValue Apply(PhpValue value) => Next.Apply(Operators.GetItemValue(value, Key, quiet: true));
        }
    }

    public static class BinderFactory
    {
        public static CallSiteBinder InstanceFunction(string name, RuntimeTypeHandle classContext, RuntimeTypeHandle returnType) => new CallMethodBinder(name);

        public static CallSiteBinder GetField(string name, RuntimeTypeHandle classContext, RuntimeTypeHandle returnType, Pchp.CodeAnalysis.Semantics.AccessMask access) => new GetFieldBinder(name);
    }

    /// <summary>Turns a site's arguments into one call of Invoke(target, ctx, object[] args).</summary>
    abstract class PhpBinder : CallSiteBinder
    {
        protected PhpBinder(string name) { Name = name; }

        public string Name { get; }

        public abstract PhpValue Invoke(PhpValue target, Context ctx, object[] args);

        public override Expression Bind(object[] args, ReadOnlyCollection<ParameterExpression> parameters, LabelTarget returnLabel)
        {
            var rest = parameters.Skip(3).Select(p => (Expression)Expression.Convert(p, typeof(object)));
            Expression call = Expression.Call(Expression.Constant(this), typeof(PhpBinder).GetMethod(nameof(Invoke)),
                parameters[0], parameters[1], Expression.NewArrayInit(typeof(object), rest));
            return returnLabel.Type == typeof(void) ? Expression.Block(call, Expression.Return(returnLabel)) : Expression.Return(returnLabel, call);
        }

        /// <summary>The PHP arguments: IndirectLocal read now, IndirectLocal + chain as $local[key], the rest as values.</summary>
        protected static PhpValue[] PhpArguments(object[] args)
        {
            var values = new System.Collections.Generic.List<PhpValue>(args.Length);
            for (int i = 0; i < args.Length; i++)
            {
                if (args[i] is IndirectLocal local)
                {
                    var value = local.Value;
                    if (i + 1 < args.Length && args[i + 1] is IRuntimeChain chain) { value = chain.Apply(value); i++; }
                    values.Add(value);
                }
                else values.Add(PhpValue.FromClr(args[i]));
            }
            return values.ToArray();
        }

        protected static object TargetObject(PhpValue target, string what)
        {
            var obj = target.Object;
            if (obj == null) throw new InvalidOperationException($"Call to a member function {what} on {(target.IsNull ? "null" : target.TypeCode.ToString())}");
            return obj;
        }
    }

    sealed class CallMethodBinder : PhpBinder
    {
        public CallMethodBinder(string name) : base(name) { }

        public override PhpValue Invoke(PhpValue target, Context ctx, object[] args)
        {
            var obj = TargetObject(target, Name + "()");
            var values = PhpArguments(args);
            var method = PhpTypeInfo.Get(obj.GetType()).GetMethod(Name, values.Length)
                ?? throw new MissingMethodException($"Call to undefined method {obj.GetType().Name}::{Name}() with {values.Length} arguments");
            var parameters = method.GetParameters();
            var clrArgs = new object[parameters.Length];
            int next = 0;
            for (int i = 0; i < parameters.Length; i++)
            {
                var p = parameters[i];
                if (next < values.Length) clrArgs[i] = ToClr(values[next++], p.ParameterType, ctx);
                else
                {
                    var missing = p.HasDefaultValue ? p.DefaultValue : null;
                    clrArgs[i] = missing == null && p.ParameterType.IsValueType ? Activator.CreateInstance(p.ParameterType) : missing;
                }
            }
            var result = method.Invoke(obj, BindingFlags.DoNotWrapExceptions, null, clrArgs, null);
            return method.ReturnType == typeof(void) ? PhpValue.Null : PhpValue.FromClr(result);
        }

        /// <summary>A PHP argument as the CLR parameter type wants it.</summary>
        static object ToClr(PhpValue value, Type type, Context ctx)
        {
            if (type == typeof(double)) return value.ToDouble();
            if (type == typeof(long)) return value.ToLong();
            if (type == typeof(bool)) return value.ToBoolean();
            if (type == typeof(string)) return value.IsNull ? null : value.ToString(ctx);
            if (type == typeof(PhpArray)) return value.ArrayOrNull() ?? (value.IsNull ? null : throw new ArgumentException($"Argument must be of type array, {value.TypeCode} given"));
            throw new NotSupportedException($"Argument of type {type.Name} is not taken here");
        }
    }

    sealed class GetFieldBinder : PhpBinder
    {
        public GetFieldBinder(string name) : base(name) { }

        /// <summary>$target->name: a public property (mysqli_result's num_rows), found ignoring case; an undefined one reads as null.</summary>
        public override PhpValue Invoke(PhpValue target, Context ctx, object[] args)
        {
            var obj = TargetObject(target, "->" + Name);
            var property = PhpTypeInfo.Get(obj.GetType()).GetField(Name);
            return property == null ? PhpValue.Null : PhpValue.FromClr(property.GetValue(obj));
        }
    }
}

namespace Pchp.Core.Reflection
{
    /// <summary>The public members of a CLR class as PHP sees them: names without regard to case.</summary>
    public sealed class PhpTypeInfo
    {
        static readonly System.Collections.Concurrent.ConcurrentDictionary<Type, PhpTypeInfo> s_cache = new System.Collections.Concurrent.ConcurrentDictionary<Type, PhpTypeInfo>();

        readonly ILookup<string, MethodInfo> _methods;
        readonly Type _type;

        PhpTypeInfo(Type type)
        {
            _type = type;
            _methods = type.GetMethods(BindingFlags.Public | BindingFlags.Instance).ToLookup(m => m.Name, StringComparer.OrdinalIgnoreCase);
        }

        public static PhpTypeInfo Get(Type type) => s_cache.GetOrAdd(type, t => new PhpTypeInfo(t));

        /// <summary>The method named name that takes argCount PHP arguments: all required ones given, optional ones filled.
        /// Of several, the one whose parameter count is closest to argCount.</summary>
        public MethodInfo GetMethod(string name, int argCount) =>
            _methods[name]
                .Select(m => (m, p: m.GetParameters()))
                .Where(x => x.p.Count(p => !p.IsOptional) <= argCount)
                .OrderBy(x => x.p.Length >= argCount ? x.p.Length - argCount : 1000 + argCount - x.p.Length)
                .Select(x => x.m)
                .FirstOrDefault();

        /// <summary>The public instance property named name.</summary>
        public PropertyInfo GetField(string name) =>
            _type.GetProperty(name, BindingFlags.Public | BindingFlags.Instance | BindingFlags.IgnoreCase);
    }
}
