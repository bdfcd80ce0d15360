/*
 * Exposes the space and tab characters and the platform newline string as static values for the
 * text helpers.
 */
using System;

namespace Syvafen.Fenix.Utilities.Text
{
	public sealed class CharRoutines
	{
		private const char space = ' ';
		private const char tab = '\t';

		public static char Space
		{
			get {return space;}
		}
		public static char Tab
		{
			get {return tab;}
		}

		public static string NewLine
		{
			get {return Environment.NewLine;}
		}

		private CharRoutines()
		{
		}
	}
}
