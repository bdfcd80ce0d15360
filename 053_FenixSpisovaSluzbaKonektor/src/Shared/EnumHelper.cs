/*
 * Does a reverse lookup from a DescriptionAttribute text to the integer value of the member of
 * enum T that carries that text.
 */
using System;
using System.ComponentModel;

namespace Fenix.SpisovaSluzba.Konektor.Shared
{
    public static class EnumHelper
    {
        public static int GetEnumIntValueFromDescription<T>(this string description) where T : Enum
        {
            Type type = typeof(T);

            foreach (var field in type.GetFields())
            {
                var attribute = Attribute.GetCustomAttribute(field, typeof(DescriptionAttribute)) as DescriptionAttribute;
                // The comparison is exact and case-sensitive, and the first field in declaration
                // order that matches wins.
                if (attribute != null && attribute.Description == description)
                {
                    // Unboxing to int works only when the underlying type of T is int.
                    return (int)field.GetValue(null)!;
                }
            }

            throw new ArgumentException("No enum value found for the given description");
        }
    }
}
