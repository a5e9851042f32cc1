Imports System.IO
Imports System.Xml
Imports System.Security.Cryptography

Partial Public Class MenuPage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One upload client shared by every handler of MenuPage, including the new-return upload,
    ''' which uses its IsUpdatedTool, IsRegistered and upload methods too.
    ''' </summary>
    Dim FileUploadRef As New FileUpload.UploadXmlFile
    ''' <summary>
    ''' Read from the assembly's version and sent both to the version check and with every file
    ''' upload.
    ''' </summary>
    Public toolversion As String = My.Application.Info.Version.ToString()

#Region " XML UPLOAD PART "

    ''' <summary>
    ''' Uploads a return's files against a receipt number the user types in txtURcpt, rather than
    ''' one obtained from a fresh main-form upload. Every file, the main form included, goes through
    ''' New_UploadRemXmlFile. Results are appended to txtmsg1, and a failed file does not stop the
    ''' loop.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim UPassword, RandomVar As String
        Dim DirInfo As IO.DirectoryInfo
        Dim Files As IO.FileInfo()
        Dim file As IO.FileInfo
        ' IsEncrypted is sent with every upload alongside thumbprint, subject and serial; it is
        ' True only when CheckBox2 is ticked.
        Dim IsEncrypted As Boolean
        Dim strSerialNo, strThumbprint As String
        Dim CertSubjectName As String = String.Empty
        Dim SubjectName As String = String.Empty
        Dim oStore As CAPICOM.Store
        Dim oCert As CAPICOM.Certificate
        ' Each recognised file has its own document, record list, user id, root and reply
        ' variable, numbered in the order of the blocks below; a new file type needs a new set
        ' here.
        Dim xmlDoc As XmlDocument
        Dim records As XmlNodeList
        Dim strUserid As String
        Dim rootelem As XmlElement
        Dim mainfile As String
        Dim xmlDoc1 As XmlDocument
        Dim records1 As XmlNodeList
        Dim strUserid1 As String
        Dim rootelem1 As XmlElement
        Dim details As String
        Dim xmlDoc2 As XmlDocument
        Dim records2 As XmlNodeList
        Dim strUserid2 As String
        Dim rootelem2 As XmlElement
        Dim unregpurchase As String
        Dim xmlDoc3 As XmlDocument
        Dim records3 As XmlNodeList
        Dim strUserid3 As String
        Dim rootelem3 As XmlElement
        Dim taxable As String
        Dim xmlDoc4 As XmlDocument
        Dim records4 As XmlNodeList
        Dim strUserid4 As String
        Dim rootelem4 As XmlElement
        Dim taxablenoac As String
        Dim xmlDoc5 As XmlDocument
        Dim records5 As XmlNodeList
        Dim strUserid5 As String
        Dim rootelem5 As XmlElement
        Dim computation As String
        Dim xmlDoc6 As XmlDocument
        Dim records6 As XmlNodeList
        Dim strUserid6 As String
        Dim rootelem6 As XmlElement
        Dim banktreasury As String
        Dim xmlDoc7 As XmlDocument
        Dim records7 As XmlNodeList
        Dim strUserid7 As String
        Dim rootelem7 As XmlElement
        Dim adjustment As String
        Dim xmlDoc8 As XmlDocument
        Dim records8 As XmlNodeList
        Dim strUserid8 As String
        Dim rootelem8 As XmlElement
        Dim deduction As String
        Dim xmlDoc9 As XmlDocument
        Dim records9 As XmlNodeList
        Dim strUserid9 As String
        Dim rootelem9 As XmlElement
        Dim annexurec1 As String
        Dim xmlDoc10 As XmlDocument
        Dim records10 As XmlNodeList
        Dim strUserid10 As String
        Dim rootelem10 As XmlElement
        Dim annexurec2 As String
        Dim xmlDoc11 As XmlDocument
        Dim records11 As XmlNodeList
        Dim strUserid11 As String
        Dim rootelem11 As XmlElement
        Dim annexurec3itc As String
        Dim xmlDoc12 As XmlDocument
        Dim records12 As XmlNodeList
        Dim strUserid12 As String
        Dim rootelem12 As XmlElement
        Dim annexurec3ritc As String

        ' lblIsValid holds the run's validity flag as text, "False" or "True". It is reset here
        ' and passed to every upload call, so a "True" left by an earlier click cannot reach this
        ' run's first file.
        lblIsValid.Text = "False"

        ' A box holding only spaces counts as empty; then only the message is shown and the
        ' handler ends.
        If Len(Trim(txtXMLFold.Text)) = 0 Then
            MsgBox("Please Select XML Folder")

        Else

            ' Here the spreadsheet check runs before the connection check, the reverse of the
            ' order in the new-return upload.
            If Not ReturnForm24C.Validate.ValidateExcelData(Trim(txtXMLFold.Text)) Then
                Exit Sub
            End If
            If Not (GotInternet()) Then
                MsgBox("You are NOT connected to Internet")
                Exit Sub
            End If
            If CheckBox2.Checked = True Then
                IsEncrypted = True
                ' Index 0 is the "Select" placeholder from GetCertificateItems, so a real
                ' certificate must be at index 1 or later.
                If CmbPendingDigiSign.SelectedIndex <> 0 Then
                    oStore = New CAPICOM.Store
                    oStore.Open(CAPICOM.CAPICOM_STORE_LOCATION.CAPICOM_CURRENT_USER_STORE, "My", CAPICOM.CAPICOM_STORE_OPEN_MODE.CAPICOM_STORE_OPEN_READ_ONLY)
                    For Each oCert In oStore.Certificates
                        CertSubjectName = oCert.GetInfo(CAPICOM.CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_SUBJECT_SIMPLE_NAME)
                        ' Same match as for a new return: the subject text and the
                        ' "serial,thumbprint" value must both agree. The last matching certificate
                        ' wins; with no match, strThumbprint and strSerialNo remain unset and
                        ' SubjectName stays empty.
                        If Trim(CmbPendingDigiSign.SelectedItem.text) = Trim(CertSubjectName) And Trim(CmbPendingDigiSign.SelectedItem.value) = oCert.SerialNumber + "," + oCert.Thumbprint Then
                            strThumbprint = oCert.Thumbprint
                            strSerialNo = oCert.SerialNumber
                            SubjectName = oCert.GetInfo(CAPICOM.CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_SUBJECT_SIMPLE_NAME)
                        End If
                    Next
                    oStore.Close()
                Else
                    MsgBox("Please Select Digital Certificate")
                    Exit Sub
                End If
            Else
                IsEncrypted = False
            End If
            'UDECT_Update
            If Not FileUploadRef.IsUpdatedTool("LOADFORM24CXMLFILE", toolversion) Then
                ' Answering No aborts before any file is read. This message goes to lblRcptMsg,
                ' while per-file results go to txtmsg1.
                If MsgBox("New Version of Tool is available.This version of Tool may not be supported for Existing Returns." & vbNewLine &
                       "Click YES to continue with this version and NO to abort.", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    lblRcptMsg.Text = "File Upload has been Aborted."
                    Exit Sub
                End If
            End If
            'UDECT_Update

            txtmsg1.Text = ""
            ' One random value per click, used in every file's password hash and sent with every
            ' upload.
            RandomVar = RandomNumber(100000, 999999)

            DirInfo = New IO.DirectoryInfo(Trim(txtXMLFold.Text))
            ' Only .xml files directly inside the folder. The sort below keys on a Boolean that is
            ' False only for the main form; False orders before True and OrderBy keeps ties in
            ' their original order. So [A.xml, FORM24CMAINFORM.XML, B.xml] becomes
            ' [FORM24CMAINFORM.XML, A.xml, B.xml].
            Files = DirInfo.GetFiles("*.xml")
            ' The main form goes first: it checks the registration and sets the validity flag that
            ' the other forms are sent with.
            Files = Files.OrderBy(Function(f) UCase(f.Name) <> "FORM24CMAINFORM.XML").ToArray()
            lblmsg.Text = String.Empty
            ' Each If compares UCase(file.Name) with one fixed upper-case name, so letter case in
            ' the folder does not matter and unlisted files are skipped.
            For Each file In Files
                'FORM-24C MAIN FORM
                If UCase(file.Name) = "FORM24CMAINFORM.XML" Then
                    xmlDoc = New XmlDocument()
                    xmlDoc.Load(file.FullName)
                    rootelem = xmlDoc.DocumentElement
                    records = rootelem.GetElementsByTagName("Record")
                    ' The user id is the trimmed text of the first child of the first Record. A
                    ' file without Record elements throws here, and the exception ends the
                    ' handler.
                    strUserid = records(0).ChildNodes(0).InnerText.Trim

                    ' Registration is checked only when a main form is present; a folder without
                    ' one has its other files uploaded without this check.
                    If Not FileUploadRef.IsRegistered(strUserid) Then
                        lblRcptMsg.Text = "You are a New User.Please visit http://comtaxup.nic.in and register in e-Return Filing." & vbNewLine
                        Exit Sub
                    End If

                    ' Password: the hash of the typed password plus the user id is lower-cased,
                    ' the random number is appended, the whole is hashed again and upper-cased.
                    ' For example, password "pw" and id "X1" hash "pwX1" first.
                    UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtUPwd.Text & strUserid)) & RandomVar))
                    ' The main form is sent with the typed receipt number and the current flag
                    ' text, which is "False" here because the sort puts this file first.
                    mainfile = FileUploadRef.New_UploadRemXmlFile(xmlDoc, Trim(txtURcpt.Text), "LOADFORM24CXMLFILE", "FORM24CMAINFORM", toolversion, UPassword, RandomVar, lblIsValid.Text, IsEncrypted, strThumbprint, SubjectName, strSerialNo)
                    txtmsg1.Text = txtmsg1.Text + ">> Main Form : " + mainfile + vbNewLine
                    ' Only a reply equal to "SUCCESS", in any letter case, sets the flag. Once it
                    ' is "True", nothing in this loop sets it back. Example: if the main form
                    ' fails and the purchase file succeeds, both are sent with "False" and every
                    ' later file with "True".
                    If UCase(mainfile) = "SUCCESS" Then
                        lblIsValid.Text = "True"
                    End If
                End If

                'FORM-24C DETAILOFPURCHASE_7A
                If UCase(file.Name) = "FORM24CDETAILOFPURCHASE_7A.XML" Then
                    xmlDoc1 = New XmlDocument()
                    xmlDoc1.Load(file.FullName)
                    rootelem1 = xmlDoc1.DocumentElement
                    records1 = rootelem1.GetElementsByTagName("Record")
                    strUserid1 = records1(0).ChildNodes(0).InnerText.Trim
                    UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtUPwd.Text & strUserid1)) & RandomVar))
                    ' Same steps as the main form minus the registration check; only the document,
                    ' form code and label text differ between the blocks that follow.
                    details = FileUploadRef.New_UploadRemXmlFile(xmlDoc1, Trim(txtURcpt.Text), "LOADFORM24CXMLFILE", "Form24CDetailOfPurchase_7a", toolversion, UPassword, RandomVar, lblIsValid.Text, IsEncrypted, strThumbprint, SubjectName, strSerialNo)
                    txtmsg1.Text = txtmsg1.Text + ">>  FORM-24C DetailOfPurchase : " + details + vbNewLine
                    If UCase(details) = "SUCCESS" Then
                        lblIsValid.Text = "True"
                    End If
                End If

                'FORM-24C UNREGISTEREDDEALERPURCHASE_7B
                If UCase(file.Name) = "FORM24CUNREGISTEREDDEALERPURCHASE_7B.XML" Then
                    xmlDoc2 = New XmlDocument()
                    xmlDoc2.Load(file.FullName)
                    rootelem2 = xmlDoc2.DocumentElement
                    records2 = rootelem2.GetElementsByTagName("Record")
                    strUserid2 = records2(0).ChildNodes(0).InnerText.Trim
                    UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtUPwd.Text & strUserid2)) & RandomVar))
                    unregpurchase = FileUploadRef.New_UploadRemXmlFile(xmlDoc2, Trim(txtURcpt.Text), "LOADFORM24CXMLFILE", "Form24CUnregisteredDealerPurchase_7b", toolversion, UPassword, RandomVar, lblIsValid.Text, IsEncrypted, strThumbprint, SubjectName, strSerialNo)
                    txtmsg1.Text = txtmsg1.Text + ">> FORM-24C UnregisteredDealerPurchase : " + unregpurchase + vbNewLine
                    If UCase(unregpurchase) = "SUCCESS" Then
                        lblIsValid.Text = "True"
                    End If
                End If

                'FORM-24C TaxableTurnover_AcBook
                If UCase(file.Name) = "FORM24CTAXABLETURNOVER_ACBOOK.XML" Then
                    xmlDoc3 = New XmlDocument()
                    xmlDoc3.Load(file.FullName)
                    rootelem3 = xmlDoc3.DocumentElement
                    records3 = rootelem3.GetElementsByTagName("Record")
                    strUserid3 = records3(0).ChildNodes(0).InnerText.Trim
                    UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtUPwd.Text & strUserid3)) & RandomVar))
                    taxable = FileUploadRef.New_UploadRemXmlFile(xmlDoc3, Trim(txtURcpt.Text), "LOADFORM24CXMLFILE", "Form24CTaxableTurnover_AcBook", toolversion, UPassword, RandomVar, lblIsValid.Text, IsEncrypted, strThumbprint, SubjectName, strSerialNo)
                    txtmsg1.Text = txtmsg1.Text + ">> FORM-24C Taxable Turnover With AcBook : " + taxable + vbNewLine
                    If UCase(taxable) = "SUCCESS" Then
                        lblIsValid.Text = "True"
                    End If
                End If
                'FORM-24C TAXABLETURNOVER_NOACBOOK
                If UCase(file.Name) = "FORM24CTAXABLETURNOVER_NOACBOOK.XML" Then
                    xmlDoc4 = New XmlDocument()
                    xmlDoc4.Load(file.FullName)
                    rootelem4 = xmlDoc4.DocumentElement
                    records4 = rootelem4.GetElementsByTagName("Record")
                    strUserid4 = records4(0).ChildNodes(0).InnerText.Trim
                    UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtUPwd.Text & strUserid4)) & RandomVar))
                    taxablenoac = FileUploadRef.New_UploadRemXmlFile(xmlDoc4, Trim(txtURcpt.Text), "LOADFORM24CXMLFILE", "Form24CTaxableTurnover_NoAcBook", toolversion, UPassword, RandomVar, lblIsValid.Text, IsEncrypted, strThumbprint, SubjectName, strSerialNo)
                    txtmsg1.Text = txtmsg1.Text + ">> FORM-24C Taxable Turnover Without AcBook : " + taxablenoac + vbNewLine
                    If UCase(taxablenoac) = "SUCCESS" Then
                        lblIsValid.Text = "True"
                    End If
                End If
                'FORM-24C COMPUTATIONOFTAX
                If UCase(file.Name) = "FORM24CCOMPUTATIONOFTAX.XML" Then
                    xmlDoc5 = New XmlDocument()
                    xmlDoc5.Load(file.FullName)
                    rootelem5 = xmlDoc5.DocumentElement
                    records5 = rootelem5.GetElementsByTagName("Record")
                    strUserid5 = records5(0).ChildNodes(0).InnerText.Trim
                    UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtUPwd.Text & strUserid5)) & RandomVar))
                    ' Each block reports the raw reply, so a failure message from the service
                    ' appears next to its form label in txtmsg1.
                    computation = FileUploadRef.New_UploadRemXmlFile(xmlDoc5, Trim(txtURcpt.Text), "LOADFORM24CXMLFILE", "Form24CComputationOfTax", toolversion, UPassword, RandomVar, lblIsValid.Text, IsEncrypted, strThumbprint, SubjectName, strSerialNo)
                    txtmsg1.Text = txtmsg1.Text + ">> FORM-24C Computation Of Tax : " + computation + vbNewLine
                    If UCase(computation) = "SUCCESS" Then
                        lblIsValid.Text = "True"
                    End If
                End If
                'FORM-24C TAXDEPOSIT_BANKORTREASURY
                If UCase(file.Name) = "FORM24CTAXDEPOSIT_BANKORTREASURY.XML" Then
                    xmlDoc6 = New XmlDocument()
                    xmlDoc6.Load(file.FullName)
                    rootelem6 = xmlDoc6.DocumentElement
                    records6 = rootelem6.GetElementsByTagName("Record")
                    strUserid6 = records6(0).ChildNodes(0).InnerText.Trim
                    UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtUPwd.Text & strUserid6)) & RandomVar))
                    banktreasury = FileUploadRef.New_UploadRemXmlFile(xmlDoc6, Trim(txtURcpt.Text), "LOADFORM24CXMLFILE", "Form24CTaxDeposit_BankOrTreasury", toolversion, UPassword, RandomVar, lblIsValid.Text, IsEncrypted, strThumbprint, SubjectName, strSerialNo)
                    txtmsg1.Text = txtmsg1.Text + ">> FORM-24C Tax Deposited in Bank Or Treasury : " + banktreasury + vbNewLine
                    If UCase(banktreasury) = "SUCCESS" Then
                        lblIsValid.Text = "True"
                    End If
                End If
                'FORM-24C TAXDEPOSIT_ADJUSTMENTVOUCHERS
                If UCase(file.Name) = "FORM24CTAXDEPOSIT_ADJUSTMENTVOUCHERS.XML" Then
                    xmlDoc7 = New XmlDocument()
                    xmlDoc7.Load(file.FullName)
                    rootelem7 = xmlDoc7.DocumentElement
                    records7 = rootelem7.GetElementsByTagName("Record")
                    strUserid7 = records7(0).ChildNodes(0).InnerText.Trim
                    UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtUPwd.Text & strUserid7)) & RandomVar))
                    adjustment = FileUploadRef.New_UploadRemXmlFile(xmlDoc7, Trim(txtURcpt.Text), "LOADFORM24CXMLFILE", "Form24CTaxDeposit_AdjustmentVouchers", toolversion, UPassword, RandomVar, lblIsValid.Text, IsEncrypted, strThumbprint, SubjectName, strSerialNo)
                    txtmsg1.Text = txtmsg1.Text + ">> FORM-24C Tax Deposited through AdjustmentVouchers : " + adjustment + vbNewLine
                    If UCase(adjustment) = "SUCCESS" Then
                        lblIsValid.Text = "True"
                    End If
                End If
                'FORM-24C TAXDEDUCTION_ATSOURCE
                If UCase(file.Name) = "FORM24CTAXDEDUCTION_ATSOURCE.XML" Then
                    xmlDoc8 = New XmlDocument()
                    xmlDoc8.Load(file.FullName)
                    rootelem8 = xmlDoc8.DocumentElement
                    records8 = rootelem8.GetElementsByTagName("Record")
                    strUserid8 = records8(0).ChildNodes(0).InnerText.Trim
                    UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtUPwd.Text & strUserid8)) & RandomVar))
                    deduction = FileUploadRef.New_UploadRemXmlFile(xmlDoc8, Trim(txtURcpt.Text), "LOADFORM24CXMLFILE", "Form24CTaxDeduction_AtSource", toolversion, UPassword, RandomVar, lblIsValid.Text, IsEncrypted, strThumbprint, SubjectName, strSerialNo)
                    txtmsg1.Text = txtmsg1.Text + ">> FORM-24C Tax Deduction at Source : " + deduction + vbNewLine
                    If UCase(deduction) = "SUCCESS" Then
                        lblIsValid.Text = "True"
                    End If
                End If
                'FORM-24C ANNEXURE-C1
                If UCase(file.Name) = "FORM24CANNEXUREC1.XML" Then
                    xmlDoc9 = New XmlDocument()
                    xmlDoc9.Load(file.FullName)
                    rootelem9 = xmlDoc9.DocumentElement
                    records9 = rootelem9.GetElementsByTagName("Record")
                    strUserid9 = records9(0).ChildNodes(0).InnerText.Trim
                    UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtUPwd.Text & strUserid9)) & RandomVar))
                    annexurec1 = FileUploadRef.New_UploadRemXmlFile(xmlDoc9, Trim(txtURcpt.Text), "LOADFORM24CXMLFILE", "Form24CAnnexureC1", toolversion, UPassword, RandomVar, lblIsValid.Text, IsEncrypted, strThumbprint, SubjectName, strSerialNo)
                    txtmsg1.Text = txtmsg1.Text + ">> FORM-24C Annexure-C1 : " + annexurec1 + vbNewLine
                    If UCase(annexurec1) = "SUCCESS" Then
                        lblIsValid.Text = "True"
                    End If
                End If
                'FORM-24C ANNEXURE-C2
                If UCase(file.Name) = "FORM24CANNEXUREC2.XML" Then
                    xmlDoc10 = New XmlDocument()
                    xmlDoc10.Load(file.FullName)
                    rootelem10 = xmlDoc10.DocumentElement
                    records10 = rootelem10.GetElementsByTagName("Record")
                    strUserid10 = records10(0).ChildNodes(0).InnerText.Trim
                    UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtUPwd.Text & strUserid10)) & RandomVar))
                    ' Any success here also turns the flag to "True" for the files still to come
                    ' in this loop.
                    annexurec2 = FileUploadRef.New_UploadRemXmlFile(xmlDoc10, Trim(txtURcpt.Text), "LOADFORM24CXMLFILE", "Form24CAnnexureC2", toolversion, UPassword, RandomVar, lblIsValid.Text, IsEncrypted, strThumbprint, SubjectName, strSerialNo)
                    txtmsg1.Text = txtmsg1.Text + ">> FORM-24C Annexure-C2 : " + annexurec2 + vbNewLine
                    If UCase(annexurec2) = "SUCCESS" Then
                        lblIsValid.Text = "True"
                    End If
                End If

                'FORM-24C ANNEXURE-C3-ITC
                If UCase(file.Name) = "FORM24CANNEXUREC3ITC.XML" Then
                    xmlDoc11 = New XmlDocument()
                    xmlDoc11.Load(file.FullName)
                    rootelem11 = xmlDoc11.DocumentElement
                    records11 = rootelem11.GetElementsByTagName("Record")
                    strUserid11 = records11(0).ChildNodes(0).InnerText.Trim
                    UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtUPwd.Text & strUserid11)) & RandomVar))
                    annexurec3itc = FileUploadRef.New_UploadRemXmlFile(xmlDoc11, Trim(txtURcpt.Text), "LOADFORM24CXMLFILE", "Form24CAnnexureC3ITC", toolversion, UPassword, RandomVar, lblIsValid.Text, IsEncrypted, strThumbprint, SubjectName, strSerialNo)
                    txtmsg1.Text = txtmsg1.Text + ">> FORM-24C Annexure-C3-ITC : " + annexurec3itc + vbNewLine
                    If UCase(annexurec3itc) = "SUCCESS" Then
                        lblIsValid.Text = "True"
                    End If
                End If


                'FORM-24C ANNEXURE-C3-RITC
                If UCase(file.Name) = "FORM24CANNEXUREC3RITC.XML" Then
                    xmlDoc12 = New XmlDocument()
                    xmlDoc12.Load(file.FullName)
                    rootelem12 = xmlDoc12.DocumentElement
                    records12 = rootelem12.GetElementsByTagName("Record")
                    strUserid12 = records12(0).ChildNodes(0).InnerText.Trim
                    UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtUPwd.Text & strUserid12)) & RandomVar))
                    ' Last recognised file; any other .xml file in the folder is left out of the
                    ' upload.
                    annexurec3ritc = FileUploadRef.New_UploadRemXmlFile(xmlDoc12, Trim(txtURcpt.Text), "LOADFORM24CXMLFILE", "Form24CAnnexureC3RITC", toolversion, UPassword, RandomVar, lblIsValid.Text, IsEncrypted, strThumbprint, SubjectName, strSerialNo)
                    txtmsg1.Text = txtmsg1.Text + ">> FORM-24C Annexure-C3-RITC  : " + annexurec3ritc + vbNewLine
                    If UCase(annexurec3ritc) = "SUCCESS" Then
                        lblIsValid.Text = "True"
                    End If
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Folder picker rooted at the desktop; Cancel leaves txtXMLFold as it was.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        FolderBrowserDialog1.RootFolder = System.Environment.SpecialFolder.Desktop
        If (FolderBrowserDialog1.ShowDialog() = DialogResult.OK) Then
            txtXMLFold.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

#End Region

End Class
