/*
 * Maps a subclass's public properties to a database table through attributes and runs OleDb
 * SELECT, INSERT, UPDATE and DELETE statements through the DataConnector chosen by _uloziste.
 * DataType finds the class carrying DbTableAttribute, and AttributeInfo reads the table name and
 * each property's column name, key, identity and reference flags from the attributes. Select loads
 * every matching DataRow into DataList and copies the first into the properties. FocusRow, FocusPk
 * and the indexer copy other rows in, so one instance serves as a cursor over the list. PkSet, set
 * once a row has been loaded, makes Save update instead of insert. Filter holds column/value pairs
 * that become the positional WHERE clause.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.Reflection;
using System.Collections;
using System.Text;
using Syvafen.Core;

namespace Syvafen.Core.Data
{

    public class ClassDatabaseIO
    {
        #region private

        /// <summary>
        /// Rows returned by the last Select; null until the first Select and replaced by a new list
        /// on each one.
        /// </summary>
        private List<DataRow> _dataList;
        /// <summary>
        /// Filled on first use of KeyPropertyName; stays null when no property is marked
        /// primaryKey, so the search repeats on every read.
        /// </summary>
        private string _keyPropertyName;
        /// <summary>
        /// A SortedList, so WHERE terms and their parameters are always produced in key order. Keys
        /// are written verbatim as column names.
        /// </summary>
        private SortedList _filter = new SortedList();
        private Dictionary<string, Array> _itemsToGrid = new Dictionary<string, Array>();
        private Type _dataType;
        /// <summary>
        /// Passed to DataConnector.GetInstance by every method that touches the database.
        /// </summary>
        protected SQLConfig.enUloziste _uloziste;
        #endregion

        #region 'Constructors

        /// <summary>
        /// Uses the IDM storage when no other is given.
        /// </summary>
        public ClassDatabaseIO()
            : this(SQLConfig.enUloziste.IDM)
        {
        }

        public ClassDatabaseIO(SQLConfig.enUloziste uloziste)
        {
            _uloziste = uloziste;
            // PkSet starts false, so Save on a new object inserts.
            PkSet = false;
            IsEditable = true;
        }

        /// <summary>
        /// The key column becomes the only filter, and the row is loaded at once. When no row
        /// matches, PkSet stays false and a later Save inserts.
        /// </summary>
        public ClassDatabaseIO(object pk, SQLConfig.enUloziste uloziste)
        {
            _uloziste = uloziste;
            _filter.Add(GetColumnName(KeyPropertyName), pk);
            IsEditable = true;
            Select();
        }

        /// <summary>
        /// Loads rows related to referenceOfObject in either direction. If this type has a column
        /// whose ReferenceOf is the other type, all rows referencing the other object's key are
        /// selected. For example, an Order with CustomerId marked ReferenceOf Customer, built from
        /// a Customer with key 7, selects orders with CustomerId = 7. Failing that, the other
        /// object's referencing property gives this object's key. _uloziste and IsEditable are not
        /// set here and keep their default values.
        /// </summary>
        public ClassDatabaseIO(ClassDatabaseIO referenceOfObject)
        {
            if (GetReferenceColumn(referenceOfObject, this) != null)
            {
                // The key value of the referenced object is used as the filter value for this
                // type's referencing column.
                object pkValue = referenceOfObject.DataType.GetProperty(referenceOfObject.KeyPropertyName).GetValue(referenceOfObject, referenceOfObject.DataType.GetProperty(referenceOfObject.KeyPropertyName).GetIndexParameters());
                Filter.Add(GetColumnName(GetReferenceColumn(referenceOfObject, this)), pkValue);
                Select();
            }
            else
            if (GetReferenceColumn(this, referenceOfObject) != null)
            {
                object pkValue = referenceOfObject.DataType.GetProperty(GetReferenceColumn(this, referenceOfObject)).GetValue(referenceOfObject, referenceOfObject.DataType.GetProperty(GetReferenceColumn(this, referenceOfObject)).GetIndexParameters());
                // The filter key here is the key column name and is put straight into the WHERE text.
                Filter.Add(GetColumnName(KeyPropertyName), pkValue);
                Select();
            }
        }


        #endregion
        #region 'Properties
        /// <summary>
        /// True only while the properties hold a row read from the database; Save and FocusPk
        /// depend on it.
        /// </summary>
        public bool PkSet { get; set; }
        public ClassDatabaseIO ParentDbObject { get; set; }
        public bool IsEditable { get; set; }
        public Dictionary<string, Array> ItemsToGrid
        {
            get { return _itemsToGrid; }
        }
        /// <summary>
        /// Resolved lazily because it needs DataType, which depends on the runtime subclass.
        /// </summary>
        public string KeyPropertyName
        {
            get
            {
                if (_keyPropertyName == null)
                {
                    GetKeyProperty();
                }
                return _keyPropertyName;
            }
        }
        public string GridHeader { get; set; }
        /// <summary>
        /// Appended verbatim after "SELECT * FROM table" and used instead of the Filter clause, so
        /// Filter is ignored while this is set.
        /// </summary>
        public string SqlSelectCondition { get; set; }
        /// <summary>
        /// Replaces the generated SELECT text, but the Filter's WHERE clause is still appended to
        /// it.
        /// </summary>
        public string SqlCommand { get; set; }
        public List<DataRow> DataList
        {
            get { return _dataList; }

            set { _dataList = value; }
        }
        public SortedList Filter
        {
            get { return _filter; }
        }
        /// <summary>
        /// -1 means no Select has run yet, and 0 means a Select returned nothing.
        /// </summary>
        public int RowCount
        {
            get
            {
                if (_dataList != null)
                {
                    return _dataList.Count;
                }
                else
                {
                    return -1;
                }
            }
        }
        /// <summary>
        /// Loads the row into this same instance and returns it, so obj[0] and obj[1] are one
        /// object holding whichever row was focused last. An index past the end leaves the values
        /// unchanged.
        /// </summary>
        public ClassDatabaseIO this[int index]
        {
            get
            {
                FocusRow(index);
                return this;

            }
        }


        #endregion
        //--------------------------------------------------------

        #region 'Public Methodes

        public void AddToFilter(string key, string val)
        {
            // SortedList rejects duplicate keys with ArgumentException, so changing a column's
            // value needs RemoveFilter first.
            Filter.Add(key, val);
        }

        public void RemoveFilter()
        {
            Filter.Clear();
        }

        /// <summary>
        /// Returns the affected-row count from ExecuteNonQuery.
        /// </summary>
        public virtual int Save()
        {
            if (PkSet)
            {
                return Update();
            }
            return Insert();
        }

        public bool FocusPk(object pk)
        {
            DataRow dtr = GetCurrentDataRowByPk(pk);
            // Cleared before the lookup, so a miss leaves PkSet false while the properties still
            // hold the previously focused row.
            PkSet = false;
            if (dtr != null)
            {
                DataBindFrom(dtr);
                PkSet = true;
                return true;
            }
            return false;
        }

        public int GetListIndex(object pk)
        {
            if (_dataList != null)
            {
                // Both sides are converted to Int64, so a pk of "42" matches a decimal 42 column.
                // Returns -1 when no row matches, but 0 when no list is loaded.
                return _dataList.FindIndex(dr => Convert.ToInt64(dr[GetColumnName(KeyPropertyName)]) == Convert.ToInt64(pk));
            }
            return 0;
        }

        public int GetListIndex(string dbColName, string value)
        {
            if (_dataList != null)
            {
                // Compares trimmed, lower-cased text: "  Abc " matches "abc".
                return _dataList.FindIndex(dr => Convert.ToString(dr[dbColName]).ToLower().Trim() == value.ToLower().Trim());
            }
            return 0;
        }

        public bool FocusRow(int row)
        {
            if (_dataList != null)
            {
                // Only the upper bound is checked; a negative row reaches the list indexer, which
                // throws ArgumentOutOfRangeException.
                if (row < _dataList.Count)
                {
                    DataBindFrom(_dataList[row]);
                    return true;
                }

            }

            return false;
        }

        /// <summary>
        /// Returns the first row whose key, read as Int64, equals pk, or null.
        /// </summary>
        private DataRow FindTableRow(long pk)
        {
            return _dataList.Find(dr => Convert.ToInt64(dr[GetColumnName(KeyPropertyName)]) == pk);
        }

        /// <summary>
        /// Returns the next id as max + 1: a column maximum of 41 yields 42. A null scalar throws
        /// instead.
        /// </summary>
        public virtual int SelectMaxId(string colName)
        {
            DataConnector dbc = DataConnector.GetInstance(_uloziste);
            OleDbCommand comm = dbc.GetNewCommand();
            comm.CommandText = "SELECT Max(" + colName + ") FROM " + GetTableName();
            int? maxId = dbc.GetScalar(comm);
            if (maxId != null)
            {
                return (int)(maxId) + 1;
            }
            else
            {
                throw new Exception("Neplatný identifikátor záznamu");
            }
        }

        /// <summary>
        /// Builds the query in one of three ways: SqlCommand plus the Filter WHERE, "SELECT * FROM"
        /// with SqlSelectCondition, or "SELECT * FROM" with the Filter WHERE. It then replaces
        /// DataList with the result. It returns true only when at least one row came back; that row
        /// is then bound and PkSet set.
        /// </summary>
        public virtual bool Select()
        {
            DataConnector dbc = DataConnector.GetInstance(_uloziste);
            OleDbCommand comm = dbc.GetNewCommand();
            if (SqlCommand != null)
            {
                comm.CommandText = SqlCommand + GetWhereCondition(comm);
            }
            else
            {
                comm.CommandText = "SELECT * FROM " + GetTableName();
                if (SqlSelectCondition != null)
                {
                    comm.CommandText += " " + SqlSelectCondition;
                }
                else
                {
                    comm.CommandText += GetWhereCondition(comm);
                }
            }
            DataTable dataTable = dbc.GetData(comm);
            // Reset before reading, so an empty result leaves PkSet false and an empty DataList,
            // and a later Save inserts.
            PkSet = false;
            _dataList = new List<DataRow>();
            if (dataTable != null)
            {
                if (dataTable.Rows.Count > 0)
                {
                    foreach (DataRow dtRow in dataTable.Rows)
                    {
                        _dataList.Add(dtRow);
                    }

                    // Zakomentovat pokud se nebudou načítat data hned a udělat než je potřeba.
                    DataBindFrom(_dataList[0]);
                    PkSet = true;
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// OleDb placeholders are positional, so parameters are added in the same order as the "?"
        /// marks. For example, Filter {Id: 5, Name: "x"} yields " WHERE Id=?  AND Name=? " with the
        /// values "5" and "x". Values are always passed as strings.
        /// </summary>
        private string GetWhereCondition(OleDbCommand comm)
        {
            StringBuilder sbWhere = new StringBuilder();
            sbWhere.Append(Filter.Count == 0 ?
                String.Empty : " WHERE ");

            foreach (DictionaryEntry de in Filter)
            {
                // The first sorted key has index 0 and gets no AND in front of it.
                if (Filter.IndexOfKey(de.Key) != 0) { sbWhere.Append(" AND "); }

                sbWhere.Append(de.Key?.ToString() + "=? ");
                comm.Parameters.AddWithValue("@" + de.Key?.ToString(), de.Value.ToString());
            }
            return sbWhere.ToString();
        }

        protected virtual int Insert()
        {
            DataConnector dbc = DataConnector.GetInstance(_uloziste);
            OleDbCommand comm = dbc.GetNewCommand();
            PrepareInsertCommand(comm);
            // Returns the number of rows ExecuteNonQuery reports.
            return dbc.ExecuteNonQuery(comm);
        }

        protected virtual int Update()
        {
            DataConnector dbc = DataConnector.GetInstance(_uloziste);
            OleDbCommand comm = dbc.GetNewCommand();
            PrepareUpdateCommand(comm);
            return dbc.ExecuteNonQuery(comm);
        }

        /// <summary>
        /// Deletes by the current key value and reports success only when exactly one row was
        /// affected. The row stays in DataList.
        /// </summary>
        public virtual bool Delete()
        {
            DataConnector dbc = DataConnector.GetInstance(_uloziste);
            OleDbCommand comm = dbc.GetNewCommand();
            comm.CommandText = "DELETE FROM " + GetTableName() +
                               " WHERE " + GetColumnName(KeyPropertyName) + " = ?";
            comm.Parameters.AddWithValue("@" + KeyPropertyName, KeyPropertyValue);
            return (dbc.ExecuteNonQuery(comm) == 1);
        }

        /// <summary>
        /// Runs the given text as is; true only when exactly one row was affected.
        /// </summary>
        public bool Delete(string sqlCmdText)
        {
            DataConnector dbc = DataConnector.GetInstance(_uloziste);
            OleDbCommand comm = dbc.GetNewCommand();
            comm.CommandText = sqlCmdText;
            return (dbc.ExecuteNonQuery(comm) == 1);
        }

        /// <summary>
        /// Every property with a DbColumnAttribute becomes a column and a "?" in reflection order,
        /// with parameters added in that same order. The trailing comma is cut from both lists.
        /// With no mapped property at all, the Substring calls throw ArgumentOutOfRangeException.
        /// </summary>
        protected virtual void PrepareInsertCommand(OleDbCommand comm)
        {
            string dbColName = String.Empty;
            string dbCols = String.Empty;
            string dbParams = String.Empty;
            Type objType = this.DataType;
            PropertyInfo[] props = this.DataType.GetProperties();
            comm.CommandText = "INSERT INTO " + GetTableName() + "(#colNames)  VALUES(#colValues)";
            for (int i = 0; i <= props.Length - 1; i++)
            {
                dbColName = AttributeInfo.GetColumnNameAttribute(objType, props[i].Name);
                // A non-identity key still at 0 gets max + 1 before its own value is read a few
                // lines below, so the insert uses the new id. For example, with a maximum of 41
                // the row is inserted with 42.
                if ((String.Compare(props[i].Name, KeyPropertyName) == 0) && (KeyPropertyValue.ToString() == "0") && (!AttributeInfo.IsIdentity(this.DataType, props[i].Name)))
                {
                    SetPropertyValue(KeyPropertyName, SelectMaxId(dbColName));
                }
                if (dbColName != null)
                {
                    dbCols += dbColName + ",";
                    dbParams += "?,";
                    if (props[i].PropertyType == typeof(DateTime))
                    {
                        // DateTime.MinValue stands for "no date" and is sent as DBNull.
                        if ((DateTime)props[i].GetValue(this, props[i].GetIndexParameters()) == DateTime.MinValue)
                        {
                            comm.Parameters.AddWithValue("@" + dbColName, DBNull.Value);
                            continue;
                        }
                    }
                    comm.Parameters.AddWithValue("@" + dbColName, props[i].GetValue(this, props[i].GetIndexParameters()));
                }
            }
            comm.CommandText = comm.CommandText.Replace("#colNames", dbCols.Substring(0, dbCols.Length - 1));
            comm.CommandText = comm.CommandText.Replace("#colValues", dbParams.Substring(0, dbParams.Length - 1));
        }

        /// <summary>
        /// Sets every mapped column except the key, whose parameter is added last to match the
        /// final "?" in the WHERE. Each value is also written into the cached DataRow, so DataList
        /// reflects the update without a new Select. Parameters are added only when a cached row
        /// for the current key is found.
        /// </summary>
        protected virtual void PrepareUpdateCommand(OleDbCommand comm)
        {
            string dbColName = String.Empty;
            string dbCols = String.Empty;
            Type objType = this.DataType;
            PropertyInfo[] props = this.DataType.GetProperties();
            comm.CommandText = "UPDATE " + GetTableName() +
                               " SET #colValues WHERE " + GetColumnName(KeyPropertyName) + " = ?";
            DataRow dtr = GetCurrentDataRow();
            if (dtr != null)
            {
                for (int i = 0; i <= props.Length - 1; i++)
                {
                    dbColName = AttributeInfo.GetColumnNameAttribute(objType, props[i].Name);
                    if ((dbColName != null) && (String.Compare(dbColName, GetColumnName(KeyPropertyName)) != 0))
                    {
                        dbCols += dbColName + "=?,";
                        object param = props[i].GetValue(this, props[i].GetIndexParameters());
                        comm.Parameters.AddWithValue("@" + dbColName, param);
                        dtr[dbColName] = param;
                    }
                }
                comm.Parameters.AddWithValue("@" + KeyPropertyName, KeyPropertyValue);
                comm.CommandText = comm.CommandText.Replace("#colValues", dbCols.Substring(0, dbCols.Length - 1));
            }
        }

        #endregion
        //--------------------
        #region 'Internal Functions

        private DataRow GetCurrentDataRow()
        {
            // With one cached row that row is taken without comparing keys; with several, the row
            // matching the current key value is looked up.
            DataRow dtr = null;
            if (DataList != null)
            {
                if (DataList.Count > 1)
                {
                    long currKey = Convert.ToInt64(KeyPropertyValue);
                    dtr = FindTableRow(currKey);
                }
                else
                {
                    dtr = DataList[0];
                }
                return dtr;
            }
            return null;
        }

        private DataRow GetCurrentDataRowByPk(object pk)
        {
            DataRow dtr = null;
            // Returns null for a missing or empty list; otherwise finds the row by pk read as
            // Int64.
            if (DataList == null || DataList.Count == 0)
            {
                return null;
            }
            if (DataList != null)
            {
                if (DataList.Count >= 1)
                {

                    long currKey = Convert.ToInt64(pk);
                    dtr = FindTableRow(currKey);
                }
                else
                {
                    dtr = DataList[0];
                }

                return dtr;
            }
            return null;
        }

        /// <summary>
        /// Only parameters already named "@" plus a filter key receive a value; the value is paired
        /// with that key by its position in the sorted list.
        /// </summary>
        protected void DataBindFilterTo(System.Data.SqlClient.SqlCommand comm)
        {
            for (int i = 0; i <= Filter.Count - 1; i++)
            {
                if (comm.Parameters.Contains("@" + Filter.GetKey(i)?.ToString()))
                {
                    comm.Parameters["@" + Filter.GetKey(i)?.ToString()].Value = Filter.GetValueList()[i];
                }
            }
        }

        /// <summary>
        /// Copies each mapped column into its property. A decimal column goes into an int property
        /// converted to int, or into a decimal property as is; for any other property type it is
        /// skipped. Other column types are assigned directly, so they must match the property type.
        /// DBNull sets null, which reflection turns into the default value for value-type
        /// properties.
        /// </summary>
        private void DataBindFrom(DataRow dtr)
        {
            PropertyInfo[] props = this.DataType.GetProperties();
            String colName = null;
            for (int i = 0; i <= props.Length - 1; i++)
            {
                colName = GetColumnName(props[i].Name);
                if (colName != null)
                {
                    if (dtr[colName] != DBNull.Value)
                    {
                        if (dtr[colName].GetType() == typeof(decimal))
                        {
                            if (props[i].PropertyType == typeof(int))
                            {
                                props[i].SetValue(this, Convert.ToInt32(dtr[colName]), props[i].GetIndexParameters());
                            }
                            if (props[i].PropertyType == typeof(decimal))
                            {
                                props[i].SetValue(this, dtr[colName], props[i].GetIndexParameters());
                            }
                        }
                        else
                        {

                            props[i].SetValue(this, dtr[colName], props[i].GetIndexParameters());
                        }
                    }
                    else
                    {
                        props[i].SetValue(this, null, props[i].GetIndexParameters());
                    }
                }
            }
        }

        public String GetTableName()
        {
            // Null when DataType has no table attribute.
            return AttributeInfo.GetTableAttribute(this.DataType);
        }

        public String GetColumnName(String property)
        {
            return AttributeInfo.GetColumnNameAttribute(this.DataType, property);
        }

        /// <summary>
        /// Walks up from the runtime type, stopping below ClassDatabaseIO, and returns the first
        /// class with DbTableAttribute. The walk is needed because that attribute is not inherited.
        /// Example: SpecialCustomer derives from Customer, which carries the attribute;
        /// SpecialCustomer is checked first, then Customer is returned. Returns null when no class
        /// up to ClassDatabaseIO has the attribute.
        /// </summary>
        public Type DataType
        {
            get
            {
                if (_dataType != null) { return _dataType; }

                Type thisType = this.GetType();
                do
                {
                    if (AttributeInfo.GetTableAttribute(thisType) != null)
                    {
                        return thisType;
                    }
                    thisType = thisType.BaseType;
                } while (thisType.Name != "ClassDatabaseIO");
                return null;
            }
        }

        /// <summary>
        /// Creates a new DataType instance through its parameterless constructor and copies every
        /// writable public property, including PkSet and IsEditable. DataList is copied as a
        /// reference, so both objects share one list. Filter and _uloziste are not copied; the copy
        /// keeps what its constructor set.
        /// </summary>
        public ClassDatabaseIO CopyObject()
        {
            ClassDatabaseIO copyObj = (ClassDatabaseIO)Activator.CreateInstance(this.DataType);
            PropertyInfo[] props = this.DataType.GetProperties();
            for (int i = 0; i <= props.Length - 1; i++)
            {
                if (props[i].CanWrite)
                {
                    copyObj.SetPropertyValue(props[i].Name, GetPropertyValue(props[i].Name));
                }

            }
            return copyObj;
        }

        /// <summary>
        /// Returns the first property of referenceObject whose ReferenceOf is keyObject's DataType,
        /// or null.
        /// </summary>
        public String GetReferenceColumn(ClassDatabaseIO keyObject, ClassDatabaseIO referenceObject)
        {
            PropertyInfo[] props = referenceObject.DataType.GetProperties();

            for (int i = 0; i <= props.Length - 1; i++)
            {
                if (AttributeInfo.GetReferenceOfType(referenceObject.DataType, props[i].Name) == keyObject.DataType)
                {
                    return props[i].Name;
                }
            }
            return null;
        }

        /// <summary>
        /// Takes the first property marked primaryKey in the order GetProperties returns them.
        /// </summary>
        private void GetKeyProperty()
        {
            PropertyInfo[] props = this.DataType.GetProperties();
            for (int i = 0; i <= props.Length - 1; i++)
            {
                if (AttributeInfo.IsPrimaryKey(this.DataType, props[i].Name))
                {
                    _keyPropertyName = props[i].Name;
                    break;
                }
            }
        }

        public object KeyPropertyValue
        {
            get
            {
                // Throws when no primary key property exists, because GetProperty then receives a
                // null name.
                return DataType.GetProperty(KeyPropertyName).GetValue(this, DataType.GetProperty(KeyPropertyName).GetIndexParameters());
            }
        }

        public object GetPropertyValue(string propName)
        {
            return DataType.GetProperty(propName).GetValue(this, DataType.GetProperty(propName).GetIndexParameters());
        }

        public object GetValueByColumnName(string colName)
        {
            object value = null;
            if (DataList != null)
            {
                // Reads a column from the cached row of the current key rather than from the
                // properties, so unmapped columns can be reached as well.
                value = DataList[GetListIndex(KeyPropertyValue)][colName];
            }
            return value;
        }

        public void SetPropertyValue(string propName, object value)
        {
            PropertyInfo prop = DataType.GetProperty(propName);
            // Converts numeric input for int and decimal properties, so a decimal 42 from a
            // DataRow or an int from SelectMaxId fits either one.
            if (prop.PropertyType == typeof(int))
            {
                prop.SetValue(this, Convert.ToInt32(value), prop.GetIndexParameters());
            }
            else
            if (prop.PropertyType == typeof(decimal))
            {
                prop.SetValue(this, Convert.ToDecimal(value), prop.GetIndexParameters());
            }
            else
            {
                prop.SetValue(this, value, prop.GetIndexParameters());
            }
        }
        #endregion
    }

    //--------------------------------------------------------
    [AttributeUsage(AttributeTargets.Property, AllowMultiple = false, Inherited = false)]
    public class DbColumnAttribute : Attribute
    {
        /// <summary>
        /// Column name used both in generated SQL and as the DataRow column key.
        /// </summary>
        public string name;
        /// <summary>
        /// The first property so marked becomes KeyPropertyName.
        /// </summary>
        public bool primaryKey;
        /// <summary>
        /// An identity key is never given a SelectMaxId value on insert.
        /// </summary>
        public bool identity;
        /// <summary>
        /// Type whose key this column holds; GetReferenceColumn and the referencing constructor
        /// match on it.
        /// </summary>
        public System.Type ReferenceOf;
        public DbColumnAttribute(string name)
            : this(name, false, false)
        {
        }
        public DbColumnAttribute(string name, bool primaryKey, bool identity)
        {
            this.name = name;
            this.primaryKey = primaryKey;
            this.identity = identity;
        }
        public DbColumnAttribute(string name, bool primaryKey, bool identity, System.Type referenceOf)
        {
            this.name = name;
            this.primaryKey = primaryKey;
            this.identity = identity;
            this.ReferenceOf = referenceOf;
        }
    }

    [AttributeUsage(AttributeTargets.Property, AllowMultiple = false, Inherited = false)]
    public class LabelAttribute : Attribute
    {
        /// <summary>
        /// Matched by GetPropertyNameFromLabelParam with a culture-sensitive CompareTo.
        /// </summary>
        public string labelParam;
        public LabelAttribute(string labelParam)
        {
            this.labelParam = labelParam;
        }
    }

    [AttributeUsage(AttributeTargets.Class, AllowMultiple = false, Inherited = false)]
    public class DbTableAttribute : Attribute
    {
        /// <summary>
        /// Read by GetTableAttribute; since the attribute is not inherited, DataType searches the
        /// class chain for it.
        /// </summary>
        public string name;
        public DbTableAttribute(string name)
        {
            this.name = name;
        }
    }

    /// <summary>
    /// Each lookup takes a property name; an unknown name makes GetProperty return null, and
    /// GetCustomAttribute then throws ArgumentNullException.
    /// </summary>
    public static class AttributeInfo
    {
        static AttributeInfo()
        {
        }

        public static String GetTableAttribute(Type objType)
        {
            DbTableAttribute propAttr = (DbTableAttribute)System.Attribute.GetCustomAttribute(objType, typeof(DbTableAttribute));
            if (propAttr != null)
            {
                return propAttr.name;
            }
            return null;
        }

        public static DbColumnAttribute GetColumnAttribute(Type objType, string propertyName)
        {
            return (DbColumnAttribute)System.Attribute.GetCustomAttribute(objType.GetProperty(propertyName), typeof(DbColumnAttribute));
        }

        public static String GetColumnNameAttribute(Type objType, string propertyName)
        {
            DbColumnAttribute propAttr = (DbColumnAttribute)System.Attribute.GetCustomAttribute(objType.GetProperty(propertyName), typeof(DbColumnAttribute));
            if (propAttr == null) { return null; }
            return propAttr.name;
        }

        /// <summary>
        /// Falls back to "_" plus the column name when no property maps to it, so an unmapped
        /// column "CUST_ID" gives "_CUST_ID".
        /// </summary>
        public static String GetPropertyName(Type objType, string dbColumn)
        {
            PropertyInfo[] properties = objType.GetProperties();
            DbColumnAttribute propAttr = null;
            string propertyName = null;
            for (int i = 0; i < properties.Length; i++)
            {
                propAttr = (DbColumnAttribute)System.Attribute.GetCustomAttribute(properties[i], typeof(DbColumnAttribute));
                if (propAttr != null)
                {
                    if (propAttr.name == dbColumn)
                    {
                        propertyName = properties[i].Name;
                        break;
                    }
                }
            }
            if (propertyName == null)
            {
                return "_" + dbColumn;
            }
            else
            {
                return propertyName;
            }
        }

        public static Type GetReferenceOfType(Type objType, string propertyName)
        {
            DbColumnAttribute propAttr = (DbColumnAttribute)System.Attribute.GetCustomAttribute(objType.GetProperty(propertyName), typeof(DbColumnAttribute));
            if (propAttr == null)
            {
                return null;
            }
            else
            {
                return propAttr.ReferenceOf;
            }
        }

        public static bool IsPrimaryKey(Type objType, string propertyName)
        {
            DbColumnAttribute propAttr = (DbColumnAttribute)System.Attribute.GetCustomAttribute(objType.GetProperty(propertyName), typeof(DbColumnAttribute));
            if (propAttr == null) { return false; }
            return propAttr.primaryKey;
        }

        public static bool IsIdentity(Type objType, string propertyName)
        {
            DbColumnAttribute propAttr = (DbColumnAttribute)System.Attribute.GetCustomAttribute(objType.GetProperty(propertyName), typeof(DbColumnAttribute));
            if (propAttr == null) { return false; }
            return propAttr.identity;
        }

        /// <summary>
        /// Returns null when no property has a matching label.
        /// </summary>
        public static String GetPropertyNameFromLabelParam(Type objType, string labelParam)
        {
            PropertyInfo[] properties = objType.GetProperties();
            LabelAttribute propAttr = null;
            string propertyName = null;
            for (int i = 0; i < properties.Length; i++)
            {
                propAttr = (LabelAttribute)System.Attribute.GetCustomAttribute(properties[i], typeof(LabelAttribute));
                if (propAttr != null)
                {
                    if (propAttr.labelParam.CompareTo(labelParam) == 0)
                    {
                        propertyName = properties[i].Name;
                        break;
                    }
                }
            }
            return propertyName;
        }
    }
}
