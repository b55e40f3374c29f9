' Client of the licence web service (SOAP 1.1, document/literal, wrapped).
'   SOAP namespace: http://tempuri.org/
'   SOAPAction:     "http://tempuri.org/<Method>"   e.g. "http://tempuri.org/ADLogin"
'   Request body:   <Method xmlns="http://tempuri.org/"><pData>encrypted XML text</pData></Method>
'   Response body:  <MethodResponse xmlns="http://tempuri.org/"><MethodResult>encrypted XML text</MethodResult></MethodResponse>
' Methods: ADLogin, ADLicenseRequest, ADLicenseReturn, GetClientDllVersion, CheckClientDllUpdate, GetOneOptionLicense, ReturnOneOptionLicense.
' Url is always set by the caller (ClientServerConnect, from its ServerUrl1/ServerUrl2 settings).
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Services.Description

Namespace CommonLibrary.SCNetworkProtect

    ''' <summary>
    ''' ライセンスWebサービスのクライアント
    ''' </summary>
    <WebServiceBinding(Name:="SCNetworkProtectSoap", [Namespace]:="http://tempuri.org/")>
    Public Class SCNetworkProtectService
        Inherits SoapHttpClientProtocol

        ''' <summary>
        ''' The SOAPAction and the request and response namespaces set here are what goes on the
        ''' wire. Wrapped style makes SoapHttpClientProtocol wrap pData in an ADLogin element and
        ''' read the reply from ADLoginResponse, so renaming the method or its parameter changes the
        ''' XML sent.
        ''' </summary>
        <SoapDocumentMethod("http://tempuri.org/ADLogin", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function ADLogin(ByVal pData As String) As String
            ' Invoke finds this method's SoapDocumentMethod attribute by the name passed and
            ' serializes the array as the body. It posts to Url with the caller's Timeout,
            ' throwing SoapException on a fault reply and WebException on transport failure.
            Dim results() As Object = Me.Invoke("ADLogin", New Object() {pData})
            ' The reply's single part is MethodResult, still in the encrypted form described
            ' above. The caller must decrypt and deserialize it.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' This call follows the same pattern as ADLogin; only the action and the element names
        ''' differ.
        ''' </summary>
        <SoapDocumentMethod("http://tempuri.org/ADLicenseRequest", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function ADLicenseRequest(ByVal pData As String) As String
            Dim results() As Object = Me.Invoke("ADLicenseRequest", New Object() {pData})
            Return CType(results(0), String)
        End Function

        <SoapDocumentMethod("http://tempuri.org/ADLicenseReturn", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function ADLicenseReturn(ByVal pData As String) As String
            Dim results() As Object = Me.Invoke("ADLicenseReturn", New Object() {pData})
            Return CType(results(0), String)
        End Function

        <SoapDocumentMethod("http://tempuri.org/GetClientDllVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function GetClientDllVersion(ByVal pData As String) As String
            ' pData and the result are plain strings here too. Any version data is inside the
            ' encrypted text, not in the SOAP signature.
            Dim results() As Object = Me.Invoke("GetClientDllVersion", New Object() {pData})
            Return CType(results(0), String)
        End Function

        <SoapDocumentMethod("http://tempuri.org/CheckClientDllUpdate", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function CheckClientDllUpdate(ByVal pData As String) As String
            ' Like every method of this class, this one makes one synchronous round trip and
            ' blocks the calling thread until the reply or the timeout.
            Dim results() As Object = Me.Invoke("CheckClientDllUpdate", New Object() {pData})
            Return CType(results(0), String)
        End Function

        <SoapDocumentMethod("http://tempuri.org/GetOneOptionLicense", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function GetOneOptionLicense(ByVal pData As String) As String
            Dim results() As Object = Me.Invoke("GetOneOptionLicense", New Object() {pData})
            Return CType(results(0), String)
        End Function

        <SoapDocumentMethod("http://tempuri.org/ReturnOneOptionLicense", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function ReturnOneOptionLicense(ByVal pData As String) As String
            Dim results() As Object = Me.Invoke("ReturnOneOptionLicense", New Object() {pData})
            Return CType(results(0), String)
        End Function
    End Class

    ''' <summary>Argument types that Reference.vb's completion delegates name; no asynchronous call is made.</summary>
    Public Class ADLoginCompletedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' This type declares no members beyond EventArgs, so it carries no call result.
    ''' </summary>
    Public Class ADLicenseRequestCompletedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' SCNetworkProtectService has no ADLicenseReget method, and this type declares no members.
    ''' </summary>
    Public Class ADLicenseRegetCompletedEventArgs
        Inherits EventArgs
    End Class

    Public Class ADLicenseReturnCompletedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' No BD method exists in SCNetworkProtectService, and this type carries no data.
    ''' </summary>
    Public Class BDLicenseRequestCompletedEventArgs
        Inherits EventArgs
    End Class

    Public Class BDLicenseInfoCompletedEventArgs
        Inherits EventArgs
    End Class

End Namespace
