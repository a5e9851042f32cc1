Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Cryptography.X509Certificates
Imports System.Text.RegularExpressions
Imports ReturnForm24C

''' <summary>
''' Starts the stand-in e-return server with one registered dealer, points the program's settings
''' at it, puts a self-signed certificate in the CurrentUser "My" store and validates the sample
''' workbook into an XML folder.
''' </summary>
Public Class EReturnFixture
    Implements IDisposable

    ''' <summary>
    ''' Eleven digits beginning with 09, so the TIN passes the TinValidateUP stub's pattern
    ''' ^09[0-9]{9}$.
    ''' </summary>
    Public Const TIN As String = "09123456789"
    Public Const Password As String = "dealer123"
    ''' <summary>
    ''' The GUID gives each fixture its own data folder, so dealers, versions, receipts and
    ''' registrations never mix between runs.
    ''' </summary>
    Public ReadOnly DataDir As String = Path.Combine(Path.GetTempPath(), "ereturn-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly XmlDir As String
    Public ReadOnly Certificate As New X509Certificate2(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TestDealer.cer"))
    Private ReadOnly Server As EReturnServer.EReturnService

    Public Sub New()
        Directory.CreateDirectory(DataDir)
        ' One line holds the TIN and, after a space, the lower-case hex MD5 of the password with
        ' the TIN appended, here of "dealer12309123456789".
        File.WriteAllText(Path.Combine(DataDir, "dealers.txt"), TIN & " " & GetMd5(Password & TIN) & vbLf)
        File.WriteAllText(Path.Combine(DataDir, "versions.txt"), "LOADFORM24CXMLFILE 1.0.0.0" & vbLf)
        ' Port 0 makes the system choose a free port; the probe reads it and releases it, so the
        ' server can then listen on the same port.
        Dim Probe As New TcpListener(IPAddress.Loopback, 0)
        Probe.Start()
        Dim Url As String = "http://127.0.0.1:" & CType(Probe.LocalEndpoint, IPEndPoint).Port & "/"
        Probe.Stop()
        Server = New EReturnServer.EReturnService(Url, DataDir)
        Server.Start()
        ' Both settings point at the local server before any test opens a form, so uploads and the
        ' connection check reach it and not a public address.
        ReturnForm24C.My.MySettings.Default("ReturnForm24_FileUpload_UploadXmlFile") = Url & "ereturnwebservice/uploadxmlfile.asmx"
        ReturnForm24C.My.MySettings.Default("InternetCheckUrl") = Url

        ' The certificate must be in the current user's personal store before any form lists
        ' certificates, since ChooseCertificate finds it there by thumbprint.
        UseStore(Sub(Store) Store.Add(Certificate))

        ' The sample is validated once, and XmlDir is the XML folder written beside the copied
        ' workbook, which every upload test then reads.
        Dim Book As String = CopySample()
        Dim Menu As MenuPage = OpenMenu(Book)
        ValidateEverySheet(Menu)
        Menu.Close()
        XmlDir = Path.Combine(Path.GetDirectoryName(Book), "XML")
    End Sub

    ''' <summary>
    ''' Each character becomes one byte of its code, so a character above U+00FF makes CByte throw
    ''' OverflowException; the 16-byte hash is returned as 32 lower-case hex digits without dashes.
    ''' </summary>
    Private Shared Function GetMd5(ByVal Text As String) As String
        Using Hash = System.Security.Cryptography.MD5.Create()
            Return BitConverter.ToString(Hash.ComputeHash(Text.Select(Function(C) CByte(AscW(C))).ToArray())).Replace("-", "").ToLower()
        End Using
    End Function

    ''' <summary>Chooses the fixture's certificate in a certificate list of the form.</summary>
    Public Sub ChooseCertificate(ByVal List As ComboBox)
        ' FindIndex gives -1 when no item's Value ends with the thumbprint, and SelectedIndex -1
        ' leaves nothing chosen.
        List.SelectedIndex = List.Items.Cast(Of ListItem)().ToList().FindIndex(Function(I) I.Value.EndsWith(Certificate.Thumbprint))
    End Sub

    Private Shared Sub UseStore(ByVal Action As Action(Of X509Store))
        ' Adding and removing both write to the store, so it is opened read-write for each call.
        Dim Store As New X509Store(StoreName.My, StoreLocation.CurrentUser)
        Store.Open(OpenFlags.ReadWrite)
        Action(Store)
        Store.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The certificate is taken out of the store after the last test, so it does not stay in
        ' the user's store.
        Server.Stop()
        UseStore(Sub(Store) Store.Remove(Certificate))
    End Sub
End Class

''' <summary>
''' xUnit builds one EReturnFixture for all tests of this class and disposes of it after the last
''' one, so every test shares the server, its data folder and the receipts filed so far.
''' </summary>
Public Class UploadTests
    Implements IClassFixture(Of EReturnFixture)

    Private ReadOnly Fx As EReturnFixture

    Public Sub New(ByVal Fx As EReturnFixture)
        Me.Fx = Fx
    End Sub

    ''' <summary>Files a fresh return on the "Upload ZIP File / File e-Return" tab and returns its receipt number.</summary>
    Private Function FileReturn(ByVal Menu As MenuPage, ByVal Password As String, ByVal Sign As Boolean) As String
        ' The form's fields are filled and the upload handler is run; the receipt label is
        ' returned just as the handler left it.
        Menu.txtXml.Text = Fx.XmlDir
        Menu.txtPwd.Text = Password
        Menu.txtPan.Text = "ABCDE1234F"
        Menu.CheckBox1.Checked = Sign
        If Sign Then Fx.ChooseCertificate(Menu.CMBNew_DigiSign)
        Click(Menu, "btnUpload_Click")
        Return Menu.lblRcpt.Text
    End Function

    <Fact>
    Public Sub UploadFilesGivesAReceiptNumberAndUploadsEverySheetOnIt()
        Dim Menu As MenuPage = OpenMenu()
        For Each Sign As Boolean In {False, True}
            ' The label is cleared before each filing, so a receipt from the unsigned pass cannot
            ' be mistaken for one from the signed pass.
            Menu.lblRcpt.Text = ""
            Dim Receipt As String = FileReturn(Menu, EReturnFixture.Password, Sign)
            Assert.StartsWith("Please note down your Receipt Number", Menu.lblmsg.Text)
            Assert.Matches("^\d+$", Receipt)
            ' The upload reports one line per XML file, so the line count must equal the number of
            ' files in the XML folder.
            Dim Lines As String() = Menu.lblRcptMsg.Text.Split({vbNewLine}, StringSplitOptions.RemoveEmptyEntries)
            Assert.Equal(Directory.GetFiles(Fx.XmlDir, "*.xml").Length, Lines.Length)
            Assert.All(Lines, Sub(Line) Assert.EndsWith("Success", Line))
            ' The receipt's folder on the server holds one file more than the number of sheets
            ' uploaded.
            Assert.Equal(Lines.Length + 1, Directory.GetFiles(Path.Combine(Fx.DataDir, "receipts", Receipt)).Length)
        Next
        Menu.Close()
    End Sub

    <Fact>
    Public Sub AWrongPasswordOrNoConnectionStopsTheUpload()
        Dim Menu As MenuPage = OpenMenu()
        Assert.Equal("", FileReturn(Menu, "wrong", False))
        Assert.Contains("Invalid Password", Menu.lblRcptMsg.Text)

        Dim Reachable As String = ReturnForm24C.My.MySettings.Default.InternetCheckUrl
        ' Port 9 on the loopback address serves as an unreachable check URL; Finally restores the
        ' setting so later tests in the shared fixture still reach the server.
        ReturnForm24C.My.MySettings.Default("InternetCheckUrl") = "http://127.0.0.1:9/"
        Try
            ' Messages closes the one expected box and returns its text, so the test does not
            ' block on it.
            Assert.Equal({"You are NOT connected to Internet"}, Messages(Sub() FileReturn(Menu, EReturnFixture.Password, False)))
        Finally
            ReturnForm24C.My.MySettings.Default("InternetCheckUrl") = Reachable
        End Try
        Menu.Close()
    End Sub

    <Fact>
    Public Sub UploadFilesOnAnExistingReceiptNumber()
        Dim Menu As MenuPage = OpenMenu()
        Dim Receipt As String = FileReturn(Menu, EReturnFixture.Password, False)
        ' A second filing on the receipt just issued uploads the same folder again through the
        ' other tab's fields.
        Menu.txtXMLFold.Text = Fx.XmlDir
        Menu.txtUPwd.Text = EReturnFixture.Password
        Menu.txtURcpt.Text = Receipt
        Click(Menu, "Button4_Click")
        Dim Lines As String() = Menu.txtmsg1.Text.Split({vbNewLine}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(Directory.GetFiles(Fx.XmlDir, "*.xml").Length, Lines.Length)
        Assert.All(Lines, Sub(Line) Assert.EndsWith(": Success", Line))
        ' The main form goes first, whatever order the folder lists its files in.
        Assert.StartsWith(">> Main Form", Lines(0))

        ' Fourteen digits in the shape of a zero-return receipt that the server never issued.
        Menu.txtURcpt.Text = "99999999999999"
        Click(Menu, "Button4_Click")
        Assert.Contains("Receipt Number 99999999999999 was not issued", Menu.txtmsg1.Text)
        Menu.Close()
    End Sub

    <Fact>
    Public Sub ZeroDetailsReturnGivesA14DigitReceiptNumber()
        Dim Menu As MenuPage = OpenMenu()
        Menu.txtTIN.Text = EReturnFixture.TIN
        Menu.txtZeroPwd.Text = EReturnFixture.Password
        Menu.RadioButton_month.Checked = True
        ' With Monthly chosen and no month selected, the handler only shows a message box.
        Assert.Equal({"please select month for Monthly Return"}, Messages(Sub() Click(Menu, "Button2_Click")))
        ' Index 2 picks the third entry of the month list.
        Menu.Combo_month.SelectedIndex = 2
        Click(Menu, "Button2_Click")
        Assert.Matches("^Your return has been uploaded successfully with Receipt Number :\d{14}$", Menu.txt_msgzr.Text)

        ' This TIN begins with 19, so it fails the stub's ^09 pattern.
        Menu.txtTIN.Text = "19123456789"
        Assert.Equal({"Invalid Dealer TIN"}, Messages(Sub() Click(Menu, "Button2_Click")))
        Menu.Close()
    End Sub

    <Fact>
    Public Sub ACertificateIsShownAndRegistered()
        Dim Menu As MenuPage = OpenMenu()
        ' ComboBox4 is a non-public instance property, so it is read by reflection, unlike the
        ' other controls, which are reached directly.
        Dim Certificates As ComboBox = Menu.GetType().GetProperty("ComboBox4", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Menu)
        Fx.ChooseCertificate(Certificates)
        ' The labels show the certificate's subject simple name, thumbprint and NotAfter date,
        ' which the CAPICOM stub reads from X509Certificate2.
        Assert.Equal("Sample Dealer", Menu.Label39.Text)
        Assert.Equal(Fx.Certificate.Thumbprint, Menu.Label49.Text)
        Assert.Equal(Fx.Certificate.NotAfter.ToString(), Menu.Label48.Text)

        Menu.txt_tindr.Text = EReturnFixture.TIN
        Menu.txtDCPwd.Text = EReturnFixture.Password
        Dim Answer As List(Of String) = Messages(Sub() Click(Menu, "btn_registerdc_Click"))
        Assert.Equal({"Digital Signature of Sample Dealer has been registered for TIN " & EReturnFixture.TIN}, Answer)
        ' The registration is written to a file named after the TIN under the server's data
        ' folder.
        Assert.Contains("Thumbprint=" & Fx.Certificate.Thumbprint, File.ReadAllText(Path.Combine(Fx.DataDir, "registrations", EReturnFixture.TIN & ".txt")))
        Menu.Close()
    End Sub

End Class
