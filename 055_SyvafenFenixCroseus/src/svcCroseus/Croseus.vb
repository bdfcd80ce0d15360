' Defines data contracts that DataContractSerializer turns into XML messages and reads back. Every
' class pairs an ExtensionData store with change notification. The store keeps elements that a
' newer schema sends and this code does not know, so they survive a read-then-write round trip.
' Each setter writes its field and raises PropertyChanged only when the new value differs from the
' held one. Classes nest: DokladEidRequest carries an array of DokladEidContent, PrilohaContent
' wraps one Priloha, and PruvodniDokladStavCollection carries an array of PruvodniDokladStav, so a
' whole graph serializes from its root object.
Option Strict On
Option Explicit On

Namespace svcCroseus
''' <summary>
''' Both of its data members are required, so deserializing XML that lacks either element throws a
''' SerializationException rather than leaving the property Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="DokladContentMulti", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>  _
Friend Class DokladContentMulti
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' NonSerialized keeps the extension store out of the field-based runtime serialization that
    ''' SerializableAttribute enables; it is only filled and read through the ExtensionData
    ''' property.
    ''' </summary>
    <System.NonSerializedAttribute()>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    ''' <summary>
    ''' Holds a whole array of identifiers, unlike DatumUhradyContent and DokladEidContent, which
    ''' hold one string each.
    ''' </summary>
    Private EXTERNI_IDENTIFIKATORField() As String
    
    Private DATA_SOURCEField As String
    
    ''' <summary>
    ''' Browsable(false) hides the extension store from property grids; the serializer still reaches
    ''' it through the interface.
    ''' </summary>
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = value
        End Set
    End Property
    
    ''' <summary>
    ''' It has no Order, so it is written before DATA_SOURCE, which has Order 1. Members without an
    ''' Order always precede ordered ones.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Friend Property EXTERNI_IDENTIFIKATOR() As String()
        Get
            Return Me.EXTERNI_IDENTIFIKATORField
        End Get
        Set
            ' Compares array references, so changing an element inside the held array raises no
            ' event; only assigning a different array instance does.
            If (Object.ReferenceEquals(Me.EXTERNI_IDENTIFIKATORField, value) <> true) Then
                Me.EXTERNI_IDENTIFIKATORField = value
                Me.RaisePropertyChanged("EXTERNI_IDENTIFIKATOR")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Order 1 places this element after EXTERNI_IDENTIFIKATOR in the XML, and the reader expects
    ''' that sequence.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=1)>  _
    Friend Property DATA_SOURCE() As String
        Get
            Return Me.DATA_SOURCEField
        End Get
        Set
            If (Object.ReferenceEquals(Me.DATA_SOURCEField, value) <> true) Then
                Me.DATA_SOURCEField = value
                Me.RaisePropertyChanged("DATA_SOURCE")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Builds new event arguments on each call. RaiseEvent does nothing when no handler is
    ''' attached, so the setters can call this freely.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class


''' <summary>
''' Only the payment date is optional here; the identifier and DATA_SOURCE are required. Writing
''' yields EXTERNI_IDENTIFIKATOR, then DATUM_UHRAZENI (Order 1), then DATA_SOURCE (Order 2).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="DatumUhradyContent", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>  _
Friend Class DatumUhradyContent
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    <System.NonSerializedAttribute()>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    Private EXTERNI_IDENTIFIKATORField As String
    
    ''' <summary>
    ''' OptionalField lets field-based runtime deserialization accept data that has no value for
    ''' this field, leaving it Nothing.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private DATUM_UHRAZENIField As System.Nullable(Of Date)
    
    Private DATA_SOURCEField As String
    
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = value
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Friend Property EXTERNI_IDENTIFIKATOR() As String
        Get
            Return Me.EXTERNI_IDENTIFIKATORField
        End Get
        Set
            If (Object.ReferenceEquals(Me.EXTERNI_IDENTIFIKATORField, value) <> true) Then
                Me.EXTERNI_IDENTIFIKATORField = value
                Me.RaisePropertyChanged("EXTERNI_IDENTIFIKATOR")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Not marked required, so an incoming message may omit the date; the property then stays
    ''' Nothing instead of failing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute([Order]:=1)>  _
    Friend Property DATUM_UHRAZENI() As System.Nullable(Of Date)
        Get
            Return Me.DATUM_UHRAZENIField
        End Get
        Set
            ' Nullable Equals compares by value: Nothing against Nothing is equal and raises
            ' nothing. Setting a date when the field is Nothing is unequal and raises the event.
            ' Setting the same date again raises nothing.
            If (Me.DATUM_UHRAZENIField.Equals(value) <> true) Then
                Me.DATUM_UHRAZENIField = value
                Me.RaisePropertyChanged("DATUM_UHRAZENI")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Order 2 makes this the last element, after the optional date.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=2)>  _
    Friend Property DATA_SOURCE() As String
        Get
            Return Me.DATA_SOURCEField
        End Get
        Set
            If (Object.ReferenceEquals(Me.DATA_SOURCEField, value) <> true) Then
                Me.DATA_SOURCEField = value
                Me.RaisePropertyChanged("DATA_SOURCE")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class


