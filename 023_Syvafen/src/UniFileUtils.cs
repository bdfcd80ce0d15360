/*
 * Static helpers for finding input files, checking the first line of a file, counting substrings
 * and reporting the running assembly's version. dirList walks a directory and calls
 * kontrolaHlavicky on each match when a header is given. kontrolaHlavicky reports problems through
 * WriLog.zapisLog, so those messages go to WriLog.fileLogG when it is set.
 */
using System;
using System.Collections.Generic;
using Microsoft.Win32;
using System.Reflection;
using System.Diagnostics;
using System.IO;

static class UniFileUtils
{
    public static int dirList(string pathDir, string maskFile, string textHead, ref List<string> listFiles)
    {
        // A missing directory returns -1 and leaves the list unchanged.
        if (!Directory.Exists(pathDir))
            return -1;              // DIR neexistuje

        DirectoryInfo pathInfo = new DirectoryInfo(pathDir);
        string fullPathFile;
        foreach (FileInfo file in pathInfo.GetFiles(maskFile))
        {
            fullPathFile = Path.Combine(pathDir, file.Name);
            // With no header text, every file matching the mask is added. Otherwise only files
            // whose first line matches are added, and each mismatch is logged.
            if ((!string.IsNullOrEmpty(textHead) && kontrolaHlavicky(fullPathFile, textHead, true)) || string.IsNullOrEmpty(textHead))
                listFiles.Add(fullPathFile);
        }
        // The list is appended to, not cleared, so the count includes any entries the caller
        // passed in.
        return listFiles.Count;
    }

    public static string[] getStrFromList(List<string> ListStr)
    {
        string[] arr = new string[ListStr.Count];
        int i = 0;
        foreach (string item in ListStr)
            arr[i++] = item;
        return arr;
    }


    public static bool kontrolaHlavicky(string filePath, string textHead, bool hlaseni)
    {
        bool retOk = false;
        try
        {
            using (StreamReader sr = new StreamReader(filePath))
            {
                string line;
                line = sr.ReadLine();
                // The first line must match exactly, including case and spaces. An empty file
                // reads as null and fails.
                if (line != null && line == textHead)
                    retOk = true;
                else if (hlaseni)
                    WriLogClass.WriLog.zapisLog("", true, "\r\n - ! neplatná hlavička souboru: " + filePath);
            }
        }
        catch (IOException ex)
        {
            WriLogClass.WriLog.zapisLog("", true, "\r\n - ! chyba při čtení souboru: " + filePath + "\r\n - ! " + ex.Message);
        }
        return retOk;
    }

    public static int pocetVyskytu(string kdeSeHleda, string coSeHleda)
    {
        int longOrigin = kdeSeHleda.Length;
        string after = kdeSeHleda.Replace(coSeHleda, "");
        // Counts non-overlapping matches. For example, "abab" with "ab" gives (4 - 0) / 2 = 2.
        return ((longOrigin - after.Length) / coSeHleda.Length);
    }
    
    public static string GetVersion()
    {
        // vygeneruje textovou informaci o dll a umístheni dll
        Assembly assemb = Assembly.GetExecutingAssembly();
        FileVersionInfo fvi = FileVersionInfo.GetVersionInfo(assemb.Location);
        return string.Format("{0} ({1})", fvi.FileVersion, assemb.Location);
    }

}
