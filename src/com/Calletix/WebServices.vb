' Calls each remote operation synchronously over SOAP. A method packs its arguments into an object
' array in declared order and passes that array, with the operation name, to the inherited Invoke.
' Invoke builds the request from the method's attribute and parameter names, posts it to Url and
' blocks the calling thread until the reply is parsed. The method then casts the first returned
' element to its own return type. A SOAP fault or a transport failure comes out of Invoke as an
' exception rather than as a return value, so callers must catch it.
Namespace com.Calletix
    
    ''' <summary>
    ''' Client proxy for the Calletix web service (document/literal SOAP, wrapped parameters). Only
    ''' the operations that the program calls are here: the version check, the licence key check and
    ''' activation, and the SL_ account operations of the upload dialog. Its Url comes from the
    ''' application setting Song_List_Generator_com_privitrasystems_www_WebServices.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WebServicesSoap", [Namespace]:="http://www.Calletix.com/webservices")>  _
    Partial Public Class WebServices
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Builds a proxy bound to the address held in the application setting; every other
        ''' protocol setting keeps the base class default.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The setting is read only here, so a later change to it reaches only proxies created
            ' after that change; an existing instance keeps its Url until Url is assigned again.
            Me.Url = Global.SongListGenerator.My.MySettings.Default.Song_List_Generator_com_privitrasystems_www_WebServices
        End Sub
        
        ''' <summary>
        ''' The action value and both namespaces must match what the service declares. In wrapped
        ''' style the parameter names become the child element names of the request, so renaming
        ''' ProductID changes the request the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.Calletix.com/webservices/VersionCheck", RequestNamespace:="http://www.Calletix.com/webservices", ResponseNamespace:="http://www.Calletix.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersionCheck(ByVal ProductID As String) As VersionInfo
            ' Invoke looks up this method's description by the name passed, so the string must
            ' equal the method's own name. The array must list the arguments in the order the
            ' signature declares them.
            Dim results() As Object = Me.Invoke("VersionCheck", New Object() {ProductID})
            ' results holds the return value first, followed by any out parameters; this operation
            ' has none, so element 0 is the whole answer.
            Return CType(results(0),VersionInfo)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.Calletix.com/webservices/KeyCheckV3", RequestNamespace:="http://www.Calletix.com/webservices", ResponseNamespace:="http://www.Calletix.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KeyCheckV3(ByVal KeyName As String, ByVal ProductID As String, ByVal ComputerName As String) As Long
            ' Arguments go in signature order: key name, product, then computer name. Swapping two
            ' of these strings still compiles, but it sends each value under the wrong element.
            Dim results() As Object = Me.Invoke("KeyCheckV3", New Object() {KeyName, ProductID, ComputerName})
            Return CType(results(0),Long)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.Calletix.com/webservices/ActivateLicenseV3", RequestNamespace:="http://www.Calletix.com/webservices", ResponseNamespace:="http://www.Calletix.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ActivateLicenseV3(ByVal ActivationInfo As objActivateLicenseV3) As ReturnMessageV3
            ' The activation object is sent whole as the single wrapped parameter named
            ' ActivationInfo, and its public fields and properties are serialized beneath that
            ' element.
            Dim results() As Object = Me.Invoke("ActivateLicenseV3", New Object() {ActivationInfo})
            Return CType(results(0),ReturnMessageV3)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.Calletix.com/webservices/SL_IsEmailValid", RequestNamespace:="http://www.Calletix.com/webservices", ResponseNamespace:="http://www.Calletix.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SL_IsEmailValid(ByVal Email As String) As Boolean
            Dim results() As Object = Me.Invoke("SL_IsEmailValid", New Object() {Email})
            Return CType(results(0),Boolean)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.Calletix.com/webservices/SL_IsLoginValid", RequestNamespace:="http://www.Calletix.com/webservices", ResponseNamespace:="http://www.Calletix.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SL_IsLoginValid(ByVal Email As String, ByVal Password As String) As Boolean
            Dim results() As Object = Me.Invoke("SL_IsLoginValid", New Object() {Email, Password})
            Return CType(results(0),Boolean)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.Calletix.com/webservices/SL_GetAccountName", RequestNamespace:="http://www.Calletix.com/webservices", ResponseNamespace:="http://www.Calletix.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SL_GetAccountName(ByVal Email As String, ByVal Password As String) As String
            Dim results() As Object = Me.Invoke("SL_GetAccountName", New Object() {Email, Password})
            ' A String result comes back as Nothing when the reply carries no value for it, so
            ' callers should test for Nothing before using it.
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.Calletix.com/webservices/SL_SetAccountName", RequestNamespace:="http://www.Calletix.com/webservices", ResponseNamespace:="http://www.Calletix.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SL_SetAccountName(ByVal Email As String, ByVal Password As String, ByVal AccountName As String) As Boolean
            ' The same email and password pair used by the read operations identifies the account
            ' whose name is set. The Boolean carries the service's answer, while a failure to
            ' reach the service raises an exception instead.
            Dim results() As Object = Me.Invoke("SL_SetAccountName", New Object() {Email, Password, AccountName})
            Return CType(results(0),Boolean)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.Calletix.com/webservices/SL_GetAccountExpDate", RequestNamespace:="http://www.Calletix.com/webservices", ResponseNamespace:="http://www.Calletix.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SL_GetAccountExpDate(ByVal Email As String, ByVal Password As String) As Date
            Dim results() As Object = Me.Invoke("SL_GetAccountExpDate", New Object() {Email, Password})
            ' The date is parsed from the reply's xsd dateTime text, and its Kind depends on
            ' whether that text carries an offset. Comparisons with local time should allow for
            ' this.
            Return CType(results(0),Date)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.Calletix.com/webservices/SL_IsAccountExpired", RequestNamespace:="http://www.Calletix.com/webservices", ResponseNamespace:="http://www.Calletix.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SL_IsAccountExpired(ByVal Email As String, ByVal Password As String) As Boolean
            Dim results() As Object = Me.Invoke("SL_IsAccountExpired", New Object() {Email, Password})
            ' Expiry is decided by the service, so the answer does not depend on the local clock,
            ' unlike comparing SL_GetAccountExpDate with the current date.
            Return CType(results(0),Boolean)
        End Function
    End Class
End Namespace
