/*
 * Windows Installer install states as integers, where negative values mark error conditions;
 * Advertised and Removed share the value 1.
 */
namespace WindowsInstaller
{
  public enum MsiInstallState
  {
    NotUsed = -7, // 0xFFFFFFF9
    BadConfig = -6, // 0xFFFFFFFA
    Incomplete = -5, // 0xFFFFFFFB
    SourceAbsent = -4, // 0xFFFFFFFC
    MoreData = -3, // 0xFFFFFFFD
    InvalidArg = -2, // 0xFFFFFFFE
    Unknown = -1, // 0xFFFFFFFF
    Broken = 0,
    Advertised = 1,
    Removed = 1,
    Absent = 2,
    Local = 3,
    Source = 4,
    Default = 5,
  }
}
