' Carries one report as a flat list of rows for XmlSerializer: a header followed by twenty-one
' VykazRadekType rows. The rows form four groups. Each group is a summary row such as
' OrganStatniSpravyUstredni followed by four rows suffixed ZamestnanciPomerPracovni,
' PrislusniciVojaci, UredniciStatni and OdmenovaniOdvozene. A single OrganizacePrispevkoveStatni
' row without subrows comes last. Every row is a separate property over its own private field. The
' class does no arithmetic, so any relation between a summary row and its subrows must be kept by
' whoever fills the object.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace vMon
    
    ''' <summary>
    ''' Anonymous type in the ZAM_1_04 namespace URN. With no XmlElement attributes, each element
    ''' name is the property name. XmlSerializer writes all twenty-two children in the declaration
    ''' order below, so inserting a property in the middle shifts every following row.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:ZAM_1_04:v1")>  _
    Public Class VykazZAM104
        
        ''' <summary>
        ''' The class declares no constructor, so VB supplies the public parameterless one
        ''' XmlSerializer needs to create the instance before calling setters. Adding a constructor
        ''' with parameters would remove it unless a parameterless one is added as well.
        ''' </summary>
        Private vykazHlavickaField As VykazHlavickaType
        
        ''' <summary>
        ''' First group: the summary row comes before its four subrows. The same four suffixes recur
        ''' in the same order in the next three groups, giving five elements per group.
        ''' </summary>
        Private organStatniSpravyUstredniField As VykazRadekType
        
        Private organStatniSpravyUstredniZamestnanciPomerPracovniField As VykazRadekType
        
        Private organStatniSpravyUstredniPrislusniciVojaciField As VykazRadekType
        
        Private organStatniSpravyUstredniUredniciStatniField As VykazRadekType
        
        Private organStatniSpravyUstredniOdmenovaniOdvozeneField As VykazRadekType
        
        ''' <summary>
        ''' Second group starts here. The field names begin with a lower-case o while the property
        ''' names start with OSS. Only the property name reaches the XML, so the field spelling can
        ''' change freely.
        ''' </summary>
        Private oSSJednotliveStatniSpravaField As VykazRadekType
        
        Private oSSJednotliveStatniSpravaZamestnanciPomerPracovniField As VykazRadekType
        
        Private oSSJednotliveStatniSpravaPrislusniciVojaciField As VykazRadekType
        
        Private oSSJednotliveStatniSpravaUredniciStatniField As VykazRadekType
        
        Private oSSJednotliveStatniSpravaOdmenovaniOdvozeneField As VykazRadekType
        
        ''' <summary>
        ''' Third group, under the SOBCPO prefix. As with every row here, a Nothing value makes the
        ''' serializer skip the element, so a partially filled report still serializes, just with
        ''' fewer rows.
        ''' </summary>
        Private sOBCPOField As VykazRadekType
        
        Private sOBCPOZamestnanciPomerPracovniField As VykazRadekType
        
        Private sOBCPOPrislusniciVojaciField As VykazRadekType
        
        Private sOBCPOUredniciStatniField As VykazRadekType
        
        Private sOBCPOOdmenovaniOdvozeneField As VykazRadekType
        
        ''' <summary>
        ''' Fourth group, OSSOstatni, follows the same five-row pattern as the groups above.
        ''' </summary>
        Private oSSOstatniField As VykazRadekType
        
        Private oSSOstatniZamestnanciPomerPracovniField As VykazRadekType
        
        Private oSSOstatniPrislusniciVojaciField As VykazRadekType
        
        Private oSSOstatniUredniciStatniField As VykazRadekType
        
        Private oSSOstatniOdmenovaniOdvozeneField As VykazRadekType
        
        ''' <summary>
        ''' Last row of the report and the only one with no subrows, so the report holds 4 × 5 + 1 =
        ''' 21 rows in total.
        ''' </summary>
        Private organizacePrispevkoveStatniField As VykazRadekType
        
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
        Public Property OrganStatniSpravyUstredni() As VykazRadekType
            Get
                ' Getters return the stored value without creating anything. Reading a row that
                ' was never set, or was missing from the parsed input, yields Nothing, so a caller
                ' must check before using it.
                Return Me.organStatniSpravyUstredniField
            End Get
            Set
                ' Setters accept any value, including Nothing, and do not touch other rows.
                ' Changing a subrow does not update its summary row.
                Me.organStatniSpravyUstredniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrganStatniSpravyUstredniZamestnanciPomerPracovni() As VykazRadekType
            Get
                Return Me.organStatniSpravyUstredniZamestnanciPomerPracovniField
            End Get
            Set
                Me.organStatniSpravyUstredniZamestnanciPomerPracovniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrganStatniSpravyUstredniPrislusniciVojaci() As VykazRadekType
            Get
                Return Me.organStatniSpravyUstredniPrislusniciVojaciField
            End Get
            Set
                Me.organStatniSpravyUstredniPrislusniciVojaciField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrganStatniSpravyUstredniUredniciStatni() As VykazRadekType
            Get
                Return Me.organStatniSpravyUstredniUredniciStatniField
            End Get
            Set
                Me.organStatniSpravyUstredniUredniciStatniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrganStatniSpravyUstredniOdmenovaniOdvozene() As VykazRadekType
            Get
                Return Me.organStatniSpravyUstredniOdmenovaniOdvozeneField
            End Get
            Set
                Me.organStatniSpravyUstredniOdmenovaniOdvozeneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OSSJednotliveStatniSprava() As VykazRadekType
            Get
                Return Me.oSSJednotliveStatniSpravaField
            End Get
            Set
                Me.oSSJednotliveStatniSpravaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OSSJednotliveStatniSpravaZamestnanciPomerPracovni() As VykazRadekType
            Get
                Return Me.oSSJednotliveStatniSpravaZamestnanciPomerPracovniField
            End Get
            Set
                Me.oSSJednotliveStatniSpravaZamestnanciPomerPracovniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OSSJednotliveStatniSpravaPrislusniciVojaci() As VykazRadekType
            Get
                Return Me.oSSJednotliveStatniSpravaPrislusniciVojaciField
            End Get
            Set
                Me.oSSJednotliveStatniSpravaPrislusniciVojaciField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OSSJednotliveStatniSpravaUredniciStatni() As VykazRadekType
            Get
                Return Me.oSSJednotliveStatniSpravaUredniciStatniField
            End Get
            Set
                Me.oSSJednotliveStatniSpravaUredniciStatniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OSSJednotliveStatniSpravaOdmenovaniOdvozene() As VykazRadekType
            Get
                Return Me.oSSJednotliveStatniSpravaOdmenovaniOdvozeneField
            End Get
            Set
                Me.oSSJednotliveStatniSpravaOdmenovaniOdvozeneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SOBCPO() As VykazRadekType
            Get
                Return Me.sOBCPOField
            End Get
            Set
                Me.sOBCPOField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SOBCPOZamestnanciPomerPracovni() As VykazRadekType
            Get
                Return Me.sOBCPOZamestnanciPomerPracovniField
            End Get
            Set
                Me.sOBCPOZamestnanciPomerPracovniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SOBCPOPrislusniciVojaci() As VykazRadekType
            Get
                Return Me.sOBCPOPrislusniciVojaciField
            End Get
            Set
                Me.sOBCPOPrislusniciVojaciField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SOBCPOUredniciStatni() As VykazRadekType
            Get
                Return Me.sOBCPOUredniciStatniField
            End Get
            Set
                Me.sOBCPOUredniciStatniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SOBCPOOdmenovaniOdvozene() As VykazRadekType
            Get
                Return Me.sOBCPOOdmenovaniOdvozeneField
            End Get
            Set
                Me.sOBCPOOdmenovaniOdvozeneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OSSOstatni() As VykazRadekType
            Get
                Return Me.oSSOstatniField
            End Get
            Set
                Me.oSSOstatniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OSSOstatniZamestnanciPomerPracovni() As VykazRadekType
            Get
                Return Me.oSSOstatniZamestnanciPomerPracovniField
            End Get
            Set
                Me.oSSOstatniZamestnanciPomerPracovniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OSSOstatniPrislusniciVojaci() As VykazRadekType
            Get
                Return Me.oSSOstatniPrislusniciVojaciField
            End Get
            Set
                Me.oSSOstatniPrislusniciVojaciField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OSSOstatniUredniciStatni() As VykazRadekType
            Get
                Return Me.oSSOstatniUredniciStatniField
            End Get
            Set
                Me.oSSOstatniUredniciStatniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OSSOstatniOdmenovaniOdvozene() As VykazRadekType
            Get
                Return Me.oSSOstatniOdmenovaniOdvozeneField
            End Get
            Set
                Me.oSSOstatniOdmenovaniOdvozeneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrganizacePrispevkoveStatni() As VykazRadekType
            Get
                Return Me.organizacePrispevkoveStatniField
            End Get
            Set
                Me.organizacePrispevkoveStatniField = value
            End Set
        End Property
    End Class
    
End Namespace
