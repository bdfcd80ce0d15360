''' <summary>
''' Enumerates kinds of database values, numbered 0 (neurcen) through 7, with separate fixed and
''' long string kinds.
''' </summary>
Public Enum enTypDbHodnoty
    enTypDbHodnoty_neurcen = 0
    enTypDbHodnoty_DatumCas = 1
    enTypDbHodnoty_Int16 = 2
    enTypDbHodnoty_Int32 = 3
    enTypDbHodnoty_StringFix = 4
    enTypDbHodnoty_StringLong = 5
    enTypDbHodnoty_Decimal = 6
    enTypDbHodnoty_Bool = 7
End Enum
