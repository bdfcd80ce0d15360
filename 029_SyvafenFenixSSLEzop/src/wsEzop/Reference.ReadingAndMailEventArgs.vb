' Hands the outcome of asynchronous calls in the wsEzop namespace to event handlers. Each class
' pairs an object array of returned values with the error, cancellation flag and user state that
' AsyncCompletedEventArgs already keeps. The Friend constructor is the only way to create these
' objects, so only code in the same assembly builds them, and it must put each value in the slot
' its property expects. Every typed property first calls RaiseExceptionIfNecessary and then
' converts one slot to its declared type, so reading any property of a failed or cancelled call
' throws instead of returning data.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsEzop
    
    ''' <summary>
    ''' Event data for EzopGetNewDocuments with two slots: index 0 holds a cResult and index 1 an
    ''' array of cEzopGetNewDocumentsResponseItem. Beyond what the base class keeps, its only state
    ''' is the results array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopGetNewDocumentsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw values exactly as passed to the constructor, read by index in every property below.
        ''' The field keeps the caller's array reference rather than a copy, so any later change the
        ''' builder makes to the array shows through the properties.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' exception, cancelled and userState go straight to AsyncCompletedEventArgs, which exposes
        ''' them as Error, Cancelled and UserState. results is not checked here: a Nothing or short
        ''' array passes construction and only fails when a property indexes past its end or into
        ''' Nothing.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class must hold the error and cancellation state before any property is
            ' read, because every getter asks it whether to throw.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                ' Guard shared by every getter in this namespace. If Error is not Nothing it
                ' throws a TargetInvocationException whose InnerException is that error;
                ' otherwise, if Cancelled is True, it throws InvalidOperationException. Only a
                ' call that finished normally reaches the cast below.
                Me.RaiseExceptionIfNecessary
                ' Index 0 is the first value the builder packed. A slot holding some other type
                ' makes CType throw InvalidCastException, while a Nothing slot simply returns
                ' Nothing.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property vysledek() As cEzopGetNewDocumentsResponseItem()
            Get
                Me.RaiseExceptionIfNecessary
                ' The stored array is returned itself, not a copy, so a handler that edits its
                ' elements changes what later reads of vysledek return. A Nothing slot comes back
                ' as Nothing, which a handler must test for before looping, while an empty array
                ' has a Length of 0.
                Return CType(Me.results(1),cEzopGetNewDocumentsResponseItem())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for EzopConfirmedDocument, which exposes only slot 0. The array may hold more
    ''' elements, but nothing in this class reads them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopConfirmedDocumentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' One element is enough here, because Result is the only reader and it touches only index
        ''' 0.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                ' For example, with cancelled True and error Nothing, reading Result throws
                ' InvalidOperationException even when results(0) holds a valid cResult.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for EzopSetNavDocument with three slots: 0 a cResult, 1 the Integer
    ''' idDokumentResponse and 2 the String uid. With a two-element array, Result and
    ''' idDokumentResponse still work, but uid throws IndexOutOfRangeException.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopSetNavDocumentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Slot order is fixed by the getters below, not checked here: swapping slots 1 and 2 when
        ''' building the array would make idDokumentResponse try to turn the uid text into a number.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property idDokumentResponse() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' The conversion goes through the Visual Basic runtime. A boxed Integer unboxes
                ' directly, a Nothing slot yields 0, a String such as "42" parses to 42, and text
                ' that is not a number throws InvalidCastException. So 0 here cannot be told apart
                ' from a missing value.
                Return CType(Me.results(1),Integer)
            End Get
        End Property
        
        Public ReadOnly Property uid() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' CType to String leaves Nothing as Nothing rather than turning it into an empty
                ' string, so handlers that compare uid must allow for Nothing.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for EzopSetNavDocumentRS. Slots 0 to 2 keep the same layout as
    ''' EzopSetNavDocumentCompletedEventArgs, and slots 3 to 5 add JID, IDSmlouvyRS and
    ''' DatumZverejneniVRS, so reading every property needs an array of at least six elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopSetNavDocumentRSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The length is not checked here. With a four-element array, Result, idDokumentResponse,
        ''' uid and JID all read normally, but IDSmlouvyRS, at index 4, throws
        ''' IndexOutOfRangeException.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property idDokumentResponse() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),Integer)
            End Get
        End Property
        
        Public ReadOnly Property uid() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        Public ReadOnly Property JID() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 3 sits between the text uid at 2 and the number at 4. A Nothing slot gives
                ' Nothing, not an empty string.
                Return CType(Me.results(3),String)
            End Get
        End Property
        
        Public ReadOnly Property IDSmlouvyRS() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Same conversion rules as idDokumentResponse: Nothing becomes 0 and a numeric
                ' string is parsed, so a handler sees 0 both for a real zero and for an absent
                ' value.
                Return CType(Me.results(4),Integer)
            End Get
        End Property
        
        Public ReadOnly Property DatumZverejneniVRS() As Date
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing slot converts to Date.MinValue rather than failing, so an absent value
                ' reads as that minimum date instead of raising an error. A String slot is parsed
                ' by the runtime date conversion, and text it cannot read throws
                ' InvalidCastException.
                Return CType(Me.results(5),Date)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for GetUIDproID with two slots: a cResult at 0 and the String uid at 1. Here uid
    ''' is at index 1, unlike the SetNavDocument classes where it sits at index 2.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetUIDproIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property uid() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Reading index 1 of a one-element array throws IndexOutOfRangeException, even
                ' though Result on the same object succeeds.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for MsgSent. Its only value is an Integer in slot 0, with no cResult, so the
    ''' number is all a handler receives.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class MsgSentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' A single-element array is enough, since Result only reads index 0.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing slot reads as 0 and a numeric string is parsed, so Result is 0
                ' whenever slot 0 is empty.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for SubmitMsg. Its single value is a String in slot 0, and no cResult is carried.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SubmitMsgCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing in slot 0 comes back as Nothing. A boxed number would be turned into its
                ' text form by the runtime conversion rather than rejected.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for EzopCtiHlavniDokumentdleCJ with a cResult at 0 and the Byte array datax at 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopCtiHlavniDokumentdleCJCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property datax() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                ' The byte array is handed out by reference. A handler that changes bytes in place
                ' changes them for every later reader of datax, and a Nothing slot returns Nothing
                ' rather than a zero-length array.
                Return CType(Me.results(1),Byte())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for EzopCtiVecdleCJ with three slots: cResult, then the Strings vec and popis.
    ''' These three slots line up with the first three of EzopCtiEKdleIDCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopCtiVecdleCJCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property vec() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        Public ReadOnly Property popis() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 2 needs a results array of at least three elements; a shorter one throws
                ' IndexOutOfRangeException only here, not in Result or vec.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for EzopCtiObsahSpisudleCJ with a cResult at 0 and the String Cjs at 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopCtiObsahSpisudleCJCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property Cjs() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for EzopCtiObsahSpisudleID. Like the class above it holds a cResult and one
    ''' String, here named IDs; the value is a single String, not an array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopCtiObsahSpisudleIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property IDs() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for EzopCtiEKdleID with five slots: cResult at 0, then four Strings, vec, popis,
    ''' cislo_evid and cislo_jednaci, at 1 to 4. All four read Nothing for an empty slot, and the
    ''' last two need an array of at least four and five elements respectively.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopCtiEKdleIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' With a three-element array this object still builds, and Result, vec and popis work, but
        ''' cislo_evid and cislo_jednaci throw IndexOutOfRangeException.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property vec() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        Public ReadOnly Property popis() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        Public ReadOnly Property cislo_evid() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3),String)
            End Get
        End Property
        
        Public ReadOnly Property cislo_jednaci() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 4 is the last slot this class reads, so it sets the minimum array length
                ' of five for full use.
                Return CType(Me.results(4),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for EzopCtiEKdleID2. Where EzopCtiEKdleIDCompletedEventArgs spreads its values
    ''' over four String slots, this class returns one cEvidKarta object in slot 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopCtiEKdleID2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property ek() As cEvidKarta
            Get
                Me.RaiseExceptionIfNecessary
                ' The object in slot 1 is returned as is, with no copy, so changes a handler makes
                ' to it are seen by any other reader of this event data.
                Return CType(Me.results(1),cEvidKarta)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for EzopCtiEKdleID4. Its ek property has the same name as in
    ''' EzopCtiEKdleID2CompletedEventArgs but the type cEvidKarta4, so a handler written for one
    ''' class cannot be pointed at the other without changing the declared type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopCtiEKdleID4CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property ek() As cEvidKarta4
            Get
                Me.RaiseExceptionIfNecessary
                ' A cEvidKarta in slot 1 would make this cast throw InvalidCastException unless
                ' that type derives from cEvidKarta4; the slot must hold the exact type or a
                ' subtype of it.
                Return CType(Me.results(1),cEvidKarta4)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for EzopCtiStavEKdleID with a cResult at 0 and a cEvidKartaStav at 1, read
    ''' through a property also named ek.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopCtiStavEKdleIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property ek() As cEvidKartaStav
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),cEvidKartaStav)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for EzopCtiObsahSpisudleID2. Slot 1 holds an array of cEvidKarta, unlike the
    ''' String IDs returned by EzopCtiObsahSpisudleIDCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopCtiObsahSpisudleID2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property ObsahSpisu() As cEvidKarta()
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing and an empty array are both possible results of this cast. Only the
                ' array reference is checked at cast time, so an individual element may still be
                ' Nothing.
                Return CType(Me.results(1),cEvidKarta())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for EzopCtiHlavniDokumentdleCJsNazvem with three slots: cResult, the Byte array
    ''' datax and the String nazev. The layout matches EzopCtiDalsiPrilohudleCJCompletedEventArgs,
    ''' so the same handler logic can read both.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopCtiHlavniDokumentdleCJsNazvemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property datax() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),Byte())
            End Get
        End Property
        
        Public ReadOnly Property nazev() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' nazev sits after the bytes at index 2, so an array that carries only the data
                ' and no name throws here but not in datax.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for EzopCtiPocetDalsichPrilohdleCJ with a cResult at 0 and an Integer PocetPriloh
    ''' at 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopCtiPocetDalsichPrilohdleCJCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property PocetPriloh() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing slot gives 0 here, the same value a real count of zero gives, so the
                ' two cannot be told apart from this property alone.
                Return CType(Me.results(1),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for EzopCtiDalsiPrilohudleCJ with three slots: cResult, the Byte array datax and
    ''' the String nazev.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopCtiDalsiPrilohudleCJCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property datax() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),Byte())
            End Get
        End Property
        
        Public ReadOnly Property nazev() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for EzopCtiDalsiPrilohuSNazvemdleCJ. It has the three slots of
    ''' EzopCtiDalsiPrilohudleCJCompletedEventArgs plus a fourth String, nazevdokumentu, so reading
    ''' every property needs four elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopCtiDalsiPrilohuSNazvemdleCJCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property datax() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),Byte())
            End Get
        End Property
        
        Public ReadOnly Property nazev() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        Public ReadOnly Property nazevdokumentu() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 3 is the only slot that sets this class apart from its three-slot
                ' neighbour; with a three-element array everything except this property still
                ' reads.
                Return CType(Me.results(3),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for EzopGetIDdleCJ with a cResult at 0 and two Integers, id_dokument at 1 and
    ''' id_spis at 2.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopGetIDdleCJCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property id_dokument() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Both identifiers use the runtime Integer conversion. For example, with results
                ' set to {r, Nothing, 7}, id_dokument returns 0 and id_spis returns 7.
                Return CType(Me.results(1),Integer)
            End Get
        End Property
        
        Public ReadOnly Property id_spis() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for EzopCtiSeznamSdruzenychAdresaru with a cResult at 0 and an array of
    ''' cSdruzenyAdresar at 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopCtiSeznamSdruzenychAdresaruCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property adresare() As cSdruzenyAdresar()
            Get
                Me.RaiseExceptionIfNecessary
                ' The array is returned by reference; its Length is the number of entries, and 0
                ' is a normal empty answer, distinct from a Nothing slot.
                Return CType(Me.results(1),cSdruzenyAdresar())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for EzopCtiSeznamSdruzenychAdresaruBezObsahu. It has the same shape and types as
    ''' EzopCtiSeznamSdruzenychAdresaruCompletedEventArgs; only the class name differs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopCtiSeznamSdruzenychAdresaruBezObsahuCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property adresare() As cSdruzenyAdresar()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),cSdruzenyAdresar())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for EzopCtiObsahSdruzenehoAdresare. Slot 1 holds a single cSdruzenyAdresar rather
    ''' than an array, so a slot filled with a cSdruzenyAdresar array would throw
    ''' InvalidCastException here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopCtiObsahSdruzenehoAdresareCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property adresar() As cSdruzenyAdresar
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),cSdruzenyAdresar)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for SendMSG. Like MsgSentCompletedEventArgs it carries a single Integer in slot 0
    ''' and no cResult.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SendMSGCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing in slot 0 yields 0.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for TestIn1, carrying only a cResult in slot 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TestIn1CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for TestInOUt1 with a cResult at 0 and an Output1 at 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TestInOUt1CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property out1() As Output1
            Get
                Me.RaiseExceptionIfNecessary
                ' Output1 is cast like every other slot; a handler receives the stored instance
                ' itself.
                Return CType(Me.results(1),Output1)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for GetSezDoslaPocta. Slot 1 is typed only as an Object array, so each element's
    ''' real type is left for the handler to check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSezDoslaPoctaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property SezDokument() As Object()
            Get
                Me.RaiseExceptionIfNecessary
                ' Array covariance lets this cast succeed for any array of a reference type. For
                ' example, a cEvidKarta array stored in slot 1 comes back as Object(), and each
                ' element must be cast back to cEvidKarta before use. An Integer array would throw
                ' InvalidCastException instead.
                Return CType(Me.results(1),Object())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for GetSezDoslaPostaProSU with a cResult at 0 and an array of cEvidKarta4 at 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSezDoslaPostaProSUCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property SezDokument() As cEvidKarta4()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),cEvidKarta4())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for GetSezDoslaPostaProUzivatele. Its layout matches
    ''' GetSezDoslaPostaProSUCompletedEventArgs, but the elements are cEvidKarta instead of
    ''' cEvidKarta4.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSezDoslaPostaProUzivateleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property SezDokument() As cEvidKarta()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),cEvidKarta())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for GetSezPostaFiltr with a cResult at 0 and an array of cEvidKarta at 1, the
    ''' same shape as GetSezDoslaPostaProUzivateleCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSezPostaFiltrCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property SezDokument() As cEvidKarta()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),cEvidKarta())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for GetSezPostaFiltrsOddilemSpisu. Slot 1 holds an array of cEvidKartaOddil, a
    ''' type distinct from the cEvidKarta arrays of the neighbouring filter class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSezPostaFiltrsOddilemSpisuCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        Public ReadOnly Property SezDokument() As cEvidKartaOddil()
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast checks only the array's element type. A cEvidKarta array in this slot
                ' throws InvalidCastException unless cEvidKarta derives from cEvidKartaOddil.
                Return CType(Me.results(1),cEvidKartaOddil())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for EzopOdeslat, whose only value is a String in slot 0 with no cResult, like
    ''' SubmitMsgCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopOdeslatCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing slot comes back as Nothing; as in every class here, a failed or
                ' cancelled call throws before this line runs.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace
