using System;
using System.ComponentModel;

namespace Fenix.SpisovaSluzba.Konektor.Shared
{
    public static class EnumConvertor
    {      
        /// <summary>
        /// Returns the first DescriptionAttribute of the matching member, otherwise the name.
        /// Undefined values or flag combinations have no single member, so they fall back to
        /// ToString; for example, 5 gives "5".
        /// </summary>
        public static string GetDescription<T>(this T enumerationValue)
        where T : struct
        {
            Type type = enumerationValue.GetType();
            // The struct constraint also admits non-enum structs, so the check happens at run
            // time.
            if (!type.IsEnum)
            {
                throw new ArgumentException("EnumerationValue must be of Enum type", "enumerationValue");
            }

            //Tries to find a DescriptionAttribute for a potential friendly name
            //for the enum
            System.Reflection.MemberInfo[] memberInfo = type.GetMember(enumerationValue.ToString());
            if (memberInfo != null && memberInfo.Length > 0)
            {
                object[] attrs = memberInfo[0].GetCustomAttributes(typeof(DescriptionAttribute), false);

                if (attrs != null && attrs.Length > 0)
                {
                    //Pull out the description value
                    return ((DescriptionAttribute)attrs[0]).Description;
                }
            }
            //If we have no description attribute, just return the ToString of the enum
            return enumerationValue.ToString();
        }
    }
}
