/*
 * Hands out consecutive integer keys for one table column: the first NextKey call asks the
 * TableKeyGenerator for a starting key, and each later call returns the previous key plus one
 * without consulting it again.
 */
using System;
using Syvafen.Fenix.Users.Core;
using Syvafen.Fenix.Utilities;
using Syvafen.Fenix.Utilities.Text;

namespace Syvafen.Fenix.Users.Data
{
	public class TableKeysBatchGenerator
	{
		private TableKeyGenerator firstNewKeySelector;
		private string tableName;
		private string columnName;

		private int newKey;
		/// <summary>
		/// Set by the first NextKey call so the selector is queried only once per instance.
		/// </summary>
		private bool newKeyWasSelected;

	    public int NextKey()
		{
			if (!newKeyWasSelected)
			{
				newKey = firstNewKeySelector.SelectNewKey(tableName, columnName);
				newKeyWasSelected = true;
			}
			int result = newKey;
			newKey++;

			return result;
		}
		
		public TableKeysBatchGenerator(TableKeyGenerator firstNewKeySelector, string tableName, string columnName)
		{
			if (firstNewKeySelector == null)
			{
				throw new ArgumentNullException("firstNewKeySelector");
			}
			if (StringRoutines.IsBlank(tableName))
			{
				throw new ArgumentNullException("tableName");
			}
			if (StringRoutines.IsBlank(columnName))
			{
				throw new ArgumentNullException("columnName");
			}

			this.firstNewKeySelector = firstNewKeySelector;
			this.tableName = tableName;
			this.columnName = columnName;

			// Placeholder only; NextKey overwrites it before any key is returned.
			newKey = IdValue.EmptyValue;
			newKeyWasSelected = false;
		}
	}
}
