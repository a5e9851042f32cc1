Imports System.Net.Mail
Imports System.Net.Mime
Imports System.Security.Cryptography
Imports System.Text
Imports System.Security.Cryptography.X509Certificates
Imports Microsoft.Win32
Imports System.Xml

Partial Public Class MenuPage
    Inherits System.Windows.Forms.Form

#Region "Zero Details Return"
    ''' <summary>
    ''' Validates the form, turns the period choice into TaxPeriod, Month and Quarter codes, and
    ''' optionally finds the chosen certificate. It then builds an all-zero return as XML and sends
    ''' it with a hashed password through FileUploadRef.ZeroReturnReceiptNo, showing the reply in
    ''' txt_msgzr.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object,
                              ByVal e As System.EventArgs) Handles Button2.Click
        Dim SB As New System.Text.StringBuilder
        Dim ReturnXml As New XmlDocument

        Dim strTPeriod As String
        Dim M As String
        Dim Q As String
        Dim SendString As String = String.Empty
        Dim ReceiptMessage As String
        Dim SendValue As String = String.Empty
        ' RN, ser_num and ThumbPr start empty and are filled only when a certificate matches. An
        ' unsigned return, or a selection that matches no certificate, therefore passes empty
        ' strings to the upload call.
        Dim RN As String = String.Empty
        Dim S As String = String.Empty
        Dim ser_num As Object = String.Empty
        Dim DigiSign As Boolean
        Dim ThumbPr As Object = String.Empty

        ' The checks run in order and only the first failure is reported. Index 0 of each period
        ' combo is the unselected placeholder, so it is refused for monthly and quarterly returns,
        ' while a yearly return needs no combo.
        If ValidateTIN(txtTIN.Text) = False Then
            MsgBox("Invalid Dealer TIN")
        ElseIf Not GotInternet() Then
            MsgBox("You are NOT connected to Internet")
        ElseIf RadioButton_month.Checked = True And Combo_month.SelectedIndex = 0 Then
            MsgBox("please select month for Monthly Return")
        ElseIf RadioButton_quarter.Checked = True And Combo_quarter.SelectedIndex = 0 Then
            MsgBox("please select quarter for Quarterly Return")
        Else

            ' Period codes are yearly 1, monthly 2 and quarterly 3, with the unused Month or
            ' Quarter sent as 0. For example, quarter III gives TaxPeriod 3, Month 0, Quarter 3,
            ' and MARCH gives 2, 3, 0.
            If RadioButton_year.Checked = True Then
                strTPeriod = "1"
                M = "0"
                Q = "0"
            End If
            If RadioButton_month.Checked = True Then
                strTPeriod = "2"
                Q = "0"
                ' The selected item is upper-cased before matching, so the capitalisation in the
                ' list does not matter; the month code is the month's position in the year.
                Select Case UCase(Combo_month.SelectedItem)
                    Case "JANUARY"
                        M = "1"
                    Case "FEBUARY"
                        M = "2"
                    Case "MARCH"
                        M = "3"
                    Case "APRIL"
                        M = "4"
                    Case "MAY"
                        M = "5"
                    Case "JUNE"
                        M = "6"
                    Case "JULY"
                        M = "7"
                    Case "AUGUST"
                        M = "8"
                    Case "SEPTEMBER"
                        M = "9"
                    Case "OCTOBER"
                        M = "10"
                    Case "NOVEMBER"
                        M = "11"
                    Case "DECEMBER"
                        M = "12"
                End Select
            End If
            If RadioButton_quarter.Checked = True Then
                strTPeriod = "3"
                M = "0"
                Select Case UCase(Combo_quarter.SelectedItem)
                    Case "I"
                        Q = "1"
                    Case "II"
                        Q = "2"
                    Case "III"
                        Q = "3"
                    Case "IV"
                        Q = "4"
                End Select
            End If

            If Chk_ZeroR_DigiSign.Checked = True Then
                DigiSign = True

                ' Index 0 is the placeholder entry; asking for a signature without choosing a
                ' certificate stops here and nothing is uploaded.
                If ddlZeroR_Digisign.SelectedIndex <> 0 Then

                    Dim Certinfo As CAPICOM.Certificate
                    Dim Store As CAPICOM.Store

                    Store = New CAPICOM.Store

                    Store.Open(CAPICOM.CAPICOM_STORE_LOCATION.CAPICOM_CURRENT_USER_STORE, "My", CAPICOM.CAPICOM_STORE_OPEN_MODE.CAPICOM_STORE_OPEN_READ_ONLY)

                    ' The comparison expects each drop-down item to carry the subject simple name
                    ' as its text and "serial,thumbprint" as its value. A certificate matches only
                    ' when both agree, which separates certificates that share a subject name. If
                    ' several match, the last one seen wins.
                    For Each Certinfo In Store.Certificates
                        S = Certinfo.GetInfo(CAPICOM.CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_SUBJECT_SIMPLE_NAME)
                        ' SelectedItem is an Object, so .text and .value are resolved late-bound
                        ' at run time.
                        If Trim(ddlZeroR_Digisign.SelectedItem.text) = Trim(S) And Trim(ddlZeroR_Digisign.SelectedItem.value) = Certinfo.SerialNumber & "," & Certinfo.Thumbprint Then
                            ThumbPr = Certinfo.Thumbprint
                            ser_num = Certinfo.SerialNumber

                            ' RN gets the same subject name that was just compared and is sent
                            ' along with the thumbprint and serial number.
                            RN = Certinfo.GetInfo(CAPICOM.CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_SUBJECT_SIMPLE_NAME)

                        End If
                    Next
                    Store.Close()
                Else

                    MsgBox("Please Select Digital Certificate")

                    Exit Sub
                End If
            Else

                DigiSign = False

            End If


            ' SendString is a six-digit value from RandomNumber. It is mixed into the hash below
            ' and also passed to the upload, so SendValue changes whenever SendString does.
            SendString = CStr(RandomNumber(100000, 999999))
            ' The password and the trimmed TIN are hashed, lower-cased, joined with SendString,
            ' hashed again and upper-cased. With SendString 482913, the second hash input is the
            ' lower-case first hash followed by 482913.
            SendValue = UCase(GetMD5Hash(LCase(GetMD5Hash(txtZeroPwd.Text & Trim(txtTIN.Text))) & SendString))
            ' The return is built as text and then parsed. Every amount is a fixed 0.00, and only
            ' the TIN, the assessment year and the three period codes come from the form.
            SB.Append("<?xml version='1.0'?>")
            SB.Append("<Main_Form>")
            SB.Append("<Record>")
            SB.Append("<DealerTin>" & Trim(txtTIN.Text) & "</DealerTin>")
            SB.Append("<AssYear>" & Trim(ddlFinYr.Text) & "</AssYear>")


            SB.Append("<TaxPeriod>" & strTPeriod & "</TaxPeriod>")
            SB.Append("<Month>" & M & "</Month>")
            SB.Append("<Quarter>" & Q & "</Quarter>")
            SB.Append("<Comp_money>0.00</Comp_money>")
            SB.Append("<tot_tax_Payable>0.00</tot_tax_Payable>")
            SB.Append("<itc_fwd_prev_taxperiod>0.00</itc_fwd_prev_taxperiod>")
            SB.Append("<itc_earned_in_taxperiod>0.00</itc_earned_in_taxperiod>")
            SB.Append("<itc_prev_plus_earn>0.00</itc_prev_plus_earn>")
            SB.Append("<itc_adjusted>0.00</itc_adjusted>")
            SB.Append("<itc_balance>0.00</itc_balance>")
            SB.Append("<net_Tax_payable>0.00</net_Tax_payable>")
            SB.Append("<Net_itc_admissible>0.00</Net_itc_admissible>")
            SB.Append("</Record>")
            SB.Append("</Main_Form>")

            ' LoadXml parses the text into the XmlDocument that the upload method takes; text that
            ' does not parse throws here, before anything is sent.
            ReturnXml.LoadXml(SB.ToString)

            ' DigiSign, ThumbPr, RN and ser_num tell the call whether to sign and with which
            ' certificate; "Form24CReturnMain" is passed through as given.
            ReceiptMessage = FileUploadRef.ZeroReturnReceiptNo(ReturnXml, SendValue, SendString,
                                                               "Form24CReturnMain", DigiSign,
                                                               ThumbPr, RN, ser_num)


            ' A reply counts as a receipt only when it is numeric and exactly 14 characters long;
            ' any other returned text is shown as it is.
            If IsNumeric(ReceiptMessage) And Len(ReceiptMessage) = 14 Then

                txt_msgzr.Text = "Your return has been uploaded successfully with Receipt Number :" + ReceiptMessage
            Else

                txt_msgzr.Text = ReceiptMessage
            End If


        End If
    End Sub


#End Region

    ''' <summary>
    ''' Shows the details of the certificate chosen in ComboBox4 in the labels. It finds that
    ''' certificate in the current user's My store by subject name and "serial,thumbprint". Index 0
    ''' is the placeholder and leaves the labels unchanged.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object,
                                               ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        If ComboBox4.SelectedIndex <> 0 Then
            Dim Certinfo As CAPICOM.Certificate
            Dim Store As CAPICOM.Store
            Dim cname As String
            Dim ThumbNail As String
            Dim sernum As String

            Store = New CAPICOM.Store

            Store.Open(CAPICOM.CAPICOM_STORE_LOCATION.CAPICOM_CURRENT_USER_STORE, "My", CAPICOM.CAPICOM_STORE_OPEN_MODE.CAPICOM_STORE_OPEN_READ_ONLY)


            For Each Certinfo In Store.Certificates
                ' These are reset for each certificate so that a value from the previous
                ' certificate never carries into the comparison.
                cname = String.Empty
                ThumbNail = String.Empty
                sernum = String.Empty
                cname = Certinfo.GetInfo(CAPICOM.CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_SUBJECT_SIMPLE_NAME)
                ThumbNail = Certinfo.Thumbprint
                sernum = Certinfo.SerialNumber
                If Trim(ComboBox4.SelectedItem.text) = Trim(cname) And Trim(ComboBox4.SelectedItem.value) = sernum & "," & ThumbNail Then
                    Label39.Text = cname
                    Label42.Text = Certinfo.GetInfo(CAPICOM.CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_ISSUER_DNS_NAME)
                    Label44.Text = Certinfo.ValidFromDate.ToString()
                    Label48.Text = Certinfo.ValidToDate.ToString
                    Label49.Text = Certinfo.Thumbprint
                End If
            Next
            Store.Close()
        End If
    End Sub

    ''' <summary>
    ''' Registers the selected certificate for the TIN. After the checks, it hashes the password the
    ''' same way as the zero-return upload and finds the certificate. It then refreshes the labels,
    ''' sends the certificate details to FileUploadRef.RegDigitalSign and shows the returned text in
    ''' a message box.
    ''' </summary>
    Private Sub btn_registerdc_Click(ByVal sender As System.Object,
                                     ByVal e As System.EventArgs) Handles btn_registerdc.Click

        Dim cname As String = String.Empty
        Dim SendValue As String
        Dim SendString As String
        Dim Algorithm As String
        Dim T As String
        Dim vfd As Date
        Dim vtd As Date
        Dim ThumbNail As String
        Dim SerialNum As String
        Dim tpvf As Object
        Dim tpvt As Object
        If ValidateTIN(txt_tindr.Text) = False Then
            MsgBox("Invalid Dealer Tin")
        ElseIf ComboBox4.SelectedIndex = 0 Then
            MsgBox("Please Select Digital Certificate")
        ElseIf Not GotInternet() Then
            MsgBox("You are NOT connected to Internet")
        Else
            SendString = CStr(RandomNumber(100000, 999999))
            ' This is the same two-step hash as the zero return, here over txtDCPwd and txt_tindr
            ' with SendString.
            SendValue = UCase(GetMD5Hash(LCase(GetMD5Hash(txtDCPwd.Text & txt_tindr.Text)) & SendString))
            If ComboBox4.SelectedIndex <> 0 Then

                Dim certobj As CAPICOM.Certificate
                Dim Store As CAPICOM.Store

                Store = New CAPICOM.Store

                Store.Open(CAPICOM.CAPICOM_STORE_LOCATION.CAPICOM_CURRENT_USER_STORE, "My", CAPICOM.CAPICOM_STORE_OPEN_MODE.CAPICOM_STORE_OPEN_READ_ONLY)
                For Each certobj In Store.Certificates

                    cname = certobj.GetInfo(CAPICOM.CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_SUBJECT_SIMPLE_NAME)


                    ' The match rule is the same as in the zero return: the subject name must
                    ' equal the item text, and "serial,thumbprint" must equal the item value.
                    If Trim(ComboBox4.SelectedItem.text) = Trim(cname) And Trim(ComboBox4.SelectedItem.value) = certobj.SerialNumber & "," & certobj.Thumbprint Then
                        Label39.Text = cname
                        Label42.Text = certobj.GetInfo(CAPICOM.CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_ISSUER_DNS_NAME)
                        Label44.Text = certobj.ValidFromDate.ToString()
                        Label48.Text = certobj.ValidToDate.ToString
                        Label49.Text = certobj.Thumbprint

                        vfd = certobj.ValidFromDate
                        vtd = certobj.ValidToDate
                        ThumbNail = certobj.Thumbprint
                        SerialNum = certobj.SerialNumber
                        T = certobj.GetInfo(CAPICOM.CAPICOM_CERT_INFO_TYPE.CAPICOM_CERT_INFO_ISSUER_DNS_NAME)
                        ' Algorithm is the friendly name of the public key's algorithm as CAPICOM
                        ' reports it.
                        Algorithm = certobj.PublicKey.Algorithm.FriendlyName

                    End If
                Next

                Store.Close()
                ' The validity dates are built from their Month, Day and Year parts as
                ' month/day/year with no zero padding. This keeps their format independent of the
                ' machine's culture settings, unlike the labels above, which use ToString.
                tpvf = vfd.Month & "/" & vfd.Day & "/" & vfd.Year
                tpvt = vtd.Month & "/" & vtd.Day & "/" & vtd.Year

                ' The certificate name is read from Label39, which the loop sets when a match is
                ' found; the empty string fills the tenth argument.
                MsgBox(FileUploadRef.RegDigitalSign(txt_tindr.Text, SendValue, SendString, Label39.Text, ThumbNail, T, SerialNum, tpvf, tpvt, "", Algorithm))

            Else
                MsgBox("Please Select Digital Certificate")

                Exit Sub
            End If
        End If


    End Sub

    ''' <summary>
    ''' Enables the CMBNew_DigiSign list only while CheckBox1 is ticked.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object,
                                         ByVal e As System.EventArgs) _
    Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            CMBNew_DigiSign.Enabled = True
        Else
            CMBNew_DigiSign.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Enables the CmbPendingDigiSign list only while CheckBox2 is ticked.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object,
                                         ByVal e As System.EventArgs) _
    Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            CmbPendingDigiSign.Enabled = True
        Else
            CmbPendingDigiSign.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' A yearly return needs neither combo, so both are reset to the placeholder and disabled. The
    ''' handler does not test Checked, so it also runs when this button becomes unchecked.
    ''' </summary>
    Private Sub RadioButton_year_CheckedChanged(ByVal sender As System.Object,
                                                ByVal e As System.EventArgs) _
    Handles RadioButton_year.CheckedChanged
        Combo_month.SelectedIndex = 0
        Combo_quarter.SelectedIndex = 0
        Combo_month.Enabled = False
        Combo_quarter.Enabled = False
    End Sub

    ''' <summary>
    ''' Keeps the month selection but resets and disables the quarter combo, so a stale quarter
    ''' cannot be sent with a monthly return.
    ''' </summary>
    Private Sub RadioButton_month_CheckedChanged(ByVal sender As System.Object,
                                                 ByVal e As System.EventArgs) _
    Handles RadioButton_month.CheckedChanged
        Combo_quarter.SelectedIndex = 0
        Combo_month.Enabled = True
        Combo_quarter.Enabled = False
    End Sub

    ''' <summary>
    ''' Resets and disables the month combo and enables the quarter combo for a quarterly return.
    ''' </summary>
    Private Sub RadioButton_quarter_CheckedChanged(ByVal sender As System.Object,
                                                   ByVal e As System.EventArgs) _
    Handles RadioButton_quarter.CheckedChanged
        Combo_month.SelectedIndex = 0
        Combo_month.Enabled = False
        Combo_quarter.Enabled = True
    End Sub

    ''' <summary>
    ''' The certificate list is usable only while signing is requested, matching the DigiSign flag
    ''' read at upload time.
    ''' </summary>
    Private Sub Chk_ZeroR_DigiSign_CheckedChanged(ByVal sender As System.Object,
                                                  ByVal e As System.EventArgs) _
    Handles Chk_ZeroR_DigiSign.CheckedChanged
        If (Chk_ZeroR_DigiSign.Checked = True) Then
            ddlZeroR_Digisign.Enabled = True
        Else
            ddlZeroR_Digisign.Enabled = False
        End If
    End Sub

End Class
