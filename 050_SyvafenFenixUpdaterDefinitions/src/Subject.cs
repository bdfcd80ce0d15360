/*
 * Common base for named, versioned items: a key name, a description and a version. None of them
 * can be null, and they default to empty strings and 0.0.0.0. Equality and hashing use all three
 * values, which is how ManualConfigurationForm's product dictionary and collection Contains checks
 * decide that two instances are the same. ToString joins the three values with ";".
 */
using System;
using Syvafen.Fenix.Utilities.Text;

namespace Syvafen.Fenix.Updater.Definitions
{
    public class Subject
    {
        protected const string ToStringValuesSeparator = ";";

        private string keyName = string.Empty;
        private string description = string.Empty;
        private Version version = new Version(0, 0, 0, 0);

        public string KeyName
        {
            get { return this.keyName; }

            set
            {
                // Rejecting null keeps the fields non-null, so Equals and GetHashCode can use them
                // without checks.
                if (value == null)
                {
                    throw new ArgumentNullException("value");
                }

                this.keyName = value;
            }
        }

        public string Description
        {
            get { return this.description; }

            set
            {
                if (value == null)
                {
                    throw new ArgumentNullException("value");
                }

                this.description = value;
            }
        }

        /// <summary>
        /// The property is virtual, but Equals and GetHashCode read the private field, so an
        /// override does not change equality.
        /// </summary>
        public virtual Version Version
        {
            get { return this.version; }

            set
            {
                if (value == null)
                {
                    throw new ArgumentNullException("value");
                }

                this.version = value;
            }
        }

        public override string ToString()
        {
            TextBuilder textBuilder = new TextBuilder();
            textBuilder.AppendSeparatedValues(ToStringValuesSeparator, this.KeyName, this.Description, this.Version.ToString());
            return textBuilder.ToString();
        }

        public override bool Equals(object obj)
        {
            if (obj == null)
            {
                return false;
            }

            // Only checks that obj is a Subject. Two different subclasses with the same three
            // values compare equal.
            Subject anotherSubject = obj as Subject;
            if (anotherSubject == null)
            {
                return false;
            }

            // The string comparisons are ordinal and case-sensitive.
            return this.keyName.Equals(anotherSubject.keyName) &&
                   this.description.Equals(anotherSubject.description) &&
                   this.version.Equals(anotherSubject.version);
        }

        public override int GetHashCode()
        {
            // Equal instances give equal hashes because the same three fields are combined. The
            // fields can be changed, so an instance used as a dictionary key must not change them
            // while it is stored.
            return this.version.GetHashCode() ^ this.description.GetHashCode() ^ this.keyName.GetHashCode();
        }
    }
}
