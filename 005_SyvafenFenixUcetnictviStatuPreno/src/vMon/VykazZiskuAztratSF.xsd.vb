' Top-level object for the VykazZiskuAztratSF namespace: a VykazHlavicka header, a Naklady block,
' a Vynosy block and a VysledekHospodareni result, serialized by XmlSerializer in that order.
' Naklady and Vynosy point to VykazZiskuAztratSFNaklady and VykazZiskuAztratSFVynosy, which split
' their figures into four period and activity slots each.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace vMon
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratSF:v1")>  _
    Public Class VykazZiskuAztratSF
        
        Private vykazHlavickaField As VykazHlavickaType
        
        Private nakladyField As VykazZiskuAztratSFNaklady
        
        Private vynosyField As VykazZiskuAztratSFVynosy
        
        ''' <summary>
        ''' VysledekHospodareni is stored as given. Nothing here derives it from Naklady and Vynosy,
        ''' so a caller who changes either block must update the result as well.
        ''' </summary>
        Private vysledekHospodareniField As VysledovkaVysledekHospodareniType
        
        '''<remarks/>
        Public Property VykazHlavicka() As VykazHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Naklady() As VykazZiskuAztratSFNaklady
            Get
                Return Me.nakladyField
            End Get
            Set
                Me.nakladyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vynosy() As VykazZiskuAztratSFVynosy
            Get
                Return Me.vynosyField
            End Get
            Set
                Me.vynosyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VysledekHospodareni() As VysledovkaVysledekHospodareniType
            Get
                Return Me.vysledekHospodareniField
            End Get
            Set
                Me.vysledekHospodareniField = value
            End Set
        End Property
    End Class
    
End Namespace
