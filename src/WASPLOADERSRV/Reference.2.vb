' Wraps the outcome of asynchronous web service calls so that a completion handler can read the
' reply. Code in the same assembly builds each wrapper from the raw reply array, any exception, a
' cancel flag and the caller's user state. The handler then reads Result, which first checks for
' failure or cancellation and only then converts element 0 to the declared type. Each instance
' keeps its own array, and no state is shared between instances or classes. Handlers must test
' Error and Cancelled, or catch the throw, before relying on Result, because the failure check
' runs inside the getter.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WASPLOADERSRV
    
    ''' <summary>
    ''' Each class below carries the outcome of one asynchronous call and hands its first returned
    ''' value to the completion handler. The debugger steps over these members, and the designer
    ''' category makes the file open as code rather than in a designer.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetWaspFilebyIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw values from the call, with index 0 holding the return value. It may be Nothing or
        ''' incomplete when the call failed or was cancelled, so it is read only after the failure
        ''' check.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so handlers receive instances but code outside this assembly cannot build them.
        ''' The array is kept by reference, not copied, so later changes to it show through Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class stores the error, the cancel flag and userState. userState lets a
            ' handler tell which of several pending calls has just finished.
            MyBase.New(exception, cancelled, userState)
            ' No length or type check happens here, so an empty or Nothing array is accepted. It
            ' fails only later, as an IndexOutOfRangeException or NullReferenceException from
            ' Result after a successful call.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Must run before the index below. It throws a TargetInvocationException wrapping
                ' Error when the call failed, or an InvalidOperationException when it was
                ' cancelled. A failed call therefore reports its own error instead of a null or
                ' index fault from results(0). Handlers that want to avoid the throw should test
                ' Error and Cancelled first.
                Me.RaiseExceptionIfNecessary
                ' A Nothing value stays Nothing, so callers must handle a null string even when
                ' the call succeeded.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Follows the pattern of the class above. The reply is stored once at construction, and every
    ''' read of Result repeats the failure check and the cast, so reading it twice gives the same
    ''' value as long as the array is left alone.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetWaspFileInfoByPathCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Only the constructor writes this field. Only element 0 is ever read, so any further
        ''' elements in a longer reply array are ignored.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Because this sole constructor is Friend, code outside this assembly can neither create
        ''' this class nor derive from it. An exception may be passed together with cancelled True;
        ''' Result then reports the exception, since the base check looks at Error before Cancelled.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' The Visual Basic conversion from Object to String turns a boxed primitive into
                ' text rather than rejecting it: an integer 5 comes back as "5" and a Boolean True
                ' as "True".
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The reply is exposed only as a String, and any structure inside it is left for the caller to
    ''' parse.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetWaspSceneGraphCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Passing Nothing as userState is allowed. The handler then sees Nothing in UserState
            ' and cannot tell this call apart from other calls made the same way.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' When the call failed, the Error property can still be read without throwing;
                ' only this getter raises the error.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result has no setter and the array is private, so every handler of the completion event sees
    ''' the same reply.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddWaspFileCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Reading Result inside a Try block gets the reply and the failure in one step.
                ' When the call failed, the caught exception's InnerException holds the original
                ' error.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SaveAsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' The check is repeated on each read, so a handler that catches the throw and
                ' reads Result again gets the same exception again, not a value.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' This is the only wrapper here whose result is a Boolean.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ThemeDeleteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' If the reply arrives as text, the Visual Basic rules parse it: "True" or "1" gives True,
        ''' "False" or "0" gives False, and text such as "yes" makes this getter throw
        ''' InvalidCastException even though the call itself succeeded.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing value converts to False, so a missing reply looks the same as a real
                ' False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ThemeExistCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The result is a String, not a Boolean, so callers compare its text rather than test it
        ''' as a flag.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                ' A failed or cancelled call throws here rather than returning text, so an
                ' exception must not be read as an answer that the theme is absent.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Unlike ThemeDeleteCompletedEventArgs, whose result is a Boolean, this class reports its
    ''' reply as a String. Code that handles both kinds of delete must read the two replies
    ''' differently.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeleteWaspThemeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The reply is one String, not an array, so any list it carries arrives inside that single
    ''' string and must be separated by the caller.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetListTemplatesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The error from a failed call is rethrown only when Result is read. A handler that neither
    ''' reads Result nor checks Error lets the failure pass unnoticed.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateFolderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeleteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Two failure paths reach the caller differently. A failed call throws
        ''' TargetInvocationException from the check, while a successful call with an empty reply
        ''' array throws IndexOutOfRangeException from the index below.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RenameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The cancelled flag is taken as given. If it is True with no exception, Result throws
        ''' InvalidOperationException even when the array already holds a reply.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class MoveCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetWaspThemeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' CType does not validate the text, so whatever string the reply carries is passed
                ' through unchanged.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetThemeListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' As in the other wrappers, this array is held for the lifetime of the instance. A handler
        ''' that keeps the event args alive also keeps the whole reply alive.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.1432"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UndoDeleteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' This getter can raise three exception types for three cases:
                ' TargetInvocationException for a failed call, InvalidOperationException for a
                ' cancelled one, and InvalidCastException when element 0 has no conversion to
                ' String.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace
