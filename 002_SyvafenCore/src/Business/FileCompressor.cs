/*
 * Compresses and decompresses single files with gzip, and tells gzip and ZIP files apart by their
 * first two bytes. Decompressed output goes to a KZR folder under the temp directory, and
 * compressed output goes beside the source; both methods return a FileInfo for the file written.
 */
namespace Syvafen.Core.Business
{
  using System.IO;
  using System.IO.Compression;

  public static class FileCompressor
  {
    public static FileInfo GZIPDecompress(FileInfo soubor)
    {
      FileInfo retVal;
      using (FileStream sourceFile = soubor.OpenRead())
      {
        // Strips the last extension, so "a.sql.gz" becomes "a.sql", written into %temp%\KZR, where
        // an older file of the same name is overwritten (without a temp variable, in the system temp folder).
        string decompressedFileName = soubor.Name.Remove(soubor.Name.Length - soubor.Extension.Length);
        string tmpLoc = (System.Environment.GetEnvironmentVariable("temp") ?? Path.GetTempPath()) + @"\KZR";
        if (!Directory.Exists(tmpLoc))
        {
          Directory.CreateDirectory(tmpLoc);
        }
        retVal = new FileInfo(tmpLoc + "\\" + decompressedFileName);
        using (FileStream destinationFile = File.Create(retVal.FullName))
        {
          using (GZipStream decompressionStream = new GZipStream(sourceFile, CompressionMode.Decompress))
          {
            decompressionStream.CopyTo(destinationFile);
          }
        }
        sourceFile.Close();
      }
      return retVal;
    }

    public static FileInfo GZIPCompress(FileInfo soubor)
    {
      FileInfo retVal;
      using (FileStream sourceFile = soubor.OpenRead())
      {
        // The .gz suffix is appended to the whole name, so a.sql becomes a.sql.gz, the inverse of
        // the naming in GZIPDecompress; an existing file of that name is overwritten.
        string compressedFileName = soubor.Name + ".gz";
        retVal = new FileInfo(Path.Combine(soubor.Directory.FullName, compressedFileName));

        using (FileStream destinationFile = File.Create(retVal.FullName))
        {
          // Disposing the GZipStream writes the end of the gzip data and also closes
          // destinationFile, so the output is complete only once this block ends.
          using (GZipStream compressionStream = new GZipStream(destinationFile, CompressionMode.Compress))
          {
            sourceFile.CopyTo(compressionStream);
          }
        }
        sourceFile.Close();
      }
      return retVal;
    }

    public static bool CheckIsGZipFile(FileInfo fileToCheck)
    {
      bool retval = false;

      using (FileStream readStartBytes =
                   new FileStream(fileToCheck.FullName, FileMode.Open, FileAccess.Read))
      {
        // ReadByte returns -1 at end of file, so a file shorter than two bytes, empty ones
        // included, is reported as not gzip.
        int firstByte = readStartBytes.ReadByte();
        int secondByte = readStartBytes.ReadByte();
        if (firstByte == 0x1f && secondByte == 0x8b)
        {
          retval = true;
        }
      }
      return retval;
    }

    public static bool CheckIsZipFile(FileInfo fileToCheck)
    {
      bool retval = false;
      using (FileStream readStartBytes =
                   new FileStream(fileToCheck.FullName, FileMode.Open, FileAccess.Read))
      {
        int firstByte = readStartBytes.ReadByte();
        int secondByte = readStartBytes.ReadByte();
        // Same two-byte test as CheckIsGZipFile, checked against the ZIP signature instead.
        if (firstByte == 0x50 && secondByte == 0x4b)
        {
          retval = true;
        }
      }
      return retval;
    }
  }
}
