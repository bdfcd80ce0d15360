Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace vMon

    ''' <summary>
    ''' Part 7 columns, one array per column of Cast7RadekPlnyTypeRadek. The element names come from
    ''' the property names, and elements are written in the order the properties are declared.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")> _
    Public Class VykazPAPSouhrnCast7

        ''' <summary>
        ''' Not used by XmlSerializer, but Serializable runtime serialization stores these fields
        ''' under their names.
        ''' </summary>
        Private sloupec701Field() As Cast7RadekPlnyTypeRadek

        ''' <summary>
        ''' All column fields start as Nothing, and each one that stays Nothing is left out of the
        ''' XML. So a report with no part 7 data serializes as an element without column children.
        ''' </summary>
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

        ''' <summary>
        ''' Nothing omits the Sloupec701 element, an empty array writes it with no Radek children,
        ''' and Nothing entries inside the array are skipped.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec701() As Cast7RadekPlnyTypeRadek()
            Get
                ' Hands back the stored array, not a copy, so changing an item through the result
                ' changes what will be serialized. Before the setter is called this returns
                ' Nothing.
                Return Me.sloupec701Field
            End Get
            Set(value As Cast7RadekPlnyTypeRadek())
                ' The caller's array is stored as is, not copied.
                Me.sloupec701Field = value
            End Set
        End Property

        ''' <summary>
        ''' The wrapper name Sloupec708 comes from the property, and each row inside it is written
        ''' as a Radek element in array index order.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec708() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec708Field
            End Get
            Set(value As Cast7RadekPlnyTypeRadek())
                Me.sloupec708Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec709() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec709Field
            End Get
            Set(value As Cast7RadekPlnyTypeRadek())
                Me.sloupec709Field = value
            End Set
        End Property

        ''' <summary>
        ''' Part 7 declares 714 and 715 here, which the part 5 class does not, so the two parts do
        ''' not share one column list.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec714() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec714Field
            End Get
            Set(value As Cast7RadekPlnyTypeRadek())
                Me.sloupec714Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec715() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec715Field
            End Get
            Set(value As Cast7RadekPlnyTypeRadek())
                Me.sloupec715Field = value
            End Set
        End Property

        ''' <summary>
        ''' Declared as 719, 733, 720, not by number. The serializer follows this order, so keep it.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec719() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec719Field
            End Get
            Set(value As Cast7RadekPlnyTypeRadek())
                ' Arrays have fixed length, so to add a row to column 719, build a new array one
                ' item longer, for example three items instead of two, and assign it here.
                Me.sloupec719Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec733() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec733Field
            End Get
            Set(value As Cast7RadekPlnyTypeRadek())
                ' Assigning Nothing removes Sloupec733 from the next output but leaves the old
                ' array and its rows untouched for anyone still holding it.
                Me.sloupec733Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec720() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec720Field
            End Get
            Set(value As Cast7RadekPlnyTypeRadek())
                Me.sloupec720Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec751() As Cast7RadekPlnyTypeRadek()
            Get
                ' When read back by XmlSerializer, a missing Sloupec751 element leaves this
                ' Nothing and an empty one gives a zero-length array.
                Return Me.sloupec751Field
            End Get
            Set(value As Cast7RadekPlnyTypeRadek())
                Me.sloupec751Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec758() As Cast7RadekPlnyTypeRadek()
            Get
                ' The array is read when serialization runs, so rows changed in it after
                ' assignment but before writing appear in the XML.
                Return Me.sloupec758Field
            End Get
            Set(value As Cast7RadekPlnyTypeRadek())
                Me.sloupec758Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec759() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec759Field
            End Get
            Set(value As Cast7RadekPlnyTypeRadek())
                Me.sloupec759Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec764() As Cast7RadekPlnyTypeRadek()
            Get
                ' Also absent from part 5. Columns 764 and 765 sit between 759 and 769 in the
                ' output.
                Return Me.sloupec764Field
            End Get
            Set(value As Cast7RadekPlnyTypeRadek())
                Me.sloupec764Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec765() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec765Field
            End Get
            Set(value As Cast7RadekPlnyTypeRadek())
                Me.sloupec765Field = value
            End Set
        End Property

        ''' <summary>
        ''' 769 and 783 come before 770. Do not move 770 up when adding a column.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec769() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec769Field
            End Get
            Set(value As Cast7RadekPlnyTypeRadek())
                Me.sloupec769Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec783() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec783Field
            End Get
            Set(value As Cast7RadekPlnyTypeRadek())
                ' Assigning the same array to two columns writes its rows under both, since
                ' nothing here copies or checks the arrays.
                Me.sloupec783Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)> _
        Public Property Sloupec770() As Cast7RadekPlnyTypeRadek()
            Get
                Return Me.sloupec770Field
            End Get
            Set(value As Cast7RadekPlnyTypeRadek())
                ' 770 is the last column, so a property added after it in the class would be
                ' written after Sloupec770.
                Me.sloupec770Field = value
            End Set
        End Property
    End Class

End Namespace
