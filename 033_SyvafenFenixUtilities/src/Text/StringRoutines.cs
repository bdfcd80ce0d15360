/*
 * Static string helpers for padding with spaces, replacing null with empty and testing for
 * whitespace-only content.
 */
using System;

namespace Syvafen.Fenix.Utilities.Text
{
	public sealed class StringRoutines
	{
		public static string Space()
		{
			return Space(1);
		}
		public static string Space(int length)
		{
			return new String(CharRoutines.Space, length);
		}
		public static string MakeEmptyIfNull(string value)
		{
			if (value == null)
			{
				return String.Empty;
			}
			return value;
		}

		public static bool IsBlank(string value)
		{
			if (string.IsNullOrEmpty(value))
			{
				return true;
			}
			// Trim removes all whitespace, so a value made only of spaces and tabs counts as
			// blank.
			return value.Trim().Length == 0;
		}
		public static bool IsNotBlank(string value)
		{
			return !IsBlank(value);
		}

		private StringRoutines()
		{
		}
	}
}
