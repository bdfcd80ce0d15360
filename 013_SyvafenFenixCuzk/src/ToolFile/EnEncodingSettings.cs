/*
 * Names three text encodings, each valued by its code page number.
 */
namespace ToolFile
{
    public enum EnEncodingSettings
    {
        Iso88592 = 28592,
        Windows1250 = 1250,
        /// <summary>
        /// 65001 is the UTF-8 code page identifier.
        /// </summary>
        UTF8 = 65001
    }
}
