/*
 * Tracks a value against a committed baseline: both start at the default, ValueHasChanged compares
 * them, and CommitChanges makes the current value the new baseline.
 */
using System;

namespace Syvafen.Fenix.Pohl.Core
{
    internal class OldNewValue<T>
    {
        internal T OldValue { get; private set; }
        internal T Value { get; set; }
        internal string ParamName { get; private set; }

        internal bool ValueHasChanged()
        {
            // Equals is called on OldValue, so this needs a non-null OldValue.
            return !OldValue.Equals(Value);
        }

        internal void CommitChanges()
        {
            OldValue = Value;
        }

        internal OldNewValue(T defaultValue, string paramName)
        {
            this.ParamName = paramName;

            this.OldValue = defaultValue;
            this.Value = defaultValue;
        }
    }
}
