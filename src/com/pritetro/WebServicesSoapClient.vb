Option Strict On
Option Explicit On


Namespace com.pritetro
    
    ''' <summary>
    ''' Client proxy for the songbook web service, built on the WCF ClientBase over the
    ''' WebServicesSoap contract. Each operation appears twice. One overload takes a whole request
    ''' message and passes it to the channel. The other takes plain parameters, packs them into a
    ''' new request body, sends it through the contract interface and returns the single result
    ''' field from the response body. The lookup returns the customer number as an Integer, but both
    ''' upload operations take CustomerID as a String, so the caller must convert it between the two
    ''' calls (for example 42 becomes "42").
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class WebServicesSoapClient
        Inherits System.ServiceModel.ClientBase(Of SongListGenerator.com.pritetro.WebServicesSoap)
        Implements SongListGenerator.com.pritetro.WebServicesSoap
        
        ''' <summary>
        ''' Uses the endpoint configured for this contract in the application configuration file, so
        ''' the call fails at construction if no suitable endpoint element exists.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects a named endpoint element from configuration, which helps when several endpoints
        ''' exist for the same contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the binding from the named endpoint but replaces its address with the given
        ''' string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Takes the binding and address entirely from code, with no configuration lookup.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Message-level overload, hidden from IntelliSense by the Advanced editor state. It hands
        ''' the request to the channel unchanged, so communication errors and SOAP faults reach the
        ''' caller as exceptions.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ClearExistingSQLBookPart(ByVal request As SongListGenerator.com.pritetro.ClearExistingSQLBookPartRequest) As SongListGenerator.com.pritetro.ClearExistingSQLBookPartResponse Implements SongListGenerator.com.pritetro.WebServicesSoap.ClearExistingSQLBookPart
            Return MyBase.Channel.ClearExistingSQLBookPart(request)
        End Function
        
        ''' <summary>
        ''' Sends the account name and KS_Password in the request body;
        ''' TitleStartLetter names which part of the existing book is cleared.
        ''' </summary>
        Public Function ClearExistingSQLBookPart(ByVal SL_AccountName As String, ByVal KS_Password As String, ByVal TitleStartLetter As String) As Boolean
            Dim inValue As SongListGenerator.com.pritetro.ClearExistingSQLBookPartRequest = New SongListGenerator.com.pritetro.ClearExistingSQLBookPartRequest()
            inValue.Body = New SongListGenerator.com.pritetro.ClearExistingSQLBookPartRequestBody()
            inValue.Body.SL_AccountName = SL_AccountName
            inValue.Body.KS_Password = KS_Password
            inValue.Body.TitleStartLetter = TitleStartLetter
            ' The call goes through the contract interface to the message-level overload,
            ' and from there to the channel.
            Dim retVal As SongListGenerator.com.pritetro.ClearExistingSQLBookPartResponse = CType(Me,SongListGenerator.com.pritetro.WebServicesSoap).ClearExistingSQLBookPart(inValue)
            ' The server's Boolean outcome is returned as is; a False result does not raise an
            ' exception here.
            Return retVal.Body.ClearExistingSQLBookPartResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function CustomerIDfromSLAccountName(ByVal request As SongListGenerator.com.pritetro.CustomerIDfromSLAccountNameRequest) As SongListGenerator.com.pritetro.CustomerIDfromSLAccountNameResponse Implements SongListGenerator.com.pritetro.WebServicesSoap.CustomerIDfromSLAccountName
            ' Same pass-through pattern as the other message overloads.
            Return MyBase.Channel.CustomerIDfromSLAccountName(request)
        End Function
        
        ''' <summary>
        ''' Resolves an account name to the Integer customer number. The upload calls need this
        ''' number, but as text.
        ''' </summary>
        Public Function CustomerIDfromSLAccountName(ByVal SL_AccountName As String, ByVal KS_Password As String) As Integer
            Dim inValue As SongListGenerator.com.pritetro.CustomerIDfromSLAccountNameRequest = New SongListGenerator.com.pritetro.CustomerIDfromSLAccountNameRequest()
            inValue.Body = New SongListGenerator.com.pritetro.CustomerIDfromSLAccountNameRequestBody()
            inValue.Body.SL_AccountName = SL_AccountName
            inValue.Body.KS_Password = KS_Password
            ' Goes through the contract interface, as the clear call does.
            Dim retVal As SongListGenerator.com.pritetro.CustomerIDfromSLAccountNameResponse = CType(Me,SongListGenerator.com.pritetro.WebServicesSoap).CustomerIDfromSLAccountName(inValue)
            Return retVal.Body.CustomerIDfromSLAccountNameResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function RefreshAccountObject(ByVal request As SongListGenerator.com.pritetro.RefreshAccountObjectRequest) As SongListGenerator.com.pritetro.RefreshAccountObjectResponse Implements SongListGenerator.com.pritetro.WebServicesSoap.RefreshAccountObject
            Return MyBase.Channel.RefreshAccountObject(request)
        End Function
        
        ''' <summary>
        ''' A Sub because no result is read from the response. Success is known only because no
        ''' exception was thrown.
        ''' </summary>
        Public Sub RefreshAccountObject(ByVal AccountName As String, ByVal KS_Password As String)
            Dim inValue As SongListGenerator.com.pritetro.RefreshAccountObjectRequest = New SongListGenerator.com.pritetro.RefreshAccountObjectRequest()
            inValue.Body = New SongListGenerator.com.pritetro.RefreshAccountObjectRequestBody()
            inValue.Body.AccountName = AccountName
            inValue.Body.KS_Password = KS_Password
            ' The response message is discarded without inspecting its body.
            CType(Me,SongListGenerator.com.pritetro.WebServicesSoap).RefreshAccountObject(inValue)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SongCountLimit(ByVal request As SongListGenerator.com.pritetro.SongCountLimitRequest) As SongListGenerator.com.pritetro.SongCountLimitResponse Implements SongListGenerator.com.pritetro.WebServicesSoap.SongCountLimit
            Return MyBase.Channel.SongCountLimit(request)
        End Function
        
        ''' <summary>
        ''' Takes AccountName rather than SL_AccountName, but packs the same two credentials as the
        ''' other calls and returns the server's Integer limit.
        ''' </summary>
        Public Function SongCountLimit(ByVal AccountName As String, ByVal KS_Password As String) As Integer
            Dim inValue As SongListGenerator.com.pritetro.SongCountLimitRequest = New SongListGenerator.com.pritetro.SongCountLimitRequest()
            inValue.Body = New SongListGenerator.com.pritetro.SongCountLimitRequestBody()
            inValue.Body.AccountName = AccountName
            inValue.Body.KS_Password = KS_Password
            ' The limit is read only from the response body, with no local check or caching.
            Dim retVal As SongListGenerator.com.pritetro.SongCountLimitResponse = CType(Me,SongListGenerator.com.pritetro.WebServicesSoap).SongCountLimit(inValue)
            Return retVal.Body.SongCountLimitResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function UploadSQLValuesChunk_V2(ByVal request As SongListGenerator.com.pritetro.UploadSQLValuesChunk_V2Request) As SongListGenerator.com.pritetro.UploadSQLValuesChunk_V2Response Implements SongListGenerator.com.pritetro.WebServicesSoap.UploadSQLValuesChunk_V2
            Return MyBase.Channel.UploadSQLValuesChunk_V2(request)
        End Function
        
        ''' <summary>
        ''' Sends one chunk of values for the customer number given as text. The result is a Boolean
        ''' per chunk, so a multi-chunk upload must check each result itself.
        ''' </summary>
        Public Function UploadSQLValuesChunk_V2(ByVal CustomerID As String, ByVal KS_Password As String, ByVal Values As String) As Boolean
            Dim inValue As SongListGenerator.com.pritetro.UploadSQLValuesChunk_V2Request = New SongListGenerator.com.pritetro.UploadSQLValuesChunk_V2Request()
            inValue.Body = New SongListGenerator.com.pritetro.UploadSQLValuesChunk_V2RequestBody()
            inValue.Body.CustomerID = CustomerID
            inValue.Body.KS_Password = KS_Password
            inValue.Body.Values = Values
            ' Each call is a separate request. No chunk state is kept in this class, so chunk
            ' ordering is left entirely to the caller.
            Dim retVal As SongListGenerator.com.pritetro.UploadSQLValuesChunk_V2Response = CType(Me,SongListGenerator.com.pritetro.WebServicesSoap).UploadSQLValuesChunk_V2(inValue)
            Return retVal.Body.UploadSQLValuesChunk_V2Result
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function UploadSQLValuesChunk_V3(ByVal request As SongListGenerator.com.pritetro.UploadSQLValuesChunk_V3Request) As SongListGenerator.com.pritetro.UploadSQLValuesChunk_V3Response Implements SongListGenerator.com.pritetro.WebServicesSoap.UploadSQLValuesChunk_V3
            Return MyBase.Channel.UploadSQLValuesChunk_V3(request)
        End Function
        
        ''' <summary>
        ''' Same inputs as the V2 upload, but the server's reply comes back as a String rather than
        ''' a Boolean.
        ''' </summary>
        Public Function UploadSQLValuesChunk_V3(ByVal CustomerID As String, ByVal KS_Password As String, ByVal Values As String) As String
            Dim inValue As SongListGenerator.com.pritetro.UploadSQLValuesChunk_V3Request = New SongListGenerator.com.pritetro.UploadSQLValuesChunk_V3Request()
            inValue.Body = New SongListGenerator.com.pritetro.UploadSQLValuesChunk_V3RequestBody()
            inValue.Body.CustomerID = CustomerID
            inValue.Body.KS_Password = KS_Password
            inValue.Body.Values = Values
            Dim retVal As SongListGenerator.com.pritetro.UploadSQLValuesChunk_V3Response = CType(Me,SongListGenerator.com.pritetro.WebServicesSoap).UploadSQLValuesChunk_V3(inValue)
            ' The string is returned unchanged; reading its meaning is left to the caller.
            Return retVal.Body.UploadSQLValuesChunk_V3Result
        End Function
    End Class
End Namespace
