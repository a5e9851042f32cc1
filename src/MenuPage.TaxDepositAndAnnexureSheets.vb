' Five link-click handlers each validate one worksheet of the ReturnForm24C workbook chosen
' earlier in OpenFileDialog1, then report the result on the form. Each handler follows the same
' path. It checks the file name and makes sure the Form24CErrors, XML and ZIP folders exist beside
' the workbook. It then asks ReturnForm24C.Validate.ChkValidExcelFile to vet the sheet, loads the
' sheet into dt through SqlDataFunctions.LoadData, and passes four parallel lists to
' ReturnForm24C.Validate.CheckValues. The handlers share dt, SQL, the lblerr message label and
' Validate.fso1, and each drives one status link label of its own.
Imports System.IO
Imports System.Xml
Imports Scripting
Partial Public Class MenuPage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the shared steps for the TaxDeposit_BankOrTreasury sheet, which has ten columns, and
    ''' reports its result on LinkLabel9.
    ''' </summary>
    Private Sub lnkTaxBank_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTaxBank.LinkClicked
        ' fso1 belongs to ReturnForm24C.Validate, not to this form. Each handler gives it a fresh
        ' FileSystemObjectClass before the folder checks below use it.
        ReturnForm24C.Validate.fso1 = New FileSystemObjectClass
        ' Only the bare file name is compared, upper-cased. So C:\Returns\returnform24c.xlsx
        ' passes, while ReturnForm24C (1).xlsx, or an empty name when no file has been chosen,
        ' shows the message box and nothing else runs.
        If UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "RETURNFORM24C.XLS" And UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "RETURNFORM24C.XLSX" Then
            MsgBox("Sorry, Incorrect file selected", MsgBoxStyle.Critical, "File not correct")
        Else
            ' All three folders are made next to the workbook. For C:\Returns\ReturnForm24C.xls
            ' they are C:\Returns\Form24CErrors, C:\Returns\XML and C:\Returns\ZIP. FolderExists
            ' guards each CreateFolder call, because the FileSystemObject raises an error when
            ' asked to create a folder that already exists. The folders are created before any
            ' validation, so the folders named in the status messages are in place.
            If ReturnForm24C.Validate.fso1.FolderExists(System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors") = False Then
                ReturnForm24C.Validate.fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors")
            End If
            If ReturnForm24C.Validate.fso1.FolderExists(System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML") = False Then
                ReturnForm24C.Validate.fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML")
            End If
            If ReturnForm24C.Validate.fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP") = False Then
                ReturnForm24C.Validate.fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP")
            End If
            ' The 10 passed here equals the number of entries that each of cno, len, hdr and
            ' excelhdr receives below. The other handlers pass 8, 8, 16 and 15 the same way, so
            ' adding or removing a column means changing both places. On False the handler returns
            ' before dt is touched, and lnkTaxBank stays enabled.
            If ReturnForm24C.Validate.ChkValidExcelFile(OpenFileDialog1.FileName, "TaxDeposit_BankOrTreasury", 10) = False Then
                lblerr.ForeColor = Drawing.Color.Red
                lblerr.Text = "Invalid Excel File.Please download Latest Excel Files from www.vatportal.example"
                lblerr.Visible = True
                Return
            End If
            ' The old table in dt is cleared and disposed only after ChkValidExcelFile has passed,
            ' so a rejected sheet never replaces what dt held before.
            dt.Clear()
            dt.Dispose()
            ' The query names the worksheet in brackets with a trailing $, here SELECT * FROM
            ' [TaxDeposit_BankOrTreasury$], which is how Excel data providers address a whole
            ' sheet. The same sheet name goes to LoadData as its third argument.
            SQL = "SELECT * FROM [" & "TaxDeposit_BankOrTreasury" & "$]"
            dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "TaxDeposit_BankOrTreasury")
            ' The four lists are parallel: entry i of cno, len, hdr and excelhdr all describe the
            ' same column. Here entry 5 reads Number, 4, Bank Code, BankCode and entry 6 reads
            ' Char, 100, Branch Name, BranchName. Entries 0 to 4 (TIN, AYear, TPeriod, Month,
            ' Quarter with lengths 11, 9, 1, 2, 1) are identical in all five handlers.
            Dim cno As New ArrayList
            Dim len As New ArrayList
            Dim hdr As New ArrayList
            Dim excelhdr As New ArrayList
            cno.Add("TIN")
            cno.Add("AYear")
            cno.Add("TPeriod")
            cno.Add("Month")
            cno.Add("Quarter")
            cno.Add("Number")
            cno.Add("Char")
            cno.Add("Number")
            cno.Add("Date")
            cno.Add("Number")
            ' The lengths are added as strings, not integers. Each line lines up with the cno
            ' entry at the same position, so for the bank sheet the values run 11, 9, 1, 2, 1, 4,
            ' 100, 20, 10, 15.
            len.Add("11")
            len.Add("9")
            len.Add("1")
            len.Add("2")
            len.Add("1")
            len.Add("4")
            len.Add("100")
            len.Add("20")
            len.Add("10")
            len.Add("15")
            hdr.Add("Dealer TIN")
            hdr.Add("Assessment Year")
            hdr.Add("Tax Period")
            hdr.Add("Month")
            hdr.Add("Quarter")
            hdr.Add("Bank Code")
            hdr.Add("Branch Name")
            hdr.Add("T.C. No.")
            hdr.Add("Date")
            hdr.Add("Amount of Tax")
            excelhdr.Add("DealerTin")
            excelhdr.Add("AssYear")
            excelhdr.Add("TaxPeriod")
            excelhdr.Add("Month")
            excelhdr.Add("Quarter")
            excelhdr.Add("BankCode")
            excelhdr.Add("BranchName")
            excelhdr.Add("TCNo")
            excelhdr.Add("Date")
            excelhdr.Add("TaxAmount")
            ' An empty sheet changes only LinkLabel9's text here. CheckValues is still called with
            ' the empty table, and whichever branch below runs then sets the text again.
            If dt.Rows.Count() = 0 Then
                LinkLabel9.Text = "No Data"
            End If
            ' CheckValues receives the lists, the sheet name and the workbook folder. The messages
            ' below tie a False result to the Form24CErrors folder and a True result to the XML
            ' folder.
            If ReturnForm24C.Validate.CheckValues(dt, cno, len, hdr, excelhdr, "TaxDeposit_BankOrTreasury", Path.GetDirectoryName(OpenFileDialog1.FileName)) = False Then
                lblerr.Text = "Error Found.Please refer to error file at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors"
                lblerr.ForeColor = Drawing.Color.Red
                lblerr.Visible = True
                ' On failure the paired status label stays enabled and reads "Remove Errors". On
                ' success it is disabled, turned green and reads "Success". lnkTaxBank is paired
                ' with LinkLabel9.
                LinkLabel9.Enabled = True
                LinkLabel9.Text = "Remove Errors"
            Else
                lblerr.Text = "XML Files created at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML"
                lblerr.ForeColor = Drawing.Color.Green
                lblerr.Visible = True
                LinkLabel9.Enabled = False
                LinkLabel9.Text = "Success"
                LinkLabel9.ForeColor = Drawing.Color.Green
            End If
            ' The link is disabled after either outcome of CheckValues. The early exits above
            ' (wrong file name or a failed ChkValidExcelFile) leave it enabled, so those cases can
            ' be retried from the same link.
            lnkTaxBank.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs the same steps for the TaxDeposit_AdjustmentVouchers sheet with eight columns, and
    ''' reports its result on LinkLabel10.
    ''' </summary>
    Private Sub lnkTaxVoucher_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTaxVoucher.LinkClicked
        ReturnForm24C.Validate.fso1 = New FileSystemObjectClass
        If UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "RETURNFORM24C.XLS" And UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "RETURNFORM24C.XLSX" Then
            MsgBox("Sorry, Incorrect file selected", MsgBoxStyle.Critical, "File not correct")
        Else
            If ReturnForm24C.Validate.fso1.FolderExists(System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors") = False Then
                ReturnForm24C.Validate.fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors")
            End If
            If ReturnForm24C.Validate.fso1.FolderExists(System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML") = False Then
                ReturnForm24C.Validate.fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML")
            End If
            If ReturnForm24C.Validate.fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP") = False Then
                ReturnForm24C.Validate.fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP")
            End If
            ' The 8 matches the eight entries per list below. Entry 5 is Number, 20, Adjustment
            ' Voucher No., VoucherNo, and it takes the place of the bank sheet's BankCode,
            ' BranchName and TCNo entries. Date and TaxAmount then follow as in the bank sheet.
            If ReturnForm24C.Validate.ChkValidExcelFile(OpenFileDialog1.FileName, "TaxDeposit_AdjustmentVouchers", 8) = False Then
                lblerr.ForeColor = Drawing.Color.Red
                lblerr.Text = "Invalid Excel File.Please download Latest Excel Files from www.vatportal.example"
                lblerr.Visible = True
                Return
            End If
            ' As in the bank handler, the reload comes only after the sheet passes
            ' ChkValidExcelFile.
            dt.Clear()
            dt.Dispose()
            SQL = "SELECT * FROM [" & "TaxDeposit_AdjustmentVouchers" & "$]"
            dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "TaxDeposit_AdjustmentVouchers")
            Dim cno As New ArrayList
            Dim len As New ArrayList
            Dim hdr As New ArrayList
            Dim excelhdr As New ArrayList
            cno.Add("TIN")
            cno.Add("AYear")
            cno.Add("TPeriod")
            cno.Add("Month")
            cno.Add("Quarter")
            cno.Add("Number")
            cno.Add("Date")
            cno.Add("Number")
            len.Add("11")
            len.Add("9")
            len.Add("1")
            len.Add("2")
            len.Add("1")
            len.Add("20")
            len.Add("10")
            len.Add("15")
            hdr.Add("Dealer TIN")
            hdr.Add("Assessment Year")
            hdr.Add("Tax Period")
            hdr.Add("Month")
            hdr.Add("Quarter")
            hdr.Add("Adjustment Voucher No.")
            hdr.Add("Date")
            hdr.Add("Amount of Tax")
            excelhdr.Add("DealerTin")
            excelhdr.Add("AssYear")
            excelhdr.Add("TaxPeriod")
            excelhdr.Add("Month")
            excelhdr.Add("Quarter")
            excelhdr.Add("VoucherNo")
            excelhdr.Add("Date")
            excelhdr.Add("TaxAmount")
            If dt.Rows.Count() = 0 Then
                LinkLabel10.Text = "No Data"
            End If
            ' On failure LinkLabel10 stays enabled with Remove Errors. On success it is disabled
            ' and turned green, the same pattern lnkTaxBank applies to LinkLabel9.
            If ReturnForm24C.Validate.CheckValues(dt, cno, len, hdr, excelhdr, "TaxDeposit_AdjustmentVouchers", Path.GetDirectoryName(OpenFileDialog1.FileName)) = False Then
                lblerr.Text = "Error Found.Please refer to error file at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors"
                lblerr.ForeColor = Drawing.Color.Red
                lblerr.Visible = True
                LinkLabel10.Enabled = True
                LinkLabel10.Text = "Remove Errors"
            Else
                lblerr.Text = "XML Files created at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML"
                lblerr.ForeColor = Drawing.Color.Green
                lblerr.Visible = True
                LinkLabel10.Enabled = False
                LinkLabel10.Text = "Success"
                LinkLabel10.ForeColor = Drawing.Color.Green
            End If
            lnkTaxVoucher.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs the same steps for the TaxDeduction_AtSource sheet with eight columns, and reports its
    ''' result on LinkLabel11.
    ''' </summary>
    Private Sub lnkTaxAtSource_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTaxAtSource.LinkClicked
        ReturnForm24C.Validate.fso1 = New FileSystemObjectClass
        If UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "RETURNFORM24C.XLS" And UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "RETURNFORM24C.XLSX" Then
            MsgBox("Sorry, Incorrect file selected", MsgBoxStyle.Critical, "File not correct")
        Else
            If ReturnForm24C.Validate.fso1.FolderExists(System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors") = False Then
                ReturnForm24C.Validate.fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors")
            End If
            If ReturnForm24C.Validate.fso1.FolderExists(System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML") = False Then
                ReturnForm24C.Validate.fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML")
            End If
            If ReturnForm24C.Validate.fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP") = False Then
                ReturnForm24C.Validate.fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP")
            End If
            ' The folders already exist by this point, so a sheet that fails here still leaves
            ' Form24CErrors, XML and ZIP beside the workbook.
            If ReturnForm24C.Validate.ChkValidExcelFile(OpenFileDialog1.FileName, "TaxDeduction_AtSource", 8) = False Then
                lblerr.ForeColor = Drawing.Color.Red
                lblerr.Text = "Invalid Excel File.Please download Latest Excel Files from www.vatportal.example"
                lblerr.Visible = True
                Return
            End If
            dt.Clear()
            dt.Dispose()
            SQL = "SELECT * FROM [" & "TaxDeduction_AtSource" & "$]"
            dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "TaxDeduction_AtSource")
            Dim cno As New ArrayList
            Dim len As New ArrayList
            Dim hdr As New ArrayList
            Dim excelhdr As New ArrayList
            cno.Add("TIN")
            cno.Add("AYear")
            cno.Add("TPeriod")
            cno.Add("Month")
            cno.Add("Quarter")
            ' Unlike the two deposit sheets, this one has no Date entry. Entry 5 is Char with
            ' length 50 for ContracteeName, entry 6 is Number with length 15 for TdsAmount, and
            ' entry 7 is Char with length 20 for CertificateNo. So the certificate serial carries
            ' the Char tag, not Number.
            cno.Add("Char")
            cno.Add("Number")
            cno.Add("Char")
            len.Add("11")
            len.Add("9")
            len.Add("1")
            len.Add("2")
            len.Add("1")
            len.Add("50")
            len.Add("15")
            len.Add("20")
            hdr.Add("Dealer TIN")
            hdr.Add("Assessment Year")
            hdr.Add("Tax Period")
            hdr.Add("Month")
            hdr.Add("Quarter")
            hdr.Add("Name of Contractee/ Person making Tax deduction")
            hdr.Add("Amount of TDS")
            hdr.Add("S.no. of Certificate in Form-XXXI Submitted")
            excelhdr.Add("DealerTin")
            excelhdr.Add("AssYear")
            excelhdr.Add("TaxPeriod")
            excelhdr.Add("Month")
            excelhdr.Add("Quarter")
            excelhdr.Add("ContracteeName")
            excelhdr.Add("TdsAmount")
            excelhdr.Add("CertificateNo")
            If dt.Rows.Count() = 0 Then
                LinkLabel11.Text = "No Data"
            End If
            If ReturnForm24C.Validate.CheckValues(dt, cno, len, hdr, excelhdr, "TaxDeduction_AtSource", Path.GetDirectoryName(OpenFileDialog1.FileName)) = False Then
                lblerr.Text = "Error Found.Please refer to error file at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors"
                lblerr.ForeColor = Drawing.Color.Red
                lblerr.Visible = True
                LinkLabel11.Enabled = True
                LinkLabel11.Text = "Remove Errors"
            Else
                lblerr.Text = "XML Files created at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML"
                lblerr.ForeColor = Drawing.Color.Green
                lblerr.Visible = True
                LinkLabel11.Enabled = False
                LinkLabel11.Text = "Success"
                LinkLabel11.ForeColor = Drawing.Color.Green
            End If
            lnkTaxAtSource.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs the same steps for AnnexureC1, the widest sheet at sixteen columns, and reports its
    ''' result on LinkLabel12.
    ''' </summary>
    Private Sub lnkAnnexureC1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAnnexureC1.LinkClicked
        ReturnForm24C.Validate.fso1 = New FileSystemObjectClass
        If UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "RETURNFORM24C.XLS" And UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "RETURNFORM24C.XLSX" Then
            MsgBox("Sorry, Incorrect file selected", MsgBoxStyle.Critical, "File not correct")
        Else
            If ReturnForm24C.Validate.fso1.FolderExists(System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors") = False Then
                ReturnForm24C.Validate.fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors")
            End If
            If ReturnForm24C.Validate.fso1.FolderExists(System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML") = False Then
                ReturnForm24C.Validate.fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML")
            End If
            If ReturnForm24C.Validate.fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP") = False Then
                ReturnForm24C.Validate.fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP")
            End If
            ' The 16 equals the sixteen entries added to each list below. Entries 0 and 7 both
            ' carry the TIN tag with length 11: one is the filing dealer's DealerTin and the other
            ' is the selling dealer's TIN column.
            If ReturnForm24C.Validate.ChkValidExcelFile(OpenFileDialog1.FileName, "AnnexureC1", 16) = False Then
                lblerr.ForeColor = Drawing.Color.Red
                lblerr.Text = "Invalid Excel File.Please download Latest Excel Files from www.vatportal.example"
                lblerr.Visible = True
                Return
            End If
            dt.Clear()
            dt.Dispose()
            SQL = "SELECT * FROM [" & "AnnexureC1" & "$]"
            ' LoadData gets the workbook path, the bracketed query and the sheet name, the same
            ' three values every handler passes for its own sheet.
            dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "AnnexureC1")
            Dim cno As New ArrayList
            Dim len As New ArrayList
            Dim hdr As New ArrayList
            Dim excelhdr As New ArrayList
            cno.Add("TIN")
            cno.Add("AYear")
            cno.Add("TPeriod")
            cno.Add("Month")
            cno.Add("Quarter")
            cno.Add("Char")
            cno.Add("Char")
            cno.Add("TIN")
            cno.Add("Number")
            cno.Add("Date")
            ' Entry 10 pairs the CommCode tag with length 8. AnnexureC3ITC uses the same pairing
            ' at its entry 5.
            cno.Add("CommCode")
            cno.Add("Number")
            ' Entry 11, CommodityQty, is Number with length 20. Entry 12, CommodityUnit, is Char
            ' with length 15. The trailing comments on the len lines name the columns in the same
            ' order.
            cno.Add("Char")
            cno.Add("Number")
            cno.Add("Number")
            cno.Add("Number")
            len.Add("11")
            len.Add("9")
            len.Add("1")
            len.Add("2")
            len.Add("1")
            len.Add("50") 'dealername
            len.Add("100") 'dealeradd
            len.Add("11")  'tin
            len.Add("20")  'invno
            len.Add("10")  'invdate
            len.Add("8")  'commcode
            len.Add("20")  'commqty
            len.Add("15")   'communit
            len.Add("15")   'taxvalgoods
            len.Add("15")   'taxchargd
            len.Add("15")   'totinvamt
            hdr.Add("Dealer TIN")
            hdr.Add("Assessment Year")
            hdr.Add("Tax Period")
            hdr.Add("Month")
            hdr.Add("Quarter")
            hdr.Add("Name of Selling Dealer")
            hdr.Add("Address of Selling Dealer")
            hdr.Add("TIN")
            hdr.Add("Tax-invoice No.")
            hdr.Add("Date of Tax-invoice")
            hdr.Add("Commodity Code")
            hdr.Add("Commodity Quantity")
            hdr.Add("Commodity Unit")
            hdr.Add("Taxable Value of Goods")
            hdr.Add("Amount of Tax Charged")
            hdr.Add("Total Amount of tax-invoice")

            ' excelhdr must keep the same order as hdr. Entries 0 and 7 differ only in name here
            ' (DealerTin against TIN; Dealer TIN against TIN in hdr).
            excelhdr.Add("DealerTin")
            excelhdr.Add("AssYear")
            excelhdr.Add("TaxPeriod")
            excelhdr.Add("Month")
            excelhdr.Add("Quarter")
            excelhdr.Add("DealerName")
            excelhdr.Add("DealerAddress")
            excelhdr.Add("TIN")
            excelhdr.Add("TaxInvoice")
            excelhdr.Add("DateInvoice")
            excelhdr.Add("CommodityCode")
            excelhdr.Add("CommodityQty")
            excelhdr.Add("CommodityUnit")
            excelhdr.Add("TaxableGoods")
            excelhdr.Add("TaxAmount")
            excelhdr.Add("TotTaxAmount")
            If dt.Rows.Count() = 0 Then
                LinkLabel12.Text = "No Data"
            End If
            If ReturnForm24C.Validate.CheckValues(dt, cno, len, hdr, excelhdr, "AnnexureC1", Path.GetDirectoryName(OpenFileDialog1.FileName)) = False Then
                lblerr.Text = "Error Found.Please refer to error file at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors"
                lblerr.ForeColor = Drawing.Color.Red
                lblerr.Visible = True
                LinkLabel12.Enabled = True
                LinkLabel12.Text = "Remove Errors"
            Else
                lblerr.Text = "XML Files created at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML"
                lblerr.ForeColor = Drawing.Color.Green
                lblerr.Visible = True
                LinkLabel12.Enabled = False
                LinkLabel12.Text = "Success"
                LinkLabel12.ForeColor = Drawing.Color.Green
            End If
            lnkAnnexureC1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs the same steps for AnnexureC3ITC with fifteen columns, and reports its result on
    ''' LinkLabel14.
    ''' </summary>
    Private Sub lnkAnnexureC3ITC_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAnnexureC3ITC.LinkClicked
        ReturnForm24C.Validate.fso1 = New FileSystemObjectClass
        If UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "RETURNFORM24C.XLS" And UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "RETURNFORM24C.XLSX" Then
            MsgBox("Sorry, Incorrect file selected", MsgBoxStyle.Critical, "File not correct")
        Else
            If ReturnForm24C.Validate.fso1.FolderExists(System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors") = False Then
                ReturnForm24C.Validate.fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors")
            End If
            If ReturnForm24C.Validate.fso1.FolderExists(System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML") = False Then
                ReturnForm24C.Validate.fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML")
            End If
            If ReturnForm24C.Validate.fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP") = False Then
                ReturnForm24C.Validate.fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP")
            End If
            ' The 15 equals the fifteen entries added to each list below.
            If ReturnForm24C.Validate.ChkValidExcelFile(OpenFileDialog1.FileName, "AnnexureC3ITC", 15) = False Then
                lblerr.ForeColor = Drawing.Color.Red
                lblerr.Text = "Invalid Excel File.Please download Latest Excel Files from www.vatportal.example"
                lblerr.Visible = True
                Return
            End If
            dt.Clear()
            dt.Dispose()
            SQL = "SELECT * FROM [" & "AnnexureC3ITC" & "$]"
            dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "AnnexureC3ITC")
            Dim cno As New ArrayList
            Dim len As New ArrayList
            Dim hdr As New ArrayList
            Dim excelhdr As New ArrayList
            cno.Add("TIN")
            cno.Add("AYear")
            cno.Add("TPeriod")
            cno.Add("Month")
            cno.Add("Quarter")
            ' After the five common entries come two blocks of four. Entries 6 to 9 cover
            ' purchases from registered dealers and entries 10 to 13 cover non-registered dealers.
            ' Each block is Number, Char, Number, Number with lengths 15, 8, 15, 15. A final
            ' Number of length 15 for TotTax comes last.
            cno.Add("CommCode")
            cno.Add("Number")
            cno.Add("Char")
            cno.Add("Number")
            cno.Add("Number")
            cno.Add("Number")
            cno.Add("Char")
            cno.Add("Number")
            cno.Add("Number")
            cno.Add("Number")
            len.Add("11")
            len.Add("9")
            len.Add("1")
            len.Add("2")
            len.Add("1")
            ' The unit entries here allow 8 characters, where AnnexureC1's CommodityUnit entry
            ' allows 15.
            len.Add("8")  'commcode
            len.Add("15") 'qtypur
            len.Add("8") 'unitpur
            len.Add("15") 'goodsvalpur
            len.Add("15") 'taxpur
            len.Add("15")   'qtynonpur
            len.Add("8") 'unitnonpur
            len.Add("15") 'goodsvalnonpur
            len.Add("15") 'taxnonpur
            len.Add("15")   'tottax
            hdr.Add("Dealer TIN")
            hdr.Add("Assessment Year")
            hdr.Add("Tax Period")
            hdr.Add("Month")
            hdr.Add("Quarter")
            hdr.Add("Commodity Code")
            hdr.Add("Commodity Quantity (Purchased from Registered dealer)")
            hdr.Add("Commodity Unit (Purchased from Registered dealer)")
            hdr.Add("Goods Value (Purchased from Registered dealer)")
            hdr.Add("Tax Paid or Payable (Purchased from Registered dealer)")
            hdr.Add("Commodity Quantity (Purchased from NonRegistered dealer)")
            hdr.Add("Commodity Unit (Purchased from NonRegistered dealer)")
            hdr.Add("Goods Value (Purchased from NonRegistered dealer)")
            hdr.Add("Tax Paid to Treasury (Purchased from NonRegistered dealer)")
            hdr.Add("Total input tax credit")

            ' The _RegDlr and _UnRegDlr suffixes keep the two purchase blocks apart. Their order
            ' must match the hdr entries above one for one.
            excelhdr.Add("DealerTin")
            excelhdr.Add("AssYear")
            excelhdr.Add("TaxPeriod")
            excelhdr.Add("Month")
            excelhdr.Add("Quarter")
            excelhdr.Add("ComCode")
            excelhdr.Add("ComQty_RegDlr")
            excelhdr.Add("ComUnit_RegDlr")
            excelhdr.Add("GoodValue_RegDlr")
            excelhdr.Add("TaxPaid_RegDlr")
            excelhdr.Add("ComQty_UnRegDlr")
            excelhdr.Add("ComUnit_UnRegDlr")
            excelhdr.Add("GoodValue_UnRegDlr")
            excelhdr.Add("TaxPaid_UnRegDlr")
            excelhdr.Add("TotTax")
            If dt.Rows.Count() = 0 Then
                LinkLabel14.Text = "No Data"
            End If
            ' The outcome handling matches the other handlers: Remove Errors on failure, a green
            ' disabled Success on LinkLabel14 otherwise, and lnkAnnexureC3ITC disabled afterwards.
            If ReturnForm24C.Validate.CheckValues(dt, cno, len, hdr, excelhdr, "AnnexureC3ITC", Path.GetDirectoryName(OpenFileDialog1.FileName)) = False Then
                lblerr.Text = "Error Found.Please refer to error file at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors"
                lblerr.ForeColor = Drawing.Color.Red
                lblerr.Visible = True
                LinkLabel14.Enabled = True
                LinkLabel14.Text = "Remove Errors"
            Else
                lblerr.Text = "XML Files created at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML"
                lblerr.ForeColor = Drawing.Color.Green
                lblerr.Visible = True
                LinkLabel14.Enabled = False
                LinkLabel14.Text = "Success"
                LinkLabel14.ForeColor = Drawing.Color.Green
            End If
            lnkAnnexureC3ITC.Enabled = False
        End If
    End Sub

End Class
