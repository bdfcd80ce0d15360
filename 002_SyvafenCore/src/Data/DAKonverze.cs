using System;
using System.Data;
using System.Data.OleDb;
namespace Syvafen.Core.Data {

    /// <summary>
    /// Convert STRUCTURE
    /// </summary>
    public static class DAKonverze
    {
        /// <summary>
        /// Vrací aktuální decimal z datarow
        /// </summary>
        /// <param name="row">DataRow pozadaveku</param>
        /// <param name="polozka">Položka, kterou chceme změnit na integer</param>
        /// <returns>Decimal hodnotu</returns>
        public static Nullable<decimal> ToDecimal(DataRow row, string polozka)
        {
            return ToDecimal(row[polozka]);
        }

        /// <summary>
        /// Vrací decimal z object. Používá se pro konverzy pro ORACLE
        /// </summary>
        /// <param name="value">Objekt, kterej se změní na decimal</param>
        /// <returns>Vrací decimal hodnotu</returns>
        public static Nullable<decimal> ToDecimal(Object value)
        {
            decimal? r = null;

            if (value.GetType() != typeof(System.DBNull))
            {
                r = Convert.ToDecimal(value);
            }
            return r;
        }

        /// <summary>
        /// Vrací aktuální integer z datarow
        /// </summary>
        /// <param name="row">DataRow pozadaveku</param>
        /// <param name="polozka">Položka, kterou chceme změnit na integer</param>
        /// <returns>Integer hodnotu</returns>
        public static Nullable<int> ToInt32(DataRow row, string polozka)
        {
            return ToInt32(row[polozka]);
        }

		public static Nullable<long> ToLong(Object value) {
			long? r = null;

			if (value.GetType() != typeof( System.DBNull )) {
				r = Convert.ToInt64( value );
			}
			return r;
		}

		/// <summary>
		/// Vrací aktuální long z datarow
		/// </summary>
		/// <param name="row">DataRow pozadaveku</param>
		/// <param name="polozka">Položka, kterou chceme změnit na integer</param>
		/// <returns>Integer hodnotu</returns>
		public static Nullable<long> ToLong( DataRow row, string polozka ) {
			return ToLong( row[polozka] );
		}

		/// <summary>
		/// Vrací integer z object. Používá se pro konverzy pro ORACLE
		/// </summary>
		/// <param name="value">Objekt, kterej se změní na integer</param>
		/// <returns>Vrací int hodnotu</returns>
		public static Nullable<int> ToInt32(Object value)
        {
            int? r = null;

            if (value.GetType() != typeof(System.DBNull))
            {
                r = Convert.ToInt32(value);
            }
            return r;
        }

        /// <summary>
        /// Vrací aktuální short z datarow
        /// </summary>
        /// <param name="row">DataRow pozadaveku</param>
        /// <param name="polozka">Položka, kterou chceme změnit na integer</param>
        /// <returns>Short hodnotu</returns>
        public static Nullable<short> ToShort(DataRow row, string polozka)
        {
            return ToShort(row[polozka]);
        }

        /// <summary>
        /// Vrací integer z object. Používá se pro konverzy pro ORACLE
        /// </summary>
        /// <param name="value">Objekt, kterej se změní na integer</param>
        /// <returns>Vrací int hodnotu</returns>
        public static Nullable<short> ToShort(Object value)
        {
            short? r = null;

            if (value.GetType() != typeof(System.DBNull))
            {
                r = Convert.ToInt16(value);
            }
            return r;
        }

        /// <summary>
        /// Vrací aktuální string z datarow
        /// </summary>
        /// <param name="row">DataRow pozadaveku</param>
        /// <param name="polozka">Položka, kterou chceme změnit na integer</param>
        /// <returns>String hodnotu</returns>
        public static string ToString(DataRow row, string polozka)
        {
            return ToString(row[polozka]);
        }

        /// <summary>
        /// Vrací string z object. Používá se pro konverzy pro ORACLE
        /// </summary>
        /// <param name="value">Objekt, kterej se změní na string</param>
        /// <returns>Vrací string hodnotu</returns>
        public static string ToString(Object value)
        {
            string r = null;

            if (value.GetType() != typeof(System.DBNull))
            {
                r = Convert.ToString(value);    
            }
            return r;
        }

