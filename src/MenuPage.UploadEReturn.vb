Imports System.Xml
Imports System.IO
Partial Public Class MenuPage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Uploads a new Form-24C return from the chosen folder in two passes. The first pass sends
    ''' only the main form and, on success, keeps the receipt number it returns. The second pass
    ''' sends each recognised annexure file with that receipt number. Checks run in a fixed order
    ''' (folder, connection, certificate, tool version, spreadsheet data), and any failure exits
    ''' before anything is uploaded.
    ''' </summary>
    Private Sub btnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpload.Click
        Dim SerialNo As String
        Dim CertInfo As String = String.Empty
        Dim Subject As String = String.Empty
        Dim DirInf As System.IO.DirectoryInfo
        Dim UPassword As String
        Dim mainItem As FileInfo
        ' digiSign is passed to every upload call together with the certificate thumbprint,
        ' subject and serial found below; it is True only when CheckBox1 is ticked.
        Dim digiSign As Boolean
        Dim randomno As String
        Dim CertThumbprint As String
        ' Len(Trim(...)) = 0 treats a folder box holding only spaces as empty.
        If Len(Trim(txtXml.Text)) = 0 Then
            MsgBox("Please Select XML Folder")
            Exit Sub
        ElseIf GotInternet() = False Then
            MsgBox("You are NOT connected to Internet")
            Exit Sub
        End If

        If CheckBox1.Checked = True Then
            digiSign = True
            ' Index 0 is the "Select" placeholder that GetCertificateItems puts first, so a real
            ' certificate is at index 1 or later.
            If CMBNew_DigiSign.SelectedIndex <> 0 Then

                Dim MyStore As CAPICOM.Store
                MyStore = New CAPICOM.Store()

                ' Opens the current user's "My" store read-only, the same store
                ' GetCertificateItems lists, so the combo's entries can be matched back to
                ' certificate objects.
                MyStore.Open(CAPICOM.CAPICOM_STORE_LOCATION.CAPICOM_CURRENT_USER_STORE, "My", CAPICOM.CAPICOM_STORE_OPEN_MODE.CAPICOM_STORE_OPEN_READ_ONLY)
                For Each CertItem As CAPICOM.Certificate In MyStore.Certificates
                    CertInfo = CertItem.GetInfo(CAPICOM.CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_SUBJECT_SIMPLE_NAME)
                    ' Matches on both the subject name (the item's text) and the
                    ' "serial,thumbprint" string (the item's value) that GetCertificateItems
                    ' built. The loop does not stop at the first hit, so if several certificates
                    ' match, the last one's details are kept. If none matches, CertThumbprint and
                    ' SerialNo keep their initial values and Subject stays empty.
                    If (Trim(CMBNew_DigiSign.SelectedItem.text) = Trim(CertInfo) And Trim(CMBNew_DigiSign.SelectedItem.value) = CertItem.SerialNumber + "," + CertItem.Thumbprint) Then
                        CertThumbprint = CertItem.Thumbprint
                        SerialNo = CertItem.SerialNumber
                        Subject = CertItem.GetInfo(CAPICOM.CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_SUBJECT_SIMPLE_NAME)
                    End If
                Next
                MyStore.Close()
            Else

                MsgBox("Please Select Digital Certificate")
                Exit Sub
            End If

        Else
            digiSign = False
        End If

        ' Clears the previous run's results, since each file below appends its own line to this
        ' label.
        lblRcptMsg.Text = ""

        'Check for updation of Tool--------
        If FileUploadRef.IsUpdatedTool("LOADFORM24CXMLFILE", toolversion) = False Then
            ' The version check is made with the form code and toolversion. Answering No aborts
            ' with a message; Yes carries on with the running build.
            If MsgBox("New Version of Tool is available.This version of Tool may not be supported for Existing Returns." & vbNewLine & "Click YES to continue with this version and NO to abort.", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                lblRcptMsg.Text = "File Upload has been Aborted."
                Exit Sub
            End If
        End If
        'To do Excel validation--------

        If Not ValidateExcelData(Trim(txtXml.Text)) Then
            ' A failed spreadsheet check ends the click; nothing has been sent to the service at
            ' this point.
            Exit Sub
        End If

        ' One random value is drawn per click and reused for every file, both inside each password
        ' hash and as a separate upload argument, so all files of one run share it.
        randomno = RandomNumber(100000, 999999)

        DirInf = New IO.DirectoryInfo(Trim(txtXml.Text))
        ' Only .xml files directly in the folder are considered. The two loops below pick files by
        ' exact name, compared in upper case so the file's letter case does not matter, and ignore
        ' every other file.
        Dim auditFile As IO.FileInfo() = DirInf.GetFiles("*.xml")

        ' Records whether the main form was accepted and is sent with every annexure upload; it
        ' stays False if the folder has no main form file.
        Dim Form24C_Res As Boolean = False

        lblmsg.Text = String.Empty

        ' First pass: only the main form is uploaded here, so that its receipt number exists
        ' before the second loop sends any annexure.
        For Each mainItem In auditFile

            If UCase(mainItem.Name) = UCase("Form24CMainForm.xml") Then

                Dim xmlvalues As New XmlDocument
                xmlvalues.Load(mainItem.FullName)
                Dim xmlnode As XmlNodeList
                Dim xmlmainel As XmlElement
                xmlmainel = xmlvalues.DocumentElement
                xmlnode = xmlmainel.GetElementsByTagName("Record")
                Dim pan As String
                ' The PAN is the trimmed text of the first child of the first Record element. A
                ' file with no Record element makes xmlnode(0) fail, and the exception leaves the
                ' handler because nothing here catches it.
                pan = xmlnode(0).ChildNodes(0).InnerText.Trim

                ' Only the main form triggers the registration check; an unregistered value stops
                ' the run before any upload.
                If FileUploadRef.IsRegistered(pan) = False Then
                    Me.lblRcptMsg.Text = "You are a New User.Please visit http://comtaxup.nic.in and register in e-Return Filing." & vbNewLine
                    Exit Sub
                End If

                ' Per-file password: GetMD5Hash is applied to the typed password followed by the
                ' PAN, the result is lower-cased, the random number is appended, that is hashed
                ' again and the result is upper-cased. Example: password "pw", PAN "X1" and random
                ' "123456" give inner input "pwX1" and outer input lower(hash) + "123456".
                UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtPwd.Text & pan)) & randomno))

                Dim MainForm As String
                ' The txtPan text goes into this call as its own argument, while the password hash
                ' above is built from the PAN read out of the file.
                MainForm = FileUploadRef.New_UploadEReturnFile(xmlvalues, randomno, UPassword, toolversion, Trim(txtPan.Text), "LOADFORM24CXMLFILE", "FORM24CMAINFORM", digiSign, CertThumbprint, Subject, SerialNo)


                ' A numeric reply is taken as the receipt number. Any other reply is shown as the
                ' message and ends the click, so no annexure is sent after a rejected main form.
                If IsNumeric(MainForm) Then

                    lblmsg.Visible = True
                    lblmsg.Text = "Please note down your Receipt Number for any Future References "
                    lblRcptMsg.Text = lblRcptMsg.Text & ">> Main Form : " & "Success" & vbNewLine
                    ' lblRcpt both shows the receipt and carries it into the second pass, where
                    ' Trim(lblRcpt.Text) is sent with each annexure.
                    lblRcpt.Text = Trim(MainForm)
                    Form24C_Res = True
                Else
                    Me.lblRcptMsg.Text = lblRcptMsg.Text & Trim(MainForm) & vbNewLine
                    Exit Sub
                End If

            End If

        Next
        ' Second pass over the same file list. Each If below handles one fixed file name, builds
        ' the password from that file's own first Record field and appends the server's reply,
        ' success or not, to lblRcptMsg without stopping the loop.
        For Each mainItem In auditFile
            If UCase(mainItem.Name) = UCase("Form24CDetailOfPurchase_7a.xml") Then

                Dim xmlvalues As New XmlDocument
                xmlvalues.Load(mainItem.FullName)
                Dim xmlnode As XmlNodeList
                Dim xmlmainel As XmlElement
                xmlmainel = xmlvalues.DocumentElement
                xmlnode = xmlmainel.GetElementsByTagName("Record")

                Dim Pan As String

                Pan = xmlnode(0).ChildNodes(0).InnerText.Trim

                UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtPwd.Text & Pan)) & randomno))

                ' Annexure uploads take the receipt number from the first pass and the Form24C_Res
                ' flag. Only the document, form code string and label text differ between blocks;
                ' the argument order is the same in all of them.
                Dim detailpurchaseDF As String = FileUploadRef.New_UploadRemXmlFile(xmlvalues, Trim(lblRcpt.Text), "LOADFORM24CXMLFILE", "Form24CDetailOfPurchase_7a", toolversion, UPassword, randomno, Form24C_Res, digiSign, CertThumbprint, Subject, SerialNo)
                lblRcptMsg.Text = lblRcptMsg.Text & ">> " & "FORM-24C DetailOfPurchase : " & detailpurchaseDF & vbNewLine

            End If

            If UCase(mainItem.Name) = UCase("Form24CUnregisteredDealerPurchase_7b.xml") Then

                Dim xmlvalues As New XmlDocument
                xmlvalues.Load(mainItem.FullName)
                Dim xmlnode As XmlNodeList
                Dim xmlmainel As XmlElement
                xmlmainel = xmlvalues.DocumentElement
                xmlnode = xmlmainel.GetElementsByTagName("Record")

                Dim Pan As String

                Pan = xmlnode(0).ChildNodes(0).InnerText.Trim

                UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtPwd.Text & Pan)) & randomno))

                ' Same shape as the purchase block above. A new annexure type is handled by adding
                ' one such block with its file name, form code and label text.
                Dim unregDF As String = FileUploadRef.New_UploadRemXmlFile(xmlvalues, Trim(lblRcpt.Text), "LOADFORM24CXMLFILE", "Form24CUnregisteredDealerPurchase_7b", toolversion, UPassword, randomno, Form24C_Res, digiSign, CertThumbprint, Subject, SerialNo)
                lblRcptMsg.Text = lblRcptMsg.Text & ">> " & "FORM-24C UnregisteredDealerPurchase : " & unregDF & vbNewLine

            End If

            If UCase(mainItem.Name) = UCase("Form24CTaxableTurnover_AcBook.xml") Then

                Dim xmlvalues As New XmlDocument
                xmlvalues.Load(mainItem.FullName)
                Dim xmlnode As XmlNodeList
                Dim xmlmainel As XmlElement
                xmlmainel = xmlvalues.DocumentElement
                xmlnode = xmlmainel.GetElementsByTagName("Record")

                Dim Pan As String

                Pan = xmlnode(0).ChildNodes(0).InnerText.Trim

                UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtPwd.Text & Pan)) & randomno))

                Dim taxableturnoverAcbookDF As String = FileUploadRef.New_UploadRemXmlFile(xmlvalues, Trim(lblRcpt.Text), "LOADFORM24CXMLFILE", "Form24CTaxableTurnover_AcBook", toolversion, UPassword, randomno, Form24C_Res, digiSign, CertThumbprint, Subject, SerialNo)
                lblRcptMsg.Text = lblRcptMsg.Text & ">> " & "FORM-24C Taxable Turnover With AcBook : " & taxableturnoverAcbookDF & vbNewLine

            End If

            If UCase(mainItem.Name) = UCase("Form24CTaxableTurnover_NoAcBook.xml") Then

                Dim xmlvalues As New XmlDocument
                xmlvalues.Load(mainItem.FullName)
                Dim xmlnode As XmlNodeList
                Dim xmlmainel As XmlElement
                xmlmainel = xmlvalues.DocumentElement
                xmlnode = xmlmainel.GetElementsByTagName("Record")

                Dim Pan As String

                Pan = xmlnode(0).ChildNodes(0).InnerText.Trim

                UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtPwd.Text & Pan)) & randomno))

                Dim taxableturnoverNoAcbookDF As String = FileUploadRef.New_UploadRemXmlFile(xmlvalues, Trim(lblRcpt.Text), "LOADFORM24CXMLFILE", "Form24CTaxableTurnover_NoAcBook", toolversion, UPassword, randomno, Form24C_Res, digiSign, CertThumbprint, Subject, SerialNo)
                lblRcptMsg.Text = lblRcptMsg.Text & ">> " & "FORM-24C Taxable Turnover Without AcBook : " & taxableturnoverNoAcbookDF & vbNewLine

            End If

            If UCase(mainItem.Name) = UCase("Form24CComputationOfTax.xml") Then

                Dim xmlvalues As New XmlDocument
                xmlvalues.Load(mainItem.FullName)
                Dim xmlnode As XmlNodeList
                Dim xmlmainel As XmlElement
                xmlmainel = xmlvalues.DocumentElement
                xmlnode = xmlmainel.GetElementsByTagName("Record")

                Dim Pan As String

                Pan = xmlnode(0).ChildNodes(0).InnerText.Trim

                UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtPwd.Text & Pan)) & randomno))

                Dim computationoftaxDF As String = FileUploadRef.New_UploadRemXmlFile(xmlvalues, Trim(lblRcpt.Text), "LOADFORM24CXMLFILE", "Form24CComputationOfTax", toolversion, UPassword, randomno, Form24C_Res, digiSign, CertThumbprint, Subject, SerialNo)
                lblRcptMsg.Text = lblRcptMsg.Text & ">> " & "FORM-24C Computation Of Tax : " & computationoftaxDF & vbNewLine

            End If

            If UCase(mainItem.Name) = UCase("Form24CTaxDeposit_BankOrTreasury.xml") Then

                Dim xmlvalues As New XmlDocument
                xmlvalues.Load(mainItem.FullName)
                Dim xmlnode As XmlNodeList
                Dim xmlmainel As XmlElement
                xmlmainel = xmlvalues.DocumentElement
                xmlnode = xmlmainel.GetElementsByTagName("Record")

                Dim Pan As String

                Pan = xmlnode(0).ChildNodes(0).InnerText.Trim

                UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtPwd.Text & Pan)) & randomno))

                ' Same pattern as the other annexure blocks; the reply is shown as-is, and a
                ' failure here does not stop the files that follow.
                Dim taxdepositBorTDF As String = FileUploadRef.New_UploadRemXmlFile(xmlvalues, Trim(lblRcpt.Text), "LOADFORM24CXMLFILE", "Form24CTaxDeposit_BankOrTreasury", toolversion, UPassword, randomno, Form24C_Res, digiSign, CertThumbprint, Subject, SerialNo)
                lblRcptMsg.Text = lblRcptMsg.Text & ">> " & "FORM-24C Tax Deposited in Bank Or Treasury : " & taxdepositBorTDF & vbNewLine

            End If


            If UCase(mainItem.Name) = UCase("Form24CTaxDeposit_AdjustmentVouchers.xml") Then

                Dim xmlvalues As New XmlDocument
                xmlvalues.Load(mainItem.FullName)
                Dim xmlnode As XmlNodeList
                Dim xmlmainel As XmlElement
                xmlmainel = xmlvalues.DocumentElement
                xmlnode = xmlmainel.GetElementsByTagName("Record")

                Dim Pan As String

                Pan = xmlnode(0).ChildNodes(0).InnerText.Trim

                UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtPwd.Text & Pan)) & randomno))

                Dim taxdepositAVDF As String = FileUploadRef.New_UploadRemXmlFile(xmlvalues, Trim(lblRcpt.Text), "LOADFORM24CXMLFILE", "Form24CTaxDeposit_AdjustmentVouchers", toolversion, UPassword, randomno, Form24C_Res, digiSign, CertThumbprint, Subject, SerialNo)
                lblRcptMsg.Text = lblRcptMsg.Text & ">> " & "FORM-24C Tax Deposited through AdjustmentVouchers : " & taxdepositAVDF & vbNewLine


            End If


            If UCase(mainItem.Name) = UCase("Form24CTaxDeduction_AtSource.xml") Then

                Dim xmlvalues As New XmlDocument
                xmlvalues.Load(mainItem.FullName)
                Dim xmlnode As XmlNodeList
                Dim xmlmainel As XmlElement
                xmlmainel = xmlvalues.DocumentElement
                xmlnode = xmlmainel.GetElementsByTagName("Record")

                Dim Pan As String

                Pan = xmlnode(0).ChildNodes(0).InnerText.Trim

                UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtPwd.Text & Pan)) & randomno))

                Dim taxdeductionASDF As String = FileUploadRef.New_UploadRemXmlFile(xmlvalues, Trim(lblRcpt.Text), "LOADFORM24CXMLFILE", "Form24CTaxDeduction_AtSource", toolversion, UPassword, randomno, Form24C_Res, digiSign, CertThumbprint, Subject, SerialNo)
                lblRcptMsg.Text = lblRcptMsg.Text & ">> " & "FORM-24C Tax Deduction at Source : " & taxdeductionASDF & vbNewLine

            End If

            If UCase(mainItem.Name) = UCase("Form24CAnnexureC1.xml") Then

                Dim xmlvalues As New XmlDocument
                xmlvalues.Load(mainItem.FullName)
                Dim xmlnode As XmlNodeList
                Dim xmlmainel As XmlElement
                xmlmainel = xmlvalues.DocumentElement
                xmlnode = xmlmainel.GetElementsByTagName("Record")

                Dim Pan As String

                Pan = xmlnode(0).ChildNodes(0).InnerText.Trim

                UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtPwd.Text & Pan)) & randomno))

                Dim annexurec1DF As String = FileUploadRef.New_UploadRemXmlFile(xmlvalues, Trim(lblRcpt.Text), "LOADFORM24CXMLFILE", "Form24CAnnexureC1", toolversion, UPassword, randomno, Form24C_Res, digiSign, CertThumbprint, Subject, SerialNo)
                lblRcptMsg.Text = lblRcptMsg.Text & ">> " & "FORM-24C Annexure-C1 : " & annexurec1DF & vbNewLine

            End If

            If UCase(mainItem.Name) = UCase("Form24CAnnexureC2.xml") Then

                Dim xmlvalues As New XmlDocument
                xmlvalues.Load(mainItem.FullName)
                Dim xmlnode As XmlNodeList
                Dim xmlmainel As XmlElement
                xmlmainel = xmlvalues.DocumentElement
                xmlnode = xmlmainel.GetElementsByTagName("Record")

                Dim Pan As String

                Pan = xmlnode(0).ChildNodes(0).InnerText.Trim

                UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtPwd.Text & Pan)) & randomno))

                Dim annexurec2DF As String = FileUploadRef.New_UploadRemXmlFile(xmlvalues, Trim(lblRcpt.Text), "LOADFORM24CXMLFILE", "Form24CAnnexureC2", toolversion, UPassword, randomno, Form24C_Res, digiSign, CertThumbprint, Subject, SerialNo)
                lblRcptMsg.Text = lblRcptMsg.Text & ">> " & "FORM-24C Annexure-C2 : " & annexurec2DF & vbNewLine

            End If

            If UCase(mainItem.Name) = UCase("Form24CAnnexureC3ITC.xml") Then

                Dim xmlvalues As New XmlDocument
                xmlvalues.Load(mainItem.FullName)
                Dim xmlnode As XmlNodeList
                Dim xmlmainel As XmlElement
                xmlmainel = xmlvalues.DocumentElement
                xmlnode = xmlmainel.GetElementsByTagName("Record")

                Dim Pan As String

                Pan = xmlnode(0).ChildNodes(0).InnerText.Trim

                UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtPwd.Text & Pan)) & randomno))

                Dim annexurec3itcDF As String = FileUploadRef.New_UploadRemXmlFile(xmlvalues, Trim(lblRcpt.Text), "LOADFORM24CXMLFILE", "Form24CAnnexureC3ITC", toolversion, UPassword, randomno, Form24C_Res, digiSign, CertThumbprint, Subject, SerialNo)
                lblRcptMsg.Text = lblRcptMsg.Text & ">> " & "FORM-24C Annexure-C3-ITC : " & annexurec3itcDF & vbNewLine

            End If

            If UCase(mainItem.Name) = UCase("Form24CAnnexureC3RITC.xml") Then

                Dim xmlvalues As New XmlDocument
                xmlvalues.Load(mainItem.FullName)
                Dim xmlnode As XmlNodeList
                Dim xmlmainel As XmlElement
                xmlmainel = xmlvalues.DocumentElement
                xmlnode = xmlmainel.GetElementsByTagName("Record")

                Dim Pan As String

                Pan = xmlnode(0).ChildNodes(0).InnerText.Trim

                UPassword = UCase(GetMD5Hash(LCase(GetMD5Hash(txtPwd.Text & Pan)) & randomno))

                ' Last recognised file name; any .xml file in the folder not named in one of these
                ' blocks is never uploaded.
                Dim annexurec3ritcDF As String = FileUploadRef.New_UploadRemXmlFile(xmlvalues, Trim(lblRcpt.Text), "LOADFORM24CXMLFILE", "Form24CAnnexureC3RITC", toolversion, UPassword, randomno, Form24C_Res, digiSign, CertThumbprint, Subject, SerialNo)
                lblRcptMsg.Text = lblRcptMsg.Text & ">> " & "FORM-24C Annexure-C3-RITC : " & annexurec3ritcDF & vbNewLine

            End If

        Next


    End Sub

    ''' <summary>
    ''' Opens a folder picker rooted at the desktop; on Cancel txtXml keeps its previous text.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Me.OpenFolder.RootFolder = System.Environment.SpecialFolder.Desktop
        If OpenFolder.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.txtXml.Text = OpenFolder.SelectedPath
        End If
    End Sub
    Private Sub TabPage2_Click(sender As Object, e As EventArgs) Handles TabPage2.Click

    End Sub

    ''' <summary>
    ''' Returns whatever ValidTin on a new TinValidateUP.ValidTinUP gives for TIN; the If only turns
    ''' that result into an explicit True or False.
    ''' </summary>
    Function ValidateTIN(ByVal TIN As String) As Boolean
        Dim objTin As New TinValidateUP.ValidTinUP

        If objTin.ValidTin(TIN) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Builds the entries for the certificate combo boxes: a "Select" placeholder first, then one
    ''' entry per certificate in the current user's "My" store, with the subject simple name and a
    ''' "serial,thumbprint" string. The upload handlers rely on the placeholder being at index 0 and
    ''' on this exact value format to find the chosen certificate again.
    ''' </summary>
    Public Function GetCertificateItems() As List(Of ListItem)

        ' Declared As Object, so the Add calls and the return are late-bound calls on the List
        ' created here.
        Dim itemList As Object = New List(Of ListItem)
        Dim CertInfo As String
        Dim CertThumbprint As String
        Dim CertSerialno As String

        Dim MyStore As CAPICOM.Store
        MyStore = New CAPICOM.Store()
        itemList.Add(New ListItem(0, "Select"))
        ' Input certificate store.
        MyStore.Open(CAPICOM.CAPICOM_STORE_LOCATION.CAPICOM_CURRENT_USER_STORE, "My", CAPICOM.CAPICOM_STORE_OPEN_MODE.CAPICOM_STORE_OPEN_READ_ONLY)
        ' Select certificate.
        For Each CertItem As CAPICOM.Certificate In MyStore.Certificates

            CertInfo = String.Empty
            CertThumbprint = String.Empty
            CertSerialno = String.Empty
            CertInfo = CertItem.GetInfo(CAPICOM.CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_SUBJECT_SIMPLE_NAME)
            CertThumbprint = CertItem.Thumbprint
            CertSerialno = CertItem.SerialNumber
            ' Joining serial and thumbprint with a comma gives each entry a value that tells
            ' certificates apart even when several share a subject name; the upload handlers
            ' rebuild the same string to compare.
            itemList.Add(New ListItem(CertSerialno + "," + CertThumbprint, CertInfo))
        Next
        ' The store is closed before returning; the list keeps only strings, not certificate
        ' objects.
        MyStore.Close()
        Return itemList

    End Function
End Class
