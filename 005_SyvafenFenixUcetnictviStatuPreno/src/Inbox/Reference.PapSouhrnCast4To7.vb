' Maps one XML section onto plain objects for System.Xml.Serialization.XmlSerializer. The Vykaz
' container classes each hold one array per column, and each array holds row objects that pair a
' PolozkaCislo item code with a Castka amount. When reading, the serializer builds a row object
' for every Radek element inside a column's wrapper element and assigns the finished array through
' the property setter. When writing, it walks the same properties in the order they are declared.
' No member holds logic, validation or shared state, so every rule on codes, amounts or totals
' must be enforced by callers or by schema validation.
Namespace Inbox
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
    Partial Public Class Cast4RadekPlnyTypeRadek
        
        ''' <summary>
        ''' Row type for part 4. The XML element names come from the property names, so renaming
        ''' PolozkaCislo or Castka changes the XML this class reads and writes. The field has no
        ''' initializer and keeps the type's default value when the element is absent from the
        ''' input.
        ''' </summary>
        Private polozkaCisloField As Cast4PolozkaCisloPlnaType
        
        ''' <summary>
        ''' Holds the row's amount. Nothing here checks that an amount was supplied, so a row
        ''' created in code keeps the type's default until Castka is set.
        ''' </summary>
        Private castkaField As FinancniCastkaType
        
        '''<remarks/>
        Public Property PolozkaCislo() As Cast4PolozkaCisloPlnaType
            Get
                ' Returns the stored value as it is, with no check. XmlSerializer calls this
                ' getter when it writes the row.
                Return Me.polozkaCisloField
            End Get
            Set
                ' XmlSerializer only handles public properties that have both a getter and a
                ' setter, so removing this setter would silently drop PolozkaCislo from the XML.
                Me.polozkaCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Castka() As FinancniCastkaType
            Get
                ' Properties are written in declaration order, so Castka follows PolozkaCislo in
                ' the output. Moving this property above PolozkaCislo would swap the element
                ' order.
                Return Me.castkaField
            End Get
            Set
                ' Called by the deserializer once the Castka element is parsed. Nothing here
                ' checks the range or sign of the value.
                Me.castkaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
    Partial Public Class VykazPAPSouhrnCast5
        
        ''' <summary>
        ''' Column arrays for part 5: 17 fields, each backing one Sloupec property. Each property is
        ''' written as a wrapper element named after the property, with one Radek child per row. All
        ''' fields start as Nothing, so a new instance writes no column elements, and only columns
        ''' that were given an array appear in the output.
        ''' </summary>
        Private sloupec501Field() As Cast5RadekPlnyTypeRadek
        
        Private sloupec508Field() As Cast5RadekPlnyTypeRadek
        
        Private sloupec509Field() As Cast5RadekPlnyTypeRadek
        
        Private sloupec511Field() As Cast5RadekPlnyTypeRadek
        
        Private sloupec519Field() As Cast5RadekPlnyTypeRadek
        
        Private sloupec533Field() As Cast5RadekPlnyTypeRadek
        
        Private sloupec534Field() As Cast5RadekPlnyTypeRadek
        
        ''' <summary>
        ''' Declared after 533 and 534 rather than in numeric position. XmlSerializer writes
        ''' wrappers in property declaration order, so moving Sloupec520 next to Sloupec519 would
        ''' change the element sequence in the document.
        ''' </summary>
        Private sloupec520Field() As Cast5RadekPlnyTypeRadek
        
        Private sloupec551Field() As Cast5RadekPlnyTypeRadek
        
        Private sloupec558Field() As Cast5RadekPlnyTypeRadek
        
        Private sloupec559Field() As Cast5RadekPlnyTypeRadek
        
        Private sloupec561Field() As Cast5RadekPlnyTypeRadek
        
        Private sloupec567Field() As Cast5RadekPlnyTypeRadek
        
        Private sloupec569Field() As Cast5RadekPlnyTypeRadek
        
        Private sloupec583Field() As Cast5RadekPlnyTypeRadek
        
        Private sloupec584Field() As Cast5RadekPlnyTypeRadek
        
        ''' <summary>
        ''' 570 likewise follows 583 and 584, and the same caution about order applies to this last
        ''' column.
        ''' </summary>
        Private sloupec570Field() As Cast5RadekPlnyTypeRadek
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec501() As Cast5RadekPlnyTypeRadek()
            Get
                ' Returns Nothing when the input had no Sloupec501 wrapper. Returns an empty array
                ' when the wrapper was present but had no Radek children. Callers must therefore
                ' test for Nothing before looping or reading Length.
                Return Me.sloupec501Field
            End Get
            Set
                ' IsNullable:=false on the item attribute means Nothing entries in the array are
                ' skipped on output rather than written as nil elements. For example, an array of
                ' three rows whose middle slot is Nothing writes two Radek elements and reads back
                ' as an array of length 2, so index positions are not preserved.
                Me.sloupec501Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec508() As Cast5RadekPlnyTypeRadek()
            Get
                ' The array is returned by reference. Writing into an element of the returned
                ' array changes this object's data without going through the setter.
                Return Me.sloupec508Field
            End Get
            Set
                ' Assignment replaces the whole array. Adding one row means building a new, longer
                ' array and assigning it here.
                Me.sloupec508Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec509() As Cast5RadekPlnyTypeRadek()
            Get
                Return Me.sloupec509Field
            End Get
            Set
                Me.sloupec509Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec511() As Cast5RadekPlnyTypeRadek()
            Get
                ' Every column uses the same item name, Radek, and a row has no member naming its
                ' column. The column a row belongs to is known only from the wrapper element that
                ' contains it.
                Return Me.sloupec511Field
            End Get
            Set
                Me.sloupec511Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec519() As Cast5RadekPlnyTypeRadek()
            Get
                ' Rows in a column keep the array's order, which is also the order they were read
                ' from the input.
                Return Me.sloupec519Field
            End Get
            Set
                Me.sloupec519Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec533() As Cast5RadekPlnyTypeRadek()
            Get
                Return Me.sloupec533Field
            End Get
            Set
                ' Nothing prevents one array instance from being assigned to two columns. If that
                ' happens, both wrappers are written with identical rows, and a change through one
                ' property shows in the other.
                Me.sloupec533Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec534() As Cast5RadekPlnyTypeRadek()
            Get
                Return Me.sloupec534Field
            End Get
            Set
                Me.sloupec534Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec520() As Cast5RadekPlnyTypeRadek()
            Get
                Return Me.sloupec520Field
            End Get
            Set
                Me.sloupec520Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec551() As Cast5RadekPlnyTypeRadek()
            Get
                Return Me.sloupec551Field
            End Get
            Set
                Me.sloupec551Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec558() As Cast5RadekPlnyTypeRadek()
            Get
                ' Nothing ties a row's PolozkaCislo to the column that stores it. Any combination
                ' the types accept is written as given.
                Return Me.sloupec558Field
            End Get
            Set
                Me.sloupec558Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec559() As Cast5RadekPlnyTypeRadek()
            Get
                Return Me.sloupec559Field
            End Get
            Set
                Me.sloupec559Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec561() As Cast5RadekPlnyTypeRadek()
            Get
                Return Me.sloupec561Field
            End Get
            Set
                Me.sloupec561Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec567() As Cast5RadekPlnyTypeRadek()
            Get
                Return Me.sloupec567Field
            End Get
            Set
                Me.sloupec567Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec569() As Cast5RadekPlnyTypeRadek()
            Get
                Return Me.sloupec569Field
            End Get
            Set
                Me.sloupec569Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec583() As Cast5RadekPlnyTypeRadek()
            Get
                Return Me.sloupec583Field
            End Get
            Set
                Me.sloupec583Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec584() As Cast5RadekPlnyTypeRadek()
            Get
                Return Me.sloupec584Field
            End Get
            Set
                Me.sloupec584Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec570() As Cast5RadekPlnyTypeRadek()
            Get
                ' This is the last property of the class, so Sloupec570 is the last child written
                ' for part 5. A column added after it would be emitted after Sloupec570.
                Return Me.sloupec570Field
            End Get
            Set
                Me.sloupec570Field = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
    Partial Public Class Cast5RadekPlnyTypeRadek
        
        ''' <summary>
        ''' Row type for part 5 columns. It mirrors the part 4 row but types PolozkaCislo as
        ''' Cast5PolozkaCisloPlnaType. The Sloupec arrays of part 5 are typed to this class, so a
        ''' part 4 row cannot be stored in them.
        ''' </summary>
        Private polozkaCisloField As Cast5PolozkaCisloPlnaType
        
        ''' <summary>
        ''' Uses the same amount type as every other row class in the file, so code that reads
        ''' amounts can treat rows from parts 4 to 7 alike.
        ''' </summary>
        Private castkaField As FinancniCastkaType
        
        '''<remarks/>
        Public Property PolozkaCislo() As Cast5PolozkaCisloPlnaType
            Get
                ' Read when the row is written inside a Radek element. The element is named
                ' PolozkaCislo and is placed in the namespace given by the class's XmlType
                ' attribute.
                Return Me.polozkaCisloField
            End Get
            Set
                ' The class relies on the implicit parameterless constructor, which XmlSerializer
                ' needs in order to create rows. Adding a constructor with parameters would also
                ' require declaring a parameterless one.
                Me.polozkaCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Castka() As FinancniCastkaType
            Get
                Return Me.castkaField
            End Get
            Set
                ' Because the class is marked Serializable, runtime serialization records private
                ' field names. Renaming castkaField would stop data saved under the old name from
                ' loading.
                Me.castkaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
    Partial Public Class VykazPAPSouhrnCast6
        
        ''' <summary>
        ''' Column arrays for part 6: 21 fields with the same wrapper-and-Radek layout as part 5.
        ''' The arrays are typed to hold Cast6RadekPlnyTypeRadek rows only.
        ''' </summary>
        Private sloupec601Field() As Cast6RadekPlnyTypeRadek
        
        Private sloupec606Field() As Cast6RadekPlnyTypeRadek
        
        Private sloupec608Field() As Cast6RadekPlnyTypeRadek
        
        Private sloupec609Field() As Cast6RadekPlnyTypeRadek
        
        Private sloupec613Field() As Cast6RadekPlnyTypeRadek
        
        Private sloupec614Field() As Cast6RadekPlnyTypeRadek
        
        Private sloupec619Field() As Cast6RadekPlnyTypeRadek
        
        ''' <summary>
        ''' 633 is declared before 620, the same placement as 533 before 520 in part 5. Output
        ''' follows this declaration order.
        ''' </summary>
        Private sloupec633Field() As Cast6RadekPlnyTypeRadek
        
        Private sloupec620Field() As Cast6RadekPlnyTypeRadek
        
        Private sloupec651Field() As Cast6RadekPlnyTypeRadek
        
        Private sloupec656Field() As Cast6RadekPlnyTypeRadek
        
        Private sloupec658Field() As Cast6RadekPlnyTypeRadek
        
        Private sloupec659Field() As Cast6RadekPlnyTypeRadek
        
        Private sloupec663Field() As Cast6RadekPlnyTypeRadek
        
        Private sloupec664Field() As Cast6RadekPlnyTypeRadek
        
        Private sloupec665Field() As Cast6RadekPlnyTypeRadek
        
        Private sloupec666Field() As Cast6RadekPlnyTypeRadek
        
        Private sloupec667Field() As Cast6RadekPlnyTypeRadek
        
        Private sloupec669Field() As Cast6RadekPlnyTypeRadek
        
        ''' <summary>
        ''' 683 precedes 670, and 670 stays last, so Sloupec670 is the final wrapper written for
        ''' part 6.
        ''' </summary>
        Private sloupec683Field() As Cast6RadekPlnyTypeRadek
        
        Private sloupec670Field() As Cast6RadekPlnyTypeRadek
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec601() As Cast6RadekPlnyTypeRadek()
            Get
                ' As in part 5, this returns Nothing, an empty array or the parsed rows. A column
                ' element in an XML namespace other than the class's does not bind, which leaves
                ' this property Nothing.
                Return Me.sloupec601Field
            End Get
            Set
                Me.sloupec601Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec606() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec606Field
            End Get
            Set
                Me.sloupec606Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec608() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec608Field
            End Get
            Set
                Me.sloupec608Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec609() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec609Field
            End Get
            Set
                Me.sloupec609Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec613() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec613Field
            End Get
            Set
                Me.sloupec613Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec614() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec614Field
            End Get
            Set
                Me.sloupec614Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec619() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec619Field
            End Get
            Set
                ' Setters here are plain stores that notify nothing. Anything a caller computed
                ' from the old array must be recomputed after a column is replaced.
                Me.sloupec619Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec633() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec633Field
            End Get
            Set
                Me.sloupec633Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec620() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec620Field
            End Get
            Set
                Me.sloupec620Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec651() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec651Field
            End Get
            Set
                Me.sloupec651Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec656() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec656Field
            End Get
            Set
                Me.sloupec656Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec658() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec658Field
            End Get
            Set
                Me.sloupec658Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec659() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec659Field
            End Get
            Set
                Me.sloupec659Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec663() As Cast6RadekPlnyTypeRadek()
            Get
                ' Each column is a separate array, so the same row appearing under several columns
                ' must be placed in each array.
                Return Me.sloupec663Field
            End Get
            Set
                Me.sloupec663Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec664() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec664Field
            End Get
            Set
                Me.sloupec664Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec665() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec665Field
            End Get
            Set
                Me.sloupec665Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec666() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec666Field
            End Get
            Set
                Me.sloupec666Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec667() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec667Field
            End Get
            Set
                Me.sloupec667Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec669() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec669Field
            End Get
            Set
                Me.sloupec669Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec683() As Cast6RadekPlnyTypeRadek()
            Get
                Return Me.sloupec683Field
            End Get
            Set
                Me.sloupec683Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec670() As Cast6RadekPlnyTypeRadek()
            Get
                ' This is the final column of part 6. A two-row array here writes one Sloupec670
                ' wrapper with two Radek children, and each child holds PolozkaCislo followed by
                ' Castka.
                Return Me.sloupec670Field
            End Get
            Set
                Me.sloupec670Field = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
    Partial Public Class Cast6RadekPlnyTypeRadek
        
        ''' <summary>
        ''' Row type for part 6 columns. Apart from the item-code type, it has the same two members
        ''' and attributes as the other row classes, but a member added here is not added to them.
        ''' </summary>
        Private polozkaCisloField As Cast6PolozkaCisloPlnaType
        
        Private castkaField As FinancniCastkaType
        
        '''<remarks/>
        Public Property PolozkaCislo() As Cast6PolozkaCisloPlnaType
            Get
                Return Me.polozkaCisloField
            End Get
            Set
                ' Called once per parsed PolozkaCislo element. If that element appears twice in
                ' one Radek, the later value overwrites the earlier one.
                Me.polozkaCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Castka() As FinancniCastkaType
            Get
                ' The serializer reads this value when writing the row. Whatever the type's
                ' default is gets written if Castka was never set.
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
    Partial Public Class VykazPAPSouhrnCast7
        
        ''' <summary>
        ''' Column arrays for part 7: 16 fields. Here too 733 comes before 720 and 783 before 770,
        ''' so the output order follows declaration, not numbering.
        ''' </summary>
        Private sloupec701Field() As Cast7RadekPlnyTypeRadek
        
        Private sloupec708Field() As Cast7RadekPlnyTypeRadek
        
        Private sloupec709Field() As Cast7RadekPlnyTypeRadek
        
        Private sloupec714Field() As Cast7RadekPlnyTypeRadek
        
        Private sloupec715Field() As Cast7RadekPlnyTypeRadek
        
        Private sloupec719Field() As Cast7RadekPlnyTypeRadek
        
        Private sloupec733Field() As Cast7RadekPlnyTypeRadek
        
        Private sloupec720Field() As Cast7RadekPlnyTypeRadek
        
        Private sloupec751Field() As Cast7RadekPlnyTypeRadek
        
        Private sloupec758Field() As Cast7RadekPlnyTypeRadek
        
        Private sloupec759Field() As Cast7RadekPlnyTypeRadek
        
        Private sloupec764Field() As Cast7RadekPlnyTypeRadek
        
        Private sloupec765Field() As Cast7RadekPlnyTypeRadek
        
        Private sloupec769Field() As Cast7RadekPlnyTypeRadek
        
        Private sloupec783Field() As Cast7RadekPlnyTypeRadek
        
        Private sloupec770Field() As Cast7RadekPlnyTypeRadek
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec701() As Cast7RadekPlnyTypeRadek()
            Get
                ' When reading, each Radek element under the Sloupec701 wrapper becomes one
                ' Cast7RadekPlnyTypeRadek. A Radek with no children still produces a row object,
                ' with PolozkaCislo and Castka left at their defaults.
                Return Me.sloupec701Field
            End Get
            Set
                Me.sloupec701Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec708() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec708Field
            End Get
            Set
                Me.sloupec708Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec709() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec709Field
            End Get
            Set
                Me.sloupec709Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec714() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec714Field
            End Get
            Set
                Me.sloupec714Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec715() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec715Field
            End Get
            Set
                ' Changing the element type of this array to another part's row class would change
                ' the XML type expected for Radek here, and rows written from the old type would
                ' no longer match.
                Me.sloupec715Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec719() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec719Field
            End Get
            Set
                Me.sloupec719Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec733() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec733Field
            End Get
            Set
                Me.sloupec733Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec720() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec720Field
            End Get
            Set
                Me.sloupec720Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec751() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec751Field
            End Get
            Set
                Me.sloupec751Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec758() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec758Field
            End Get
            Set
                Me.sloupec758Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec759() As Cast7RadekPlnyTypeRadek()
            Get
                ' Both accessors are marked DebuggerStepThrough through the class attribute, so
                ' stepping into a property access in the debugger passes over this getter.
                Return Me.sloupec759Field
            End Get
            Set
                Me.sloupec759Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec764() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec764Field
            End Get
            Set
                Me.sloupec764Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec765() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec765Field
            End Get
            Set
                Me.sloupec765Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec769() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec769Field
            End Get
            Set
                Me.sloupec769Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec783() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec783Field
            End Get
            Set
                Me.sloupec783Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Sloupec770() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec770Field
            End Get
            Set
                ' This is the last column of part 7 and the last array property in the file.
                Me.sloupec770Field = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
    Partial Public Class Cast7RadekPlnyTypeRadek
        
        ''' <summary>
        ''' Row type for part 7 columns. Its PolozkaCislo is typed as Cast7PolozkaCisloPlnaType,
        ''' which keeps these rows apart from the other parts' rows in the typed Sloupec arrays.
        ''' </summary>
        Private polozkaCisloField As Cast7PolozkaCisloPlnaType
        
        Private castkaField As FinancniCastkaType
        
        '''<remarks/>
        Public Property PolozkaCislo() As Cast7PolozkaCisloPlnaType
            Get
                Return Me.polozkaCisloField
            End Get
            Set
                ' No check is made here, so any value the item-code type allows is accepted and
                ' written back unchanged.
                Me.polozkaCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Castka() As FinancniCastkaType
            Get
                ' Returns the amount exactly as stored. No rounding or formatting happens in this
                ' class.
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
    End Class
    
End Namespace
