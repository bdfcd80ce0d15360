' Wraps the outcome of asynchronous operations in event-argument classes derived from
' AsyncCompletedEventArgs, one class per operation, so a completion handler gets typed values
' instead of a raw Object array. Each class keeps the array passed to its Friend constructor and
' hands the exception, cancellation flag and user state to the base class. Every property first
' calls RaiseExceptionIfNecessary and then converts the element at a fixed index to its declared
' type. Reads therefore succeed only when the operation neither failed nor was cancelled. Index 0
' always holds a cResult, and every class with more than one property reads an Integer at index 1
' and strings after it.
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
    ''' The class below reads slot 0 as a cResult, slot 1 as an Integer and slots 2 to 22 as
    ''' strings, so its array needs at least 23 elements. DebuggerStepThroughAttribute makes the
    ''' debugger step over these accessors. DesignerCategoryAttribute("code") keeps the designer
    ''' from treating the class as a visual component.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopGetDoslaCti2rozsirenaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw completion values in positional order. Nothing checks its length or
        ''' element types, so every index used by the properties below relies on the creator filling
        ''' the array in exactly this order.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to code in the same assembly. The exception, cancelled and
        ''' userState arguments are not kept here; they become the base class's Error, Cancelled and
        ''' UserState, which RaiseExceptionIfNecessary consults on every read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Visual Basic requires the base constructor call to come first, so Error and
            ' Cancelled are set before any property can run.
            MyBase.New(exception, cancelled, userState)
            ' Only the array reference is stored, not a copy, so later writes into that same array
            ' by its creator show through these properties.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                ' Throws a TargetInvocationException wrapping Error when the operation failed, or
                ' an InvalidOperationException when it was cancelled. Without this call, a handler
                ' could silently read whatever the array holds after a failure.
                Me.RaiseExceptionIfNecessary
                ' CType to cResult is a reference cast. A Nothing element comes back as Nothing,
                ' and an element of any other type raises InvalidCastException.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property idPisemnost() As Integer
            Get
                ' The check runs again on every property read, so reading all 23 properties
                ' repeats it 23 times. That costs little, because it only inspects Error and
                ' Cancelled.
                Me.RaiseExceptionIfNecessary
                ' CType from Object follows Visual Basic conversion rules. A boxed 42 unboxes to
                ' 42, a string "42" is parsed to 42, and a Nothing element yields 0 rather than an
                ' exception, so a returned 0 cannot be told apart from a missing value.
                Return CType(Me.results(1),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property CJ() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' CType from Object to String also uses Visual Basic rules. A String passes
                ' through unchanged, Nothing stays Nothing, and a non-string value such as an
                ' Integer 7 becomes "7". Callers should test for Nothing before using the text.
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Rok() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 3 is returned as text, with no parsing or validation done here.
                Return CType(Me.results(3),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ZeDne() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 4 is also handed back as a String, so any structured content it carries
                ' must be parsed by the caller.
                Return CType(Me.results(4),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Pracovnik() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Slots 5 to 10 are read one after another in the same way; each property depends
                ' only on its own index.
                Return CType(Me.results(5),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Vec() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(6),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Odesilatel() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(7),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Prijobyv() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(8),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Jmobyv() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(9),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Obchjm() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(10),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property RrIc() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Slots 11 through 17 are all strings read identically. Reordering them in the
                ' array would silently swap values between properties, since no name or type check
                ' ties a value to its slot.
                Return CType(Me.results(11),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Cobce() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(12),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Cd() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(13),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Uvp() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(14),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Cor() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(15),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Obec() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(16),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property b_Psc() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(17),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Stav() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 18 is returned as text even though other layouts keep similar data in typed
                ' slots; no conversion beyond String is attempted.
                Return CType(Me.results(18),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ID_DS() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' An index past the end of the array raises IndexOutOfRangeException, but only
                ' after the error and cancellation check has passed.
                Return CType(Me.results(19),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property uidPodnik() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(20),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property externiCJ() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(21),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property JID() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 22 is the highest index this class reads, which is why the array needs 23
                ' elements. A shorter array fails here with IndexOutOfRangeException rather than
                ' returning Nothing.
                Return CType(Me.results(22),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopGetDoslaCti2rozsirenaStavZpracovaniCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This class uses the same positional layout as the preceding class for slots 0 to 22 and
        ''' adds one more string at slot 23, so its array needs 24 elements.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Only code inside the assembly can build this object. The completion error and
        ''' cancellation flag go to the base class and govern every property read below.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the caller's array itself, so this object and its creator share the same
            ' elements.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                ' The error and cancellation check comes before the index lookup here, as in every
                ' class in this file. A failed call therefore throws TargetInvocationException
                ' even when the array is Nothing or too short.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property idPisemnost() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing element at slot 1 converts to 0 under Visual Basic conversion rules
                ' instead of throwing.
                Return CType(Me.results(1),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property CJ() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 2 comes back as text; Nothing stays Nothing.
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Rok() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ZeDne() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(4),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Pracovnik() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(5),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Vec() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(6),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Odesilatel() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(7),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Prijobyv() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(8),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Jmobyv() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(9),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Obchjm() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(10),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property RrIc() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(11),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Cobce() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(12),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Cd() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(13),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Uvp() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(14),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Cor() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(15),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Obec() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(16),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property b_Psc() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(17),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Stav() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 18 holds a String here as well, separate from the slot-23 value added by
                ' this class.
                Return CType(Me.results(18),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ID_DS() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(19),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property uidPodnik() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(20),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property externiCJ() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(21),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property JID() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' JID sits at slot 22 in both this class and the previous one. Handlers written
                ' for one layout therefore read the same positions in the other.
                Return CType(Me.results(22),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property StavZpracovani() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 23 is the only slot this class adds, and it is read as a String like the
                ' others.
                Return CType(Me.results(23),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopGetDoslaCti2rozsirenaStavZpracovaniSDatemZverejneniCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This layout extends the previous class. Slots 0 to 23 are as before, slot 24 is a Date
        ''' and slot 25 is a String, so 26 elements are required.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Receives the positional values together with the completion status. Nothing is validated
        ''' at construction, so a malformed array only shows up when a property is read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 0 is cast to cResult exactly as in the other layouts.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property idPisemnost() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 1 follows the same Integer conversion, so Nothing becomes 0.
                Return CType(Me.results(1),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property CJ() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Rok() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ZeDne() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(4),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Pracovnik() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(5),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Vec() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(6),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Odesilatel() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(7),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Prijobyv() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(8),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Jmobyv() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(9),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Obchjm() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(10),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property RrIc() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(11),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Cobce() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(12),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Cd() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(13),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Uvp() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(14),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Cor() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(15),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Obec() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(16),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property b_Psc() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(17),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Stav() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(18),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ID_DS() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(19),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property uidPodnik() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(20),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property externiCJ() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(21),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property JID() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(22),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property StavZpracovani() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 23 is read the same way as in the previous class.
                Return CType(Me.results(23),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property DatumZverejneni() As Date
            Get
                ' The check still runs before the Date conversion, so a failed call throws before
                ' any conversion is attempted.
                Me.RaiseExceptionIfNecessary
                ' CType from Object to Date follows Visual Basic rules. A boxed Date passes
                ' through, a date string is parsed using the current culture, and a Nothing
                ' element gives the default Date value instead of an exception.
                Return CType(Me.results(24),Date)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property DatumSveseni() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 25 comes back as a String, not a Date like slot 24, so callers must parse
                ' it themselves if they need a date value.
                Return CType(Me.results(25),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopGetDoslaCti3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Only slot 0 is read here, so a one-element array is enough; any extra elements are
        ''' ignored.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' This constructor has the same contract as the classes above: the status goes to the base
        ''' class, and the values are kept by reference.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                ' Result is the only way to get data out of this class, and it throws when the
                ' operation failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                ' A Nothing slot yields a Nothing cResult, which the caller must check before
                ' using it.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopPrevzitCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Like the single-value class above, this class exposes only slot 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                ' If the array is empty, this line raises IndexOutOfRangeException after the
                ' status check passes.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopPrevzitNepravzataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This class uses a single-slot layout: index 0, read as cResult.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                ' The status check precedes the cast, so a cancelled operation throws
                ' InvalidOperationException here.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopOdmitnoutCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Only the cResult at slot 0 is taken from this array.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast succeeds only if slot 0 holds a cResult or Nothing.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopOdmitnoutNeprevzataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This class has the same one-slot layout, with no further properties.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopNastavVyrizujicihoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 is the only position this class reads.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                ' A failed operation never reaches this cast, because the check above throws
                ' first.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopNastavDatumVyrizeniCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This class reads one slot as well, cast to cResult.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopNastavDatumVyrizeniSUPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This class also reads only index 0, so the array length beyond one element does not
        ''' matter.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopNastavDatumSpisovyZnakCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This is a single-slot layout again; the array is shared with its creator rather than
        ''' copied.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopUpdateCisloDokumentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Only slot 0 is used, read as cResult.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Reading Result more than once repeats the status check and returns the same
                ' array element each time.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopZalozDokumentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This class uses a three-slot layout: a cResult at 0, an Integer at 1 and a String at 2.
        ''' The array needs at least three elements.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 0 is read as in every other class in this file.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property idPisemnost() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing at slot 1 becomes 0, so a zero idPisemnost may mean the value was
                ' absent.
                Return CType(Me.results(1),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property cj() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 2 is returned as text, and Nothing stays Nothing. Unlike the larger
                ' layouts, this property is named cj and not CJ.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopUkoncitSmlouvaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This class has a one-slot layout holding only the cResult.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopZalozSmlouvaFinalCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This class uses the same three-slot layout as EzopZalozDokumentCompletedEventArgs:
        ''' cResult, Integer, String.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property idPisemnost() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' As with every Integer slot here, a Nothing element yields 0 rather than an
                ' exception.
                Return CType(Me.results(1),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property cj() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopZalozDokumentvcetneSouvisejicichCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This class has four slots: the three-slot layout plus a String at index 3, so at least
        ''' four elements are needed.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property idPisemnost() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 1 is converted to Integer using Visual Basic rules, so a numeric string
                ' would also be accepted.
                Return CType(Me.results(1),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property cj() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property JID() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' JID is at slot 3 here, not slot 22 as in the larger layouts above, so its
                ' position depends on which class reads it.
                Return CType(Me.results(3),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopZalozDokumentsTypemDokumentuCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This class uses the three-slot layout again: cResult, Integer and String at indexes 0 to
        ''' 2.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property idPisemnost() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' If slot 1 holds a value that cannot convert to Integer, such as non-numeric
                ' text, this line throws InvalidCastException.
                Return CType(Me.results(1),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property cj() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopZalozDokumentVzdysCJCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This class follows the same three-slot layout as the other document-creating classes
        ''' above.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property idPisemnost() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing element gives 0, which a caller cannot distinguish from a real 0.
                Return CType(Me.results(1),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property cj() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopZalozDokumentExterniCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This class reads three slots, indexes 0 to 2, in the same order and with the same types
        ''' as the classes above.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property idPisemnost() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property cj() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 2 is converted with Visual Basic String rules, so a non-string element is
                ' turned into its text form.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopZalozDokumentExterniSTypemDokumentuCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This class has the last three-slot layout in the file; the array must hold at least
        ''' three elements or the cj property fails.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property idPisemnost() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 1 is read as Integer, and a Nothing element yields 0.
                Return CType(Me.results(1),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property cj() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 2 is the highest index this class reads, so a two-element array fails only
                ' when cj is read.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
End Namespace
