using System;
using System.IO;
using System.Linq;
using System.Text;

namespace ToolFile
{
    /// <summary>
    /// Tool type for reading large text file by line
    /// </summary>
    internal class ToolTextFile
    {
        #region properties

        /// <summary>
        /// Code for CR in ASCII table
        /// </summary>
        private const Int32 constCarriageReturn = 13;

        /// <summary>
        /// Code for CR delimiter in ASCII table
        /// </summary>
        private const Int32 constCRDelimiter = 164;

        /// <summary>
        /// Code for LF in ASCII table
        /// </summary>
        private const Int32 constLineFeed = 10;

        /// <summary>
        /// Constant - size of buffer for reading data from file
        /// </summary>
        private const Int32 constSizeOfBuffer = 65536;

        /// <summary>
        /// Constant - Initial size of line buffer
        /// </summary>
        private const Int32 constSizeOfLineBuffer = 65536;

        /// <summary>
        /// Buffer for reading data from file
        /// </summary>
        private Byte[] buffer = new Byte[constSizeOfBuffer];

        /// <summary>
        /// File of type FileStream
        /// </summary>
        private FileStream fs;

        /// <summary>
        /// Size of buffer for reading data from file
        /// </summary>
        private Int32 sizeOfBuffer = constSizeOfBuffer;

        /// <summary>
        /// Current size of buffer with line
        /// </summary>
        private Int32 sizeOfLineBuffer = constSizeOfLineBuffer;

        /// <summary>
        /// Are the data loaded from the file in buffer?
        /// </summary>
        private Boolean areDataInBuffer;

        /// <summary>
        /// Encoding setting of file
        /// </summary>
        private EnEncodingSettings encodingSettings;

        /// <summary>
        /// Position in input file
        /// </summary>
        private Int32 positionInFile;

        /// <summary>
        /// Size of data red in buffer
        /// </summary>
        private Int32 numberOfBytesInBuffer;
        
        /// <summary>
        /// Position in input buffer
        /// </summary>
        private Int32 positionInBuffer;
        
        /// <summary>
        /// Buffer with content of the line
        /// </summary>
        private Byte[] lineBuffer = new Byte[constSizeOfLineBuffer];
        
        /// <summary>
        /// Name of the file
        /// </summary>
        private string fileName;

        #endregion

        #region constructors

        /// <summary>
        /// Konstruktor
        /// </summary>
        /// <param name="fileName">File name</param>
        /// <param name="encodingSettings">Encoding settings</param>
        public ToolTextFile(string fileName, EnEncodingSettings encodingSettings)
        {
            // The file is not opened here; Open must be called before ReadLine, Seek or Close.
            this.fileName = fileName;
            this.encodingSettings = encodingSettings;
        }

        #endregion
        
        #region private methods

        /// <summary>
        /// Read one byte from buffer, reload buffer from file when needed
        /// </summary>
        /// <returns>Byte. Return -1 when you achieve end of file</returns>
        private Int32 _ReadByte()
        {
            // A buffer is reloaded only after all of it has been consumed, so each file read
            // fetches up to 65536 bytes.
            if (areDataInBuffer) // Are data loaded in buffer?
                                 // True, then look, if we come to the end of buffer
            {
                if (positionInBuffer < numberOfBytesInBuffer) // Not achieve end of buffer
                {
                    positionInFile++;
                    return buffer[positionInBuffer++];
                }
                else // Achieved end of buffer
                    return _ReReadDataFromFile();
            }
            else // False, load data from file
                return _ReReadDataFromFile();
        }

        /// <summary>
        /// Read buffer from file a returns data on first position of buffer
        /// </summary>
        /// <returns>First data in buffer. Return -1 when you achieve end of file</returns>
        private Int32 _ReReadDataFromFile()
        {
            // Read may return fewer bytes than asked; numberOfBytesInBuffer keeps the real count
            // so stale bytes past it are never returned.
            Int32 res = fs.Read(buffer, 0, sizeOfBuffer);
            if (res > 0)
            {
                areDataInBuffer = true;
                numberOfBytesInBuffer = res;
                positionInBuffer = 0;
                positionInFile++;
                return buffer[positionInBuffer++];
            }
            else // Achieve end of file
            {
                // Leaving areDataInBuffer false makes every later call try the file again and keep
                // returning -1.
                areDataInBuffer = false;
                positionInBuffer = -1;
                numberOfBytesInBuffer = 0;
                return -1;
            }
        }

