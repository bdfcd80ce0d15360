''' <summary>
''' Filled from an ordering argument, CPopisTabulky, CDbServer and SQL filter text, then returns
''' CPoleDbHodnot results by integer index or by a CPoleDbHodnot.
''' </summary>
Public Interface IRazeneUdajeSez
    Sub NaplnitSe(ByVal aRaditDle As Object, ByVal aPopisTabulky As CPopisTabulky, ByVal aDbServer As CDbServer, ByVal aSqlFiltr As String)


    Function DatUnikKlic(ByVal aIndex As Integer) As CPoleDbHodnot

    Function DatUnikKlic(ByVal aRazeneUdaje As CPoleDbHodnot) As CPoleDbHodnot
End Interface
