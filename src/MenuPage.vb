' Validates the worksheets of a ReturnForm24C workbook. One link picks the workbook, and each of
' four other links processes one worksheet of it. Each sheet handler checks the file name and
' creates Form24CErrors, XML and ZIP folders beside the workbook. It then checks the sheet with
' ChkValidExcelFile, loads it into the shared dt table through DataFunctions.LoadData, and passes
' four index-aligned column lists to a checker. The checker's Boolean result chooses between an
' error message with a "Remove Errors" link and a success message naming the XML folder. The
' picker has to run first, because every sheet handler reads the path it leaves in
' OpenFileDialog1.FileName.
Imports Scripting
Imports System.IO
Imports Ionic.Zip

Partial Public Class MenuPage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These controls are declared WithEvents, so Handles clauses on this form can bind to their
    ''' events.
    ''' </summary>
    Private WithEvents Label45 As System.Windows.Forms.Label
    Private WithEvents Label46 As System.Windows.Forms.Label
    Private WithEvents lbl_validto As System.Windows.Forms.Label
    Private WithEvents lbl_issuer As System.Windows.Forms.Label
    Private WithEvents lbl_friendlyName As System.Windows.Forms.Label
    Private WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Private WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ddlZeroR_Digisign As System.Windows.Forms.ComboBox
    Friend WithEvents Chk_ZeroR_DigiSign As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' The four sheet handlers share SQL and dt. Each handler overwrites them, so they hold only
    ''' the query and rows of the sheet processed most recently.
    ''' </summary>
    Dim SQL As String
    Dim dt As New DataTable
    ''' <summary>
    ''' One DataFunctions instance serves every LoadData call on this form.
    ''' </summary>
    Dim SqlDataFunctions As New DataFunctions


    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        OpenFileDialog1.InitialDirectory = Application.ExecutablePath
        ' The first filter entry lists only files named ReturnForm24C.xls. The second entry lists
        ' every file, so an .xlsx copy can still be picked here.
        OpenFileDialog1.Filter = "VAT Excel Files|ReturnForm24C.xls|All files|*.*"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBox1.Text = OpenFileDialog1.FileName
        End If
        ' DIRName gets the folder part of whatever FileName the dialog now holds.
        DIRName = Path.GetDirectoryName(OpenFileDialog1.FileName)
    End Sub

    ''' <summary>
    ''' Processes the Main_Form sheet. Its steps are the file-name gate, output folders, sheet
    ''' check, load, column description and result display. Unlike the other three sheets, it is
    ''' checked by ChkMainForm rather than CheckValues.
    ''' </summary>
    Private Sub lnkMainform_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMainform.LinkClicked

        fso1 = New FileSystemObjectClass()
        ' The file name is uppercased, so any casing is accepted. For example,
        ' "returnform24c.xlsx" becomes "RETURNFORM24C.XLSX" and passes, while
        ' "ReturnForm24C_copy.xls" fails. An empty FileName gives an empty name, which is
        ' rejected. Any other name shows the message and leaves before folders are created.
        If UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "RETURNFORM24C.XLS" And UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "RETURNFORM24C.XLSX" Then MsgBox("Sorry, Incorrect file selected", MsgBoxStyle.Critical, "File not correct") : Exit Sub
        ' The three folders are made beside the workbook before any sheet check runs, so they
        ' exist whatever the outcome. For a workbook in C:\Returns they are
        ' C:\Returns\Form24CErrors, C:\Returns\XML and C:\Returns\ZIP. The status text below
        ' points to the first two.
        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors") = False Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors")
        End If
        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML") = False Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML")
        End If
        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP") = False Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP")
        End If
        ' If the sheet check fails, the handler stops before dt is touched. The Main_Form link
        ' stays enabled, so it can be clicked again.
        If ChkValidExcelFile(OpenFileDialog1.FileName, "Main_Form", 2) = False Then
            lblerr.ForeColor = Drawing.Color.Red
            lblerr.Text = "Invalid Excel File.Please download Latest Excel Files from www.comtaxup.nic.in"
            lblerr.Visible = True
            Exit Sub
        End If
        ' Clearing and disposing the old table comes first, because LoadData's result replaces the
        ' field outright.
        dt.Clear()
        dt.Dispose()
        ' A bracketed sheet name followed by $ is the Excel data-provider form for addressing a
        ' whole worksheet as a table.
        SQL = "SELECT * FROM [Main_Form$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "MainForm")
        ' The four lists are parallel. Position n in each list describes the same column by its
        ' type tag, maximum length, display name and column name. Each list holds 15 entries here,
        ' so a new column must be added at the same position in all four.
        Dim Datatypey As New ArrayList
        Dim LengthRestrict As New ArrayList
        Dim ControlNames As New ArrayList
        Dim ColumnNames As New ArrayList
        ' These are type tags read by the checker. "Number" marks the money columns.
        Datatypey.Add("TIN")
        Datatypey.Add("AYear")
        Datatypey.Add("TPeriod")
        Datatypey.Add("Month")
        Datatypey.Add("Quarter")
        Datatypey.Add("Number")
        Datatypey.Add("Number")
        ' Position 7 is blank in all four lists, and its length entry is "0".
        Datatypey.Add("")
        Datatypey.Add("Number")
        Datatypey.Add("Number")
        Datatypey.Add("Number")
        Datatypey.Add("Number")
        Datatypey.Add("Number")
        Datatypey.Add("Number")
        Datatypey.Add("Number")


        ' Lengths are stored as strings, in the same order as the type tags. For example, the TIN
        ' column allows 11 and each amount allows 15.
        LengthRestrict.Add("11")
        LengthRestrict.Add("9")
        LengthRestrict.Add("1")
        LengthRestrict.Add("2")
        LengthRestrict.Add("1")
        LengthRestrict.Add("15")
        LengthRestrict.Add("15")
        LengthRestrict.Add("0")
        LengthRestrict.Add("15")
        LengthRestrict.Add("15")
        LengthRestrict.Add("15")
        LengthRestrict.Add("15")
        LengthRestrict.Add("15")
        LengthRestrict.Add("15")
        LengthRestrict.Add("15")

        ' These are readable names matching the sheet's headings. Some carry the form's own
        ' formula labels, such as "Total(i+ii)".
        ControlNames.Add("Dealer TIN")
        ControlNames.Add("Assessment Year")
        ControlNames.Add("Tax Period")
        ControlNames.Add("Month")
        ControlNames.Add("Quarter")
        ControlNames.Add("Composition money in respect of Contracts")
        ControlNames.Add("Total Tax Payable [8+9(c)]")
        ControlNames.Add("")
        ControlNames.Add("ITC brought forward from previous tax period")
        ControlNames.Add("ITC earned during the tax period")
        ControlNames.Add("Total(i+ii)")
        ControlNames.Add("ITC adjusted against tax payable for tax period")
        ControlNames.Add("Balance ITC carried forward to next tax period(iii-iv)")
        ControlNames.Add("Net Tax Payable[10-11(iv)]")
        ControlNames.Add("Net ITC admissible [A(9)-B(7)]")

        ' These are the column names inside the loaded table. They pair one-to-one with the
        ' display names above.
        ColumnNames.Add("DealerTin")
        ColumnNames.Add("AssYear")
        ColumnNames.Add("TaxPeriod")
        ColumnNames.Add("Month")
        ColumnNames.Add("Quarter")
        ColumnNames.Add("Comp_money")
        ColumnNames.Add("tot_tax_Payable")
        ColumnNames.Add("")
        ColumnNames.Add("itc_fwd_prev_taxperiod")
        ColumnNames.Add("itc_earned_in_taxperiod")
        ColumnNames.Add("itc_prev_plus_earn")
        ColumnNames.Add("itc_adjusted")
        ColumnNames.Add("itc_balance")
        ColumnNames.Add("net_Tax_payable")
        ColumnNames.Add("Net_itc_admissible")

        ' ChkMainForm receives the loaded rows, the four lists, the sheet name and the workbook's
        ' folder. A False return selects the error branch.
        If ChkMainForm(dt, Datatypey, LengthRestrict, ControlNames, ColumnNames, "Main_Form", Path.GetDirectoryName(OpenFileDialog1.FileName)) = False Then
            lblerr.Text = "Error Found.Please refer to error file at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors"
            lblerr.ForeColor = Drawing.Color.Red
            lblerr.Visible = True
            ' On failure, LinkLabel4 is enabled and relabelled "Remove Errors". On success, it is
            ' disabled and turned green with "Success".
            LinkLabel4.Enabled = True
            LinkLabel4.Text = "Remove Errors"
        Else
            lblerr.Text = "XML Files created at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML"
            lblerr.ForeColor = Drawing.Color.Green
            lblerr.Visible = True
            LinkLabel4.Enabled = False
            LinkLabel4.Text = "Success"
            LinkLabel4.ForeColor = Drawing.Color.Green
        End If
        ' The link is disabled after either outcome, so this handler runs at most once unless
        ' something else enables the link again.
        lnkMainform.Enabled = False
    End Sub

    ''' <summary>
    ''' Processes the DetailOfPurchase_7a sheet with the same sequence as the Main_Form handler.
    ''' Here CheckValues does the checking, and LinkLabel5 shows the result.
    ''' </summary>
    Private Sub lnkDtlPur_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDtlPur.LinkClicked
        fso1 = New FileSystemObjectClass()
        ' The accepted workbook names are the same two as before, compared in uppercase.
        If UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "RETURNFORM24C.XLS" And UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "RETURNFORM24C.XLSX" Then MsgBox("Sorry, Incorrect file selected", MsgBoxStyle.Critical, "File not correct") : Exit Sub
        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors") = False Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors")
        End If
        ' Folders that already exist are left as they are. Only missing ones are created.
        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML") = False Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML")
        End If
        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP") = False Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP")
        End If
        ' The named sheet must pass ChkValidExcelFile before any rows are loaded.
        If ChkValidExcelFile(OpenFileDialog1.FileName, "DetailOfPurchase_7a", 11) = False Then
            lblerr.ForeColor = Drawing.Color.Red
            lblerr.Text = "Invalid Excel File.Please download Latest Excel Files from www.comtaxup.nic.in"
            lblerr.Visible = True
            Exit Sub
        End If
        ' The previous sheet's table is released before this sheet's rows take its place in dt.
        dt.Clear()
        dt.Dispose()
        SQL = "SELECT * FROM [DetailOfPurchase_7a$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "DetailOfPurchase_7a")
        ' The four parallel lists hold 11 entries each. The first five positions (TIN, year,
        ' period, month, quarter) match every other sheet, and the remaining six describe the
        ' purchase columns.
        Dim Datatypey7a As New ArrayList
        Dim LengthRestrict7a As New ArrayList
        Dim ControlNames7a As New ArrayList
        Dim ColumnNames7a As New ArrayList

        Datatypey7a.Add("TIN")
        Datatypey7a.Add("AYear")
        Datatypey7a.Add("TPeriod")
        Datatypey7a.Add("Month")
        Datatypey7a.Add("Quarter")
        ' The "CommCode" tag marks the commodity code column, whose length limit below is 8.
        Datatypey7a.Add("CommCode")
        Datatypey7a.Add("Number")
        Datatypey7a.Add("Number")
        Datatypey7a.Add("Number")
        Datatypey7a.Add("Number")
        Datatypey7a.Add("Number")

        ' Entry 6 (8) is the commodity code's limit. The five purchase amounts each allow 15.
        LengthRestrict7a.Add("11")
        LengthRestrict7a.Add("9")
        LengthRestrict7a.Add("1")
        LengthRestrict7a.Add("2")
        LengthRestrict7a.Add("1")
        LengthRestrict7a.Add("8")
        LengthRestrict7a.Add("15")
        LengthRestrict7a.Add("15")
        LengthRestrict7a.Add("15")
        LengthRestrict7a.Add("15")
        LengthRestrict7a.Add("15")

        ControlNames7a.Add("Dealer TIN")
        ControlNames7a.Add("Assessment Year")
        ControlNames7a.Add("Tax Period")
        ControlNames7a.Add("Month")
        ControlNames7a.Add("Quarter")

        ' These display names run in the same order as the column names further down. For example,
        ' "Commodity Code" pairs with commodity_code.
        ControlNames7a.Add("Commodity Code")
        ControlNames7a.Add("Purchase amount in UP Registered Dealer")
        ControlNames7a.Add("Purchase amount in UP NonRegistered Dealer")
        ControlNames7a.Add("Purchase amount Outside UP Value")
        ControlNames7a.Add("Purchase amount Outside UP Freight and Expenses")
        ControlNames7a.Add("Purchase amount Outside UP Total")

        ColumnNames7a.Add("DealerTin")
        ColumnNames7a.Add("AssYear")
        ColumnNames7a.Add("TaxPeriod")
        ColumnNames7a.Add("Month")
        ColumnNames7a.Add("Quarter")
        ColumnNames7a.Add("commodity_code")
        ColumnNames7a.Add("pur_regdlr_up")
        ColumnNames7a.Add("pur_nonregdlr_up")
        ColumnNames7a.Add("pur_outup_value")
        ColumnNames7a.Add("pur_outup_fne")
        ColumnNames7a.Add("pur_outup_total")


        ' CheckValues takes the same argument shape as ChkMainForm. Its Boolean result decides
        ' which status text and LinkLabel5 state appear.
        If CheckValues(dt, Datatypey7a, LengthRestrict7a, ControlNames7a, ColumnNames7a, "DetailOfPurchase_7a", Path.GetDirectoryName(OpenFileDialog1.FileName)) = False Then
            lblerr.Text = "Error Found.Please refer to error file at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors"
            lblerr.ForeColor = Drawing.Color.Red
            lblerr.Visible = True
            LinkLabel5.Enabled = True
            LinkLabel5.Text = "Remove Errors"
        Else
            lblerr.Text = "XML Files created at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML"
            lblerr.ForeColor = Drawing.Color.Green
            lblerr.Visible = True
            LinkLabel5.Enabled = False
            LinkLabel5.Text = "Success"
            LinkLabel5.ForeColor = Drawing.Color.Green
        End If
        ' The link is disabled after either branch, so this sheet is processed once per enabling.
        lnkDtlPur.Enabled = False
    End Sub

    ''' <summary>
    ''' Processes the TaxableTurnover_NoAcBook sheet. It adds an empty-sheet marker on LinkLabel8
    ''' before checking, which the Main_Form and purchase handlers do not do.
    ''' </summary>
    Private Sub lnkTaxNAcBook_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTaxNAcBook.LinkClicked
        fso1 = New FileSystemObjectClass()
        ' The same uppercase name gate applies here. A wrong file stops the handler before
        ' anything is created on disk.
        If UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "RETURNFORM24C.XLS" And UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "RETURNFORM24C.XLSX" Then MsgBox("Sorry, Incorrect file selected", MsgBoxStyle.Critical, "File not correct") : Exit Sub
        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors") = False Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors")
        End If
        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML") = False Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML")
        End If
        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP") = False Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP")
        End If
        ' A failed sheet check leaves the link enabled and dt unchanged.
        If ChkValidExcelFile(OpenFileDialog1.FileName, "TaxableTurnover_NoAcBook", 13) = False Then
            lblerr.ForeColor = Drawing.Color.Red
            lblerr.Text = "Invalid Excel File.Please download Latest Excel Files from www.comtaxup.nic.in"
            lblerr.Visible = True
            Exit Sub
        End If
        dt.Clear()
        dt.Dispose()
        ' Only this worksheet is read into dt.
        SQL = "SELECT * FROM [TaxableTurnover_NoAcBook$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "TaxableTurnover_NoAcBook")
        ' Each of the four lists holds 13 entries. The four "Char" positions are the text columns
        ' for contract number, contractee name, contractee address and nature of contract.
        Dim Datatypetnab As New ArrayList
        Dim LengthRestricttnab As New ArrayList
        Dim ControlNamestnab As New ArrayList
        Dim ColumnNamestnab As New ArrayList

        Datatypetnab.Add("TIN")
        Datatypetnab.Add("AYear")
        Datatypetnab.Add("TPeriod")
        Datatypetnab.Add("Month")
        Datatypetnab.Add("Quarter")
        Datatypetnab.Add("Char")
        Datatypetnab.Add("Char")
        Datatypetnab.Add("Char")
        Datatypetnab.Add("Char")
        Datatypetnab.Add("Number")
        Datatypetnab.Add("Number")
        Datatypetnab.Add("Number")
        Datatypetnab.Add("Number")

        ' The text columns allow 20, 50, 100 and 50 characters. The four amounts allow 15 each.
        LengthRestricttnab.Add("11")
        LengthRestricttnab.Add("9")
        LengthRestricttnab.Add("1")
        LengthRestricttnab.Add("2")
        LengthRestricttnab.Add("1")
        LengthRestricttnab.Add("20")
        LengthRestricttnab.Add("50")
        LengthRestricttnab.Add("100")
        LengthRestricttnab.Add("50")
        LengthRestricttnab.Add("15")
        LengthRestricttnab.Add("15")
        LengthRestricttnab.Add("15")
        LengthRestricttnab.Add("15")


        ControlNamestnab.Add("Dealer TIN")
        ControlNamestnab.Add("Assessment Year")
        ControlNamestnab.Add("Tax Period")
        ControlNamestnab.Add("Month")
        ControlNamestnab.Add("Quarter")

        ControlNamestnab.Add("Contract No.")
        ControlNamestnab.Add("Contractee Name")
        ControlNamestnab.Add("Contractee Address")
        ControlNamestnab.Add("Nature of Contract")

        ' The last label carries the form's formula. For example, a gross amount of 1000, a labour
        ' deduction of 200 and sub-contractor payments of 300 give a net taxable amount of 500.
        ' The code here only names the column and does not compute it.
        ControlNamestnab.Add("Gross Amount Received")
        ControlNamestnab.Add("Labor Account Deduction & Services and Profit")
        ControlNamestnab.Add("Payments to Registered Sub-Contractors")
        ControlNamestnab.Add("Net Taxable Amount [5-(6+7)]")

        ColumnNamestnab.Add("DealerTin")
        ColumnNamestnab.Add("AssYear")
        ColumnNamestnab.Add("TaxPeriod")
        ColumnNamestnab.Add("Month")
        ColumnNamestnab.Add("Quarter")
        ColumnNamestnab.Add("contract_no")
        ColumnNamestnab.Add("contractee_name")
        ColumnNamestnab.Add("contractee_add")
        ColumnNamestnab.Add("contract_nature")
        ColumnNamestnab.Add("gross_amount")
        ColumnNamestnab.Add("labor_ac_deduction")
        ColumnNamestnab.Add("payment_subcontractor")
        ColumnNamestnab.Add("net_amount")


        ' An empty sheet is flagged as "No Data" on the status link, but it still goes through
        ' CheckValues below.
        If dt.Rows.Count = 0 Then
            LinkLabel8.Text = "No Data"
        End If

        ' A False result enables LinkLabel8 as "Remove Errors". Otherwise LinkLabel8 is disabled
        ' and shown in green as "Success".
        If CheckValues(dt, Datatypetnab, LengthRestricttnab, ControlNamestnab, ColumnNamestnab, "TaxableTurnover_NoAcBook", Path.GetDirectoryName(OpenFileDialog1.FileName)) = False Then

            lblerr.Text = "Error Found.Please refer to error file at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors"
            lblerr.ForeColor = Drawing.Color.Red
            lblerr.Visible = True
            LinkLabel8.Enabled = True
            LinkLabel8.Text = "Remove Errors"
        Else
            lblerr.Text = "XML Files created at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML"
            lblerr.ForeColor = Drawing.Color.Green
            lblerr.Visible = True
            LinkLabel8.Enabled = False
            LinkLabel8.Text = "Success"
            LinkLabel8.ForeColor = Drawing.Color.Green
        End If
        ' The handler's own link is disabled after either outcome.
        lnkTaxNAcBook.Enabled = False
    End Sub

    ''' <summary>
    ''' Processes the ComputationOfTax sheet with the same sequence, reporting through LinkLabel3.
    ''' Like the contract sheet, it marks an empty sheet before checking.
    ''' </summary>
    Private Sub lnkCompTax_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCompTax.LinkClicked
        fso1 = New FileSystemObjectClass()
        ' Only workbooks named ReturnForm24C.xls or .xlsx, in any casing, get past this point.
        If UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "RETURNFORM24C.XLS" And UCase(Path.GetFileName(OpenFileDialog1.FileName)) <> "RETURNFORM24C.XLSX" Then MsgBox("Sorry, Incorrect file selected", MsgBoxStyle.Critical, "File not correct") : Exit Sub
        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors") = False Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors")
        End If
        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML") = False Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML")
        End If
        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP") = False Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\ZIP")
        End If
        ' The handler stops here on a failed sheet check, with the error shown in red.
        If ChkValidExcelFile(OpenFileDialog1.FileName, "ComputationOfTax", 9) = False Then
            lblerr.ForeColor = Drawing.Color.Red
            lblerr.Text = "Invalid Excel File.Please download Latest Excel Files from www.comtaxup.nic.in"
            lblerr.Visible = True
            Exit Sub
        End If
        ' The shared table is reset and then replaced by this sheet's rows.
        dt.Clear()
        dt.Dispose()
        SQL = "SELECT * FROM [ComputationOfTax$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "ComputationOfTax")
        ' The four parallel lists hold nine entries each: the five common leading columns, the
        ' commodity code, taxable turnover, tax rate and tax amount.
        Dim Datatypectax As New ArrayList
        Dim LengthRestrictctax As New ArrayList
        Dim ControlNamesctax As New ArrayList
        Dim ColumnNamesctax As New ArrayList


        Datatypectax.Add("TIN")
        Datatypectax.Add("AYear")
        Datatypectax.Add("TPeriod")
        Datatypectax.Add("Month")
        Datatypectax.Add("Quarter")
        Datatypectax.Add("CommCode")
        Datatypectax.Add("Number")
        Datatypectax.Add("Number")
        Datatypectax.Add("Number")

        ' The commodity code allows 8, as on the purchase sheet. Turnover, rate and amount each
        ' allow 15.
        LengthRestrictctax.Add("11")
        LengthRestrictctax.Add("9")
        LengthRestrictctax.Add("1")
        LengthRestrictctax.Add("2")
        LengthRestrictctax.Add("1")
        LengthRestrictctax.Add("8")
        LengthRestrictctax.Add("15")
        LengthRestrictctax.Add("15")
        LengthRestrictctax.Add("15")

        ControlNamesctax.Add("Dealer TIN")
        ControlNamesctax.Add("Assessment Year")
        ControlNamesctax.Add("Tax Period")
        ControlNamesctax.Add("Month")
        ControlNamesctax.Add("Quarter")

        ControlNamesctax.Add("Commodity Code")
        ControlNamesctax.Add("Taxable Turnover of Sale")
        ControlNamesctax.Add("Rate of Tax")
        ControlNamesctax.Add("Amount of Tax")


        ColumnNamesctax.Add("DealerTin")
        ColumnNamesctax.Add("AssYear")
        ColumnNamesctax.Add("TaxPeriod")
        ColumnNamesctax.Add("Month")
        ColumnNamesctax.Add("Quarter")
        ColumnNamesctax.Add("commodity_code")
        ColumnNamesctax.Add("taxable_turnover")
        ColumnNamesctax.Add("tax_rate")
        ColumnNamesctax.Add("tax_amount")

        ' A sheet with no rows marks LinkLabel3 as "No Data" and is still passed to CheckValues.
        If dt.Rows.Count = 0 Then
            LinkLabel3.Text = "No Data"
        End If

        ' The result decides between the "Remove Errors" state and the green "Success" state for
        ' LinkLabel3.
        If CheckValues(dt, Datatypectax, LengthRestrictctax, ControlNamesctax, ColumnNamesctax, "ComputationOfTax", Path.GetDirectoryName(OpenFileDialog1.FileName)) = False Then
            lblerr.Text = "Error Found.Please refer to error file at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\Form24CErrors"
            lblerr.ForeColor = Drawing.Color.Red
            lblerr.Visible = True
            LinkLabel3.Enabled = True
            LinkLabel3.Text = "Remove Errors"
        Else
            lblerr.Text = "XML Files created at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\XML"
            lblerr.ForeColor = Drawing.Color.Green
            lblerr.Visible = True
            LinkLabel3.Enabled = False
            LinkLabel3.Text = "Success"
            LinkLabel3.ForeColor = Drawing.Color.Green
        End If
        ' The link is disabled whichever branch ran, which ends this sheet's processing for the
        ' session unless the link is enabled again.
        lnkCompTax.Enabled = False
    End Sub
End Class
