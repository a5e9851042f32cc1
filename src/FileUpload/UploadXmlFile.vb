Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml

Namespace FileUpload

    ''' <summary>
    ''' Client of the e-return web service (SOAP 1.1). Its address is the application setting
    ''' ReturnForm24_FileUpload_UploadXmlFile. Each method sends one call and waits for the reply.
    ''' </summary>
    <System.ComponentModel.DesignerCategoryAttribute("code"),
     WebServiceBindingAttribute(Name:="UploadXmlFileSoap", [Namespace]:="http://tempuri.org/")>
    Partial Public Class UploadXmlFile
        Inherits SoapHttpClientProtocol

        ''' <summary>
        ''' The constructor reads the endpoint address once, so every call made through this
        ''' instance goes to the address the setting held when the instance was created.
        ''' </summary>
        Public Sub New()
            Me.Url = My.Settings.ReturnForm24_FileUpload_UploadXmlFile
        End Sub

        ''' <summary>
        ''' The action string becomes the SOAPAction header of the request, and the server uses it
        ''' to pick the operation.
        ''' </summary>
        <SoapDocumentMethodAttribute("http://tempuri.org/IsUpdatedTool")>
        Public Function IsUpdatedTool(ByVal FormName As String, ByVal ToolVersion As String) As Boolean
            ' Invoke takes the name of the calling method as its first argument and builds the
            ' message from that method's attributes and parameters, so renaming the function also
            ' needs this string changed. The reply's first element is the return value, converted
            ' here to Boolean.
            Return Me.Invoke("IsUpdatedTool", New Object() {FormName, ToolVersion})(0)
        End Function

        <SoapDocumentMethodAttribute("http://tempuri.org/IsRegistered")>
        Public Function IsRegistered(ByVal TIN As String) As Boolean
            Return Me.Invoke("IsRegistered", New Object() {TIN})(0)
        End Function

        ''' <summary>
        ''' Returns the server's reply text unchanged. Nothing here interprets it.
        ''' </summary>
        <SoapDocumentMethodAttribute("http://tempuri.org/New_UploadEReturnFile")>
        Public Function New_UploadEReturnFile(ByVal XmlDoc As XmlNode, ByVal RandomNo As String, ByVal Password As String, ByVal ToolVersion As String, ByVal PAN As String, ByVal FormName As String, ByVal FileName As String, ByVal DigiSign As Boolean, ByVal Thumbprint As String, ByVal SubjectName As String, ByVal SerialNo As String) As String
            ' The array follows the declared parameter order one for one. Reordering either one
            ' without the other sends values under the wrong element names.
            Return Me.Invoke("New_UploadEReturnFile", New Object() {XmlDoc, RandomNo, Password, ToolVersion, PAN, FormName, FileName, DigiSign, Thumbprint, SubjectName, SerialNo})(0)
        End Function

        <SoapDocumentMethodAttribute("http://tempuri.org/New_UploadRemXmlFile")>
        Public Function New_UploadRemXmlFile(ByVal XmlDoc As XmlNode, ByVal ReceiptNo As String, ByVal FormName As String, ByVal FileName As String, ByVal ToolVersion As String, ByVal Password As String, ByVal RandomNo As String, ByVal IsValid As Boolean, ByVal DigiSign As Boolean, ByVal Thumbprint As String, ByVal SubjectName As String, ByVal SerialNo As String) As String
            ' This array keeps this method's own parameter order, which differs from
            ' New_UploadEReturnFile: here Password comes before RandomNo, and IsValid sits between
            ' them and DigiSign.
            Return Me.Invoke("New_UploadRemXmlFile", New Object() {XmlDoc, ReceiptNo, FormName, FileName, ToolVersion, Password, RandomNo, IsValid, DigiSign, Thumbprint, SubjectName, SerialNo})(0)
        End Function

        <SoapDocumentMethodAttribute("http://tempuri.org/ZeroReturnReceiptNo")>
        Public Function ZeroReturnReceiptNo(ByVal XmlDoc As XmlNode, ByVal Password As String, ByVal RandomNo As String, ByVal FormName As String, ByVal DigiSign As Boolean, ByVal Thumbprint As String, ByVal SubjectName As String, ByVal SerialNo As String) As String
            ' Sends eight values in the declared order and returns the reply's first element as a
            ' String.
            Return Me.Invoke("ZeroReturnReceiptNo", New Object() {XmlDoc, Password, RandomNo, FormName, DigiSign, Thumbprint, SubjectName, SerialNo})(0)
        End Function

        <SoapDocumentMethodAttribute("http://tempuri.org/RegDigitalSign")>
        Public Function RegDigitalSign(ByVal TIN As String, ByVal Password As String, ByVal RandomNo As String, ByVal CertName As String, ByVal Thumbprint As String, ByVal Issuer As String, ByVal SerialNo As String, ByVal ValidFrom As String, ByVal ValidTo As String, ByVal KeySize As String, ByVal Algorithm As String) As String
            ' All eleven certificate details go as strings, including dates and key size, so any
            ' formatting is the caller's job.
            Return Me.Invoke("RegDigitalSign", New Object() {TIN, Password, RandomNo, CertName, Thumbprint, Issuer, SerialNo, ValidFrom, ValidTo, KeySize, Algorithm})(0)
        End Function
    End Class

End Namespace
