namespace Syvafen.Browser.Code {
    /// <summary>
    /// Určuje stav připojení k webovým službám
    /// </summary>
    public enum WsConnectionState 
    {
        /// <summary>
        /// First member, so zero and the default value of this enum.
        /// </summary>
        NotConnected,
        ConnectedOnlyIdm,
        Connected,
        ErrorConnectingIdm,
        ErrorConnectingKzr
    }

}
