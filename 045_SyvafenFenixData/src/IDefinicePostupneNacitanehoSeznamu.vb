''' <summary>
''' Declares three methods that return a CPopisTabulky, a new IObjektPostupneNacitanehoSeznamu and
''' an IRazeneUdajeSez.
''' </summary>
Public Interface IDefinicePostupneNacitanehoSeznamu
    Function DatPopisTabulky() As CPopisTabulky
    Function DatNovyObjektPostupneNacitanehoSeznamu() As IObjektPostupneNacitanehoSeznamu
    Function DatRazeneUdajeSez() As IRazeneUdajeSez
End Interface
