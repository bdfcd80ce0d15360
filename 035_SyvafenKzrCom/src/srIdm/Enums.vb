Namespace srIdm

    ''' <summary>
    ''' Proxy enum of the IDM service (022 enTypPristupu) that the generated files use and do not hold.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="enTypPristupu", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Business")>  _
    Friend Enum enTypPristupu As Short

        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Cteni = 0

        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Zapis = 1
    End Enum
End Namespace