        /// <summary>
        /// Vrací aktuální Char z datarow
        /// </summary>
        /// <param name="row">DataRow pozadaveku</param>
        /// <param name="polozka">Položka, kterou chceme změnit na integer</param>
        /// <returns>Char hodnotu</returns>
        public static Nullable<char> ToChar(DataRow row, string polozka)
        {
            return ToChar(row[polozka]);
        }

        /// <summary>
        /// Vrací char z object. Používá se pro konverzy pro ORACLE
        /// </summary>
        /// <param name="value">Objekt, kterej se změní na char</param>
        /// <returns>Vrací char hodnotu</returns>
        public static Nullable<char> ToChar(Object value)
        {
            char? r = null;

            if (value.GetType() != typeof(System.DBNull))
            {
                r = Convert.ToChar(value);
            }
            return r;
        }

        /// <summary>
        /// Vrací aktuální DateTime z datarow
        /// </summary>
        /// <param name="row">DataRow pozadaveku</param>
        /// <param name="polozka">Položka, kterou chceme změnit na integer</param>
        /// <returns>DateTime hodnotu</returns>
        public static DateTime? ToDateTime(DataRow row, string polozka)
        {
            return ToDateTime(row[polozka]);
        }

        /// <summary>
        /// Vrací DateTime z object. Používá se pro konverzy pro ORACLE
        /// </summary>
        /// <param name="value">Objekt, kterej se změní na date</param>
        /// <returns>Vrací date hodnotu</returns>
        public static DateTime? ToDateTime(Object value)
        {
            DateTime? r = null;

            if (value.GetType() != typeof(System.DBNull))
            {
                r = Convert.ToDateTime(value);
            }
            return r;
        }

        /// <summary>
        /// Vrací aktuální Boolean z datarow
        /// </summary>
        /// <param name="row">DataRow pozadaveku</param>
        /// <param name="polozka">Položka, kterou chceme změnit na integer</param>
        /// <returns>Boolean hodnotu</returns>
        public static bool? ToBoolean(DataRow row, string polozka)
        {
            return ToBoolean(row[polozka]);
        }

        /// <summary>
        /// Vrací bool z objecu. Používá se pro konverzy pro ORACLE
        /// </summary>
        /// <param name="value">Objekt, kterej se změní na bool</param>
        /// <returns>Vrací bool hodnotu</returns>
        public static bool? ToBoolean(Object value)
        {
            bool? r = null;

            if (Convert.ToString(value) != string.Empty && value.GetType() != typeof(System.DBNull))
            {
                r = Convert.ToBoolean(value);
            }
            return r;
        }

        /// <summary>
        /// Vrací aktuální byte[] z datarow
        /// </summary>
        /// <param name="row">DataRow pozadaveku</param>
        /// <param name="polozka">Položka, kterou chceme změnit na integer</param>
        /// <returns>Byte[] hodnotu</returns>
        public static byte[] ToByteArray(DataRow row, string polozka)
        {
            return ToByteArray(row[polozka]);
        }

        /// <summary>
        /// Vrací byte[] + z object. Používá se pro konverzy pro ORACLE
        /// </summary>
        /// <param name="value">Objekt, kterej se změní na byte[]</param>
        /// <returns>Vrací byte[] hodnotu</returns>
        public static byte[] ToByteArray(Object value)
        {
            byte[] r = null;

            if (value.GetType() != typeof(System.DBNull))
            {
                r = (byte[])value;        
            }
            return r;
        }

        /// <summary>
        /// Vrací aktuální Guid z datarow
        /// </summary>
        /// <param name="row">DataRow pozadaveku</param>
        /// <param name="polozka">Položka, kterou chceme změnit na integer</param>
        /// <returns>Guid hodnotu</returns>
        public static Guid? ToGUID(DataRow row, string polozka)
        {
            return ToGUID(row[polozka]);
        }

        /// <summary>
        /// Vrací Guid z object. Používá se pro konverzy pro ORACLE
        /// </summary>
        /// <param name="value">Objekt, kterej se změní na Guid</param>
        /// <returns>Vrací Guid hodnotu</returns>
        public static Guid? ToGUID(Object value)
        {
            Guid? r = null;

            if (value.GetType() != typeof(System.DBNull))
            {
                r = new Guid(ToString(value));
            }
            return r;
        }
    }
}
