/*
 * Reads one line of a text file by index; every call rereads the whole file into a MultilineText
 * and lets it find the line.
 */
using Microsoft.VisualBasic.FileIO;
using System.IO;
using Syvafen.Fenix.Utilities.Text;

namespace Syvafen.Fenix.Utilities.IO
{
	public class TextFileLineReader
	{
		private string filePath;

		public string ReadLine(int zeroBasedLineIndex)
		{
			return createReader().FindLine(zeroBasedLineIndex);
		}
		public string ReadFirstLine()
		{
			return createReader().FindFirstLine();
		}
		public string ReadLastLine()
		{
			return createReader().FindLastLine();
		}

		private MultilineText createReader()
		{
			string fileContent = string.Empty;
			// A missing file reads as empty text, so each lookup then returns an empty string.
			if (File.Exists(filePath)) 
			{
				fileContent = FileSystem.ReadAllText(filePath);
			}
			return new MultilineText(fileContent);
		}

		public TextFileLineReader(string filePath)
		{
			this.filePath = filePath;
		}
	}
}
