/*
 * Downloads a URL into a local file. It fails at once when the target folder is missing, and it
 * deletes an earlier file of that name first. Any exception triggers another attempt, up to ten in
 * all, after which a DataException naming the URL and file is thrown.
 */
namespace Syvafen.Core.Business
{
  using System;
  using System.IO;
  using System.Net;

  public static class InternetDownloader
  {
    public static FileInfo GetFile(string URLAdress, string targetFileName)
    {
      int pocetPokusu = 0;
      bool znovu = true;
      FileInfo file = new FileInfo(targetFileName);

      if (!file.Directory.Exists)
      {
        throw new InvalidOperationException(string.Format("Cílový adresář '{0}' neexistuje.", file.Directory.FullName));
      }

      if (file.Exists)
      {
        file.Delete();
      }


      while (znovu)
      {
        try
        {
          znovu = false;
          // This sets the protocol for the whole process, not only this WebClient, and it is set
          // again on every attempt.
          ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12;
          pocetPokusu++;
          using (WebClient webClient = new WebClient())
          {
            webClient.DownloadFile(URLAdress, file.FullName);
          }
        }
        catch (Exception ex)
        {
          if (pocetPokusu < 10)
          {
            znovu = true;
          }
          else
          {
            throw new Exceptions.DataException("Pro tyto parametry nastala chyba URL: " + URLAdress + " FileName: " + targetFileName, ex);
          }
        }
      }

      file.Refresh();
      return file;
    }
  }
}
