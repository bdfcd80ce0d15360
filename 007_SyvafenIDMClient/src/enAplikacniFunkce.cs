namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Codes of the client's functions whose permission the navigation checks
    /// (Session.JeOpravnenProFunkci); structure codes as in 010 (302 logical, 402 physical).
    /// </summary>
    public enum enAplikacniFunkce
    {
        PrehledVsechOvm = 100,
        PrehledPodrizenychOvm = 101,
        SpravaZamestnancu = 102,
        SpravaLogickeStruktury = 302,
        SpravaFyzickeStruktury = 402,
        NabidkaFenix1 = 600
    }
}
