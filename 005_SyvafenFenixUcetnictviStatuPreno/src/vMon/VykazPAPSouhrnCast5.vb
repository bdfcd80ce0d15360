Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace vMon

    ''' <summary>
    ''' Part 5 columns, one array per column. Property names become element names, and property
    ''' order is the element order on output, so changing either changes the XML produced.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")> _
    Public Class VykazPAPSouhrnCast5

        ''' <summary>
        ''' These private fields are ignored by XmlSerializer. Runtime serialization under the
        ''' Serializable attribute keeps them by field name.
        ''' </summary>
        Private sloupec501Field() As Cast5RadekPlnyTypeRadek

        ''' <summary>
        ''' Each column field starts as Nothing, so a newly created instance writes no column
        ''' elements at all, and only columns whose properties were assigned appear in the output.
        ''' </summary>
        Private sloupec508Field() As Cast5RadekPlnyTypeRadek

        Private sloupec509Field() As Cast5RadekPlnyTypeRadek

        Private sloupec511Field() As Cast5RadekPlnyTypeRadek

        Private sloupec519Field() As Cast5RadekPlnyTypeRadek

        Private sloupec533Field() As Cast5RadekPlnyTypeRadek

        Private sloupec534Field() As Cast5RadekPlnyTypeRadek

        Private sloupec520Field() As Cast5RadekPlnyTypeRadek

        Private sloupec551Field() As Cast5RadekPlnyTypeRadek

        Private sloupec558Field() As Cast5RadekPlnyTypeRadek

        Private sloupec559Field() As Cast5RadekPlnyTypeRadek

        Private sloupec561Field() As Cast5RadekPlnyTypeRadek

        Private sloupec567Field() As Cast5RadekPlnyTypeRadek

        Private sloupec569Field() As Cast5RadekPlnyTypeRadek

        Private sloupec583Field() As Cast5RadekPlnyTypeRadek

        Private sloupec584Field() As Cast5RadekPlnyTypeRadek

        Private sloupec570Field() As Cast5RadekPlnyTypeRadek

        ''' <summary>
        ''' The same rules apply to every column. Nothing omits the Sloupec501 element, an empty
        ''' array writes it with no Radek children, and Nothing entries inside the array are
        ''' skipped.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec501() As Cast5RadekPlnyTypeRadek()
            Get
                ' Returns the stored array itself, so edits to its items through this getter
                ' change the report. Before any assignment it returns Nothing, so test for Nothing
                ' before reading Length or indexing.
                Return Me.sloupec501Field
            End Get
            Set(value As Cast5RadekPlnyTypeRadek())
                ' The setter keeps the caller's array, not a copy, so later edits to it show up in
                ' the serialized report.
                Me.sloupec501Field = value
            End Set
        End Property

        ''' <summary>
        ''' Every column uses the same item name Radek, so the wrapper element name, here
        ''' Sloupec508, is the only thing in the XML that tells which column a row belongs to.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec508() As Cast5RadekPlnyTypeRadek()
            Get
                Return Me.sloupec508Field
            End Get
            Set(value As Cast5RadekPlnyTypeRadek())
                Me.sloupec508Field = value
            End Set
        End Property

        ''' <summary>
        ''' Rows are written in array index order, so sorting or reordering the array changes the
        ''' order of Radek elements under Sloupec509.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec509() As Cast5RadekPlnyTypeRadek()
            Get
                Return Me.sloupec509Field
            End Get
            Set(value As Cast5RadekPlnyTypeRadek())
                Me.sloupec509Field = value
            End Set
        End Property

        ''' <summary>
        ''' When XmlSerializer reads a report back, an absent Sloupec511 element leaves this
        ''' property Nothing, while a present but empty one yields an array of length zero, so code
        ''' reading the result must handle both.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec511() As Cast5RadekPlnyTypeRadek()
            Get
                Return Me.sloupec511Field
            End Get
            Set(value As Cast5RadekPlnyTypeRadek())
                Me.sloupec511Field = value
            End Set
        End Property

        ''' <summary>
        ''' Declared as 519, 533, 534, 520 rather than by number. XmlSerializer writes them in this
        ''' order, so keep it when adding or moving a column.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec519() As Cast5RadekPlnyTypeRadek()
            Get
                Return Me.sloupec519Field
            End Get
            Set(value As Cast5RadekPlnyTypeRadek())
                ' Assigning Nothing here drops the Sloupec519 element from the next serialization.
                ' It does not clear rows the caller still holds in the old array.
                Me.sloupec519Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec533() As Cast5RadekPlnyTypeRadek()
            Get
                Return Me.sloupec533Field
            End Get
            Set(value As Cast5RadekPlnyTypeRadek())
                Me.sloupec533Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec534() As Cast5RadekPlnyTypeRadek()
            Get
                Return Me.sloupec534Field
            End Get
            Set(value As Cast5RadekPlnyTypeRadek())
                Me.sloupec534Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec520() As Cast5RadekPlnyTypeRadek()
            Get
                ' Rows can be added only by replacing the array, since arrays have fixed length.
                ' For example, to append a third row to a two-row column, build a three-item array
                ' and assign it through the setter.
                Return Me.sloupec520Field
            End Get
            Set(value As Cast5RadekPlnyTypeRadek())
                Me.sloupec520Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec551() As Cast5RadekPlnyTypeRadek()
            Get
                ' The same row object may be placed in several column arrays. It is then written
                ' once under each of those columns, because XmlSerializer does not track object
                ' references.
                Return Me.sloupec551Field
            End Get
            Set(value As Cast5RadekPlnyTypeRadek())
                Me.sloupec551Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec558() As Cast5RadekPlnyTypeRadek()
            Get
                Return Me.sloupec558Field
            End Get
            Set(value As Cast5RadekPlnyTypeRadek())
                Me.sloupec558Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec559() As Cast5RadekPlnyTypeRadek()
            Get
                Return Me.sloupec559Field
            End Get
            Set(value As Cast5RadekPlnyTypeRadek())
                Me.sloupec559Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec561() As Cast5RadekPlnyTypeRadek()
            Get
                Return Me.sloupec561Field
            End Get
            Set(value As Cast5RadekPlnyTypeRadek())
                Me.sloupec561Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec567() As Cast5RadekPlnyTypeRadek()
            Get
                ' The array is read when Serialize runs, so rows changed in it after assignment
                ' but before writing are what appears in the XML.
                Return Me.sloupec567Field
            End Get
            Set(value As Cast5RadekPlnyTypeRadek())
                Me.sloupec567Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec569() As Cast5RadekPlnyTypeRadek()
            Get
                Return Me.sloupec569Field
            End Get
            Set(value As Cast5RadekPlnyTypeRadek())
                Me.sloupec569Field = value
            End Set
        End Property

        ''' <summary>
        ''' 583 and 584 come before 570, which is written last. Keep that order.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec583() As Cast5RadekPlnyTypeRadek()
            Get
                Return Me.sloupec583Field
            End Get
            Set(value As Cast5RadekPlnyTypeRadek())
                Me.sloupec583Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec584() As Cast5RadekPlnyTypeRadek()
            Get
                Return Me.sloupec584Field
            End Get
            Set(value As Cast5RadekPlnyTypeRadek())
                Me.sloupec584Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec570() As Cast5RadekPlnyTypeRadek()
            Get
                Return Me.sloupec570Field
            End Get
            Set(value As Cast5RadekPlnyTypeRadek())
                ' Sloupec570 is the last member, so any column property added after it in this
                ' class is written after Sloupec570.
                Me.sloupec570Field = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A row of part 5. The item number is typed to Cast5PolozkaCisloPlnaType, so a part 4 or part
    ''' 6 number object cannot be assigned to it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")> _
    Public Class Cast5RadekPlnyTypeRadek

        ''' <summary>
        ''' Cast5PolozkaCisloPlnaType is a class, so this field starts as Nothing, and a row without
        ''' an assigned item number is written with no PolozkaCislo element.
        ''' </summary>
        Private polozkaCisloField As Cast5PolozkaCisloPlnaType

        Private castkaField As FinancniCastkaType

        ''' <summary>
        ''' No XML attribute is applied, so the element is named PolozkaCislo and, being declared
        ''' first, is written before Castka inside each Radek.
        ''' </summary>
        Public Property PolozkaCislo() As Cast5PolozkaCisloPlnaType
            Get
                Return Me.polozkaCisloField
            End Get
            Set(value As Cast5PolozkaCisloPlnaType)
                ' Keeps the given number object itself, so one number instance shared by several
                ' rows is written once per row.
                Me.polozkaCisloField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as the Castka element after PolozkaCislo. Its inner form is whatever
        ''' FinancniCastkaType defines.
        ''' </summary>
        Public Property Castka() As FinancniCastkaType
            Get
                Return Me.castkaField
            End Get
            Set(value As FinancniCastkaType)
                Me.castkaField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' No members of its own. Its XML content is whatever IdentifikatorType defines, under a named
    ''' type in the report namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")> _
    Public Class Cast5PolozkaCisloPlnaType
        Inherits IdentifikatorType

    End Class
End Namespace
