/*
 * Wraps a string, with null turned into empty, and looks up lines by index. Each lookup splits the
 * text again and returns an empty string for any index out of range.
 */
using System.Collections.Specialized;

namespace Syvafen.Fenix.Utilities.Text
{
	public class MultilineText
	{
		private string value;
		public string Value
		{
			get {return value;}
			set {this.value = StringRoutines.MakeEmptyIfNull(value);}
		}

		public StringCollection Lines
		{
			get
			{
				// Only CR LF splits lines, so a lone LF stays inside a line, and empty text yields
				// one empty line.
				string[] lines = value.Split(new string[]{"\r\n"}, System.StringSplitOptions.None);
				StringCollection linesCollection = new StringCollection();
				linesCollection.AddRange(lines);
				return linesCollection;
			}
		}

		public string FindFirstLine()
		{
			return FindLine(0);
		}
		public string FindLastLine()
		{
			return FindLine(Lines.Count - 1);
		}

		public string FindLine(int zeroBasedLineIndex)
		{
			if (0 <= zeroBasedLineIndex && zeroBasedLineIndex < Lines.Count)
			{
				return Lines[zeroBasedLineIndex];
			}
			return string.Empty;
		}

		public MultilineText() 
			: this(string.Empty)
		{
		}
		public MultilineText(string value)
		{
			Value = value;
		}
	}
}
