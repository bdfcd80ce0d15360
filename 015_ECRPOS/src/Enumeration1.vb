''' <summary>
''' Codes for transaction kind, card kind and response outcome; Message1 writes TR_TYPE as two
''' digits and Message3 reads all three from two-digit fields.
''' </summary>
Public Enum TR_TYPE


    Nedefinovano = 0
    Prodej = 1
    ProdejsVyplatou = 2
    Predautorizace = 3
    Offline = 4
    Refundace = 5
    QuasiCash = 6

    ZruseniTransakce = 11
End Enum
Public Enum CARD_TYPE
    Visa
    MasterCard
    Diner
    JCB
    AmEx
    Ostatni
    Nedefinovano = 9
End Enum

Public Enum RESP_CODE
    ProbehlavPoradku
    ZamitnutaTransakce
    ZpracovaniNeprobehlo
    ChybaVstupniData
End Enum
