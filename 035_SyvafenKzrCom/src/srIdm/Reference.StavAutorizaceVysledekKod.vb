' Declares two enumerations that are exchanged as data contracts with remote services. Neither has
' behaviour. Because each member carries EnumMemberAttribute without a Value, the data contract
' serializer writes the member name, not its number.
Namespace srIdm
    
    ''' <summary>
    ''' The underlying type is Short and the members are numbered from 1. The default value 0
    ''' therefore matches no member, and serializing it would fail.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="enStavAutorizace", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Business")>  _
    Friend Enum enStavAutorizace As Short
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        OK = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        OpravneniNenalezeno = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        NepristupnaAplikaceProAIS = 3
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        NeniOpravneniProAgendu = 4
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="enVysledekKodType", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Connector")>  _
    Friend Enum enVysledekKodType
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        OK = 0
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        CHYBA = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        VAROVANI = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        NEDEFINOVANY = 3
    End Enum
End Namespace
