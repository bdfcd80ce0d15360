namespace Syvafen.IDM.Client.Extensions
{
    /// <summary>
    /// A check box's IsChecked as a plain bool: unset (null) counts as false.
    /// </summary>
    public static class NullableExtensions
    {
        public static bool ToBool(this bool? value)
        {
            return value ?? false;
        }
    }
}
