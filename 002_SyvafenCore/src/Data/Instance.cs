namespace Syvafen.Core.Data {
    /// <summary>
    /// Prvek "Singleton" je tradiční objektově orientovaný návrhový vzor, neboli schéma pro tvorbu objektů.
    /// Účelem tohoto návrhového vzoru je zajistit instanci objektu jedinou a poskytnout globální přístupový bod.
    /// </summary>
    public static class Instance {

        /// <summary>Session launched after the login.</summary>
        public static Session ActiveSession { get; private set; }

        /// <summary>
        /// Creates and sets an active Session
        /// </summary>
        /// <param name="session">Session that will be active</param>
        public static void CreateSession(Session session) {
            ActiveSession = session;
        }

        ///<summary>Destroys an actual Session.</summary>
        public static void DestroySession() {
            ActiveSession.Odhlasit();
        }
    }
}
