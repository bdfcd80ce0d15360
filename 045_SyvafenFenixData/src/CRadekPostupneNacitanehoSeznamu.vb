''' <summary>
''' Holds one row of a list that is loaded in stages: its values, a flag that all the record's
''' fields are filled, and the object built for it. The comparer orders such rows by their value
''' arrays alone, using the given CPoleDbHodnotComparer.
''' </summary>
Public Class CRadekPostupneNacitanehoSeznamu
    Public PoleHodnot As CPoleDbHodnot = Nothing
    Public VsechnyUdajeZaznamuNaplneny As Boolean = False
    Public ObjPN As IObjektPostupneNacitanehoSeznamu = Nothing
End Class
Public Class CRadekPostupneNacitanehoSeznamuComparer
    Implements IComparer(Of CRadekPostupneNacitanehoSeznamu)

    Private mKomparerPoleHodnot As CPoleDbHodnotComparer

    Public Function Compare(ByVal x As CRadekPostupneNacitanehoSeznamu, ByVal y As CRadekPostupneNacitanehoSeznamu) As Integer Implements System.Collections.Generic.IComparer(Of CRadekPostupneNacitanehoSeznamu).Compare
        Return mKomparerPoleHodnot.Compare(x.PoleHodnot, y.PoleHodnot)
    End Function
    Public Sub New(ByVal aKomparerPoleHodnot As CPoleDbHodnotComparer)
        mKomparerPoleHodnot = aKomparerPoleHodnot
    End Sub
End Class
