Namespace srKzr

    ''' <summary>
    ''' Proxy enums of the KZR service (039 IFactory, 051 EnTypCislaDomovniho, 022 enStavAutentizace)
    ''' that the generated files use and do not hold. Names and contract namespaces follow the service.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="enPriznakVyuziti", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector")>  _
    Friend Enum enPriznakVyuziti

        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Vyuziti = 0

        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Poskytnuti = 1
    End Enum

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="enFormatAdresy", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector")>  _
    Friend Enum enFormatAdresy

        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Polozkovy = 0

        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Radkovy = 1

        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Oba = 2
    End Enum

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="EnTypCislaDomovniho", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Business")>  _
    Friend Enum EnTypCislaDomovniho

        <System.Runtime.Serialization.EnumMemberAttribute(Value:="1")>  _
        BudovaCP = 1

        <System.Runtime.Serialization.EnumMemberAttribute(Value:="2")>  _
        BudovaCE = 2

        <System.Runtime.Serialization.EnumMemberAttribute(Value:="3")>  _
        BudovaBezCPCE = 3

        <System.Runtime.Serialization.EnumMemberAttribute(Value:="4")>  _
        RozestavenaBudova = 4

        <System.Runtime.Serialization.EnumMemberAttribute(Value:="6")>  _
        VodniDilo = 6
    End Enum

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="enStavAutentizace", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Business")>  _
    Friend Enum enStavAutentizace As Short

        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        NeuspesnePrihlaseni = 3

        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        NeniOpravneniAis = 2

        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        UspesnePrihlaseni = 1
    End Enum
End Namespace
