' Stand-in for the tax department's e-return web service, which can't be had here. It listens on
' 127.0.0.1 and answers the SOAP 1.1 calls that FileUpload.UploadXmlFile sends. Its data folder
' holds dealers.txt (one "TIN md5" line a registered dealer, md5 being the lower-case MD5 of the
' password followed by the TIN), versions.txt (one "FORM version" line a form: the latest tool
' version), and what it is sent: receipts\<number>\ and registrations\<TIN>.txt.
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text

Public Class EReturnService
    Private Const Ns As String = "http://tempuri.org/"
    Private ReadOnly Listener As New HttpListener
    Private ReadOnly DataDir As String

    Public Sub New(ByVal Prefix As String, ByVal DataDir As String)
        Me.DataDir = DataDir
        Listener.Prefixes.Add(Prefix)
    End Sub

    ''' <summary>Starts answering calls on a background thread.</summary>
    Public Sub Start()
        Listener.Start()
        Dim Worker As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        Worker.Start()
    End Sub

    Public Sub [Stop]()
        Listener.Close()
    End Sub

    Private Sub Serve()
        While Listener.IsListening
            Dim Context As HttpListenerContext
            Try
                Context = Listener.GetContext()
            Catch ex As Exception
                Return
            End Try
            Dim Reply As String = "OK"
            Try
                If Context.Request.HttpMethod = "POST" Then
                    Dim Request As New XmlDocument
                    Request.Load(Context.Request.InputStream)
                    Reply = Answer(Request)
                    Context.Response.ContentType = "text/xml; charset=utf-8"
                End If
            Catch ex As Exception
                Context.Response.StatusCode = 500
                Reply = ex.Message
            End Try
            Dim Body As Byte() = Encoding.UTF8.GetBytes(Reply)
            Context.Response.OutputStream.Write(Body, 0, Body.Length)
            Context.Response.Close()
        End While
    End Sub

    ''' <summary>Carries out one SOAP call and returns the response envelope.</summary>
    Private Function Answer(ByVal Request As XmlDocument) As String
        Dim Nsm As New XmlNamespaceManager(Request.NameTable)
        Nsm.AddNamespace("soap", "http://schemas.xmlsoap.org/soap/envelope/")
        Dim Call1 As XmlElement = Request.SelectSingleNode("/soap:Envelope/soap:Body/*", Nsm)
        Dim Arg = Function(Name As String) As String
                      Dim Node As XmlNode = Call1.Item(Name, Ns)
                      Return If(Node Is Nothing, "", Node.InnerText.Trim())
                  End Function
        Dim Result As String
        Select Case Call1.LocalName
            Case "IsUpdatedTool"
                Dim Latest As String = ReadPairs("versions.txt").FirstOrDefault(Function(P) P(0) = Arg("FormName"))?(1)
                Result = If(Latest Is Nothing OrElse New Version(Arg("ToolVersion")) >= New Version(Latest), "true", "false")
            Case "IsRegistered"
                Result = If(PasswordOf(Arg("TIN")) Is Nothing, "false", "true")
            Case "New_UploadEReturnFile"
                Dim Xml As XmlElement = Document(Call1)
                Dim TIN As String = FirstValue(Xml)
                Result = Refusal(TIN, Arg("Password"), Arg("RandomNo"))
                If Result Is Nothing Then
                    Result = NewReceipt(TIN)
                    Xml.OwnerDocument.Save(Path.Combine(DataDir, "receipts", Result, Arg("FileName") & ".xml"))
                End If
            Case "New_UploadRemXmlFile"
                Dim Xml As XmlElement = Document(Call1)
                Dim TIN As String = FirstValue(Xml)
                Dim Folder As String = Path.Combine(DataDir, "receipts", Path.GetFileName(Arg("ReceiptNo")))
                Result = Refusal(TIN, Arg("Password"), Arg("RandomNo"))
                If Result IsNot Nothing Then
                ElseIf Arg("ReceiptNo") = "" OrElse Not File.Exists(Path.Combine(Folder, "tin.txt")) OrElse File.ReadAllText(Path.Combine(Folder, "tin.txt")) <> TIN Then
                    Result = "Receipt Number " & Arg("ReceiptNo") & " was not issued to TIN " & TIN
                Else
                    Xml.OwnerDocument.Save(Path.Combine(Folder, Arg("FileName") & ".xml"))
                    Result = "Success"
                End If
            Case "ZeroReturnReceiptNo"
                Dim Xml As XmlElement = Document(Call1)
                Dim TIN As String = FirstValue(Xml)
                Result = Refusal(TIN, Arg("Password"), Arg("RandomNo"))
                If Result Is Nothing Then Result = MainFormFault(Xml)
                If Result Is Nothing Then
                    Result = NewReceipt(TIN)
                    Xml.OwnerDocument.Save(Path.Combine(DataDir, "receipts", Result, Arg("FormName") & ".xml"))
                End If
            Case "RegDigitalSign"
                Result = Refusal(Arg("TIN"), Arg("Password"), Arg("RandomNo"))
                If Result Is Nothing Then
                    Directory.CreateDirectory(Path.Combine(DataDir, "registrations"))
                    File.AppendAllText(Path.Combine(DataDir, "registrations", Arg("TIN") & ".txt"), String.Join(vbTab, {"CertName", "Thumbprint", "Issuer", "SerialNo", "ValidFrom", "ValidTo", "Algorithm"}.Select(Function(N) N & "=" & Arg(N))) & vbLf)
                    Result = "Digital Signature of " & Arg("CertName") & " has been registered for TIN " & Arg("TIN")
                End If
            Case Else
                Throw New InvalidOperationException("Unknown call " & Call1.LocalName)
        End Select
        Return "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" &
               "<" & Call1.LocalName & "Response xmlns=""" & Ns & """><" & Call1.LocalName & "Result>" & System.Security.SecurityElement.Escape(Result) & "</" & Call1.LocalName & "Result></" & Call1.LocalName & "Response></soap:Body></soap:Envelope>"
    End Function

    Private Function ReadPairs(ByVal Name As String) As List(Of String())
        Dim FileName As String = Path.Combine(DataDir, Name)
        If Not File.Exists(FileName) Then Return New List(Of String())
        Return File.ReadAllLines(FileName).Select(Function(L) L.Split({" "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)).Where(Function(P) P.Length = 2).ToList()
    End Function

    Private Function PasswordOf(ByVal TIN As String) As String
        Return ReadPairs("dealers.txt").FirstOrDefault(Function(P) P(0) = TIN)?(1)
    End Function

    ''' <summary>Nothing when the password the client hashed with RandomNo is the dealer's; else the message.</summary>
    Private Function Refusal(ByVal TIN As String, ByVal Password As String, ByVal RandomNo As String) As String
        Dim Stored As String = PasswordOf(TIN)
        If Stored Is Nothing Then Return "TIN " & TIN & " is not registered for e-Return Filing"
        If Password <> Md5Hex(LCase(Stored) & RandomNo) Then Return "Invalid Password for TIN " & TIN
        Return Nothing
    End Function

    Private Shared Function Md5Hex(ByVal Text As String) As String
        Using Hash As MD5 = MD5.Create()
            Return BitConverter.ToString(Hash.ComputeHash(Encoding.UTF8.GetBytes(Text))).Replace("-", "")
        End Using
    End Function

    ''' <summary>The next 14-digit receipt number, with its folder made and owned by TIN.</summary>
    Private Function NewReceipt(ByVal TIN As String) As String
        Dim Receipts As String = Path.Combine(DataDir, "receipts")
        Directory.CreateDirectory(Receipts)
        Dim Number As Long = 10000000000001L + Directory.GetDirectories(Receipts).Length
        Directory.CreateDirectory(Path.Combine(Receipts, Number.ToString()))
        File.WriteAllText(Path.Combine(Receipts, Number.ToString(), "tin.txt"), TIN)
        Return Number.ToString()
    End Function

    ''' <summary>The root element of the document sent in the call's XmlDoc parameter.</summary>
    Private Shared Function Document(ByVal Call1 As XmlElement) As XmlElement
        Dim Copy As New XmlDocument
        Copy.AppendChild(Copy.ImportNode(Call1.Item("XmlDoc", Ns).SelectSingleNode("*"), True))
        Return Copy.DocumentElement
    End Function

    ''' <summary>The first field of the first Record, which is the dealer's TIN in every sheet.</summary>
    Private Shared Function FirstValue(ByVal Xml As XmlElement) As String
        Dim Field As XmlNode = Xml.SelectSingleNode("Record/*")
        Return If(Field Is Nothing, "", Field.InnerText.Trim())
    End Function

    ''' <summary>Nothing when the main-form record is complete and its tax period consistent; else the message.</summary>
    Private Shared Function MainFormFault(ByVal Xml As XmlElement) As String
        Dim Value = Function(Name As String) If(Xml.SelectSingleNode("Record/" & Name)?.InnerText, "")
        If Not Text.RegularExpressions.Regex.IsMatch(Value("AssYear"), "^\d{4}-\d{4}$") Then Return "Invalid Assessment Year"
        Select Case Value("TaxPeriod")
            Case "1" : If Value("Month") = "0" AndAlso Value("Quarter") = "0" Then Return Nothing
            Case "2" : If Val(Value("Month")) >= 1 AndAlso Val(Value("Month")) <= 12 AndAlso Value("Quarter") = "0" Then Return Nothing
            Case "3" : If Value("Month") = "0" AndAlso Val(Value("Quarter")) >= 1 AndAlso Val(Value("Quarter")) <= 4 Then Return Nothing
        End Select
        Return "Invalid Tax Period, Month or Quarter"
    End Function
End Class

Module Program
    ''' <summary>EReturnServer.exe PORT DATA-FOLDER: serves http://127.0.0.1:PORT/ until Enter or end of input.</summary>
    Sub Main(ByVal Args As String())
        Dim Service As New EReturnService("http://127.0.0.1:" & Args(0) & "/", Args(1))
        Service.Start()
        Console.WriteLine("e-return stand-in listening on http://127.0.0.1:" & Args(0) & "/")
        If Console.ReadLine() Is Nothing Then Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
