''' <summary>
''' Implemented by an object that fills its own state from a given CPoleDbHodnotRozsireneSez.
''' </summary>
Public Interface IObjektPostupneNacitanehoSeznamu

    Sub NaplnitSePodleSeznamuPoliHodnot(ByVal aSeznamPoliHodnot As CPoleDbHodnotRozsireneSez)
End Interface
