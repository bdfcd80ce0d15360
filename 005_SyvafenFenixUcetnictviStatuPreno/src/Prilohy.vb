''' <summary>
''' Keys of the attachment texts (uc_vykaz_priloha) that NahravacVykazu writes for an approval
''' of the financial statements (SUZ): the part of the report, then the item within it.
''' </summary>
Public NotInheritable Class Prilohy

    Public Enum EVykazSUZ As Short
        Hlavicka
        Vykaz
        Schvalovatel
        Dokumenty
        Zaznamy
        JednotkaUcetniVyjadreni
    End Enum

    Public Enum EVykazSUZ_Hlavicka As Short
        DatumVystaveni = 0
        ZaverkaUcetniMimoradna = 1
    End Enum

    Public Enum EVykazSUZ_Vykaz As Short
        RozhodnutiDatum = 2
        Rozhodnuti = 3
    End Enum

    ''' <summary>The names of the approvers follow from 1 on.</summary>
    Public Enum EVykazSUZ_Schvalovatel As Short
        JeSchvalovatelOrgan = 0
    End Enum

    Public Enum EVykazSUZ_Dokumenty As Short
        NeschvaleniZaznamu = 0
    End Enum

    ''' <summary>The stored records follow from 1 on.</summary>
    Public Enum EVykazSUZ_Zaznamy As Short
        Identifikace = 0
    End Enum

    Public Enum EVykazSUZ_JednotkaUcetniVyjadreni As Short
        Popis = 0
        Dokument = 1
    End Enum
End Class
