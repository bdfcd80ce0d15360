''' <summary>
''' A statement as the grids of the statements to build, output or annotate show it
''' (UcetniVykazList), its columns in this order; PredekUcetniVykaz implements it.
''' </summary>
Public Interface IUcetniVykazGridView
    ReadOnly Property ID As Integer
    ReadOnly Property Rok As Short
    ReadOnly Property Obdobi As Short
    ReadOnly Property Ico As String
    ReadOnly Property OznaceniTypu As String
    ReadOnly Property LoginSestaveni As String
    ReadOnly Property CasSestaveni As DateTime
    ReadOnly Property PosledniAkce As AkceVykazu
    ReadOnly Property OsobaKontaktni As Csuis.Vykazy.OsobaKontaktni
End Interface

''' <summary>
''' A PKZ statement as its grid shows it (UcetniVykazPKZList), its columns in this order;
''' PredekUcetniVykaz implements it.
''' </summary>
Public Interface IUcetniVykazPkzGridView
    ReadOnly Property ID As Integer
    ReadOnly Property Ico As String
    ReadOnly Property OznaceniTypu As String
    ReadOnly Property DatumVykazu As DateTime?
    ReadOnly Property TerminZaslani As DateTime?
    ReadOnly Property LoginVytvoreni As String
    ReadOnly Property OkamzikVytvoreni As DateTime?
    ReadOnly Property PosledniAkce As AkceVykazu
    ReadOnly Property OsobaKontaktni As Csuis.Vykazy.OsobaKontaktni
End Interface
