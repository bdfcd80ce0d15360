' Defines the completion arguments raised when each asynchronous SOAP web method call in the
' wsEzop namespace finishes, with one class per method. Each class derives from
' AsyncCompletedEventArgs. Its Friend constructor hands the error, cancel flag and user state to
' the base class and keeps the raw result array. Its read-only properties unpack that array by
' fixed index. Every property first calls RaiseExceptionIfNecessary, so no value can be read from
' a call that failed or was cancelled. Index 0 always holds a cResult, and any further outputs
' follow at indexes 1 to 3, converted to their declared types with CType.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsEzop
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these members rather than into them.
    ''' DesignerCategory("code") stops the designer from treating the class as a visual component.
    ''' The same three attributes precede every class below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopPridejDokumentDleBarCodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the web method's outputs in a fixed order, with element 0 reserved for the
        ''' cResult. It is assigned once in the constructor and only read afterwards.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code inside this assembly can create these arguments. A Nothing
        ''' exception together with cancelled False marks success; any other combination makes every
        ''' property getter throw.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class stores these three values and exposes them as Error, Cancelled and
            ' UserState. RaiseExceptionIfNecessary later reads exactly these values.
            MyBase.New(exception, cancelled, userState)
            ' Arrays are reference types, so this keeps the caller's array instance and not a
            ' copy. Changes the caller makes to it later will show through the properties.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                ' Throws InvalidOperationException when Cancelled is True, or a
                ' TargetInvocationException wrapping Error when Error is set. Both happen before
                ' the array is touched, so a failed or cancelled call never yields a value. This
                ' check must stay ahead of the index read.
                Me.RaiseExceptionIfNecessary
                ' For a reference type, CType of Nothing yields Nothing, and an element of another
                ' type throws InvalidCastException. An empty array raises IndexOutOfRangeException
                ' here, because index 0 is assumed to exist.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopPridejDokumentDleBarCodesNazvemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout as the class above. Only index 0 is ever read, so an array with extra
        ''' elements is accepted and the extras are ignored.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The parameter order is exception, cancelled, userState after the array, matching the
        ''' base constructor, so arguments must be passed positionally in this order.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                ' Checked on every read, not once. Each access to Result on a cancelled call
                ' therefore throws again instead of returning a cached value.
                Me.RaiseExceptionIfNecessary
                ' The same element is returned on each read, so two reads give the same cResult
                ' instance.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopPridejDalsiPrilohuCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Here the array carries two outputs: the cResult at index 0 and a String at index 1.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Both properties read from this one array, so its element order is the contract
            ' between whoever fills it and these getters.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                ' Guards Result on its own, because a caller may read uid without ever reading
                ' Result.
                Me.RaiseExceptionIfNecessary
                ' Reading Result does not touch index 1, so it succeeds even when the array has
                ' only one element.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property uid() As String
            Get
                ' The exception check repeats here because uid can be read without reading Result
                ' first.
                Me.RaiseExceptionIfNecessary
                ' CType from Object to String converts other values as well. A boxed Integer 42
                ' becomes "42" and Nothing stays Nothing. An array of length 1 makes this line
                ' throw IndexOutOfRangeException even though Result works.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopPridejDalsiPrilohu3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same two-slot layout: cResult at 0, String at 1.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Passing a non-Nothing exception here makes both getters throw, regardless of what
            ' the array holds.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                ' Must run before the cast, so that cancellation surfaces as
                ' InvalidOperationException and not as a cast or index error.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property uid() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 1 is fixed. If the filler ever moves the String, this getter silently
                ' returns the wrong element or fails the conversion.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopPridejDalsiPrilohu4CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Layout identical to the preceding two-slot classes.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored without validation. A Nothing array is accepted here and only fails, with
            ' NullReferenceException, when a property is read after a successful call.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                ' The base method does nothing when Error is Nothing and Cancelled is False, so
                ' the read proceeds.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property uid() As String
            Get
                ' Each property performs its own check. Reading Result and uid in sequence runs
                ' the check twice, with the same outcome both times.
                Me.RaiseExceptionIfNecessary
                ' Returns Nothing when the element is Nothing, so callers must not assume a
                ' non-empty identifier.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopPridejDalsiPrilohu2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two-slot layout: cResult, then String.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' After this assignment the object holds no other state of its own; everything else
            ' lives in the base class.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                ' Order matters: the check sits before the array access in every getter of this
                ' file.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property uid() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' For example, results = {r, "abc"} returns "abc", while {r} throws
                ' IndexOutOfRangeException at this index.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopPridejDalsiPrilohu2SPoznamkouCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two-slot layout again, read at indexes 0 and 1.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The same instance is kept for the life of the event arguments, and there is no
            ' setter to replace it.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                ' On a cancelled call, reading Result here throws InvalidOperationException even
                ' if the array holds a valid cResult.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property uid() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' The result is not trimmed or otherwise changed; the stored value is returned as
                ' converted by CType.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopUlozElektronickyDokumentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two outputs: cResult at 0 and a String at 1.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the reference only; the constructor neither reads nor checks the elements.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                ' A failed call surfaces as TargetInvocationException whose InnerException is the
                ' original error passed to the constructor.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property uid() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 1 holds the second output. An element holding a boxed number is converted
                ' to its text form rather than rejected.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopPridejDalsiPrilohu2SPoznamkouPoradiBezEKCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two-slot layout: cResult, then String.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Because the array is shared, element conversions happen lazily on each property
            ' read, not here.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Each read repeats the cast, so a wrong element type fails on every access, not
                ' just the first.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property uid() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing element yields Nothing, the same as an unset String.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopCtiDalsiPrilohuDleUIDsNazvemBezEKCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Three outputs: cResult at 0, a Byte array at 1 and a String at 2. The array must
        ''' therefore have at least three elements for nazev to work.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Nothing here is copied, so the byte array later returned by datax is the very
            ' instance placed in this array.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                ' Guards Result independently of datax and nazev.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property datax() As Byte()
            Get
                ' Checked again so binary data is never handed out from a failed or cancelled
                ' call.
                Me.RaiseExceptionIfNecessary
                ' Returns the stored Byte array itself, so changes a caller makes to it are seen
                ' by later reads. Nothing passes through, and an element of any other type throws
                ' InvalidCastException.
                Return CType(Me.results(1),Byte())
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property nazev() As String
            Get
                ' Repeated check; reading nazev alone is enough to trigger it.
                Me.RaiseExceptionIfNecessary
                ' With results = {r, bytes, "x"} this returns "x". With only two elements it
                ' throws IndexOutOfRangeException while datax still works.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopVratElektronickyDokumentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two outputs: cResult and a Byte array.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference; no length or type check is made until a property is read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                ' Throws before any index is read, matching the other getters.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property dataX() As Byte()
            Get
                ' The property name differs in case from the datax members of other classes. VB is
                ' case-insensitive, but callers from case-sensitive languages must use dataX.
                Me.RaiseExceptionIfNecessary
                ' The same Byte array instance comes back on each read; Nothing means the element
                ' was Nothing.
                Return CType(Me.results(1),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopPridejDalsiPrilohu2SPoznamkouPoradiCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two-slot layout: cResult and String.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Single assignment; the field is never written again, so the instance behaves as
            ' read-only after construction.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 only; extra elements beyond those read are ignored.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property uid() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' The getter never modifies the array, so repeated reads return equal values.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopCtiDalsiPrilohuCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two outputs: cResult at 0, Byte array at 1.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Same reference-keeping rule as above.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Reading Result alone never touches index 1, so a short array only fails when
                ' datax is read.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property datax() As Byte()
            Get
                ' Runs before the Byte array is handed out.
                Me.RaiseExceptionIfNecessary
                ' An element that is not a Byte array, for example a String, throws
                ' InvalidCastException here rather than converting.
                Return CType(Me.results(1),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopCtiDalsiPrilohusNazvemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Three outputs: cResult, Byte array and String, at indexes 0, 1 and 2.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The three getters share this one array and nothing else.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Each getter is independent; none of them caches its result.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property datax() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the stored array instance itself, so it is shared with every other
                ' reader of this property.
                Return CType(Me.results(1),Byte())
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property nazev() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' The index is 2. For a two-element array this throws IndexOutOfRangeException
                ' while Result and datax still work.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopCtiDalsiPrilohusNazvem2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Four outputs: cResult, Byte array, String and Boolean at indexes 0 to 3. This is the
        ''' widest layout in the file.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array must hold four elements for JePublikovatelny to be read without an index
            ' error.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 0 again holds the cResult, as in every class here.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property datax() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                ' Same reference semantics as the other Byte array properties.
                Return CType(Me.results(1),Byte())
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property nazev() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 2 is converted with String rules, so a boxed number becomes its text.
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property JePublikovatelny() As Boolean
            Get
                ' The check runs here too, so a cancelled call throws instead of reporting False.
                Me.RaiseExceptionIfNecessary
                ' CType to Boolean converts through the runtime. Nothing gives False and the
                ' string "True" gives True, so False cannot be told apart from a missing element.
                Return CType(Me.results(3),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopCtiDalsiPrilohuDleUIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two outputs: cResult and Byte array.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored as given; construction cannot fail on the array's content.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                ' An empty array fails here with IndexOutOfRangeException, once the exception
                ' check has passed.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property datax() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing passes through as Nothing, so callers should check before using the
                ' length.
                Return CType(Me.results(1),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopCtiDalsiPrilohuDleUIDsNazvemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Three outputs at 0, 1 and 2: cResult, Byte array, String.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Same single-assignment pattern as every other class in this file.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Cast rather than converted. A value of a different class throws
                ' InvalidCastException.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property datax() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                ' Same shared-instance behaviour as the other datax properties.
                Return CType(Me.results(1),Byte())
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property nazev() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Reads index 2; the array positions must match the filler's order exactly.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopSmazPrilohuDleUIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Only a cResult is returned, at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Any additional elements are kept but never read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 is the only output read by this class.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopSmazPrilohyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Single output: cResult at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference like the others.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing is returned as Nothing; callers must check before dereferencing.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopCtiPocetDalsichPrilohCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two outputs: cResult at 0 and an Integer at 1.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The Integer at index 1 stays boxed in the array until read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Checked separately from PocetPriloh.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property PocetPriloh() As Integer
            Get
                ' Runs before the Integer conversion, so a failed call throws instead of returning
                ' 0.
                Me.RaiseExceptionIfNecessary
                ' CType to Integer converts through the runtime. Nothing gives 0, and a boxed
                ' Double 2.5 rounds to even, giving 2. A value of 0 may therefore mean an empty
                ' element.
                Return CType(Me.results(1),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopCtiPocetPrilohSNazevemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Three outputs: cResult, Integer and a cPriloha array.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The count and the array are stored independently. Nothing here ties PocetPriloh to
            ' the length of Prilohy.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 cast to cResult, as in every class.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property PocetPriloh() As Integer
            Get
                ' Guards the count read.
                Me.RaiseExceptionIfNecessary
                ' Same conversion as above: Nothing becomes 0.
                Return CType(Me.results(1),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Prilohy() As cPriloha()
            Get
                ' Guards the array read; it throws on a cancelled or failed call.
                Me.RaiseExceptionIfNecessary
                ' Cast as an array reference. Nothing is returned as Nothing rather than as an
                ' empty array, so callers should test it before a For Each loop.
                Return CType(Me.results(2),cPriloha())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopZrusVyrizujicihoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Single output: cResult.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Assignment only; no further state.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 cast to cResult; an empty array throws IndexOutOfRangeException.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopDokumentVyjmoutZeSpisuCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Single output: cResult at index 0.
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
                ' Returns whatever reference is stored, including Nothing.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopDokumentDoSpisuCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Single output: cResult.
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
                ' Same cast and failure modes as the other Result getters.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopEditSlozkaVecCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Single output: cResult.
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
                ' Element 0 only.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopZamknoutEKCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Single output: cResult.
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
                ' A non-cResult element throws InvalidCastException here.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopOdemknoutEKCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Single output: cResult.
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
                ' Element 0 only; the check above runs first.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopEditSlozkaPoznamkaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Single output: cResult.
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
                ' Same pattern as the other single-output classes.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopEditPocetListuAPrilohCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Single output: cResult.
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
                ' Element 0 only.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopEditTypDokumentuCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Single output: cResult.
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
                ' Element 0 cast to cResult.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopEditTypDokumentuNastavSpisZnakCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Single output: cResult.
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
                ' Element 0 only; extra elements are ignored.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopSezUzivateleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two outputs: cResult at 0 and a DataSet at 1.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The DataSet stays in the array and is not copied when read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Guards Result separately from SezUzivatele.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property SezUzivatele() As DataSet
            Get
                ' Runs before the DataSet is handed out.
                Me.RaiseExceptionIfNecessary
                ' Returns the stored DataSet instance. Changes a caller makes to its tables are
                ' visible to every later read of this property.
                Return CType(Me.results(1),DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopSezUzivatele2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same two-slot layout with a DataSet at index 1.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Reference kept as given.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 cast to cResult.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property SezUzivatele() As DataSet
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the shared DataSet instance, or Nothing when the element is Nothing.
                Return CType(Me.results(1),DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopSezSpisovyUzelCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two outputs: cResult and DataSet.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored as given.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 cast to cResult.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property SezSpisovyUzel() As DataSet
            Get
                Me.RaiseExceptionIfNecessary
                ' Cast, not converted; an element of another type throws InvalidCastException.
                Return CType(Me.results(1),DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopSezZpusobDoruceniCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two outputs: cResult and DataSet.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored as given.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 cast to cResult.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property SezZpusobDoruceni() As DataSet
            Get
                Me.RaiseExceptionIfNecessary
                ' Same DataSet semantics as the other DataSet properties.
                Return CType(Me.results(1),DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EzopSezUzivateleXMLCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two outputs: cResult and a String at index 1.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored as given; the text is not parsed here.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As cResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 cast to cResult.
                Return CType(Me.results(0),cResult)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property SezUzivateleXML() As String
            Get
                ' Guards the text read.
                Me.RaiseExceptionIfNecessary
                ' Returned as raw text and not parsed. Nothing stays Nothing, and a boxed
                ' non-string value is converted to its text form.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
End Namespace
