' Defines the XML-serializable request and reply classes for a web service, and for each of its
' asynchronous operations a completion delegate and an AsyncCompletedEventArgs subclass. A reply
' reaches the handler inside the object array that the event-args constructor receives. The Result
' property of each event-args class first lets the base class throw for a failed or cancelled
' call, and only then casts the array's first element to that operation's return type. A handler
' should check Error and Cancelled before reading Result, or be ready to catch the exception
' Result raises. The request and reply classes carry no logic: each property only reads or writes
' its backing field.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace com.calletix
    
    ''' <summary>
    ''' The reply of VersionCheck: the newest version of the product that the service knows.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.Calletix.com/webservices")>  _
    Partial Public Class VersionInfo
        
        ''' <summary>
        ''' Backing field for Version. It stays Nothing when the reply has no Version element,
        ''' because XmlSerializer sets only the members it finds in the XML.
        ''' </summary>
        Private versionField As String
        
        ''' <summary>
        ''' Has both a getter and a setter, as XmlSerializer needs, since it writes the value while
        ''' reading a reply.
        ''' </summary>
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The request of KeyCheckV3 and ActivateLicenseV3: which product, which licence name and which
    ''' computer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.Calletix.com/webservices")>  _
    Partial Public Class objActivateLicenseV3
        
        ''' <summary>
        ''' The three request values are plain strings with no checks. A field left Nothing is left
        ''' out of the serialized request, not sent as an empty element.
        ''' </summary>
        Private productIDField As String
        
        Private keyNameField As String
        
        Private computerNameField As String
        
        ''' <summary>
        ''' No validation happens here, so the caller must fill ProductID, KeyName and ComputerName
        ''' before sending.
        ''' </summary>
        Public Property ProductID() As String
            Get
                Return Me.productIDField
            End Get
            Set
                Me.productIDField = value
            End Set
        End Property
        
        Public Property KeyName() As String
            Get
                Return Me.keyNameField
            End Get
            Set
                Me.keyNameField = value
            End Set
        End Property
        
        Public Property ComputerName() As String
            Get
                Return Me.computerNameField
            End Get
            Set
                Me.computerNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The reply of the activation operations and the connection test. ExpDateBin is the licence's
    ''' expiry as Date.ToBinary gives it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.Calletix.com/webservices")>  _
    Partial Public Class ReturnMessageV3
        
        ''' <summary>
        ''' Starts False. A reply without a Succeeded element therefore reads as not succeeded,
        ''' because XmlSerializer keeps the field's default.
        ''' </summary>
        Private succeededField As Boolean
        
        ''' <summary>
        ''' Nothing when the reply carries no Message element, so check it before use.
        ''' </summary>
        Private messageField As String
        
        ''' <summary>
        ''' Holds the Long that Date.ToBinary produced. Date.FromBinary turns it back into a Date
        ''' and keeps the Kind (local, UTC or unspecified), which a bare tick count would lose.
        ''' </summary>
        Private expDateBinField As Long
        
        Public Property Succeeded() As Boolean
            Get
                Return Me.succeededField
            End Get
            Set
                Me.succeededField = value
            End Set
        End Property
        
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Sent as a numeric element. Turning it back into a date is left to the code that reads
        ''' the reply.
        ''' </summary>
        Public Property ExpDateBin() As Long
            Get
                Return Me.expDateBinField
            End Get
            Set
                Me.expDateBinField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The handler signature for the end of the asynchronous VersionCheck call. Its e argument
    ''' carries either the VersionInfo reply or the error.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440")>  _
    Public Delegate Sub VersionCheckCompletedEventHandler(ByVal sender As Object, ByVal e As VersionCheckCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class VersionCheckCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The raw return values of the call, with the reply as the first element. The constructor
        ''' stores the array reference as given and makes no copy.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can create these arguments.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class keeps the exception, the cancel flag and the caller's state object,
            ' and exposes them as Error, Cancelled and UserState.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As VersionInfo
            Get
                ' Throws InvalidOperationException if the call was cancelled, or
                ' TargetInvocationException wrapping Error if it failed. The cast below is
                ' therefore reached only for a completed call.
                Me.RaiseExceptionIfNecessary
                ' Casts the first element as a reference type. A Nothing element gives Nothing,
                ' and an element of another type throws InvalidCastException.
                Return CType(Me.results(0),VersionInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The completion handler for KeyCheckV3, whose result is a number and not a reply object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440")>  _
    Public Delegate Sub KeyCheckV3CompletedEventHandler(ByVal sender As Object, ByVal e As KeyCheckV3CompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class KeyCheckV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Each event-args class below follows the same pattern: store the array, then check for an
        ''' error before reading element 0.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' A Long code. The values it can take are decided by the service, not by this class.
        ''' </summary>
        Public ReadOnly Property Result() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' CType from Object to Long goes through the Visual Basic runtime conversion. A
                ' Nothing element therefore reads as 0 instead of throwing.
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The completion handler for ActivateLicenseV3, which sends an objActivateLicenseV3 request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440")>  _
    Public Delegate Sub ActivateLicenseV3CompletedEventHandler(ByVal sender As Object, ByVal e As ActivateLicenseV3CompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class ActivateLicenseV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' ActivateLicenseV3, ActivateLicenseConfirmV3, DeActivateLicenseV3 and ConnectionTestV3
        ''' each deliver a ReturnMessageV3. Handlers can share the code that reads Succeeded,
        ''' Message and ExpDateBin.
        ''' </summary>
        Public ReadOnly Property Result() As ReturnMessageV3
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing element gives Nothing, so a handler must test for it before reading
                ' Succeeded.
                Return CType(Me.results(0),ReturnMessageV3)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440")>  _
    Public Delegate Sub ActivateLicenseConfirmV3CompletedEventHandler(ByVal sender As Object, ByVal e As ActivateLicenseConfirmV3CompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class ActivateLicenseConfirmV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ReturnMessageV3
            Get
                Me.RaiseExceptionIfNecessary
                ' Same cast as for ActivateLicenseV3; the reply has the same shape.
                Return CType(Me.results(0),ReturnMessageV3)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440")>  _
    Public Delegate Sub DeActivateLicenseV3CompletedEventHandler(ByVal sender As Object, ByVal e As DeActivateLicenseV3CompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class DeActivateLicenseV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ReturnMessageV3
            Get
                Me.RaiseExceptionIfNecessary
                ' The reply to a deactivation carries the same three fields as an activation.
                Return CType(Me.results(0),ReturnMessageV3)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440")>  _
    Public Delegate Sub ConnectionTestV3CompletedEventHandler(ByVal sender As Object, ByVal e As ConnectionTestV3CompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class ConnectionTestV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ReturnMessageV3
            Get
                Me.RaiseExceptionIfNecessary
                ' The connection test also returns a ReturnMessageV3, so its Succeeded can be
                ' checked the same way as an activation reply.
                Return CType(Me.results(0),ReturnMessageV3)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440")>  _
    Public Delegate Sub CheckKeyCompletedEventHandler(ByVal sender As Object, ByVal e As CheckKeyCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class CheckKeyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Like KeyCheckV3, this returns a Long, and a Nothing element converts to 0.
        ''' </summary>
        Public ReadOnly Property Result() As Long
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440")>  _
    Public Delegate Sub SL_IsEmailValidCompletedEventHandler(ByVal sender As Object, ByVal e As SL_IsEmailValidCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SL_IsEmailValidCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The Boolean conversion turns a Nothing element into False, which cannot be told apart
        ''' from a real negative answer.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440")>  _
    Public Delegate Sub SL_IsLoginValidCompletedEventHandler(ByVal sender As Object, ByVal e As SL_IsLoginValidCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SL_IsLoginValidCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Same Boolean conversion: a missing value reads as False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440")>  _
    Public Delegate Sub SL_GetAccountExpDateCompletedEventHandler(ByVal sender As Object, ByVal e As SL_GetAccountExpDateCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SL_GetAccountExpDateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Date
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing element converts to Date's default value instead of throwing.
                Return CType(Me.results(0),Date)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440")>  _
    Public Delegate Sub SL_IsAccountExpiredCompletedEventHandler(ByVal sender As Object, ByVal e As SL_IsAccountExpiredCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SL_IsAccountExpiredCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' False here can mean either a negative answer or no value at all.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440")>  _
    Public Delegate Sub SL_GetAccountNameCompletedEventHandler(ByVal sender As Object, ByVal e As SL_GetAccountNameCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SL_GetAccountNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' A String cast leaves Nothing as Nothing, so callers must check for it before
                ' using the name.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440")>  _
    Public Delegate Sub SL_SetAccountNameCompletedEventHandler(ByVal sender As Object, ByVal e As SL_SetAccountNameCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SL_SetAccountNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' The Boolean conversion gives False when the reply holds no value.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
End Namespace
