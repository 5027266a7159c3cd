// Stand-in for Fasterflect's method extensions, over System.Reflection.
using System;
using System.Linq;
using System.Reflection;
using System.Runtime.ExceptionServices;

namespace Fasterflect
{
    public static class MethodExtensions
    {
        /// <summary>
        /// Calls the method of the given name whose parameter types fit the runtime types of the
        /// arguments, and returns its result (null for a void method). An exception thrown by the
        /// method reaches the caller as itself, not wrapped.
        /// </summary>
        public static object CallMethod(this object obj, string name, params object[] parameters)
        {
            var types = parameters.Select(p => p?.GetType() ?? typeof(object)).ToArray();
            var method = obj.GetType().GetMethod(name, BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance, null, types, null)
                ?? throw new MissingMethodException(obj.GetType().FullName, name);
            try
            {
                return method.Invoke(obj, parameters);
            }
            catch (TargetInvocationException e)
            {
                ExceptionDispatchInfo.Capture(e.InnerException).Throw();
                throw;
            }
        }
    }
}