''' <summary>
''' Wraps one Priloha together with the DATA_SOURCE string. Both members are required and neither
''' has an Order, so they are written alphabetically: CONTENT, then DATA_SOURCE.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="PrilohaContent", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>  _
Friend Class PrilohaContent
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    <System.NonSerializedAttribute()>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    Private CONTENTField As Priloha
    
    Private DATA_SOURCEField As String
    
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The nested Priloha is serialized in place as a child element. Replacing it with another
    ''' instance raises the event, but editing the held Priloha raises events only on that object.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Friend Property CONTENT() As Priloha
        Get
            Return Me.CONTENTField
        End Get
        Set
            If (Object.ReferenceEquals(Me.CONTENTField, value) <> true) Then
                Me.CONTENTField = value
                Me.RaisePropertyChanged("CONTENT")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Shares the required DATA_SOURCE pattern of the other wrapper classes. A null string is still
    ''' written as a nil element, because a required member is always emitted.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Friend Property DATA_SOURCE() As String
        Get
            Return Me.DATA_SOURCEField
        End Get
        Set
            If (Object.ReferenceEquals(Me.DATA_SOURCEField, value) <> true) Then
                Me.DATA_SOURCEField = value
                Me.RaisePropertyChanged("DATA_SOURCE")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class


''' <summary>
''' Members without an Order come first, in alphabetical order: DOKLAD_EID, DOKLAD_ID, NAZEV, POPIS.
''' DATA (Order 4) and TYP_EID (Order 5) follow, so reordering attributes changes the expected XML
''' sequence.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="Priloha", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>  _
Friend Class Priloha
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    <System.NonSerializedAttribute()>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    Private DOKLAD_EIDField As String
    
    ''' <summary>
    ''' Nullable together with OptionalField lets DOKLAD_ID be absent both in the XML contract and
    ''' in field-based runtime data.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private DOKLAD_IDField As System.Nullable(Of Integer)
    
    Private NAZEVField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private POPISField As String
    
    Private DATAField() As Byte
    
    Private TYP_EIDField As String
    
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = value
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Friend Property DOKLAD_EID() As String
        Get
            Return Me.DOKLAD_EIDField
        End Get
        Set
            If (Object.ReferenceEquals(Me.DOKLAD_EIDField, value) <> true) Then
                Me.DOKLAD_EIDField = value
                Me.RaisePropertyChanged("DOKLAD_EID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Not required, so a message may carry only DOKLAD_EID and no numeric identifier; the value
    ''' then reads back as Nothing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Friend Property DOKLAD_ID() As System.Nullable(Of Integer)
        Get
            Return Me.DOKLAD_IDField
        End Get
        Set
            If (Me.DOKLAD_IDField.Equals(value) <> true) Then
                Me.DOKLAD_IDField = value
                Me.RaisePropertyChanged("DOKLAD_ID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Required, so a message without this element fails to deserialize.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Friend Property NAZEV() As String
        Get
            Return Me.NAZEVField
        End Get
        Set
            If (Object.ReferenceEquals(Me.NAZEVField, value) <> true) Then
                Me.NAZEVField = value
                Me.RaisePropertyChanged("NAZEV")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The only optional string in this class; when it is absent it stays Nothing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Friend Property POPIS() As String
        Get
            Return Me.POPISField
        End Get
        Set
            If (Object.ReferenceEquals(Me.POPISField, value) <> true) Then
                Me.POPISField = value
                Me.RaisePropertyChanged("POPIS")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' DataContractSerializer writes a Byte array as one base64 text element, so the XML is about
    ''' four thirds the size of the raw bytes.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, [Order]:=4)>  _
    Friend Property DATA() As Byte()
        Get
            Return Me.DATAField
        End Get
        Set
            ' Compares the array reference only. Filling the existing buffer in place raises no
            ' event; assign a new array to signal a change.
            If (Object.ReferenceEquals(Me.DATAField, value) <> true) Then
                Me.DATAField = value
                Me.RaisePropertyChanged("DATA")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Order 5 makes this the final element, after DATA.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, [Order]:=5)>  _
    Friend Property TYP_EID() As String
        Get
            Return Me.TYP_EIDField
        End Get
        Set
            If (Object.ReferenceEquals(Me.TYP_EIDField, value) <> true) Then
                Me.TYP_EIDField = value
                Me.RaisePropertyChanged("TYP_EID")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class


