''' <summary>
''' Column names of the receivables tables, as written in the database.
''' </summary>
Public NotInheritable Class CPohDbSloupce
    Public Const castka As String = "castka"
    Public Const flagy As String = "flagy"
    Public Const id_as_ocplat_ocplat_uhrady As String = "id_as_ocplat_ocplat_uhrady"
    Public Const id_as_pohl_pohl As String = "id_as_pohl_pohl"
    Public Const id_as_splat_ocplat As String = "id_as_splat_ocplat"
    Public Const id_poh_as_ocplat_podrozvaha As String = "id_poh_as_ocplat_podrozvaha"
    Public Const id_poh_as_pohl_podrozvaha As String = "id_poh_as_pohl_podrozvaha"
    Public Const id_poh_as_typpoh_typpoh As String = "id_poh_as_typpoh_typpoh"
    Public Const novy_rok_pohl_id As String = "novy_rok_pohl_id"
    Public Const oc_plat_master As String = "oc_plat_master"
    Public Const oc_plat_podrozvaha As String = "oc_plat_podrozvaha"
    Public Const ocplat As String = "ocplat"
    Public Const ocplat_id As String = "ocplat_id"
    Public Const pohl As String = "pohl"
    Public Const pohl_master As String = "pohl_master"
    Public Const pohl_podrozvaha As String = "pohl_podrozvaha"
    Public Const poznamka As String = "poznamka"
    Public Const predpis_ocplat_id As String = "predpis_ocplat_id"
    Public Const splatka_id As String = "splatka_id"
    Public Const stary_rok As String = "stary_rok"
    Public Const stary_rok_pohl_id As String = "stary_rok_pohl_id"
    Public Const typ_pohl_master As String = "typ_pohl_master"
    Public Const typ_pohl_slave As String = "typ_pohl_slave"
    Public Const uhrada_ocplat_id As String = "uhrada_ocplat_id"
    Public Const uhrazena_castka As String = "uhrazena_castka"
End Class

''' <summary>
''' Table names of the receivables module.
''' </summary>
Public NotInheritable Class CPohDbTabulky
    Public Const poh_as_ocplat_ocplat_uhrady As String = "poh_as_ocplat_ocplat_uhrady"
    Public Const poh_as_ocplat_podrozvaha As String = "poh_as_ocplat_podrozvaha"
    Public Const poh_as_pohl_podrozvaha As String = "poh_as_pohl_podrozvaha"
    Public Const poh_as_pohl_pohl As String = "poh_as_pohl_pohl"
    Public Const poh_as_splat_ocplat As String = "poh_as_splat_ocplat"
    Public Const poh_as_typpoh_typpoh As String = "poh_as_typpoh_typpoh"
    Public Const poh_as_typpohl_typpohl As String = "poh_as_typpohl_typpohl"
    Public Const poh_ocplat As String = "poh_ocplat"
End Class

''' <summary>
''' How instalments are matched on the year: by the given year, or (NeHledat) only rows without a
''' year (rok = 0).
''' </summary>
Public Enum enZpusobHledaniDleRoku
    NeHledat = 0
    Roku = 1
End Enum
