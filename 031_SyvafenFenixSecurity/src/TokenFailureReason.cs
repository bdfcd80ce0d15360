namespace Syvafen.Fenix.Security
{
    /// <summary>
    /// if verify fails (*), you can handle action upon reason
    /// </summary>
    public enum TokenFailureReason
    {
        /// <summary>
        /// Zero is the default, so an unassigned reason reads as no failure. The later members are
        /// numbered 1 to 3 by position, so inserting one shifts their values.
        /// </summary>
        None = 0,
        /// <summary>
        /// signature invalid, token tampered or signed by another key
        /// </summary>
        CryptoFailed,
        /// <summary>
        /// too few/many segments, no sig, bad padding
        /// </summary>
        FormatInvalid,
        /// <summary>
        /// an unexpected exception happened internally
        /// </summary>
        UnexpectedError
    }
}
