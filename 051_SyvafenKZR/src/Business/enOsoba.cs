namespace Syvafen.KZR.Business
{
    /// <summary>
    /// Typ osoby v ROS (RosOsoba.TypOsoby): fyzická 1, právnická 2.
    /// </summary>
    public enum enOsoba
    {
        FyzickaOsoba = 1,
        PravnickaOsoba = 2,
    }
}
