' Top-level object for the VykazZiskuAztratUSC namespace with the same four-part shape as
' VykazZiskuAztratSF: header, Naklady, Vynosy and VysledekHospodareni, written by XmlSerializer in
' that order. Only the Naklady and Vynosy classes differ from the SF report. The header and result
' types are shared.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace vMon
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:VykazZiskuAztratUSC:v1")>  _
    Public Class VykazZiskuAztratUSC
        
        ''' <summary>
        ''' VykazHlavickaType is the same header class used by the SF, SeznamUJDKCS and VykazZAM104
        ''' classes, so a change to it affects all of them.
        ''' </summary>
        Private vykazHlavickaField As VykazHlavickaType
        
        Private nakladyField As VykazZiskuAztratUSCNaklady
        
        Private vynosyField As VykazZiskuAztratUSCVynosy
        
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
        Public Property Naklady() As VykazZiskuAztratUSCNaklady
            Get
                Return Me.nakladyField
            End Get
            Set
                Me.nakladyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vynosy() As VykazZiskuAztratUSCVynosy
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
                ' Returns the result as last assigned or read. No computation from the other
                ' blocks takes place here.
                Return Me.vysledekHospodareniField
            End Get
            Set
                Me.vysledekHospodareniField = value
            End Set
        End Property
    End Class
    
End Namespace
