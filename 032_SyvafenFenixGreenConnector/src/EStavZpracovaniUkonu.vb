''' <summary>
''' Stav ukonu - zda je novy nebo se upravoval
''' </summary>
''' <remarks>
''' Cely tento nazev implementovan bez _ z duvodu, jak Visual vyplnuje tyto hodnoty
''' </remarks>
Public Enum EStavZpracovaniUkonu
  ''' <summary>
  ''' Default value of any unassigned variable of this type.
  ''' </summary>
  Nenastaveno = 0
  NovyUkon = 1
  OpravaUkonu = 2
End Enum
