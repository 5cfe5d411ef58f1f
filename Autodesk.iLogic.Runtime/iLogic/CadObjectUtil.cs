namespace iLogic
{
    using System;
    using System.Globalization;
    using System.Reflection;
    using Inventor;

    /// <summary>
    /// Utility methods for working with objects from Inventor.
    /// </summary>
    internal static class CadObjectUtil
    {
        /// <summary>
        /// Flag pairs for InvokeMember; BindingFlags.Instance restricts lookup to instance members,
        /// not static ones.
        /// </summary>
        const BindingFlags kGetInstanceProperty = BindingFlags.Instance | BindingFlags.GetProperty;
        const BindingFlags kSetInstanceProperty = BindingFlags.Instance | BindingFlags.SetProperty;

        /// <summary>
        /// Reads the late-bound Type property of a COM object; any object without one, including
        /// null, yields the enum's default value instead of throwing.
        /// </summary>
        public static ObjectTypeEnum GetObjectType(object obj)
        {
            try
            {
                return (ObjectTypeEnum)((dynamic)obj).Type;
            }
            catch
            {
                return default(ObjectTypeEnum);
            }
        }

        /// <summary>
        /// Gets a property value by name through reflection, or null if it cannot be read.
        /// </summary>
        public static object GetPropertyValue(object obj, string propertyName)
        {
            // Null is rejected up front so that a missing object is not confused with an
            // unreadable property, which returns null below.
            if (obj == null) { throw new ArgumentNullException("obj"); }

            try
            {
                // Return this property of the component
                return obj.GetType().InvokeMember(propertyName,
                            BindingFlags.GetProperty,
                            null, // no ability to bind
                            obj,
                            null, // no arguments
                            CultureInfo.CurrentCulture);
            }
            catch
            {
                // Any failure, such as an unknown property name or a COM error in the getter, is
                // reported as null rather than thrown.
                return null;
            }
        }
    }
}
