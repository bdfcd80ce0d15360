Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis

Namespace Inbox
    ''' <summary>
    ''' Staffing report made of a header and 21 VykazRadekType rows, each written as its own element
    ''' named after its property. Twenty rows form four groups: OrganStatniSpravyUstredni,
    ''' OSSJednotliveStatniSprava, SOBCPO and OSSOstatni. Each group has a base row followed by rows
    ''' with the suffixes ZamestnanciPomerPracovni, PrislusniciVojaci, UredniciStatni and
    ''' OdmenovaniOdvozene. OrganizacePrispevkoveStatni stands alone.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
System.SerializableAttribute(),
System.Diagnostics.DebuggerStepThroughAttribute(),
System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:ZAM_1_04:v1")>
    Public Class VykazZAM104

        ''' <summary>
        ''' The header is VykazHlavickaType. It is a different class from the headers used by the
        ''' profit and loss reports and the consolidation list, so the headers cannot be swapped
        ''' between reports.
        ''' </summary>
        Private vykazHlavickaField As VykazHlavickaType

        ''' <summary>
        ''' Base row of the OrganStatniSpravyUstredni group. The constructor assigns it an empty
        ''' VykazRadekType, so on a new instance it can be read and filled in place without a
        ''' Nothing check.
        ''' </summary>
        Private organStatniSpravyUstredniField As VykazRadekType

        ''' <summary>
        ''' This is one of the eight row fields that New leaves at Nothing. Callers must assign a
        ''' VykazRadekType here before they set values on the row.
        ''' </summary>
        Private organStatniSpravyUstredniZamestnanciPomerPracovniField As VykazRadekType

        ''' <summary>
        ''' New creates a PrislusniciVojaci row in every one of the four groups, so this field
        ''' starts as an empty row.
        ''' </summary>
        Private organStatniSpravyUstredniPrislusniciVojaciField As VykazRadekType

        ''' <summary>
        ''' New skips the UredniciStatni suffix in every group. Together with
        ''' ZamestnanciPomerPracovni, this leaves two of this group's five rows unset on a fresh
        ''' instance.
        ''' </summary>
        Private organStatniSpravyUstredniUredniciStatniField As VykazRadekType

        ''' <summary>
        ''' New creates the OdmenovaniOdvozene row in every group, so it starts as an empty row like
        ''' the group's base row.
        ''' </summary>
        Private organStatniSpravyUstredniOdmenovaniOdvozeneField As VykazRadekType

        ''' <summary>
        ''' Base row of the OSSJednotliveStatniSprava group. New pre-creates it.
        ''' </summary>
        Private oSSJednotliveStatniSpravaField As VykazRadekType

        ''' <summary>
        ''' This row starts as Nothing, unlike the base row just above it in the same group.
        ''' </summary>
        Private oSSJednotliveStatniSpravaZamestnanciPomerPracovniField As VykazRadekType

        Private oSSJednotliveStatniSpravaPrislusniciVojaciField As VykazRadekType

        Private oSSJednotliveStatniSpravaUredniciStatniField As VykazRadekType

        Private oSSJednotliveStatniSpravaOdmenovaniOdvozeneField As VykazRadekType

        ''' <summary>
        ''' Base row of the SOBCPO group. New creates it after that group's PrislusniciVojaci row,
        ''' but each assignment touches only its own field, so the order has no effect.
        ''' </summary>
        Private sOBCPOField As VykazRadekType

        Private sOBCPOZamestnanciPomerPracovniField As VykazRadekType

        Private sOBCPOPrislusniciVojaciField As VykazRadekType

        Private sOBCPOUredniciStatniField As VykazRadekType

        Private sOBCPOOdmenovaniOdvozeneField As VykazRadekType

        ''' <summary>
        ''' Base row of the OSSOstatni group. New creates it along with the group's
        ''' PrislusniciVojaci and OdmenovaniOdvozene rows.
        ''' </summary>
        Private oSSOstatniField As VykazRadekType

        Private oSSOstatniZamestnanciPomerPracovniField As VykazRadekType

        Private oSSOstatniPrislusniciVojaciField As VykazRadekType

        Private oSSOstatniUredniciStatniField As VykazRadekType

        ''' <summary>
        ''' Last row of the OSSOstatni group. New gives it an empty instance, so it is not Nothing
        ''' initially.
        ''' </summary>
        Private oSSOstatniOdmenovaniOdvozeneField As VykazRadekType

        ''' <summary>
        ''' This row belongs to none of the four groups. New creates it, so it starts as an empty
        ''' row.
        ''' </summary>
        Private organizacePrispevkoveStatniField As VykazRadekType
        '''<remarks/>
        Public Property VykazHlavicka As VykazHlavickaType
            Get
                ' Returns whatever object the field holds at the time. Before any assignment, that
                ' is the header New created.
                Return Me.vykazHlavickaField
            End Get
            Set
                ' The setter stores Value as given and does not check it. Assigning Nothing here
                ' makes later reads such as VykazHlavicka.<member> raise NullReferenceException.
                Me.vykazHlavickaField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property OrganStatniSpravyUstredni As VykazRadekType
            Get
                Return Me.organStatniSpravyUstredniField
            End Get
            Set
                Me.organStatniSpravyUstredniField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property OrganStatniSpravyUstredniZamestnanciPomerPracovni As VykazRadekType
            Get
                ' Until a caller assigns this property, it returns Nothing, because New never
                ' fills its backing field.
                Return Me.organStatniSpravyUstredniZamestnanciPomerPracovniField
            End Get
            Set
                ' Assigning a row here is the step that makes the property non-Nothing on an
                ' instance built with New.
                Me.organStatniSpravyUstredniZamestnanciPomerPracovniField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property OrganStatniSpravyUstredniPrislusniciVojaci As VykazRadekType
            Get
                ' On a fresh instance this returns the empty row that New created, not Nothing.
                Return Me.organStatniSpravyUstredniPrislusniciVojaciField
            End Get
            Set
                Me.organStatniSpravyUstredniPrislusniciVojaciField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property OrganStatniSpravyUstredniUredniciStatni As VykazRadekType
            Get
                ' Returns Nothing on a fresh instance, like each UredniciStatni property, so check
                ' the result before reading its members.
                Return Me.organStatniSpravyUstredniUredniciStatniField
            End Get
            Set
                Me.organStatniSpravyUstredniUredniciStatniField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property OrganStatniSpravyUstredniOdmenovaniOdvozene As VykazRadekType
            Get
                Return Me.organStatniSpravyUstredniOdmenovaniOdvozeneField
            End Get
            Set
                Me.organStatniSpravyUstredniOdmenovaniOdvozeneField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property OSSJednotliveStatniSprava As VykazRadekType
            Get
                Return Me.oSSJednotliveStatniSpravaField
            End Get
            Set
                Me.oSSJednotliveStatniSpravaField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property OSSJednotliveStatniSpravaZamestnanciPomerPracovni As VykazRadekType
            Get
                ' Like the other ZamestnanciPomerPracovni getters, this returns Nothing until the
                ' setter has run.
                Return Me.oSSJednotliveStatniSpravaZamestnanciPomerPracovniField
            End Get
            Set
                Me.oSSJednotliveStatniSpravaZamestnanciPomerPracovniField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property OSSJednotliveStatniSpravaPrislusniciVojaci As VykazRadekType
            Get
                Return Me.oSSJednotliveStatniSpravaPrislusniciVojaciField
            End Get
            Set
                Me.oSSJednotliveStatniSpravaPrislusniciVojaciField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property OSSJednotliveStatniSpravaUredniciStatni As VykazRadekType
            Get
                ' This row is not pre-created, so the getter returns Nothing until a caller or the
                ' deserializer assigns it.
                Return Me.oSSJednotliveStatniSpravaUredniciStatniField
            End Get
            Set
                Me.oSSJednotliveStatniSpravaUredniciStatniField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property OSSJednotliveStatniSpravaOdmenovaniOdvozene As VykazRadekType
            Get
                Return Me.oSSJednotliveStatniSpravaOdmenovaniOdvozeneField
            End Get
            Set
                Me.oSSJednotliveStatniSpravaOdmenovaniOdvozeneField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property SOBCPO As VykazRadekType
            Get
                Return Me.sOBCPOField
            End Get
            Set
                Me.sOBCPOField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property SOBCPOZamestnanciPomerPracovni As VykazRadekType
            Get
                ' Returns Nothing on a new instance, even though the SOBCPO base row beside it is
                ' pre-created.
                Return Me.sOBCPOZamestnanciPomerPracovniField
            End Get
            Set
                Me.sOBCPOZamestnanciPomerPracovniField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property SOBCPOPrislusniciVojaci As VykazRadekType
            Get
                Return Me.sOBCPOPrislusniciVojaciField
            End Get
            Set
                Me.sOBCPOPrislusniciVojaciField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property SOBCPOUredniciStatni As VykazRadekType
            Get
                ' Returns Nothing on a new instance, even though the SOBCPO base row beside it is
                ' pre-created.
                Return Me.sOBCPOUredniciStatniField
            End Get
            Set
                Me.sOBCPOUredniciStatniField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property SOBCPOOdmenovaniOdvozene As VykazRadekType
            Get
                Return Me.sOBCPOOdmenovaniOdvozeneField
            End Get
            Set
                Me.sOBCPOOdmenovaniOdvozeneField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property OSSOstatni As VykazRadekType
            Get
                Return Me.oSSOstatniField
            End Get
            Set
                Me.oSSOstatniField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property OSSOstatniZamestnanciPomerPracovni As VykazRadekType
            Get
                ' This row is not pre-created, so the getter returns Nothing until the property is
                ' assigned.
                Return Me.oSSOstatniZamestnanciPomerPracovniField
            End Get
            Set
                Me.oSSOstatniZamestnanciPomerPracovniField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property OSSOstatniPrislusniciVojaci As VykazRadekType
            Get
                Return Me.oSSOstatniPrislusniciVojaciField
            End Get
            Set
                Me.oSSOstatniPrislusniciVojaciField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property OSSOstatniUredniciStatni As VykazRadekType
            Get
                ' This row is not pre-created, so the getter returns Nothing until the property is
                ' assigned.
                Return Me.oSSOstatniUredniciStatniField
            End Get
            Set
                Me.oSSOstatniUredniciStatniField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property OSSOstatniOdmenovaniOdvozene As VykazRadekType
            Get
                Return Me.oSSOstatniOdmenovaniOdvozeneField
            End Get
            Set
                Me.oSSOstatniOdmenovaniOdvozeneField = Value
            End Set
        End Property

        '''<remarks/>
        Public Property OrganizacePrispevkoveStatni As VykazRadekType
            Get
                ' Returns the row created in New unless a caller has replaced it, including by
                ' setting it to Nothing.
                Return Me.organizacePrispevkoveStatniField
            End Get
            Set
                ' The setter does no validation, so assigning Nothing replaces the pre-created
                ' row.
                Me.organizacePrispevkoveStatniField = Value
            End Set
        End Property

        ''' <summary>
        ''' The constructor creates the header and 13 of the 21 rows. The ZamestnanciPomerPracovni
        ''' and UredniciStatni rows of all four groups are not created here. Those eight stay
        ''' Nothing until assigned, so accessing their members first raises NullReferenceException,
        ''' and if left unassigned they are omitted from the output. XmlSerializer also runs this
        ''' constructor before reading. As a result, a missing element among the 13 created rows
        ''' leaves an empty row, while a missing element among the other eight leaves Nothing.
        ''' </summary>
        Public Sub New()
            ' The object base constructor runs first. Everything after it only sets this class's
            ' fields.
            MyBase.New()
            ' The header is created before any row, so VykazHlavicka can be filled in directly
            ' after New without a separate assignment.
            Me.vykazHlavickaField = New VykazHlavickaType()
            ' Each line from here to the end assigns one independent field. Reordering them
            ' changes nothing, but leaving one out turns that row into Nothing.
            Me.organStatniSpravyUstredniField = New VykazRadekType()
            Me.organStatniSpravyUstredniOdmenovaniOdvozeneField = New VykazRadekType()
            Me.organStatniSpravyUstredniPrislusniciVojaciField = New VykazRadekType()
            ' The OSSJednotliveStatniSprava group gets the same three pre-created rows as the
            ' OrganStatniSpravyUstredni group: base, OdmenovaniOdvozene and PrislusniciVojaci.
            Me.oSSJednotliveStatniSpravaField = New VykazRadekType()
            Me.oSSJednotliveStatniSpravaOdmenovaniOdvozeneField = New VykazRadekType()
            Me.oSSJednotliveStatniSpravaPrislusniciVojaciField = New VykazRadekType()
            ' The OSSOstatni group follows the same pattern: its base, OdmenovaniOdvozene and
            ' PrislusniciVojaci rows are created.
            Me.oSSOstatniField = New VykazRadekType()
            Me.oSSOstatniOdmenovaniOdvozeneField = New VykazRadekType()
            Me.oSSOstatniPrislusniciVojaciField = New VykazRadekType()
            ' The SOBCPO group is listed with PrislusniciVojaci first, but it ends with the same
            ' three created rows as the other groups.
            Me.sOBCPOPrislusniciVojaciField = New VykazRadekType()
            Me.sOBCPOField = New VykazRadekType()
            Me.sOBCPOOdmenovaniOdvozeneField = New VykazRadekType()
            ' The standalone row is created last. That brings the total to the 13 pre-created rows
            ' plus the header.
            Me.organizacePrispevkoveStatniField = New VykazRadekType()
        End Sub

    End Class
End Namespace
