Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Xml.Serialization


Namespace com.Calletix
    
    ''' <summary>
    ''' Holds one reply of the version check: VersionCheckCompletedEventArgs.Result below casts its
    ''' result to this type. The XmlType namespace must equal the service's schema namespace. If it
    ''' does not, the XML serializer will not match the reply elements and every property stays
    ''' Nothing. The serializer builds the object through the implicit parameterless constructor and
    ''' fills it through the public setters. Removing a setter, or adding a constructor that takes
    ''' parameters, therefore breaks deserialization.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.Calletix.com/webservices")>  _
    Public Class VersionInfo
        
        ''' <summary>
        ''' Each backing field is touched only by its matching property. So it starts as Nothing and
        ''' stays Nothing for any element the reply leaves out, and readers must test before use.
        ''' </summary>
        Private versionStringField As String
        
        Private productPageURLField As String
        
        Private downloadURLField As String
        
        Private clickOnceURLField As String
        
        Private updateInfoField As String
        
        ''' <summary>
        ''' The version is kept as text and nothing here parses it, so any numeric comparison
        ''' against another version needs its own conversion first.
        ''' </summary>
        Public Property VersionString() As String
            Get
                Return Me.versionStringField
            End Get
            Set
                Me.versionStringField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The address properties are plain strings, and nothing in this class checks that they are
        ''' well formed or non-empty.
        ''' </summary>
        Public Property ProductPageURL() As String
            Get
                Return Me.productPageURLField
            End Get
            Set
                Me.productPageURLField = value
            End Set
        End Property
        
        Public Property DownloadURL() As String
            Get
                Return Me.downloadURLField
            End Get
            Set
                Me.downloadURLField = value
            End Set
        End Property
        
        Public Property ClickOnceURL() As String
            Get
                Return Me.clickOnceURLField
            End Get
            Set
                Me.clickOnceURLField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Free text passed through unchanged; no length or format rule is applied here.
        ''' </summary>
        Public Property UpdateInfo() As String
            Get
                Return Me.updateInfoField
            End Get
            Set
                Me.updateInfoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Shared reply shape of four operations: the completion arguments for ActivateLicenseV3,
    ''' ActivateLicenseConfirmV3, DeActivateLicenseV3 and ConnectionTestV3 all cast their result to
    ''' this class. Nothing in the object says which call produced it; only the event that fired
    ''' does.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.Calletix.com/webservices")>  _
    Public Class ReturnMessageV3
        
        ''' <summary>
        ''' A Boolean defaults to False, so a reply that omits this element reads as a failure, not
        ''' a success.
        ''' </summary>
        Private succeededField As Boolean
        
        ''' <summary>
        ''' Nothing here requires the service to fill Message, so it may be Nothing whether
        ''' Succeeded is True or False.
        ''' </summary>
        Private messageField As String
        
        ''' <summary>
        ''' Carried as a raw 64-bit number; this class neither decodes nor range-checks it, and a
        ''' missing element leaves it at 0.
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
    ''' Request payload describing a key and the machine it belongs to. String properties left as
    ''' Nothing are omitted from the outgoing XML by the serializer rather than sent as empty
    ''' elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.Calletix.com/webservices")>  _
    Public Class objActivateLicenseV3
        
        Private keyNameField As String
        
        Private productIDField As String
        
        Private computerNameField As String
        
        Private oSFullNameField As String
        
        Private oSPlatformField As String
        
        Private oSVersionField As String
        
        ''' <summary>
        ''' A Long, so values above Integer.MaxValue fit. Whatever the caller assigns is sent
        ''' unchanged; no conversion from bytes happens in this class.
        ''' </summary>
        Private totalPhysicalMemoryMBField As Long
        
        Public Property KeyName() As String
            Get
                Return Me.keyNameField
            End Get
            Set
                Me.keyNameField = value
            End Set
        End Property
        
        Public Property ProductID() As String
            Get
                Return Me.productIDField
            End Get
            Set
                Me.productIDField = value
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
        
        Public Property OSFullName() As String
            Get
                Return Me.oSFullNameField
            End Get
            Set
                Me.oSFullNameField = value
            End Set
        End Property
        
        Public Property OSPlatform() As String
            Get
                Return Me.oSPlatformField
            End Get
            Set
                Me.oSPlatformField = value
            End Set
        End Property
        
        Public Property OSVersion() As String
            Get
                Return Me.oSVersionField
            End Get
            Set
                Me.oSVersionField = value
            End Set
        End Property
        
        Public Property TotalPhysicalMemoryMB() As Long
            Get
                Return Me.totalPhysicalMemoryMBField
            End Get
            Set
                Me.totalPhysicalMemoryMBField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the outcome of an asynchronous version check to a VersionCheckCompletedEventHandler.
    ''' Error, Cancelled and UserState come from the AsyncCompletedEventArgs base, while the reply
    ''' sits in the private results array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class VersionCheckCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the call's return values; only index 0 is ever read, so an empty array makes
        ''' Result throw IndexOutOfRangeException.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can create the arguments. The array reference is
        ''' stored as passed, not copied.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As VersionInfo
            Get
                ' Throws InvalidOperationException when the call was cancelled, and a
                ' TargetInvocationException wrapping Error when it failed. The cast below
                ' therefore runs only for a completed call, and handlers should test Error and
                ' Cancelled first instead of catching these.
                Me.RaiseExceptionIfNecessary
                ' For a class type, a Nothing entry comes back as Nothing, while an entry of
                ' another type raises InvalidCastException.
                Return CType(Me.results(0),VersionInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for KeyCheckV3, following the same guard-then-cast pattern with a Long
    ''' result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class KeyCheckV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' VB converts a Nothing entry to 0 for a Long instead of throwing, so a missing
                ' value cannot be told apart from a real 0.
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for ActivateLicenseV3. A call with no Error can still return Succeeded
    ''' False, so the handler must check both.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ActivateLicenseV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The returned object is used as it is, so two reads of Result give the same instance.
        ''' </summary>
        Public ReadOnly Property Result() As ReturnMessageV3
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ReturnMessageV3)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Uses the same reply type as ActivateLicenseV3, so a handler shared by both cannot tell from
    ''' the value which call it answers; the UserState given at call time can.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ActivateLicenseConfirmV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ReturnMessageV3
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ReturnMessageV3)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for DeActivateLicenseV3, with the same ReturnMessageV3 reply and the
    ''' same exception behaviour on Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeActivateLicenseV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ReturnMessageV3
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ReturnMessageV3)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for ConnectionTestV3. A reachable service that reports failure arrives
    ''' as Succeeded False with no Error, which is distinct from a transport Error.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConnectionTestV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ReturnMessageV3
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ReturnMessageV3)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for CheckKey, shaped like KeyCheckV3 but a separate class, so each
    ''' operation keeps its own event and handler type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CheckKeyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' As with KeyCheckV3, a Nothing entry yields 0 rather than an exception.
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for SL_IsEmailValid, with a Boolean result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SL_IsEmailValidCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' VB converts a Nothing entry to False for a Boolean, so a missing value reads the
                ' same as a real False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for SL_IsLoginValid; like SL_IsEmailValid, a missing value reads as
    ''' False.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SL_IsLoginValidCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for SL_GetAccountExpDate, with a Date result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SL_GetAccountExpDateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Date
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing entry converts to the default Date, midnight on 1 January of year 1.
                ' Callers that need to spot a missing value must test for Date.MinValue.
                Return CType(Me.results(0),Date)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for SL_IsAccountExpired; a Nothing entry reads as False, the same as a
    ''' real False.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SL_IsAccountExpiredCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for SL_GetAccountName, the only string-returning operation here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SL_GetAccountNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing entry stays Nothing rather than becoming an empty string, so callers
                ' should check before using string members on it.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for SL_SetAccountName. Its Boolean result defaults to False when the
    ''' entry is Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SL_SetAccountNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Signature a version check completion handler must have; sender is the object raising the
    ''' event. Reading e.Result throws when e.Error is set or e.Cancelled is True.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub VersionCheckCompletedEventHandler(ByVal sender As Object, ByVal e As VersionCheckCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for KeyCheckV3; it is distinct from CheckKeyCompletedEventHandler even though
    ''' both carry a Long.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub KeyCheckV3CompletedEventHandler(ByVal sender As Object, ByVal e As KeyCheckV3CompletedEventArgs)
    
    ''' <summary>
    ''' The three licence handler types below differ only in their argument class, so one method
    ''' cannot be wired to all three without a matching signature for each.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub ActivateLicenseV3CompletedEventHandler(ByVal sender As Object, ByVal e As ActivateLicenseV3CompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub ActivateLicenseConfirmV3CompletedEventHandler(ByVal sender As Object, ByVal e As ActivateLicenseConfirmV3CompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub DeActivateLicenseV3CompletedEventHandler(ByVal sender As Object, ByVal e As DeActivateLicenseV3CompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for ConnectionTestV3 completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub ConnectionTestV3CompletedEventHandler(ByVal sender As Object, ByVal e As ConnectionTestV3CompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for CheckKey completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub CheckKeyCompletedEventHandler(ByVal sender As Object, ByVal e As CheckKeyCompletedEventArgs)
    
    ''' <summary>
    ''' The handler types from here on match the SL_ account operations one to one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub SL_IsEmailValidCompletedEventHandler(ByVal sender As Object, ByVal e As SL_IsEmailValidCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub SL_IsLoginValidCompletedEventHandler(ByVal sender As Object, ByVal e As SL_IsLoginValidCompletedEventArgs)
    
    ''' <summary>
    ''' Handler for the expiry-date call; its e.Result is a Date.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub SL_GetAccountExpDateCompletedEventHandler(ByVal sender As Object, ByVal e As SL_GetAccountExpDateCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub SL_IsAccountExpiredCompletedEventHandler(ByVal sender As Object, ByVal e As SL_IsAccountExpiredCompletedEventArgs)
    
    ''' <summary>
    ''' Handler for the account-name read; its e.Result may be Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub SL_GetAccountNameCompletedEventHandler(ByVal sender As Object, ByVal e As SL_GetAccountNameCompletedEventArgs)
    
    ''' <summary>
    ''' Handler for the account-name write; its e.Result is a Boolean.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub SL_SetAccountNameCompletedEventHandler(ByVal sender As Object, ByVal e As SL_SetAccountNameCompletedEventArgs)
    
End Namespace
