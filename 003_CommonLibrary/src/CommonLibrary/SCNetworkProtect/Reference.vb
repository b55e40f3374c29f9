' Declares the callback signatures for the completion of asynchronous web service operations, one
' per operation: AD login, AD license request, reget and return, and BD license request and info.
' Each handler receives the sender and an event-arguments object of the matching
' operation-specific type.
Namespace CommonLibrary.SCNetworkProtect

    ''' <summary>
    ''' A handler must match this exact signature to be attached. The Sub returns nothing, so
    ''' results are read from e, and sender arrives as Object and must be cast if needed.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2558.0")>  _
    Public Delegate Sub ADLoginCompletedEventHandler(ByVal sender As Object, ByVal e As ADLoginCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2558.0")>  _
    Public Delegate Sub ADLicenseRequestCompletedEventHandler(ByVal sender As Object, ByVal e As ADLicenseRequestCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2558.0")>  _
    Public Delegate Sub ADLicenseRegetCompletedEventHandler(ByVal sender As Object, ByVal e As ADLicenseRegetCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2558.0")>  _
    Public Delegate Sub ADLicenseReturnCompletedEventHandler(ByVal sender As Object, ByVal e As ADLicenseReturnCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2558.0")>  _
    Public Delegate Sub BDLicenseRequestCompletedEventHandler(ByVal sender As Object, ByVal e As BDLicenseRequestCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2558.0")>  _
    Public Delegate Sub BDLicenseInfoCompletedEventHandler(ByVal sender As Object, ByVal e As BDLicenseInfoCompletedEventArgs)

End Namespace
