' Declares the callback signatures a System.Web.Services client proxy uses for completion events
' when its web methods are called asynchronously. Each delegate follows the standard event
' pattern: the sender comes first, then an argument object specific to one web method, from which
' the handler reads the outcome once the call has finished. Each delegate is tied to its own
' argument type, so handlers are not interchangeable between operations.
Namespace FileUpload
    
    ''' <summary>
    ''' The handler runs when the matching asynchronous call completes. It should check e for an
    ''' error or cancellation before it uses any result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub IsUpdatedToolCompletedEventHandler(ByVal sender As Object, ByVal e As IsUpdatedToolCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub IsdefaulterCompletedEventHandler(ByVal sender As Object, ByVal e As IsdefaulterCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub NEW_GenerateReceiptNoCompletedEventHandler(ByVal sender As Object, ByVal e As NEW_GenerateReceiptNoCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub New_UploadEReturnFileCompletedEventHandler(ByVal sender As Object, ByVal e As New_UploadEReturnFileCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub New_UploadRemXmlFileCompletedEventHandler(ByVal sender As Object, ByVal e As New_UploadRemXmlFileCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub RegDigitalSignCompletedEventHandler(ByVal sender As Object, ByVal e As RegDigitalSignCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub Return_liveCompletedEventHandler(ByVal sender As Object, ByVal e As Return_liveCompletedEventArgs)
    
    ''' <summary>
    ''' This delegate alone takes the base AsyncCompletedEventArgs, so its handlers receive only
    ''' Error, Cancelled and UserState and no typed result value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub UpdateDigitalIDCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub UploadXmlCentralToDelhiCompletedEventHandler(ByVal sender As Object, ByVal e As UploadXmlCentralToDelhiCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub ZeroReturnReceiptNoCompletedEventHandler(ByVal sender As Object, ByVal e As ZeroReturnReceiptNoCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub checkdefaulterCompletedEventHandler(ByVal sender As Object, ByVal e As checkdefaulterCompletedEventArgs)
    
    ''' <summary>
    ''' Each checkdefaulter variant has a distinct argument type. A handler written for one variant
    ''' will not compile against another variant's completed event, even if the two look alike.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub checkdefaulter_17apr6pmCompletedEventHandler(ByVal sender As Object, ByVal e As checkdefaulter_17apr6pmCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub checkdefaulter_before17apr2015CompletedEventHandler(ByVal sender As Object, ByVal e As checkdefaulter_before17apr2015CompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub checkdefaulter_old16aprilCompletedEventHandler(ByVal sender As Object, ByVal e As checkdefaulter_old16aprilCompletedEventArgs)
    
    ''' <summary>
    ''' This delegate and the next differ only in their argument types. Attaching a handler to the
    ''' wrong receipt event is caught at compile time.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub ifCSCReceiptExistCompletedEventHandler(ByVal sender As Object, ByVal e As ifCSCReceiptExistCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub ifFCReceiptExistCompletedEventHandler(ByVal sender As Object, ByVal e As ifFCReceiptExistCompletedEventArgs)
    
End Namespace
