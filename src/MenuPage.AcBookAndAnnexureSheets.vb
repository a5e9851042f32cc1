' Validates single sheets of the return workbook and opens sheets in a grid for correction. Each
' sheet-checking handler runs the same steps in order. It confirms the chosen file by name, makes
' the Form24CErrors, XML and ZIP folders beside it, and checks the sheet with ChkValidExcelFile.
' It then reloads the shared dt from that sheet through SqlDataFunctions.LoadData, builds four
' parallel column lists, and passes them to a checker whose result sets a paired status link. The
' grid handlers reload one sheet into dt and pass it, with that sheet's row and column error
' fields, to GridData. Every handler reads OpenFileDialog1.FileName, which must already name the
' workbook, and overwrites the form-level fso1, dt and SQL.
Imports Scripting
Imports System.IO
Partial Public Class MenuPage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the AnnexureC3RITC sheet. If the check fails, LinkLabel15 is enabled and reads
    ''' "Remove Errors". If it passes, LinkLabel15 is disabled and turns green with "Success". In
    ''' both cases this link is disabled at the end.
    ''' </summary>
    Private Sub lnkAnnexureC3RITC_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAnnexureC3RITC.LinkClicked
        ' fso1 is a form-level field replaced on every click; this handler uses it only to test
        ' for the three output folders and create them.
        fso1 = New FileSystemObject

        ' Only the file name is compared, not its folder, and UCase makes the match
        ' case-insensitive. For example, "ReturnForm24C.xlsx" becomes "RETURNFORM24C.XLSX" and
        ' passes, while "Return.xls" fails both tests and exits here before any folder is created.
        If Not UCase(Path.GetFileName(OpenFileDialog1.FileName)) = "RETURNFORM24C.XLS" And Not UCase(Path.GetFileName(OpenFileDialog1.FileName)) = "RETURNFORM24C.XLSX" Then
            MsgBox("Sorry, Incorrect file selected", MsgBoxStyle.Critical, "File not correct")
            Exit Sub
        End If

        ' Output folders are made next to the workbook, so C:\Returns\ReturnForm24C.xlsx gives
        ' C:\Returns\Form24CErrors. They are created before the sheet check, so they exist even
        ' when the check below stops the handler. The error message further down points the user
        ' at this folder.
        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "Form24CErrors").Equals(False) Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "Form24CErrors")
        End If

        ' The success message further down points the user at this XML folder.
        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "XML").Equals(False) Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "XML")
        End If

        ' The ZIP folder is created in the same way as the other two, beside the workbook.
        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "ZIP").Equals(False) Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "ZIP")
        End If


        ' Called with the full path, the sheet name and 13, which equals the number of entries in
        ' each of the four lists below. On failure the handler returns before dt is touched, so dt
        ' keeps whatever sheet was loaded last.
        If Not ChkValidExcelFile(OpenFileDialog1.FileName, "AnnexureC3RITC", 13) Then
            lblerr.ForeColor = Drawing.Color.Red
            lblerr.Text = "Invalid Excel File.Please download Latest Excel Files from www.comtaxup.nic.in"
            lblerr.Visible = True
            Exit Sub
        End If

        ' dt is shared by every handler in this class. It is emptied and disposed before being
        ' replaced with the LoadData result, so afterwards it holds only this sheet's rows.
        dt.Clear()
        dt.Dispose()

        ' A bracketed name ending in "$" is how a worksheet is named as a table in a query against
        ' a workbook.
        SQL = "SELECT * FROM [AnnexureC3RITC$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "AnnexureC3RITC")

        ' The four lists are parallel: entry i of each describes column i of the sheet. Adding or
        ' moving a column needs one entry in every list at the same position. For example, index 6
        ' is Header "Number", DataLen "15", ColumnNames "Quantity used in execution of work" and
        ' TagNames "QtyUsed".
        Dim Header As New ArrayList
        Dim DataLen As New ArrayList
        Dim ColumnNames As New ArrayList
        Dim TagNames As New ArrayList

        ' Header holds a type key for each column ("TIN", "AYear", "TPeriod", "Month", "Quarter",
        ' "CommCode", "Number", "Char") for the checker to act on. The first five keys follow the
        ' same order in every handler in this file.
        Header.Add("TIN")
        Header.Add("AYear")
        Header.Add("TPeriod")
        Header.Add("Month")
        Header.Add("Quarter")
        Header.Add("CommCode")
        Header.Add("Number")
        Header.Add("Char")
        Header.Add("Number")
        Header.Add("Number")
        Header.Add("Number")
        Header.Add("Number")
        Header.Add("Number")

        ' Lengths are held as digit strings, one per column in Header order. Here TIN pairs with
        ' "11" and CommCode with "8", the same pairings used by the other handlers.
        DataLen.Add("11")
        DataLen.Add("9")
        DataLen.Add("1")
        DataLen.Add("2")
        DataLen.Add("1")
        DataLen.Add("8")
        DataLen.Add("15")
        DataLen.Add("8")
        DataLen.Add("15")
        DataLen.Add("15")
        DataLen.Add("15")
        DataLen.Add("15")
        DataLen.Add("15")

        ' ColumnNames holds the readable heading for each column, in the same order as TagNames
        ' below; both are handed to the checker with the rest.
        ColumnNames.Add("Dealer TIN")
        ColumnNames.Add("Assessment Year")
        ColumnNames.Add("Tax Period")
        ColumnNames.Add("Month")
        ColumnNames.Add("Quarter")
        ColumnNames.Add("Commodity Code")
        ColumnNames.Add("Quantity used in execution of work")
        ColumnNames.Add("Commodity Quantity Unit")
        ColumnNames.Add("Purchase value of quantity as in col. 3")
        ColumnNames.Add("Value of goods disposed off")
        ColumnNames.Add("Total[4+5]")
        ColumnNames.Add("Rate of tax payable under the Act")
        ColumnNames.Add("Amount of reverse input tax credit")

        ' Tag names belong to each sheet: the commodity column is "ComCode" here but
        ' "CommodityCode" in the purchase and AnnexureC2 handlers.
        TagNames.Add("DealerTin")
        TagNames.Add("AssYear")
        TagNames.Add("TaxPeriod")
        TagNames.Add("Month")
        TagNames.Add("Quarter")
        TagNames.Add("ComCode")
        TagNames.Add("QtyUsed")
        TagNames.Add("Unit")
        TagNames.Add("PurValue")
        TagNames.Add("ValueDisposed")
        TagNames.Add("Total")
        TagNames.Add("TaxRate")
        TagNames.Add("RevAmount")


        If dt.Rows.Count = 0 Then
            Me.LinkLabel15.Text = "No Data"
        End If


        ' CheckValues receives the loaded rows, the four lists, the same sheet name used in the
        ' query, and the workbook's folder. A False result leads to the error branch.
        If CheckValues(dt, Header, DataLen, ColumnNames, TagNames, "AnnexureC3RITC", Path.GetDirectoryName(OpenFileDialog1.FileName)) = False Then
            lblerr.Text = "Error Found.Please refer to error file at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "Form24CErrors"
            lblerr.ForeColor = Drawing.Color.Red
            lblerr.Visible = True
            ' Enabling the status link on failure gives the user a way to act on the errors. The
            ' LinkLabel6 handler at the end of this class shows what such a link does when
            ' clicked: it reopens the sheet in GridData.
            LinkLabel15.Enabled = True
            LinkLabel15.Text = "Remove Errors"
        Else
            lblerr.Text = "XML Files created at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "XML"
            lblerr.ForeColor = Drawing.Color.Green
            lblerr.Visible = True
            ' On success the status link is disabled and turned green, so it cannot open the grid.
            LinkLabel15.Enabled = False
            LinkLabel15.Text = "Success"
            LinkLabel15.ForeColor = Drawing.Color.Green

        End If
        ' The source link is disabled whatever the outcome, so this sheet cannot be checked again
        ' from it during this session unless other code re-enables it.
        lnkAnnexureC3RITC.Enabled = False
    End Sub

    ''' <summary>
    ''' Same steps as the AnnexureC3RITC handler, for the UnregisteredDealerPurchase_7b sheet with 9
    ''' columns. LinkLabel6 is the status link, and its click handler is the last method in this
    ''' class.
    ''' </summary>
    Private Sub lnkDtlPurUnReg_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDtlPurUnReg.LinkClicked
        fso1 = New FileSystemObject

        If Not UCase(Path.GetFileName(OpenFileDialog1.FileName)) = "RETURNFORM24C.XLS" And Not UCase(Path.GetFileName(OpenFileDialog1.FileName)) = "RETURNFORM24C.XLSX" Then
            MsgBox("Sorry, Incorrect file selected", MsgBoxStyle.Critical, "File not correct")
            Exit Sub
        End If

        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "Form24CErrors").Equals(False) Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "Form24CErrors")
        End If

        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "XML").Equals(False) Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "XML")
        End If

        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "ZIP").Equals(False) Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "ZIP")
        End If


        ' 9 matches the nine entries in each list below.
        If Not ChkValidExcelFile(OpenFileDialog1.FileName, "UnregisteredDealerPurchase_7b", 9) Then
            lblerr.ForeColor = Drawing.Color.Red
            lblerr.Text = "Invalid Excel File.Please download Latest Excel Files from www.comtaxup.nic.in"
            lblerr.Visible = True
            Exit Sub
        End If

        ' The shared dt is replaced in the same way, so the grid handlers always reread their
        ' sheet instead of relying on dt.
        dt.Clear()
        dt.Dispose()
        SQL = "SELECT * FROM [UnregisteredDealerPurchase_7b$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "UnregisteredDealerPurchase_7b")


        Dim Header As New ArrayList
        Dim DataLen As New ArrayList
        Dim ColumnNames As New ArrayList
        Dim TagNames As New ArrayList

        ' The first six entries repeat the key columns used in the AnnexureC3RITC handler. After
        ' them come three numeric columns, so index 6 traces to "Number", "15", "Turnover of
        ' Purchases" and "Turnover_Pur".
        Header.Add("TIN")
        Header.Add("AYear")
        Header.Add("TPeriod")
        Header.Add("Month")
        Header.Add("Quarter")
        Header.Add("CommCode")


        Header.Add("Number")
        Header.Add("Number")
        Header.Add("Number")

        DataLen.Add("11")
        DataLen.Add("9")
        DataLen.Add("1")
        DataLen.Add("2")
        DataLen.Add("1")
        DataLen.Add("8")

        DataLen.Add("15")
        DataLen.Add("15")
        DataLen.Add("15")

        ColumnNames.Add("Dealer TIN")
        ColumnNames.Add("Assessment Year")
        ColumnNames.Add("Tax Period")
        ColumnNames.Add("Month")
        ColumnNames.Add("Quarter")
        ColumnNames.Add("Commodity Code")


        ColumnNames.Add("Turnover of Purchases")
        ColumnNames.Add("Rate of Tax")
        ColumnNames.Add("Amount of Tax")

        TagNames.Add("DealerTin")
        TagNames.Add("AssYear")
        TagNames.Add("TaxPeriod")
        TagNames.Add("Month")
        TagNames.Add("Quarter")
        ' The tag here is "CommodityCode", unlike "ComCode" in the AnnexureC3RITC handler.
        TagNames.Add("CommodityCode")


        TagNames.Add("Turnover_Pur")
        TagNames.Add("TaxRate")
        TagNames.Add("TaxAmount")


        If dt.Rows.Count = 0 Then
            Me.LinkLabel6.Text = "No Data"
        End If


        ' Same checker and argument order as the AnnexureC3RITC handler, with this sheet's name.
        If CheckValues(dt, Header, DataLen, ColumnNames, TagNames, "UnregisteredDealerPurchase_7b", Path.GetDirectoryName(OpenFileDialog1.FileName)) = False Then
            lblerr.Text = "Error Found.Please refer to error file at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "Form24CErrors"
            lblerr.ForeColor = Drawing.Color.Red
            lblerr.Visible = True
            ' LinkLabel6 is both this sheet's status link and the link whose handler below reloads
            ' UnregisteredDealerPurchase_7b into GridData with RowErrUnregDetPur and
            ' ColErrUnregDetPur. Renaming or rewiring it affects both roles.
            LinkLabel6.Enabled = True
            LinkLabel6.Text = "Remove Errors"
        Else
            lblerr.Text = "XML Files created at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "XML"
            lblerr.ForeColor = Drawing.Color.Green
            lblerr.Visible = True
            LinkLabel6.Enabled = False
            LinkLabel6.Text = "Success"
            LinkLabel6.ForeColor = Drawing.Color.Green

        End If
        lnkDtlPurUnReg.Enabled = False
    End Sub

    ''' <summary>
    ''' Checks the TaxableTurnover_AcBook sheet with ChkTaxableTurnover_AcBook instead of
    ''' CheckValues, passing the same kinds of arguments. LinkLabel7 is the status link.
    ''' </summary>
    Private Sub lnkTaxAcBook_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTaxAcBook.LinkClicked
        fso1 = New FileSystemObject

        If Not UCase(Path.GetFileName(OpenFileDialog1.FileName)) = "RETURNFORM24C.XLS" And Not UCase(Path.GetFileName(OpenFileDialog1.FileName)) = "RETURNFORM24C.XLSX" Then
            MsgBox("Sorry, Incorrect file selected", MsgBoxStyle.Critical, "File not correct")
            Exit Sub
        End If

        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "Form24CErrors").Equals(False) Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "Form24CErrors")
        End If

        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "XML").Equals(False) Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "XML")
        End If

        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "ZIP").Equals(False) Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "ZIP")
        End If

        ' The number passed here is 2, while each list below holds 21 entries.
        If Not ChkValidExcelFile(OpenFileDialog1.FileName, "TaxableTurnover_AcBook", 2) Then
            lblerr.ForeColor = Drawing.Color.Red
            lblerr.Text = "Invalid Excel File.Please download Latest Excel Files from www.comtaxup.nic.in"
            lblerr.Visible = True
            Exit Sub
        End If

        dt.Clear()
        dt.Dispose()

        SQL = "SELECT * FROM [TaxableTurnover_AcBook$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "TaxableTurnover_AcBook")

        ' Each of the four lists holds 21 entries: five key columns, the total received, one empty
        ' slot, and fourteen numeric columns.
        Dim Header As New ArrayList
        Dim DataLen As New ArrayList
        Dim ColumnNames As New ArrayList
        Dim TagNames As New ArrayList

        Header.Add("TIN")
        Header.Add("AYear")
        Header.Add("TPeriod")
        Header.Add("Month")
        Header.Add("Quarter")
        ' The sixth column, the total amount received, uses the plain "Number" key with length
        ' "15" rather than a commodity key.
        Header.Add("Number")
        ' The seventh entry is empty in all four lists, with length "0". It takes up that column
        ' position so that the fourteen numeric entries after it stay aligned with their sheet
        ' columns.
        Header.Add("")

        Header.Add("Number")
        Header.Add("Number")
        Header.Add("Number")
        Header.Add("Number")
        Header.Add("Number")
        Header.Add("Number")
        Header.Add("Number")
        Header.Add("Number")
        Header.Add("Number")
        Header.Add("Number")
        Header.Add("Number")
        Header.Add("Number")
        Header.Add("Number")
        Header.Add("Number")


        DataLen.Add("11")
        DataLen.Add("9")
        DataLen.Add("1")
        DataLen.Add("2")
        DataLen.Add("1")
        DataLen.Add("15")
        ' The "0" belongs to the empty seventh entry; the entries after it resume at "15".
        DataLen.Add("0")

        DataLen.Add("15")
        DataLen.Add("15")
        DataLen.Add("15")
        DataLen.Add("15")
        DataLen.Add("15")
        DataLen.Add("15")
        DataLen.Add("15")
        DataLen.Add("15")
        DataLen.Add("15")
        DataLen.Add("15")
        DataLen.Add("15")
        DataLen.Add("15")
        DataLen.Add("15")
        DataLen.Add("15")


        ' Headings quote the form's wording, including the i to x item numbers, so they can be
        ' longer than the tag names they pair with.
        ColumnNames.Add("Dealer TIN")
        ColumnNames.Add("Assessment Year")
        ColumnNames.Add("Tax Period")
        ColumnNames.Add("Month")
        ColumnNames.Add("Quarter")
        ColumnNames.Add("Total amount received or receivable")
        ColumnNames.Add("")

        ColumnNames.Add("i.All amounts representing the value of goods consumed in execution of the works contract;in which property in goods is not transferred to the contractee")
        ColumnNames.Add("ii.All amounts representing the value of exempt goods and the profit thereon")
        ColumnNames.Add("iii.All amounts representing the rent paid or payable in respect of machinery and other equipments taken on hire for use in the execution of works contract")
        ColumnNames.Add("iv.All amounts representing the value of service and labour and the profit thereon")
        ColumnNames.Add("v.All amounts representing the value of goods in which property has been transferred as a result of sale in the course of inter-state trade or commerce;")
        ColumnNames.Add("vi.All amounts representing the value of goods in which property has been transferred as a result of sale in the course of export of goods out of the territory of India")
        ColumnNames.Add("vii.All amounts representing the value of goods in which property has been transferred as a result of a sale outside the state;")
        ColumnNames.Add("viii.All amounts representing the value of non-vat goods which have been purchased from withinthe state in the circumstances in which the dealer himself is liable to pay the tax on purchases")
        ColumnNames.Add("xi.All amounts representing value of non vat goods where such goods have been purchased from a registered dealer.")
        ColumnNames.Add("x.The amount representing the cost of establishment and other similar expenses of the contractor to the extent it is relatable to supply of labour and services, and the profit thereon.")
        ' These four headings describe totals built from other columns: items i to x, 1 minus 3,
        ' and 4 minus 5. Their tags are Total, TaxTurnover, Pay_SubContactur and NetTaxTurnover.
        ColumnNames.Add("3.Total (i to x of 2)")
        ColumnNames.Add("4.Taxable turnover under UPVAT Act, 2008 (1-3)")
        ColumnNames.Add("5.Payments made to registered sub-contractors")
        ColumnNames.Add("6.Net taxable turnover under UPVAT Act, 2008 (4-5)")


        TagNames.Add("DealerTin")
        TagNames.Add("AssYear")
        TagNames.Add("TaxPeriod")
        TagNames.Add("Month")
        TagNames.Add("Quarter")
        TagNames.Add("Tot_Amount_received")
        TagNames.Add("")

        TagNames.Add("Amount_rep_exe_WorkContract")
        TagNames.Add("Amount_rep_exp_GoodnProfit")
        TagNames.Add("Amount_rep_RentPaid")
        TagNames.Add("Amount_rep_Labor")
        TagNames.Add("Amount_rep_InterStateTrade")
        TagNames.Add("Amount_rep_OutIndia")
        TagNames.Add("Amount_rep_OutState")
        TagNames.Add("Amount_rep_Nonvat_InState")
        TagNames.Add("Amount_rep_Nonvat_RegDlr")
        TagNames.Add("Amount_rep_EstbCost")
        TagNames.Add("Total")
        TagNames.Add("TaxTurnover")
        TagNames.Add("Pay_SubContactur")
        TagNames.Add("NetTaxTurnover")


        If dt.Rows.Count = 0 Then
            Me.LinkLabel7.Text = "No Data"
        End If


        ' Same branching as the CheckValues handlers; only the checker differs, so its False
        ' result drives the error message and LinkLabel7.
        If ChkTaxableTurnover_AcBook(dt, Header, DataLen, ColumnNames, TagNames, "TaxableTurnover_AcBook", Path.GetDirectoryName(OpenFileDialog1.FileName)) = False Then
            lblerr.Text = "Error Found.Please refer to error file at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "Form24CErrors"
            lblerr.ForeColor = Drawing.Color.Red
            lblerr.Visible = True
            LinkLabel7.Enabled = True
            LinkLabel7.Text = "Remove Errors"
        Else
            lblerr.Text = "XML Files created at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "XML"
            lblerr.ForeColor = Drawing.Color.Green
            lblerr.Visible = True
            LinkLabel7.Enabled = False
            LinkLabel7.Text = "Success"
            LinkLabel7.ForeColor = Drawing.Color.Green
        End If
        lnkTaxAcBook.Enabled = False
    End Sub

    ''' <summary>
    ''' Checks the AnnexureC2 sheet with CheckValues, using 21 columns. LinkLabel13 is the status
    ''' link.
    ''' </summary>
    Private Sub lnkAnnexureC2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAnnexureC2.LinkClicked
        fso1 = New FileSystemObject

        If Not UCase(Path.GetFileName(OpenFileDialog1.FileName)) = "RETURNFORM24C.XLS" And Not UCase(Path.GetFileName(OpenFileDialog1.FileName)) = "RETURNFORM24C.XLSX" Then
            MsgBox("Sorry, Incorrect file selected", MsgBoxStyle.Critical, "File not correct")
            Exit Sub
        End If

        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "Form24CErrors").Equals(False) Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "Form24CErrors")
        End If

        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "XML").Equals(False) Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "XML")
        End If

        If fso1.FolderExists(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "ZIP").Equals(False) Then
            fso1.CreateFolder(Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "ZIP")
        End If

        ' 21 matches the number of entries in each list below.
        If Not ChkValidExcelFile(OpenFileDialog1.FileName, "AnnexureC2", 21) Then
            lblerr.ForeColor = Drawing.Color.Red
            lblerr.Text = "Invalid Excel File.Please download Latest Excel Files from www.comtaxup.nic.in"
            lblerr.Visible = True
            Exit Sub
        End If

        dt.Clear()
        dt.Dispose()

        SQL = "SELECT * FROM [AnnexureC2$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "AnnexureC2")

        Dim Header As New ArrayList
        Dim DataLen As New ArrayList
        Dim ColumnNames As New ArrayList
        Dim TagNames As New ArrayList

        ' Three "Char" columns follow the contract number (indices 6 to 8), paired with lengths
        ' "50", "100" and "50" for contractee name, address and nature of contract.
        Header.Add("TIN")
        Header.Add("AYear")
        Header.Add("TPeriod")
        Header.Add("Month")
        Header.Add("Quarter")
        ' The contract number is keyed "Number" and given length "20", wider than the "15" used
        ' for amounts.
        Header.Add("Number")
        Header.Add("Char")
        Header.Add("Char")
        Header.Add("Char")


        Header.Add("Number")
        Header.Add("Number")
        Header.Add("Number")
        Header.Add("Number")
        Header.Add("Number")
        Header.Add("Number")

        ' Index 15 is the composition money amount. Index 16 is the only CommCode column, paired
        ' with length "8" like the commodity columns in the other handlers.
        Header.Add("Number")
        Header.Add("CommCode")
        Header.Add("Number")
        Header.Add("Number")
        Header.Add("Number")
        Header.Add("Number")

        DataLen.Add("11")
        DataLen.Add("9")
        DataLen.Add("1")
        DataLen.Add("2")
        DataLen.Add("1")
        DataLen.Add("20")
        DataLen.Add("50")
        DataLen.Add("100")
        DataLen.Add("50")
        DataLen.Add("15")
        DataLen.Add("15")
        DataLen.Add("15")
        DataLen.Add("15")
        DataLen.Add("15")
        DataLen.Add("15")

        DataLen.Add("15")
        DataLen.Add("8")
        DataLen.Add("15")
        DataLen.Add("15")
        DataLen.Add("15")
        DataLen.Add("15")

        ' The first heading is "DealerTin" here, while the other handlers use "Dealer TIN".
        ColumnNames.Add("DealerTin")
        ColumnNames.Add("Assessment Year")
        ColumnNames.Add("Tax Period")
        ColumnNames.Add("Month")
        ColumnNames.Add("Quarter")
        ColumnNames.Add("Contract No.")
        ColumnNames.Add("Contractee Name")
        ColumnNames.Add("Contractee Address")
        ColumnNames.Add("Nature of Contract")
        ColumnNames.Add("Gross Amount received")
        ColumnNames.Add("Amount paid to Registered Sub-Contractor")

        ColumnNames.Add("Deductions Admissible Earth Work")
        ColumnNames.Add("Deductions Admissible Material Supplied")
        ColumnNames.Add("Deductions Admissible Other Deductions")
        ColumnNames.Add("Net Compoundable Amount [5-(6+7+8+9)]")
        ColumnNames.Add("Amount of Composition Money")
        ColumnNames.Add("Commodity Code(Tax payable over composition money)")
        ColumnNames.Add("Turnover(Tax payable over composition money)")
        ColumnNames.Add("Rate of Tax(Tax payable over composition money)")
        ColumnNames.Add("Amount of Tax(Tax payable over composition money)")
        ' Heading numbers such as (11+15) count from the form's own numbering, not from list
        ' indices.
        ColumnNames.Add("Total Compounding Amount (11+15)")

        TagNames.Add("DealerTin")
        TagNames.Add("AssYear")
        TagNames.Add("TaxPeriod")
        TagNames.Add("Month")
        TagNames.Add("Quarter")
        TagNames.Add("ContractNo")
        TagNames.Add("ContracteeName")
        TagNames.Add("ContracteeAddress")
        TagNames.Add("ContractNature")
        TagNames.Add("GrossAmount")
        TagNames.Add("AmountSubContractor")

        TagNames.Add("DeductEarthWork")
        TagNames.Add("DeductMaterial")
        TagNames.Add("DeductOther")
        TagNames.Add("Net_Comp_Amount")
        TagNames.Add("Amount_Comp_Money")
        TagNames.Add("CommodityCode")
        TagNames.Add("Turnover")
        TagNames.Add("TaxRate")
        TagNames.Add("TaxAmount")
        TagNames.Add("Tot_Comp_Amount")

        ' LinkLabel13 is the status link for this sheet in both branches below.
        If dt.Rows.Count = 0 Then
            Me.LinkLabel13.Text = "No Data"
        End If


        If CheckValues(dt, Header, DataLen, ColumnNames, TagNames, "AnnexureC2", Path.GetDirectoryName(OpenFileDialog1.FileName)) = False Then
            lblerr.Text = "Error Found.Please refer to error file at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "Form24CErrors"
            lblerr.ForeColor = Drawing.Color.Red
            lblerr.Visible = True
            LinkLabel13.Enabled = True
            LinkLabel13.Text = "Remove Errors"
        Else
            lblerr.Text = "XML Files created at " & Path.GetDirectoryName(OpenFileDialog1.FileName) & "\" & "XML"
            lblerr.ForeColor = Drawing.Color.Green
            lblerr.Visible = True
            LinkLabel13.Enabled = False
            LinkLabel13.Text = "Success"
            LinkLabel13.ForeColor = Drawing.Color.Green
        End If
        lnkAnnexureC2.Enabled = False
    End Sub

    ''' <summary>
    ''' Each grid handler follows the same steps. It reloads one sheet from the selected workbook
    ''' into the shared dt, hides its own link, shows GridData, and passes the table, the sheet name
    ''' and that sheet's form-level row and column error fields.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        dt.Clear()
        dt.Dispose()
        SQL = "SELECT * FROM [ComputationOfTax$]"
        ' This handler passes "ComputationOfTax" as LoadData's third argument, while the other
        ' grid handlers pass "Data".
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "ComputationOfTax")
        LinkLabel3.Visible = False
        GridData.Show()
        ' Show comes before LoadDatagrid, so the grid form is already open when the table and
        ' error fields reach it.
        GridData.LoadDatagrid(dt, "ComputationOfTax", RowErrCompTax, ColErrCompTax)
    End Sub

    ''' <summary>
    ''' Opens AnnexureC1 with RowErrAnnexureC1 and ColErrAnnexureC1.
    ''' </summary>
    Private Sub LinkLabel12_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel12.LinkClicked
        dt.Clear()
        dt.Dispose()
        SQL = "SELECT * FROM [AnnexureC1$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "Data")
        LinkLabel12.Visible = False
        GridData.Show()
        GridData.LoadDatagrid(dt, "AnnexureC1", RowErrAnnexureC1, ColErrAnnexureC1)
    End Sub

    ''' <summary>
    ''' Opens Main_Form with RowErrReturnMain and ColErrReturnMain.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        dt.Clear()
        dt.Dispose()
        SQL = "SELECT * FROM [Main_Form$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "Data")
        LinkLabel4.Visible = False
        GridData.Show()
        GridData.LoadDatagrid(dt, "Main_Form", RowErrReturnMain, ColErrReturnMain)
    End Sub

    ''' <summary>
    ''' Opens DetailOfPurchase_7a with RowErrDetPur and ColErrDetPur.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        dt.Clear()
        dt.Dispose()
        SQL = "SELECT * FROM [DetailOfPurchase_7a$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "Data")
        LinkLabel5.Visible = False
        GridData.Show()
        GridData.LoadDatagrid(dt, "DetailOfPurchase_7a", RowErrDetPur, ColErrDetPur)
    End Sub

    ''' <summary>
    ''' This is the click path for the "Remove Errors" state set by lnkDtlPurUnReg_LinkClicked. It
    ''' reads the sheet again from OpenFileDialog1.FileName rather than using dt, which another
    ''' handler may have replaced since the check ran.
    ''' </summary>
    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        dt.Clear()
        dt.Dispose()

        SQL = "SELECT * FROM [UnregisteredDealerPurchase_7b$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "Data")
        LinkLabel6.Visible = False
        GridData.Show()
        GridData.LoadDatagrid(dt, "UnregisteredDealerPurchase_7b", RowErrUnregDetPur, ColErrUnregDetPur)
    End Sub

End Class
