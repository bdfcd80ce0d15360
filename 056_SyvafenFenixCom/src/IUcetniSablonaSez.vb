''' <summary>
''' Looks up one accounting template by its numeric template id.
''' </summary>
Public Interface IUcetniSablonaSez
    Function DatSablonu(IdSablony As Integer) As IUcetniSablona
End Interface