        /// <summary>
        /// Insert data to line buffer
        /// </summary>
        /// <param name="positionInLineBuffer">Position in line buffer</param>
        /// <param name="tmpByte">Inserted byte</param>
        /// <returns>Current position in line buffer</returns>
        private Int32 _InsertByteToLineBuffer(Int32 positionInLineBuffer, Int32 tmpByte)
        {
            // The line buffer grows by 65536 bytes each time it fills, e.g. 65536 to 131072, so a
            // line has no fixed length limit.
            if (positionInLineBuffer == sizeOfLineBuffer) // Buffer is complete
            {
                Int32 newSizeOfBuffer = sizeOfLineBuffer + constSizeOfLineBuffer; // Increments buffer
                Byte[] newBuffer = new Byte[newSizeOfBuffer];
                Array.Copy(lineBuffer, newBuffer, sizeOfLineBuffer);
                lineBuffer = newBuffer;
                sizeOfLineBuffer = newSizeOfBuffer;
            }
            // Insert data
            lineBuffer[positionInLineBuffer++] = (byte)tmpByte;
            return positionInLineBuffer;
        }

        #endregion

        #region public methods

        /// <summary>
        /// Open dile
        /// </summary>
        public void Open()
        {
            // Resets the read state so the first ReadByte loads a fresh buffer from offset 0.
            fs = new FileStream(fileName, FileMode.Open, FileAccess.Read);
            positionInFile = 0;
            positionInBuffer = 0;
            numberOfBytesInBuffer = 0;
            areDataInBuffer = false;
        }

        /// <summary>
        /// Close file
        /// </summary>
        public void Close()
        {
            fs.Close();
            positionInFile = 0;
            positionInBuffer = 0;
            numberOfBytesInBuffer = 0;
            areDataInBuffer = false;
        }

        /// <summary>
        /// Set position in file
        /// </summary>
        /// <param name="position">Position in file</param>
        public void Seek(Int32 position) // Set position in file
        {
            // Discards the buffered bytes so the next read reloads from the new offset instead of
            // returning data from the old one.
            fs.Seek(position, SeekOrigin.Begin);
            positionInFile = position;
            positionInBuffer = 0;
            numberOfBytesInBuffer = 0;
            areDataInBuffer = false;
        }

        /// <summary>
        /// Do nothing
        /// </summary>
        public void Reset()
        {
        }

        /// <summary>
        /// Read one line from input file
        /// </summary>
        /// <returns>Object type Line with info around the read line of file</returns>
        public Line ReadLine()
        {
            // Byte offset of the first byte of this line, returned with the line so the caller can
            // Seek back to it.
            Int32 localPositionInFile = positionInFile; // Local variable for save current position in file
            Int32 positionInLineBuffer = 0;

            try
            {
                Int32 tmpByte; // Temporally variable for read data from file

                #region READ DATA FROM FILE

                while ((tmpByte = _ReadByte()) != -1) // Until we don't achieve end of file
                {
                    if (tmpByte == constLineFeed) // Is byte = LF ?
                    {
                        // A line ends only on the pair CR LF; a lone LF is kept as part of the
                        // line content.
                        if (positionInLineBuffer > 0 && lineBuffer[(positionInLineBuffer - 1)] == constCarriageReturn) // End of line 
                        {
                            // When the byte before CR LF is 164, the pair is rewritten to CR LF
                            // and the LF is still stored below, so the line continues instead of
                            // ending.
                            if (positionInLineBuffer > 2 && lineBuffer[positionInLineBuffer - 2] == constCRDelimiter) // Is it ¤CR insted CR
                            {
                                lineBuffer[positionInLineBuffer - 2] = constCarriageReturn;
                                lineBuffer[positionInLineBuffer - 1] = constLineFeed;
                            }
                            else // End of line
                                return new Line(Encoding.GetEncoding((int)encodingSettings).GetString(lineBuffer, 0, positionInLineBuffer - 1), localPositionInFile, true);
                        }
                        else // Read LF
                        {
                            // The LF is stored below with the other bytes
                        }
                    }
                    positionInLineBuffer = _InsertByteToLineBuffer(positionInLineBuffer, tmpByte);
                }

                #endregion
                
                // Bytes after the last CR LF are not returned as a line; null marks end of file.
                return null; // Return null when achieved end of file
            }
            catch (Exception ex)
            {
                // Read and decoding failures are not thrown; the caller gets a Line with IsValid
                // false and the exception text as Content.
                return new Line(ex.ToString(), localPositionInFile, false); // Return info around exception
            }
        }

        #endregion
        
        #region subclasses
        
        /// <summary>
        /// Subclass for return info around one red line
        /// </summary>
        public class Line
        {
            /// <summary>
            /// Content of red line
            /// </summary>
            public String Content { get; private set; }
        
            /// <summary>
            /// Position in file
            /// </summary>
            public Int32 Position { get; private set; }

            /// <summary>
            /// Condition of validity
            /// </summary>
            public Boolean IsValid { get; private set; }

            /// <summary>
            /// Konstruktor
            /// </summary>
            /// <param name="content">Content of red line</param>
            /// <param name="position">Position in file</param>
            /// <param name="isValid">Condition of validity</param>
            public Line(String content, Int32 position, Boolean isValid)
            {
                this.Content = content;
                this.Position = position;
                this.IsValid = isValid;
            }
        }

        #endregion
    }
}
