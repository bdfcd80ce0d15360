/*
 * Wraps a StringBuilder and appends text with tab indentation, separated lists and name-value
 * pairs, placing line breaks before new content rather than after it. Most methods funnel into
 * Append(string, int), which writes the indentation and then the text. Block indentation is
 * applied afterwards by inserting tabs at the start and after every newline. The paragraph methods
 * do this on a separate builder before appending its result.
 */
using System;
using System.Globalization;
using System.Text;

namespace Syvafen.Fenix.Utilities.Text
{
	/// <summary>
	/// Create StringBuilder-like objects that control indentation and linebreaks
	/// of getting value.
	/// </summary>
	public class TextBuilder
	{
		/// <summary>
		/// One tab per indent level, so level 2 writes two tabs.
		/// </summary>
		private char indentationString = CharRoutines.Tab;
		private const int noIndent = 0;
		private const string nameValueSeparator = " = ";
		private StringBuilder value;
		
		public TextBuilder()
		{
			value = new StringBuilder();
		}

		public bool IsEmpty()
		{
			return value.Length == 0;
		}
		
		public void AppendLine(string text)
		{
			AppendLine(text, noIndent);
		}
		/// <summary>
		/// The break goes before the text and only when something is already written, so this
		/// method never starts the result with a newline or leaves one at its end.
		/// </summary>
		public void AppendLine(string text, int indentLevel)
		{
			if (!IsEmpty())
			{
				AppendNewLine();
			}
			Append(text, indentLevel);
		}
		
		public void Append(char text)
		{
			Append(new string(text, 1));
		}
		public void Append(string text)
		{
			Append(text, noIndent);
		}
		public void Append(string text, int indentLevel)
		{
			appendIndentation(indentLevel);
			value.Append(text);
		}
		public void Append(StringBuilder text)
		{
			value.Append(text);
		}

		private void appendIndentation(int indentLevel)
		{
			if (indentLevel > 0)
			{
				Append(new String(indentationString, indentLevel));
			}
		}
		public void AppendNewLine()
		{
			AppendNewLine(noIndent);
		}
		public void AppendNewLine(int indentLevel)
		{
			// Indentation follows the break so the next appended text starts indented.
			Append(CharRoutines.NewLine);
			appendIndentation(indentLevel);
		}
		public void AppendSeparatedValuesLine(string separator, params object[] values)
		{
			appendNewLineIfNotEmpty();
			AppendSeparatedValues(separator, values);
		}
		private void appendNewLineIfNotEmpty()
		{
			if (!IsEmpty())
			{
				AppendNewLine();
			}
		}
		public void AppendSeparatedValues(string separator, params object[] values)
		{
			string[] valuesString = new string[values.Length];
			for (int i = 0; i < values.Length; i++)
			{
				// Each element must be non-null, since ToString is called on it directly.
				valuesString[i] = values[i].ToString();
			}
			AppendSeparatedArrayValues(separator, valuesString);
		}
		public void AppendSeparatedArrayValues(string separator, string[] values)
		{
			Append(buildSeparatedValuesString(separator, values));
		}
		private static string buildSeparatedValuesString(string separator, string[] values)
		{
			StringBuilder text = new StringBuilder();
			// The separator goes only between elements: "a", "b", "c" with ", " gives "a, b, c",
			// and an empty array gives an empty string.
			for (int i = values.GetLowerBound(0); i <= values.GetUpperBound(0); i++)
			{
				if (i > values.GetLowerBound(0)) 
				{
					text.Append(separator);
				}
				text.Append(values[i]);
			}
			return text.ToString();
		}

		public void AppendSpace()
		{
			Append(new String(CharRoutines.Space, 1));
		}
		public void AppendTab()
		{
			Append(CharRoutines.Tab);
		}

		public void AppendNameValue(string name, object value)
		{
			AppendNameValue(name, value, nameValueSeparator);
		}
		public void AppendNameValue(string name, object value, string separator)
		{
			string stringValue = "";
			// DBNull prints as Null, while a plain null converts to an empty string; name "Id"
			// with value 5 gives "Id = 5".
			if (Convert.IsDBNull(value))
			{
				stringValue = "Null";
			}
			else
			{
				stringValue = Convert.ToString(value, CultureInfo.CurrentCulture);
			}

			Append(name + separator + stringValue);
		}

		//specific
		public void AppendIfMeContainsText(string appendedText)
		{
			if (!IsEmpty()) 
			{
				Append(appendedText);
			}
		}
		public void AppendIfNotBlank(string value)
		{
			if (StringRoutines.IsNotBlank(value))
			{
				Append(value);
			}
		}
		public void IncreaseIndentation(int indentLevelAddition)
		{
			string spaces = string.Empty;
			if (indentLevelAddition > 0)
			{
				spaces = new String(indentationString, indentLevelAddition);
				this.value = value.Insert(0, spaces);
				// Every newline gains the indent after it, so at level 1 "a", NewLine, "b" becomes
				// tab, "a", NewLine, tab, "b". A trailing newline also gets a tab.
				this.value = value.Replace(Environment.NewLine, Environment.NewLine + spaces);
			}
		}
		public void Clear()
		{
			value = new StringBuilder();
		}

		public override string ToString()
		{
			return value.ToString();
		}

		#region Enhancement
		public void AppendParagraph(string text, int indentLevel)
		{
			// A separate builder lets the indent reach only the new text, not the content already
			// written here.
			TextBuilder Paragraph = new TextBuilder();
			Paragraph.Append(text);
			Paragraph.IncreaseIndentation(indentLevel);
			appendNewLineIfNotEmpty();
			Append(Paragraph.ToString());
		}
		public void AppendParagraph(string text)
		{
			AppendParagraph(text, noIndent);
		}
		public void AppendTextBuilder(TextBuilder toAppend)
		{
			AppendTextBuilder(toAppend, noIndent);
		}
		public void AppendTextBuilder(TextBuilder toAppend, int indentLevel)
		{
			if (toAppend != null)
			{
				AppendParagraph(toAppend.ToString(), indentLevel);
			}
		}
		public void AppendOptionalPartsDelimited(string first, string delimiter, 
			string second)
		{
			AppendOptionalPartsDelimited(first, delimiter, second, noIndent);
		}
		public void AppendOptionalPartsDelimited(string first, string delimiter, 
			string second, int indentLevel)
		{
			TextBuilder part = new TextBuilder();
			part.AppendIfNotBlank(first);
			if (StringRoutines.IsNotBlank(second))
			{
				// The delimiter is added only if first was written: "A", "-", "B" gives "A-B", a
				// blank first gives "B", and a blank second gives "A".
				part.AppendIfMeContainsText(delimiter);
				part.Append(second);
			}
			// Even with both parts blank, the paragraph step still adds a line break when this
			// builder is not empty.
			AppendTextBuilder(part, indentLevel);
		}
		public void AppendUpperCased(string text)
		{
			Append(text.ToUpper(CultureInfo.CurrentCulture));
		}
		public void AppendLowerCased(string text)
		{
			Append(text.ToLower(CultureInfo.CurrentCulture));
		}
		public void AppendLikeWord(string word)
		{
			if (string.IsNullOrEmpty(word))
			{
				return;
			}
			if (!IsEmpty())
			{
				AppendSpace();
			}
			Append(word);
		}
		#endregion
	}
}
