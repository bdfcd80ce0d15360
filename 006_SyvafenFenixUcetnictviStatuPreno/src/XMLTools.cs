/*
 * Returns the Namespace of a type's XmlTypeAttribute; a type without that attribute throws
 * NullReferenceException.
 */
using System;
using System.Reflection;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
{
    public class XMLTools
    {
        public static string GetXmlNamespaceVykazu(Type vykazType)
        {
            return ((XmlTypeAttribute)Attribute.GetCustomAttribute(vykazType, typeof(XmlTypeAttribute))).Namespace;
        }

    }

}
