namespace Syvafen.Fenix.Security {
    /// <summary>
    /// Result of PBKDF2: the salt used and the derived hash, both raw bytes.
    /// </summary>
    internal class PwdCredencialBytes {
        /// <summary>byte[] soli</summary>
        public byte[] Salt { get; set; }

        /// <summary>byte[] hashe</summary>
        public byte[] Hash { get; set; }
    }

    /// <summary>
    /// Same as PwdCredencialBytes plus a Mark used to tell entries apart, as the summary says.
    /// </summary>
    internal class PwdCredencialHistBytes {
        /// <summary>byte[] značky záznamu (používáno pro poměřování : shodny/rozdilné)</summary>
        public byte[] Mark { get; set; }

        /// <summary>byte[] soli</summary>
        public byte[] Salt { get; set; }

        /// <summary>byte[] hashe</summary>
        public byte[] Hash { get; set; }
    }
}
