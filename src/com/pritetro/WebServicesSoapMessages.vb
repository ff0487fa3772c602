' Describes each call of the WebServicesSoap contract with four classes: a Request and a Response
' message, each holding one Body field, plus a body class for each of the two. The data contract
' serializer writes a body class's fields in the sequence given by their Order. The message
' contracts are unwrapped, so the MessageBodyMember name on Body sets the body element, not the
' class name. A caller fills a new Request's Body and reads the result field from the Response's
' Body; the constructors leave Body as Nothing.
Option Strict On
Option Explicit On


Namespace com.pritetro
    
    ''' <summary>
    ''' Request and response messages of the WebServicesSoap contract: each message wraps one body
    ''' element named after its operation (the response after the operation plus "Response"), whose
    ''' members are the parameters, or the single result, in the service's namespace and order.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class ClearExistingSQLBookPartRequest
        
        ''' <summary>
        ''' With IsWrapped false, no extra element surrounds Body, so this name and namespace alone
        ''' form the outer element that the service reads as the operation. Order 0 marks it as the
        ''' only body part.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ClearExistingSQLBookPart", [Namespace]:="http://pritetro.com/webservices", Order:=0)>  _
        Public Body As SongListGenerator.com.pritetro.ClearExistingSQLBookPartRequestBody
        
        ''' <summary>
        ''' Leaves Body as Nothing, so a caller must assign a new body object before the message is
        ''' sent.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://pritetro.com/webservices")>  _
    Partial Public Class ClearExistingSQLBookPartRequestBody
        
        ''' <summary>
        ''' Order fixes the element sequence as account name, password, then start letter. With
        ''' EmitDefaultValue false, a member left as Nothing is dropped from the XML entirely
        ''' instead of being sent as a nil element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public SL_AccountName As String
        
        ''' <summary>
        ''' The password travels as ordinary element text like every other member; Order 1 places it
        ''' directly after the account name.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public KS_Password As String
        
        ''' <summary>
        ''' The contract types this as String, so no length limit applies when it is serialized. An
        ''' empty string is still written, because only Nothing counts as the default value that
        ''' gets omitted.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public TitleStartLetter As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class ClearExistingSQLBookPartResponse
        
        ''' <summary>
        ''' The response element is the operation name plus Response, and it must match the element
        ''' the service returns for the reply to be read into Body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ClearExistingSQLBookPartResponse", [Namespace]:="http://pritetro.com/webservices", Order:=0)>  _
        Public Body As SongListGenerator.com.pritetro.ClearExistingSQLBookPartResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://pritetro.com/webservices")>  _
    Partial Public Class ClearExistingSQLBookPartResponseBody
        
        ''' <summary>
        ''' This member keeps EmitDefaultValue true and IsRequired false, so a reply lacking the
        ''' element reads as False. An explicit false reads the same way, so the two cannot be told
        ''' apart from this field.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public ClearExistingSQLBookPartResult As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class CustomerIDfromSLAccountNameRequest
        
        ''' <summary>
        ''' Requests the customer ID for an account name; the reply carries the ID as an Integer.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="CustomerIDfromSLAccountName", [Namespace]:="http://pritetro.com/webservices", Order:=0)>  _
        Public Body As SongListGenerator.com.pritetro.CustomerIDfromSLAccountNameRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://pritetro.com/webservices")>  _
    Partial Public Class CustomerIDfromSLAccountNameRequestBody
        
        ''' <summary>
        ''' Same two leading members, in the same order, as the ClearExistingSQLBookPart body, so
        ''' one account name and password pair can fill both requests.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public SL_AccountName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public KS_Password As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class CustomerIDfromSLAccountNameResponse
        
        ''' <summary>
        ''' The reply element carries the Response suffix, and its body holds the single Integer
        ''' result.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="CustomerIDfromSLAccountNameResponse", [Namespace]:="http://pritetro.com/webservices", Order:=0)>  _
        Public Body As SongListGenerator.com.pritetro.CustomerIDfromSLAccountNameResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://pritetro.com/webservices")>  _
    Partial Public Class CustomerIDfromSLAccountNameResponseBody
        
        ''' <summary>
        ''' A reply without this element reads as 0, so a zero ID cannot be told from an absent one
        ''' by this field alone.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public CustomerIDfromSLAccountNameResult As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class RefreshAccountObjectRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="RefreshAccountObject", [Namespace]:="http://pritetro.com/webservices", Order:=0)>  _
        Public Body As SongListGenerator.com.pritetro.RefreshAccountObjectRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://pritetro.com/webservices")>  _
    Partial Public Class RefreshAccountObjectRequestBody
        
        ''' <summary>
        ''' This body names its first member AccountName rather than SL_AccountName, and the field
        ''' name is the element name. The two bodies are therefore not interchangeable, even though
        ''' both hold an account name and a password.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public AccountName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public KS_Password As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class RefreshAccountObjectResponse
        
        ''' <summary>
        ''' The body type this field points to declares no members, so this reply delivers no result
        ''' value. A caller can only observe whether the call returned or raised a fault.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="RefreshAccountObjectResponse", [Namespace]:="http://pritetro.com/webservices", Order:=0)>  _
        Public Body As SongListGenerator.com.pritetro.RefreshAccountObjectResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute()>  _
    Partial Public Class RefreshAccountObjectResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class SongCountLimitRequest
        
        ''' <summary>
        ''' Requests the song count limit of an account; its body uses AccountName, as
        ''' RefreshAccountObject does, not SL_AccountName.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="SongCountLimit", [Namespace]:="http://pritetro.com/webservices", Order:=0)>  _
        Public Body As SongListGenerator.com.pritetro.SongCountLimitRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://pritetro.com/webservices")>  _
    Partial Public Class SongCountLimitRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public AccountName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public KS_Password As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class SongCountLimitResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="SongCountLimitResponse", [Namespace]:="http://pritetro.com/webservices", Order:=0)>  _
        Public Body As SongListGenerator.com.pritetro.SongCountLimitResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://pritetro.com/webservices")>  _
    Partial Public Class SongCountLimitResponseBody
        
        ''' <summary>
        ''' As with the customer ID, a missing element reads as 0, which cannot be told apart from a
        ''' real limit of zero songs.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public SongCountLimitResult As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class UploadSQLValuesChunk_V2Request
        
        ''' <summary>
        ''' The V2 and V3 requests share the same three members in the same order. Only the
        ''' operation name on this Body and the result type differ, so switching versions means
        ''' switching both message classes.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="UploadSQLValuesChunk_V2", [Namespace]:="http://pritetro.com/webservices", Order:=0)>  _
        Public Body As SongListGenerator.com.pritetro.UploadSQLValuesChunk_V2RequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://pritetro.com/webservices")>  _
    Partial Public Class UploadSQLValuesChunk_V2RequestBody
        
        ''' <summary>
        ''' CustomerID is a String here, although CustomerIDfromSLAccountName returns an Integer, so
        ''' that number must be turned into text to fit; 42, for example, is sent as the text "42".
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public CustomerID As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public KS_Password As String
        
        ''' <summary>
        ''' Values carries the whole chunk as a single string. The contract sets no size bound, so
        ''' how much fits into one call is limited by the binding's message size quotas.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Values As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class UploadSQLValuesChunk_V2Response
        
        ''' <summary>
        ''' The V2 reply's Boolean result follows the same rule as ClearExistingSQLBookPart: an
        ''' absent element reads as False.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="UploadSQLValuesChunk_V2Response", [Namespace]:="http://pritetro.com/webservices", Order:=0)>  _
        Public Body As SongListGenerator.com.pritetro.UploadSQLValuesChunk_V2ResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://pritetro.com/webservices")>  _
    Partial Public Class UploadSQLValuesChunk_V2ResponseBody
        
        ''' <summary>
        ''' Only a Boolean comes back from V2, so an upload the service rejects gives no detail
        ''' beyond False.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public UploadSQLValuesChunk_V2Result As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class UploadSQLValuesChunk_V3Request
        
        ''' <summary>
        ''' V3 uses the same body layout as V2 under a different element name, so that name is the
        ''' only thing on the wire that tells V3 from V2.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="UploadSQLValuesChunk_V3", [Namespace]:="http://pritetro.com/webservices", Order:=0)>  _
        Public Body As SongListGenerator.com.pritetro.UploadSQLValuesChunk_V3RequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://pritetro.com/webservices")>  _
    Partial Public Class UploadSQLValuesChunk_V3RequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public CustomerID As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public KS_Password As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Values As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class UploadSQLValuesChunk_V3Response
        
        ''' <summary>
        ''' Unlike the V2 reply, the V3 reply body carries text instead of a Boolean.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="UploadSQLValuesChunk_V3Response", [Namespace]:="http://pritetro.com/webservices", Order:=0)>  _
        Public Body As SongListGenerator.com.pritetro.UploadSQLValuesChunk_V3ResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://pritetro.com/webservices")>  _
    Partial Public Class UploadSQLValuesChunk_V3ResponseBody
        
        ''' <summary>
        ''' With EmitDefaultValue false and no IsRequired, a reply that omits this element leaves
        ''' the field as Nothing rather than an empty string. Test for Nothing before comparing it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public UploadSQLValuesChunk_V3Result As String
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
End Namespace
