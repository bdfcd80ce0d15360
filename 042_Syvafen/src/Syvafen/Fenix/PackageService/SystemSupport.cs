/*
 * Provides helpers for the package service: a per-application temp directory, the on-disk size of
 * a file, and a check that a remote URL answers. The disk-size routine combines two kernel32
 * calls: one for the cluster size and one for the compressed file size.
 */
using System;
using System.Net;
using System.IO;
using System.ServiceModel.Security.Tokens;
using System.Runtime.InteropServices;
using System.ComponentModel;

namespace Syvafen.Fenix.PackageService
{
    class SystemSupport
    {
        [DllImport("kernel32.dll")]
        static extern uint GetCompressedFileSizeW(
        [In, MarshalAs(UnmanagedType.LPWStr)] string lpFileName,
        [Out, MarshalAs(UnmanagedType.U4)] out uint lpFileSizeHigh
        );
        [DllImport("kernel32.dll", SetLastError = true)]
        static extern int GetDiskFreeSpaceW(
        [In, MarshalAs(UnmanagedType.LPWStr)] string lpRootPathName,
        out uint lpSectorsPerCluster,
        out uint lpBytesPerSector,
        out uint lpNumberOfFreeClusters,
        out uint lpTotalNumberOfClusters);

        /// <summary>
        /// Ensures that %TEMP%\Fenix\UpdateService exists, creating each missing level, and returns
        /// its full path. If the final directory is still absent, it throws.
        /// </summary>
        public static string GetTempDir()
        {
            // Path.GetTempPath ends with a separator, so "Fenix" can be appended directly.
            string tempdir = Path.GetTempPath();
            DirectoryInfo di = new DirectoryInfo(tempdir);

            string dir = tempdir + "Fenix";
            if (Directory.Exists(dir))
            {
                di = new DirectoryInfo(dir);
            }
            else
            {
                di = di.CreateSubdirectory("Fenix");
            }            

            dir += @"\UpdateService";
            if (Directory.Exists(dir))
            {
                di = new DirectoryInfo(dir);
            }
            else
            {
                di = di.CreateSubdirectory("UpdateService");
            }

            if (Directory.Exists(di.FullName))
                return di.FullName;
            else
                throw new Exception("Nezdařilo se vytvořit dočasný adresář!");
        }

        /// <summary>
        /// Rounds the file's compressed size up to whole clusters. With 8 sectors of 512 bytes, a
        /// 5000-byte file gives (5000+4095)/4096 = 2 clusters, which is 8192 bytes.
        /// </summary>
        public static long GetFileSizeOnDisk(string file)
        {
            FileInfo info = new FileInfo(file);
            uint dummy, sectorsPerCluster, bytesPerSector;
            // Both cluster counts go into dummy and are ignored; a zero result means the call
            // failed, and Win32Exception picks up the last error.
            int result = GetDiskFreeSpaceW(info.Directory.Root.FullName, out sectorsPerCluster, out bytesPerSector, out dummy, out dummy);
            if (result == 0) throw new Win32Exception();
            uint clusterSize = sectorsPerCluster * bytesPerSector;
            uint hosize;
            uint losize = GetCompressedFileSizeW(file, out hosize);
            long size;
            // The two 32-bit halves returned by GetCompressedFileSizeW are joined into one 64-bit
            // size.
            size = (long)hosize << 32 | losize;
            return ((size + clusterSize - 1) / clusterSize) * clusterSize;
        }

        /// <summary>
        /// Returns true only for an OK status. Any exception, including the WebException that
        /// GetResponse raises for error statuses, yields false.
        /// </summary>
        public static bool existCommonFileOnFtp(string requestUriString)
        {
            bool isexist;
            
            try
            {                                
                WebRequest request = WebRequest.Create(requestUriString);
                WebResponse response = request.GetResponse();
                HttpStatusCode status = ((HttpWebResponse)response).StatusCode;
                response.Close();
                if (status == HttpStatusCode.OK)
                    isexist = true;
                else
                    isexist = false;
            }
            catch(Exception)
            {
                isexist = false;
            }
            return isexist;
        }
    }
}
