' Windows Installer install-state codes as integers, from negative states up to Default at 5;
' Advertised and Removed both equal 1.
Namespace WindowsInstaller
Public Enum MsiInstallState As Integer
    NotUsed = -7
    BadConfig = -6
    Incomplete = -5
    SourceAbsent = -4
    MoreData = -3
    InvalidArg = -2
    Unknown = -1
    Broken = 0
    Advertised = 1
    Removed = 1
    Absent = 2
    Local = 3
    Source = 4
    [Default] = 5
End Enum
End Namespace
