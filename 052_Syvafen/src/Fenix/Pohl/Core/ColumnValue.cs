/*
 * Holds one column's name and value, rendering the value as a SQL literal through ValueToSql and
 * converting it back to a requested type through GetValue<T>. Both paths branch on the runtime
 * type, and DBNull or minimum dates map to SQL NULL or default values.
 */
using System;
using System.Globalization;

namespace Syvafen.Fenix.Pohl.Core
{
    internal class ColumnValue
    {
        #region Fields

        /// <summary>
        /// Fixes the decimal separator so decimal and double literals don't follow the current
        /// culture; 1.5 stays "1.5".
        /// </summary>
        private static readonly NumberFormatInfo _nfi = new NumberFormatInfo() { NumberDecimalSeparator = "." };

        internal dynamic Value;

        #endregion

        #region Properties

        internal string ValueToSql
        {
            get
            {
                // Strings and chars are quoted with inner quotes doubled, so O'Brien becomes
                // 'O''Brien'; bools become 1 or 0; null, DateTime.MinValue and
                // Constants.ConMinDate become NULL.
                string result;
                // Enums are written as their underlying integer, so a member with value 3 gives
                // "3", not its name.
                if (this.Value is Enum)
                    result = Convert.ChangeType(this.Value, this.Value.GetTypeCode()).ToString();
                else if (this.Value is string || this.Value is char)
                    result = string.Format("'{0}'", this.Value.ToString().Replace("'", "''"));
                else if (this.Value is decimal || this.Value is double)
                    result = this.Value.ToString(_nfi);
                else if (this.Value is DateTime)
                    result = (this.Value.Equals(DateTime.MinValue) || this.Value.Equals(Constants.ConMinDate)) ? "NULL" : DbConvert.DateTimeToSql(this.Value);
                else if (this.Value is bool)
                    result = ((bool)this.Value) ? "1" : "0";
                else
                    result = (this.Value != null) ? this.Value.ToString() : "NULL";

                return result;
            }
        }

        internal string ColumnName { get; private set; }

        #endregion

        #region Constructos

        internal ColumnValue(string columnName, object value)
        {
            this.ColumnName = columnName;
            this.Value = value;
        }

        internal ColumnValue()
        {
        }

        #endregion

        #region Methods

        internal T GetValue<T>()
        {
            dynamic tmpValue = this.Value;
            T result = default(T);
            bool convertCatched = false;

            // A DBNull date leaves result at default(DateTime), which is DateTime.MinValue. For
            // bool, any nonzero number is true, so 2 gives true.
            if (tmpValue is DBNull && typeof(T).Name.ToUpper().Equals(typeof(DateTime).Name.ToUpper()))
                tmpValue = DateTime.MinValue;
            else if (typeof(T).Name.ToUpper().Equals(typeof(DateTime).Name.ToUpper()))
                result = DbConvert.DateTimeFromSql(tmpValue);
            else if (!(tmpValue is DBNull) && typeof(T).Name.ToUpper().Equals(typeof(Boolean).Name.ToUpper()))
                result = (T)Convert.ChangeType((((int)System.Convert.ChangeType(tmpValue, typeof(int), System.Globalization.CultureInfo.InvariantCulture)) != 0), typeof(T), System.Globalization.CultureInfo.InvariantCulture);
            else
            {
                try
                {
                    result = (T)System.Convert.ChangeType(tmpValue, typeof(T), System.Globalization.CultureInfo.InvariantCulture);
                }
                catch (InvalidCastException)
                {
                    convertCatched = true;
                }
            }

            // Other conversion errors, such as FormatException, are not caught and reach the
            // caller.
            if (convertCatched)
            {
                // default(T) is a boxed enum only when T is an enum, so this tests T; the value's
                // text is parsed as a name or number. A DBNull read as bool fails conversion and
                // returns false.
                if (result is Enum)
                    result = Enum.Parse(typeof(T), tmpValue.ToString());
                else if (!(tmpValue is DBNull))
                    result = (T)tmpValue;
            }

            return result;
        }

        #endregion

        public override string ToString()
        {
            // Produces the base type name followed by "(Name = value)".
            return string.Format("{0} ({1} = {2})"
                        , base.ToString()
                        , ColumnName
                        , Value ?? "null");
        }
    }
}
