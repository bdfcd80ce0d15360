''' <summary>
''' Validation outcome ordered by severity: 0 valid, 1 warning, 2 invalid.
''' </summary>
Public Enum enValRes
    enValRes_Valid = 0
    enValRes_Warning = 1
    enValRes_Invalid = 2
End Enum
