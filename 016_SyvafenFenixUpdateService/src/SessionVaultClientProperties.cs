/*
 * Wraps SessionVaultClient for callers that should not see exceptions. Each method swallows
 * failures and signals them through a false result, an empty string, or cleared SessionId and
 * Nonce. The id and nonce of the current session are kept so that CloseSession can destroy that
 * session later.
 */
using System;

namespace Syvafen.Fenix.UpdateService
{
    internal class SessionVaultClientProperties
    {
        #region Public properties

        private string _sessionId;
        private string _nonce;

        public string SessionId
        {
            get
            {
                return _sessionId;
            }
        }

        public string Nonce
        {
            get
            {
                return _nonce;
            }
        }

        #endregion

        private SessionVaultClient mVaultClient = new SessionVaultClient();

        // ---------------------------------------------------------------

        public bool IsVaultServerAvailable()
        {
            try
            {
                // Calling this may launch the server as a side effect, because EnsureServer starts
                // it when the ping fails.
                mVaultClient.EnsureServer();
                return true;
            }
            catch (Exception ex)
            {
                return false;
            }
        }

        public void  CreateSession(string data)
        {
            // A fresh 32-hex-digit nonce is generated for each session and sent with a fixed
            // 30-second lifetime.
            _nonce = Guid.NewGuid().ToString("N");
            string sSessionID = string.Empty;

            try
            {
                sSessionID = mVaultClient.CreateSession(data, 30, _nonce);
                _sessionId = sSessionID;
            }
            catch (Exception ex)
            {
                _nonce = string.Empty;
                _sessionId = string.Empty;
            }
        }

        public string ReadSession(string vsSessionId, string vsNonce)
        {
            string sData = "";
            // The supplied id and nonce replace the stored ones even if the read then fails, so a
            // later CloseSession targets this session.
            _sessionId = vsSessionId;
            _nonce = vsNonce;

            try
            {
                sData = mVaultClient.ReadSession(_sessionId, _nonce);
            }
            catch (Exception ex)
            {
            }
            
            return sData;
        }

        public void CloseSession()
        {
            try
            { 
                // The fields are cleared only when the destroy succeeds; on failure the old id and
                // nonce stay set.
                mVaultClient.DestroySession(_sessionId);
                _nonce = string.Empty;
                _sessionId= string.Empty;
            }
            catch
            {
                // tichá chyba – session mohla vypršet
            }
        }
    }
}