''' <summary>
''' Batches several DokladEidContent entries under one DATA_SOURCE. Contents is written before
''' DATA_SOURCE because ordinal comparison puts "C" before "D".
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="DokladEidRequest", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>  _
Friend Class DokladEidRequest
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    <System.NonSerializedAttribute()>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    Private ContentsField() As DokladEidContent
    
    Private DATA_SOURCEField As String
    
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The array is required as an element. An empty array is valid and is written as an empty
    ''' element, while Nothing is written as a nil element.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Friend Property Contents() As DokladEidContent()
        Get
            Return Me.ContentsField
        End Get
        Set
            If (Object.ReferenceEquals(Me.ContentsField, value) <> true) Then
                Me.ContentsField = value
                Me.RaisePropertyChanged("Contents")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Friend Property DATA_SOURCE() As String
        Get
            Return Me.DATA_SOURCEField
        End Get
        Set
            If (Object.ReferenceEquals(Me.DATA_SOURCEField, value) <> true) Then
                Me.DATA_SOURCEField = value
                Me.RaisePropertyChanged("DATA_SOURCE")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class


''' <summary>
''' Pairs a numeric DOKLAD_ID with a string identifier; both must be present when reading.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="DokladEidContent", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>  _
Friend Class DokladEidContent
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    <System.NonSerializedAttribute()>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    Private DOKLAD_IDField As Integer
    
    Private EXTERNI_IDENTIFIKATORField As String
    
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = value
        End Set
    End Property
    
    ''' <summary>
    ''' A plain Integer, not nullable, so a new instance reports 0 until it is set. Because the
    ''' member is required, an incoming message cannot omit it.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Friend Property DOKLAD_ID() As Integer
        Get
            Return Me.DOKLAD_IDField
        End Get
        Set
            ' Integer Equals compares values. Assigning 0 to a fresh instance raises no event,
            ' since the field already holds 0.
            If (Me.DOKLAD_IDField.Equals(value) <> true) Then
                Me.DOKLAD_IDField = value
                Me.RaisePropertyChanged("DOKLAD_ID")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Friend Property EXTERNI_IDENTIFIKATOR() As String
        Get
            Return Me.EXTERNI_IDENTIFIKATORField
        End Get
        Set
            If (Object.ReferenceEquals(Me.EXTERNI_IDENTIFIKATORField, value) <> true) Then
                Me.EXTERNI_IDENTIFIKATORField = value
                Me.RaisePropertyChanged("EXTERNI_IDENTIFIKATOR")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class


''' <summary>
''' Holds only the Stavy array plus the extension store, with no DATA_SOURCE member, unlike the
''' request wrappers above.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="PruvodniDokladStavCollection", [Namespace]:="http://schemas.dynatech.cz/CROSEUS/v1.4")>  _
Friend Class PruvodniDokladStavCollection
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    <System.NonSerializedAttribute()>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    Private StavyField() As PruvodniDokladStav
    
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Required, so a reply without a Stavy element throws during deserialization. Each array item
    ''' is deserialized as a PruvodniDokladStav element.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Friend Property Stavy() As PruvodniDokladStav()
        Get
            Return Me.StavyField
        End Get
        Set
            If (Object.ReferenceEquals(Me.StavyField, value) <> true) Then
                Me.StavyField = value
                Me.RaisePropertyChanged("Stavy")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' PropertyChanged is raised on the calling thread, so handlers that update UI must marshal the
    ''' change themselves if the object is changed off the UI thread.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

End Namespace
