Imports System.ServiceModel

Namespace com.pritetro
    
    ''' <summary>
    ''' Synchronous WCF contract for the song book service. ConfigurationName must match the
    ''' contract attribute of an endpoint in the application config, or the channel cannot find its
    ''' endpoint.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    <System.ServiceModel.ServiceContractAttribute(ConfigurationName:="com.pritetro.WebServicesSoap", [Namespace]:="http://pritetro.com/webservices")>  _
    Public Interface WebServicesSoap
        
        ''' <summary>
        ''' Each operation takes one request object and returns one response object, and the calling
        ''' thread blocks until the reply arrives. The Action string routes the SOAP message, and a
        ''' ReplyAction of "*" accepts any reply action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://pritetro.com/webservices/ClearExistingSQLBookPart", ReplyAction:="*")>  _
        Function ClearExistingSQLBookPart(ByVal request As SongListGenerator.com.pritetro.ClearExistingSQLBookPartRequest) As SongListGenerator.com.pritetro.ClearExistingSQLBookPartResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://pritetro.com/webservices/CustomerIDfromSLAccountName", ReplyAction:="*")>  _
        Function CustomerIDfromSLAccountName(ByVal request As SongListGenerator.com.pritetro.CustomerIDfromSLAccountNameRequest) As SongListGenerator.com.pritetro.CustomerIDfromSLAccountNameResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://pritetro.com/webservices/RefreshAccountObject", ReplyAction:="*")>  _
        Function RefreshAccountObject(ByVal request As SongListGenerator.com.pritetro.RefreshAccountObjectRequest) As SongListGenerator.com.pritetro.RefreshAccountObjectResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://pritetro.com/webservices/SongCountLimit", ReplyAction:="*")>  _
        Function SongCountLimit(ByVal request As SongListGenerator.com.pritetro.SongCountLimitRequest) As SongListGenerator.com.pritetro.SongCountLimitResponse
        
        ''' <summary>
        ''' The V2 and V3 uploads differ only in Action and message types. The service dispatches by
        ''' Action, so each request type must go with its own operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://pritetro.com/webservices/UploadSQLValuesChunk_V2", ReplyAction:="*")>  _
        Function UploadSQLValuesChunk_V2(ByVal request As SongListGenerator.com.pritetro.UploadSQLValuesChunk_V2Request) As SongListGenerator.com.pritetro.UploadSQLValuesChunk_V2Response
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://pritetro.com/webservices/UploadSQLValuesChunk_V3", ReplyAction:="*")>  _
        Function UploadSQLValuesChunk_V3(ByVal request As SongListGenerator.com.pritetro.UploadSQLValuesChunk_V3Request) As SongListGenerator.com.pritetro.UploadSQLValuesChunk_V3Response
        
    End Interface
    
End Namespace
