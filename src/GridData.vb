' Shows one worksheet's rows in an editable grid, checks them against a per-sheet rule set, and
' paints the cells reported as wrong. A caller fills the grid first through LoadDatagrid, which
' also stores the sheet name in lblSheetname. The check button later reads that label back to
' choose the rule set. The button copies whatever the grid now holds into a fresh DataTable, makes
' sure the output folders exist under DIRName, and hands the copy to ValidateData. ValidateData
' builds the descriptor lists for the matching sheet, empties that sheet's error lists, runs its
' check routine, sets the status label from the Boolean result, and rebinds the grid with
' highlights through LoadDatagridFromSamePage.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports Scripting

''' <summary>
''' DIRName, fso1 and the RowErr…/ColErr… list pairs live outside any single call. Each sheet has
''' its own pair of error lists, which its branch in ValidateData empties and then reads. DIRName
''' supplies the root folder for every path built here.
''' </summary>
Public Class GridData

    ''' <summary>
    ''' First display of a sheet. ErrRow and ErrCol are parallel lists: entry i of ErrRow is a grid
    ''' row index, and entry i of ErrCol identifies the faulty column in that row. ErrCol must
    ''' therefore hold at least as many entries as ErrRow.
    ''' </summary>
    Public Sub LoadDatagrid(ByVal dt As DataTable, ByVal SheetName As String, ByVal ErrRow As ArrayList, ByVal ErrCol As ArrayList)
        DataGridView1.DataSource = dt
        ' The incoming table must have a column with this name, because removing a column the grid
        ' does not hold throws. The removal happens before the colouring loop, so indices in
        ' ErrCol and the bound of j count grid columns after it is gone: a 16-column table shows
        ' 15 grid columns, indexed 0 to 14.
        DataGridView1.Columns.Remove("NICSIO123")
        ' The trimmed name kept here is what BtnChkData_Click reads back to pick a Case in
        ' ValidateData. The text must therefore equal one of the Case labels exactly.
        lblSheetname.Text = Trim(SheetName)

        ' An empty ErrRow paints nothing, and every cell keeps its default colour.
        If ErrRow.Count > 0 Then
            ' Each listed row is first washed blue across all columns, then its one reported cell
            ' is turned red; setting red last lets it win on that cell. Example: ErrRow {2, 5}
            ' with ErrCol {3, 0} paints rows 2 and 5 blue, then cell (column 3, row 2) and cell
            ' (column 0, row 5) red.
            For i As Integer = 0 To ErrRow.Count - 1
                For j As Integer = 0 To DataGridView1.Columns.Count - 1
                    ' The grid indexer takes the column first and the row second. ArrayList.Item
                    ' returns Object, so this call is bound at run time, and a row number beyond
                    ' the grid's rows throws here.
                    DataGridView1(j, ErrRow.Item(i)).Style.BackColor = Color.CornflowerBlue
                Next
                ' When the same row appears twice, the second pass repaints the whole row blue.
                ' Only the cell from the later entry then stays red.
                DataGridView1.Item(ErrCol.Item(i), ErrRow.Item(i)).Style.BackColor = Color.Red
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same highlight pass as LoadDatagrid, used after a check run on this form. It neither removes
    ''' NICSIO123 nor sets lblSheetname: it receives the copy BtnChkData_Click built from the grid's
    ''' displayed columns, which no longer has that column, and the label already holds the name.
    ''' </summary>
    Public Sub LoadDatagridFromSamePage(ByVal dt As DataTable, ByVal ErrRow As ArrayList, ByVal ErrCol As ArrayList)
        ' Rebinding to the checked copy keeps on screen any edits the user made before pressing
        ' the button, now with the new error colouring.
        DataGridView1.DataSource = dt

        ' The parallel-list rule from LoadDatagrid holds here too: each ErrRow entry needs a
        ' matching ErrCol entry at the same index.
        If ErrRow.Count > 0 Then
            For i As Integer = 0 To ErrRow.Count - 1
                For j As Integer = 0 To DataGridView1.Columns.Count - 1
                    DataGridView1(j, ErrRow.Item(i)).Style.BackColor = Color.CornflowerBlue
                Next
                DataGridView1.Item(ErrCol.Item(i), ErrRow.Item(i)).Style.BackColor = Color.Red
            Next
        End If
    End Sub

    ''' <summary>
    ''' Validates the grid as the user left it, not the table first passed to LoadDatagrid.
    ''' </summary>
    Private Sub BtnChkData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnChkData.Click

        Dim dtab As DataTable
        Dim drow As DataRow
        ' The copy starts empty and is rebuilt column by column from the grid, so cells the user
        ' edited are what get checked.
        dtab = New DataTable

        ' Each table column takes the grid column's DataPropertyName, the source-table column it
        ' was bound to, in grid order. Columns.Add with only a name creates String columns, so
        ' values are held as text once copied.
        For i As Integer = 0 To DataGridView1.Columns.Count - 1
            dtab.Columns.Add(DataGridView1.Columns(i).DataPropertyName)
        Next

        'loop for every row in DATAGRID to add into datatable
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            ' Cells are copied by position: grid column j lands in table column j, matching the
            ' order in which the columns were just added.
            drow = dtab.NewRow
            For j As Integer = 0 To DataGridView1.Columns.Count - 1
                drow(j) = DataGridView1.Rows(i).Cells(j).Value
            Next
            dtab.Rows.Add(drow)
        Next
        ' A new Scripting FileSystemObject is assigned to the shared fso1 on every click.
        fso1 = New FileSystemObjectClass

        ' Each folder is created only when missing, because CreateFolder raises an error for a
        ' folder that already exists. It also fails unless DIRName itself exists.
        If fso1.FolderExists(DIRName + "\Form24CErrors") = False Then
            fso1.CreateFolder(DIRName + "\Form24CErrors")
        End If

        If fso1.FolderExists(DIRName + "\XML") = False Then
            fso1.CreateFolder(DIRName + "\XML")
        End If

        ' ZIP is made alongside the other two; the status messages below name only the
        ' Form24CErrors and XML folders.
        If fso1.FolderExists(DIRName + "\ZIP") = False Then
            fso1.CreateFolder(DIRName + "\ZIP")
        End If

        ' The folders exist before the check runs, so the check routine and the status text can
        ' refer to them. The sheet name is the one LoadDatagrid stored in the label.
        ValidateData(Trim(lblSheetname.Text), dtab)

    End Sub

    ''' <summary>
    ''' Public, so it can also be called directly with any sheet name and table. A name matching no
    ''' Case falls through the Select without any effect, leaving lblErr and the grid unchanged.
    ''' Every branch follows one pattern: build parallel descriptor lists, empty that sheet's error
    ''' lists, call the check routine, then report and redisplay. Locals declared inside a Case are
    ''' scoped to that Case, so branches reuse the same names freely.
    ''' </summary>
    Public Sub ValidateData(ByVal SheetName As String, ByVal dtab As DataTable)
        Select Case SheetName

            ' This branch names its lists differently from the others. col holds type tags, val
            ' numeric strings, aFormat1 headings and aFormat2 field names, and they reach
            ' ChkMainForm in that order. That is the same positional order the other branches use
            ' with their own names.
            Case "Main_Form"
                Dim aFormat1, aFormat2 As ArrayList
                Dim col As New ArrayList
                Dim val As New ArrayList

                ' All four lists here are built in the same order with fifteen entries each.
                ' Adding, removing or moving a column means editing every list at the same
                ' position. The five leading tags, TIN through Quarter, open the tag list of every
                ' branch.
                col.Add("TIN")
                col.Add("AYear")
                col.Add("TPeriod")
                col.Add("Month")
                col.Add("Quarter")
                col.Add("Number")
                col.Add("Number")
                ' The blank tag at the eighth position is matched by "0" in val and by empty
                ' strings in both name lists. This keeps that slot aligned across all four lists.
                col.Add("")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")

                ' The numbers are passed as strings. The first five, 11, 9, 1, 2 and 1, recur
                ' unchanged at the head of every branch alongside the same five tags.
                val.Add("11")
                val.Add("9")
                val.Add("1")
                val.Add("2")
                val.Add("1")
                val.Add("15")
                val.Add("15")
                val.Add("0")
                val.Add("15")
                val.Add("15")
                val.Add("15")
                val.Add("15")
                val.Add("15")
                val.Add("15")
                val.Add("15")

                aFormat1 = New ArrayList

                ' Bracketed arithmetic such as [8+9(c)] or (iii-iv) is heading text only; nothing
                ' in this form computes it.
                aFormat1.Add("Dealer TIN")
                aFormat1.Add("Assessment Year")
                aFormat1.Add("Tax Period")
                aFormat1.Add("Month")
                aFormat1.Add("Quarter")
                aFormat1.Add("Composition money in respect of Contracts")
                aFormat1.Add("Total Tax Payable [8+9(c)]")
                aFormat1.Add("")
                aFormat1.Add("ITC brought forward from previous tax period")
                aFormat1.Add("ITC earned during the tax period")
                aFormat1.Add("Total(i+ii)")
                aFormat1.Add("ITC adjusted against tax payable for tax period")
                aFormat1.Add("Balance ITC carried forward to next tax period(iii-iv)")
                aFormat1.Add("Net Tax Payable[10-11(iv)]")
                aFormat1.Add("Net ITC admissible [A(9)-B(7)]")

                aFormat2 = New ArrayList

                ' Field names line up with the headings above, entry for entry.
                aFormat2.Add("DealerTin")
                aFormat2.Add("AssYear")
                aFormat2.Add("TaxPeriod")
                aFormat2.Add("Month")
                aFormat2.Add("Quarter")
                aFormat2.Add("Comp_money")
                aFormat2.Add("tot_tax_Payable")
                aFormat2.Add("")
                aFormat2.Add("itc_fwd_prev_taxperiod")
                aFormat2.Add("itc_earned_in_taxperiod")
                aFormat2.Add("itc_prev_plus_earn")
                aFormat2.Add("itc_adjusted")
                aFormat2.Add("itc_balance")
                aFormat2.Add("net_Tax_payable")
                aFormat2.Add("Net_itc_admissible")

                ' Emptied before the check so that the highlight pass paints only errors from this
                ' run, not cells left over from an earlier click.
                RowErrReturnMain.Clear()
                ColErrReturnMain.Clear()

                ' False means the check reported problems. Both outcomes rebind the grid with the
                ' same error lists; only the label text and colour differ.
                If ChkMainForm(dtab, col, val, aFormat1, aFormat2, SheetName, DIRName.ToString) = False Then
                    ' The message carries the full DIRName path so the user can locate the error
                    ' folder.
                    lblErr.Text = "Error Found.Please refer to error file at " + DIRName.ToString + "\Form24CErrors"
                    lblErr.ForeColor = Color.Red
                    lblErr.Visible = True
                    LoadDatagridFromSamePage(dtab, RowErrReturnMain, ColErrReturnMain)
                Else

                    ' On a True result the label turns green and points at the XML folder under
                    ' the same root.
                    lblErr.Text = "XML Files created at " + DIRName.ToString + "\XML"
                    lblErr.ForeColor = Color.Green
                    lblErr.Visible = True
                    LoadDatagridFromSamePage(dtab, RowErrReturnMain, ColErrReturnMain)
                End If

            Case "DetailOfPurchase_7a"

                Dim aHead1 As ArrayList
                ' Declared as AFormat1 and AFormat2 but used below as aFormat1 and aFormat2.
                ' Visual Basic names ignore case, so both spellings are one variable. Here
                ' aFormat1 holds the numeric strings, aHead1 the headings and aFormat2 the field
                ' names.
                Dim AFormat1, AFormat2, col As ArrayList


                aFormat1 = New ArrayList
                aHead1 = New ArrayList
                aFormat2 = New ArrayList
                col = New ArrayList

                ' Eleven entries in each of the four lists. CommCode at the sixth position is the
                ' tag every branch uses for its commodity-code column, always paired with "8".
                col.Add("TIN")
                col.Add("AYear")
                col.Add("TPeriod")
                col.Add("Month")
                col.Add("Quarter")
                col.Add("CommCode")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")

                ' The numeric strings follow the tag list position for position: "8" for CommCode
                ' and "15" for each Number column.
                aFormat1.Add("11")
                aFormat1.Add("9")
                aFormat1.Add("1")
                aFormat1.Add("2")
                aFormat1.Add("1")
                aFormat1.Add("8")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")


                ' The last five headings split purchase amounts by source, and each is tagged
                ' Number in col.
                aHead1.Add("Dealer TIN")
                aHead1.Add("Assessment Year")
                aHead1.Add("Tax Period")
                aHead1.Add("Month")
                aHead1.Add("Quarter")
                aHead1.Add("Commodity Code")
                aHead1.Add("Purchase amount in UP Registered Dealer")
                aHead1.Add("Purchase amount in UP NonRegistered Dealer")
                aHead1.Add("Purchase amount Outside UP Value")
                aHead1.Add("Purchase amount Outside UP Freight and Expenses")
                aHead1.Add("Purchase amount Outside UP Total")

                ' The field names use lowercase underscore style here, unlike the CamelCase names
                ' in several later branches. Each branch's names are independent of the others.
                aFormat2.Add("DealerTin")
                aFormat2.Add("AssYear")
                aFormat2.Add("TaxPeriod")
                aFormat2.Add("Month")
                aFormat2.Add("Quarter")
                aFormat2.Add("commodity_code")
                aFormat2.Add("pur_regdlr_up")
                aFormat2.Add("pur_nonregdlr_up")
                aFormat2.Add("pur_outup_value")
                aFormat2.Add("pur_outup_fne")
                aFormat2.Add("pur_outup_total")

                ' This sheet has its own pair of lists, so checking it leaves other sheets'
                ' recorded errors untouched.
                RowErrDetPur.Clear()
                ColErrDetPur.Clear()

                ' From here on, every branch except TaxableTurnover_AcBook goes through
                ' CheckGridValues. The arguments are the table, tags, numeric strings, headings,
                ' field names, sheet name and root folder, in that order.
                If CheckGridValues(dtab, col, aFormat1, aHead1, aFormat2, SheetName, DIRName.ToString) = False Then
                    lblErr.Text = "Error Found.Please refer to error file at " + DIRName.ToString + "\Form24CErrors"
                    lblErr.ForeColor = Color.Red
                    lblErr.Visible = True
                    ' The red label and the highlighted grid appear together, so the user sees the
                    ' error cells beside the message.
                    LoadDatagridFromSamePage(dtab, RowErrDetPur, ColErrDetPur)
                Else

                    lblErr.Text = "XML Files created at " + DIRName.ToString + "\XML"
                    lblErr.ForeColor = Color.Green
                    lblErr.Visible = True
                    LoadDatagridFromSamePage(dtab, RowErrDetPur, ColErrDetPur)
                End If


            Case "UnregisteredDealerPurchase_7b"
                ' Only col, aHead1, AFormat1 and AFormat2 are created here. The aFormat1 and
                ' aFormat2 spellings further down reach those same objects because names ignore
                ' case.
                Dim aHead1 As ArrayList
                Dim AFormat1, AFormat2, col As ArrayList

                aHead1 = New ArrayList
                AFormat1 = New ArrayList
                AFormat2 = New ArrayList

                col = New ArrayList
                ' Nine entries per list; the three trailing Number columns are turnover, rate and
                ' amount.
                col.Add("TIN")
                col.Add("AYear")
                col.Add("TPeriod")
                col.Add("Month")
                col.Add("Quarter")
                col.Add("CommCode")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")

                aFormat1.Add("11")
                aFormat1.Add("9")
                aFormat1.Add("1")
                aFormat1.Add("2")
                aFormat1.Add("1")
                aFormat1.Add("8")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")

                aHead1.Add("Dealer TIN")
                aHead1.Add("Assessment Year")
                aHead1.Add("Tax Period")
                aHead1.Add("Month")
                aHead1.Add("Quarter")
                aHead1.Add("Commodity Code")
                aHead1.Add("Turnover of Purchases")
                ' Rate of Tax carries the same Number tag and "15" as the money columns, so it is
                ' described exactly like them.
                aHead1.Add("Rate of Tax")
                aHead1.Add("Amount of Tax")


                aFormat2.Add("DealerTin")
                aFormat2.Add("AssYear")
                aFormat2.Add("TaxPeriod")
                aFormat2.Add("Month")
                aFormat2.Add("Quarter")
                aFormat2.Add("CommodityCode")
                aFormat2.Add("Turnover_Pur")
                aFormat2.Add("TaxRate")
                aFormat2.Add("TaxAmount")

                ' Emptied before the run, as in every branch, so only this run's errors are
                ' highlighted.
                RowErrUnregDetPur.Clear()
                ColErrUnregDetPur.Clear()

                If CheckGridValues(dtab, col, aFormat1, aHead1, aFormat2, SheetName, DIRName.ToString) = False Then
                    lblErr.Text = "Error Found.Please refer to error file at " + DIRName.ToString + "\Form24CErrors"
                    lblErr.ForeColor = Color.Red
                    lblErr.Visible = True
                    ' Both branches of the If end with the same redisplay call; only the message
                    ' differs.
                    LoadDatagridFromSamePage(dtab, RowErrUnregDetPur, ColErrUnregDetPur)

                Else

                    lblErr.Text = "XML Files created at " + DIRName.ToString + "\XML"
                    lblErr.ForeColor = Color.Green
                    lblErr.Visible = True
                    LoadDatagridFromSamePage(dtab, RowErrUnregDetPur, ColErrUnregDetPur)

                End If

            ' The only branch routed to ChkTaxableTurnover_AcBook. It uses a four-list layout in
            ' which aFormat1 holds the numeric strings, aFormat2 the headings and aFormat3 the
            ' field names.
            Case "TaxableTurnover_AcBook"
                Dim aFormat1, aFormat2, aFormat3, col As ArrayList

                aFormat1 = New ArrayList
                aFormat2 = New ArrayList
                aFormat3 = New ArrayList
                col = New ArrayList

                ' Twenty-one entries in each list, the longest layouts in this form together with
                ' AnnexureC2.
                col.Add("TIN")
                col.Add("AYear")
                col.Add("TPeriod")
                col.Add("Month")
                col.Add("Quarter")
                col.Add("Number")
                ' The blank tag at the seventh position pairs with "0" and with empty heading and
                ' field-name entries, holding that slot in line across all four lists.
                col.Add("")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")

                ' Every column after the blank slot takes "15", matching the run of Number tags in
                ' col.
                aFormat1.Add("11")
                aFormat1.Add("9")
                aFormat1.Add("1")
                aFormat1.Add("2")
                aFormat1.Add("1")
                aFormat1.Add("15")
                aFormat1.Add("0")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")

                ' The long headings are stored verbatim. Roman numerals and arithmetic such as
                ' (1-3) or (4-5) are label text, and nothing here evaluates them.
                aFormat2.Add("Dealer TIN")
                aFormat2.Add("Assessment Year")
                aFormat2.Add("Tax Period")
                aFormat2.Add("Month")
                aFormat2.Add("Quarter")
                aFormat2.Add("Total amount received or receivable")
                aFormat2.Add("")
                aFormat2.Add("i.All amounts representing the value of goods consumed in execution of the works contract;in which property in goods is not transferred to the contractee")
                aFormat2.Add("ii.All amounts representing the value of exempt goods and the profit thereon")
                aFormat2.Add("iii.All amounts representing the rent paid or payable in respect of machinery and other equipments taken on hire for use in the execution of works contract")
                aFormat2.Add("iv.All amounts representing the value of service and labour and the profit thereon")
                aFormat2.Add("v.All amounts representing the value of goods in which property has been transferred as a result of sale in the course of inter-state trade or commerce;")
                aFormat2.Add("vi.All amounts representing the value of goods in which property has been transferred as a result of sale in the course of export of goods out of the territory of India")
                aFormat2.Add("vii.All amounts representing the value of goods in which property has been transferred as a result of a sale outside the state;")
                aFormat2.Add("viii.All amounts representing the value of non-vat goods which have been purchased from withinthe state in the circumstances in which the dealer himself is liable to pay the tax on purchases")
                aFormat2.Add("xi.All amounts representing value of non vat goods where such goods have been purchased from a registered dealer.")
                aFormat2.Add("x.The amount representing the cost of establishment and other similar expenses of the contractor to the extent it is relatable to supply of labour and services, and the profit thereon.")
                aFormat2.Add("3.Total (i to x of 2)")
                aFormat2.Add("4.Taxable turnover under UPVAT Act, 2008 (1-3)")
                aFormat2.Add("5.Payments made to registered sub-contractors")
                aFormat2.Add("6.Net taxable turnover under UPVAT Act, 2008 (4-5)")

                ' The field names follow the heading order, so position k of aFormat3 names the
                ' column headed by position k of aFormat2.
                aFormat3.Add("DealerTin")
                aFormat3.Add("AssYear")
                aFormat3.Add("TaxPeriod")
                aFormat3.Add("Month")
                aFormat3.Add("Quarter")
                aFormat3.Add("Tot_Amount_received")
                aFormat3.Add("")
                aFormat3.Add("Amount_rep_exe_WorkContract")
                aFormat3.Add("Amount_rep_exp_GoodnProfit")
                aFormat3.Add("Amount_rep_RentPaid")
                aFormat3.Add("Amount_rep_Labor")
                aFormat3.Add("Amount_rep_InterStateTrade")
                aFormat3.Add("Amount_rep_OutIndia")
                aFormat3.Add("Amount_rep_OutState")
                aFormat3.Add("Amount_rep_Nonvat_InState")
                aFormat3.Add("Amount_rep_Nonvat_RegDlr")
                aFormat3.Add("Amount_rep_EstbCost")
                aFormat3.Add("Total")
                aFormat3.Add("TaxTurnover")
                aFormat3.Add("Pay_SubContactur")
                aFormat3.Add("NetTaxTurnover")


                ' This sheet's pair is separate from TaxableTurnover_NoAcBook's, even though both
                ' sheets cover taxable turnover.
                RowErrAcBook.Clear()
                ColErrAcBook.Clear()

                If ChkTaxableTurnover_AcBook(dtab, col, aFormat1, aFormat2, aFormat3, SheetName, DIRName.ToString) = False Then
                    lblErr.Text = "Error Found.Please refer to error file at " + DIRName.ToString + "\Form24CErrors"
                    lblErr.ForeColor = Color.Red
                    lblErr.Visible = True
                    LoadDatagridFromSamePage(dtab, RowErrAcBook, ColErrAcBook)
                Else
                    lblErr.Text = "XML Files created at " + DIRName.ToString + "\XML"
                    lblErr.ForeColor = Color.Green
                    lblErr.Visible = True
                    LoadDatagridFromSamePage(dtab, RowErrAcBook, ColErrAcBook)
                End If

            Case "TaxableTurnover_NoAcBook"
                ' Named like the AcBook branch, with AFormat1 for numeric strings, aFormat2 for
                ' headings and aFormat3 for field names. It is checked through CheckGridValues,
                ' which receives them in those same positions.
                Dim AFormat1, aFormat2, aFormat3, col As ArrayList

                AFormat1 = New ArrayList
                aFormat2 = New ArrayList
                aFormat3 = New ArrayList
                col = New ArrayList


                ' Thirteen entries per list. Four Char columns for contract details sit between
                ' the common leading five and the four Number amount columns.
                col.Add("TIN")
                col.Add("AYear")
                col.Add("TPeriod")
                col.Add("Month")
                col.Add("Quarter")
                col.Add("Char")
                col.Add("Char")
                col.Add("Char")
                col.Add("Char")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")

                ' The Char columns take "20", "50", "100" and "50", while each amount column takes
                ' "15".
                AFormat1.Add("11")
                AFormat1.Add("9")
                AFormat1.Add("1")
                AFormat1.Add("2")
                AFormat1.Add("1")
                AFormat1.Add("20")
                AFormat1.Add("50")
                AFormat1.Add("100")
                AFormat1.Add("50")
                AFormat1.Add("15")
                AFormat1.Add("15")
                AFormat1.Add("15")
                AFormat1.Add("15")

                aFormat2.Add("Dealer TIN")
                aFormat2.Add("Assessment Year")
                aFormat2.Add("Tax Period")
                aFormat2.Add("Month")
                aFormat2.Add("Quarter")
                aFormat2.Add("Contract No.")
                aFormat2.Add("Contractee Name")
                aFormat2.Add("Contractee Address")
                aFormat2.Add("Nature of Contract")
                aFormat2.Add("Gross Amount Received")
                aFormat2.Add("Labor Account Deduction & Services and Profit")
                aFormat2.Add("Payments to Registered Sub-Contractors")
                aFormat2.Add("Net Taxable Amount [5-(6+7)]")

                aFormat3.Add("DealerTin")
                aFormat3.Add("AssYear")
                aFormat3.Add("TaxPeriod")
                aFormat3.Add("Month")
                aFormat3.Add("Quarter")
                aFormat3.Add("contract_no")
                aFormat3.Add("contractee_name")
                aFormat3.Add("contractee_add")
                aFormat3.Add("contract_nature")
                aFormat3.Add("gross_amount")
                aFormat3.Add("labor_ac_deduction")
                aFormat3.Add("payment_subcontractor")
                aFormat3.Add("net_amount")


                ' Cleared first so only this run's errors are highlighted.
                RowErrNoAcBook.Clear()
                ColErrNoAcBook.Clear()

                If CheckGridValues(dtab, col, AFormat1, aFormat2, aFormat3, SheetName, DIRName.ToString) = False Then
                    lblErr.Text = "Error Found.Please refer to error file at " + DIRName.ToString + "\Form24CErrors"
                    lblErr.ForeColor = Color.Red
                    lblErr.Visible = True
                    LoadDatagridFromSamePage(dtab, RowErrNoAcBook, ColErrNoAcBook)
                Else

                    lblErr.Text = "XML Files created at " + DIRName.ToString + "\XML"
                    lblErr.ForeColor = Color.Green
                    lblErr.Visible = True
                    LoadDatagridFromSamePage(dtab, RowErrNoAcBook, ColErrNoAcBook)
                End If

            Case "ComputationOfTax"
                ' aFormat2 is declared further down, just before its first use. That is valid
                ' because a local only needs its Dim to come before use within the Case.
                Dim aFormat1, AHead1, col As ArrayList

                aFormat1 = New ArrayList
                AHead1 = New ArrayList
                col = New ArrayList

                ' Nine entries per list: commodity code followed by turnover, rate and amount, all
                ' but the code tagged Number.
                col.Add("TIN")
                col.Add("AYear")
                col.Add("TPeriod")
                col.Add("Month")
                col.Add("Quarter")
                col.Add("CommCode")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")

                aFormat1.Add("11")
                aFormat1.Add("9")
                aFormat1.Add("1")
                aFormat1.Add("2")
                aFormat1.Add("1")
                aFormat1.Add("8")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")


                ' These headings describe the sale-side tax computation. The field names below use
                ' the same underscore style as DetailOfPurchase_7a.
                AHead1.Add("Dealer TIN")
                AHead1.Add("Assessment Year")
                AHead1.Add("Tax Period")
                AHead1.Add("Month")
                AHead1.Add("Quarter")
                AHead1.Add("Commodity Code")
                AHead1.Add("Taxable Turnover of Sale")
                AHead1.Add("Rate of Tax")
                AHead1.Add("Amount of Tax")

                Dim aFormat2 As ArrayList
                aFormat2 = New ArrayList

                aFormat2.Add("DealerTin")
                aFormat2.Add("AssYear")
                aFormat2.Add("TaxPeriod")
                aFormat2.Add("Month")
                aFormat2.Add("Quarter")
                aFormat2.Add("commodity_code")
                aFormat2.Add("taxable_turnover")
                aFormat2.Add("tax_rate")
                aFormat2.Add("tax_amount")

                ' Emptied before the run so the grid shows only the new result.
                RowErrCompTax.Clear()
                ColErrCompTax.Clear()

                If CheckGridValues(dtab, col, aFormat1, AHead1, aFormat2, SheetName, DIRName.ToString) = False Then
                    lblErr.Text = "Error Found.Please refer to error file at " + DIRName.ToString + "\Form24CErrors"
                    lblErr.ForeColor = Color.Red
                    lblErr.Visible = True
                    LoadDatagridFromSamePage(dtab, RowErrCompTax, ColErrCompTax)
                Else
                    lblErr.Text = "XML Files created at " + DIRName.ToString + "\XML"
                    lblErr.ForeColor = Color.Green
                    lblErr.Visible = True
                    LoadDatagridFromSamePage(dtab, RowErrCompTax, ColErrCompTax)


                End If

            ' The first branch to use the Date tag, at the ninth position with "10". Bank Code is
            ' tagged Number with "4", and Branch Name is tagged Char with "100".
            Case "TaxDeposit_BankOrTreasury"
                Dim AFormat1, AHead1, AFormat2, col As ArrayList

                AFormat1 = New ArrayList
                AHead1 = New ArrayList
                AFormat2 = New ArrayList
                col = New ArrayList

                ' Ten entries per list. T.C. No. is tagged Number, so it is described like an
                ' amount even though it is an identifier.
                col.Add("TIN")
                col.Add("AYear")
                col.Add("TPeriod")
                col.Add("Month")
                col.Add("Quarter")
                col.Add("Number")
                col.Add("Char")
                col.Add("Number")
                col.Add("Date")
                col.Add("Number")

                AFormat1.Add("11")
                AFormat1.Add("9")
                AFormat1.Add("1")
                AFormat1.Add("2")
                AFormat1.Add("1")
                AFormat1.Add("4")
                AFormat1.Add("100")
                AFormat1.Add("20")
                AFormat1.Add("10")
                AFormat1.Add("15")


                ' The headings describe a deposit row: where the money was paid, the reference
                ' number, the date and the amount.
                AHead1.Add("Dealer TIN")
                AHead1.Add("Assessment Year")
                AHead1.Add("Tax Period")
                AHead1.Add("Month")
                AHead1.Add("Quarter")
                AHead1.Add("Bank Code")
                AHead1.Add("Branch Name")
                AHead1.Add("T.C. No.")
                AHead1.Add("Date")
                AHead1.Add("Amount of Tax")


                AFormat2.Add("DealerTin")
                AFormat2.Add("AssYear")
                AFormat2.Add("TaxPeriod")
                AFormat2.Add("Month")
                AFormat2.Add("Quarter")
                AFormat2.Add("BankCode")
                AFormat2.Add("BranchName")
                AFormat2.Add("TCNo")
                AFormat2.Add("Date")
                AFormat2.Add("TaxAmount")

                ' Cleared before the check so no earlier highlights carry over.
                RowErrTaxBank.Clear()
                ColErrTaxBank.Clear()

                If CheckGridValues(dtab, col, AFormat1, AHead1, AFormat2, SheetName, DIRName.ToString) = False Then
                    lblErr.Text = "Error Found.Please refer to error file at " + DIRName.ToString + "\Form24CErrors"
                    lblErr.ForeColor = Color.Red
                    lblErr.Visible = True
                    LoadDatagridFromSamePage(dtab, RowErrTaxBank, ColErrTaxBank)
                Else

                    lblErr.Text = "XML Files created at " + DIRName.ToString + "\XML"
                    lblErr.ForeColor = Color.Green
                    lblErr.Visible = True
                    LoadDatagridFromSamePage(dtab, RowErrTaxBank, ColErrTaxBank)
                End If

            ' Eight entries per list: voucher number, date and amount after the common five.
            Case "TaxDeposit_AdjustmentVouchers"
                Dim AFormat1, AHead1, AFormat2, col As ArrayList

                AFormat1 = New ArrayList
                AHead1 = New ArrayList
                AFormat2 = New ArrayList
                col = New ArrayList

                ' Date at the seventh position again takes "10", as it does in every branch that
                ' uses the tag.
                col.Add("TIN")
                col.Add("AYear")
                col.Add("TPeriod")
                col.Add("Month")
                col.Add("Quarter")
                col.Add("Number")
                col.Add("Date")
                col.Add("Number")


                AFormat1.Add("11")
                AFormat1.Add("9")
                AFormat1.Add("1")
                AFormat1.Add("2")
                AFormat1.Add("1")
                AFormat1.Add("20")
                AFormat1.Add("10")
                AFormat1.Add("15")


                AHead1.Add("Dealer TIN")
                AHead1.Add("Assessment Year")
                AHead1.Add("Tax Period")
                AHead1.Add("Month")
                AHead1.Add("Quarter")
                AHead1.Add("Adjustment Voucher No.")
                AHead1.Add("Date")
                AHead1.Add("Amount of Tax")

                AFormat2.Add("DealerTin")
                AFormat2.Add("AssYear")
                AFormat2.Add("TaxPeriod")
                AFormat2.Add("Month")
                AFormat2.Add("Quarter")
                AFormat2.Add("VoucherNo")
                AFormat2.Add("Date")
                AFormat2.Add("TaxAmount")

                ' This sheet's own pair is emptied; other sheets' pairs are untouched.
                RowErrTaxVoucher.Clear()
                ColErrTaxVoucher.Clear()

                If CheckGridValues(dtab, col, AFormat1, AHead1, AFormat2, SheetName, DIRName.ToString) = False Then
                    lblErr.Text = "Error Found.Please refer to error file at " + DIRName.ToString + "\Form24CErrors"
                    lblErr.ForeColor = Color.Red
                    lblErr.Visible = True
                    LoadDatagridFromSamePage(dtab, RowErrTaxVoucher, ColErrTaxVoucher)
                Else

                    lblErr.Text = "XML Files created at " + DIRName.ToString + "\XML"
                    lblErr.ForeColor = Color.Green
                    lblErr.Visible = True
                    LoadDatagridFromSamePage(dtab, RowErrTaxVoucher, ColErrTaxVoucher)
                End If

            ' Eight entries per list. Both the contractee name and the certificate serial number
            ' are tagged Char; only the TDS amount is tagged Number.
            Case "TaxDeduction_AtSource"
                Dim AFormat1, AHead1, AFormat2, col As ArrayList

                AFormat1 = New ArrayList
                AHead1 = New ArrayList
                AFormat2 = New ArrayList
                col = New ArrayList

                ' The certificate serial number is treated as text, so values that are not plain
                ' digits fit the Char tag.
                col.Add("TIN")
                col.Add("AYear")
                col.Add("TPeriod")
                col.Add("Month")
                col.Add("Quarter")
                col.Add("Char")
                col.Add("Number")
                col.Add("Char")


                AFormat1.Add("11")
                AFormat1.Add("9")
                AFormat1.Add("1")
                AFormat1.Add("2")
                AFormat1.Add("1")
                AFormat1.Add("50")
                AFormat1.Add("15")
                AFormat1.Add("20")

                AHead1.Add("Dealer TIN")
                AHead1.Add("Assessment Year")
                AHead1.Add("Tax Period")
                AHead1.Add("Month")
                AHead1.Add("Quarter")
                AHead1.Add("Name of Contractee/ Person making Tax deduction")
                AHead1.Add("Amount of TDS")
                AHead1.Add("S.no. of Certificate in Form-XXXI Submitted")


                AFormat2.Add("DealerTin")
                AFormat2.Add("AssYear")
                AFormat2.Add("TaxPeriod")
                AFormat2.Add("Month")
                AFormat2.Add("Quarter")
                AFormat2.Add("ContracteeName")
                AFormat2.Add("TdsAmount")
                AFormat2.Add("CertificateNo")

                ' Cleared first so only this run's errors are highlighted.
                RowErrTaxSource.Clear()
                ColErrTaxSource.Clear()

                If CheckGridValues(dtab, col, AFormat1, AHead1, AFormat2, SheetName, DIRName.ToString) = False Then
                    lblErr.Text = "Error Found.Please refer to error file at " + DIRName.ToString + "\Form24CErrors"
                    lblErr.ForeColor = Color.Red
                    lblErr.Visible = True
                    LoadDatagridFromSamePage(dtab, RowErrTaxSource, ColErrTaxSource)
                Else

                    lblErr.Text = "XML Files created at " + DIRName.ToString + "\XML"
                    lblErr.ForeColor = Color.Green
                    lblErr.Visible = True
                    LoadDatagridFromSamePage(dtab, RowErrTaxSource, ColErrTaxSource)
                End If

            ' Sixteen entries per list. The selling dealer's TIN reuses the TIN tag at the eighth
            ' position, with the same "11" as the filer's own TIN in the first slot.
            Case "AnnexureC1"
                Dim aHead1 As ArrayList
                Dim AFormat1, AFormat2, col As ArrayList

                aFormat1 = New ArrayList
                aHead1 = New ArrayList
                aFormat2 = New ArrayList
                col = New ArrayList

                ' The invoice date is tagged Date and the commodity code CommCode, so this sheet
                ' mixes more tag kinds than any other branch.
                col.Add("TIN")
                col.Add("AYear")
                col.Add("TPeriod")
                col.Add("Month")
                col.Add("Quarter")
                col.Add("Char")
                col.Add("Char")
                col.Add("TIN")
                col.Add("Number")
                col.Add("Date")
                col.Add("CommCode")
                col.Add("Number")
                col.Add("Char")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")

                aFormat1.Add("11")
                aFormat1.Add("9")
                aFormat1.Add("1")
                aFormat1.Add("2")
                aFormat1.Add("1")
                aFormat1.Add("50")
                aFormat1.Add("100")
                aFormat1.Add("11")
                aFormat1.Add("20")
                aFormat1.Add("10")
                aFormat1.Add("8")
                aFormat1.Add("20")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")

                ' The headings run on without a break after the common five. That gap in the
                ' source lines does not change the list: it still holds sixteen entries.
                aHead1.Add("Dealer TIN")
                aHead1.Add("Assessment Year")
                aHead1.Add("Tax Period")
                aHead1.Add("Month")
                aHead1.Add("Quarter")

                aHead1.Add("Name of Selling Dealer")
                aHead1.Add("Address of Selling Dealer")
                aHead1.Add("TIN")
                aHead1.Add("Tax-invoice No.")
                aHead1.Add("Date of Tax-invoice")
                aHead1.Add("Commodity Code")
                aHead1.Add("Commodity Quantity")
                aHead1.Add("Commodity Unit")
                aHead1.Add("Taxable Value of Goods")
                aHead1.Add("Amount of Tax Charged")
                aHead1.Add("Total Amount of tax-invoice")

                aFormat2.Add("DealerTin")
                aFormat2.Add("AssYear")
                aFormat2.Add("TaxPeriod")
                aFormat2.Add("Month")
                aFormat2.Add("Quarter")
                aFormat2.Add("DealerName")
                aFormat2.Add("DealerAddress")
                aFormat2.Add("TIN")
                aFormat2.Add("TaxInvoice")
                aFormat2.Add("DateInvoice")
                aFormat2.Add("CommodityCode")
                aFormat2.Add("CommodityQty")
                aFormat2.Add("CommodityUnit")
                aFormat2.Add("TaxableGoods")
                aFormat2.Add("TaxAmount")
                aFormat2.Add("TotTaxAmount")

                ' Emptied before the run so the grid reflects only this check.
                RowErrAnnexureC1.Clear()
                ColErrAnnexureC1.Clear()

                If CheckGridValues(dtab, col, aFormat1, aHead1, aFormat2, SheetName, DIRName.ToString) = False Then
                    lblErr.Text = "Error Found.Please refer to error file at " + DIRName.ToString + "\Form24CErrors"
                    lblErr.ForeColor = Color.Red
                    lblErr.Visible = True
                    LoadDatagridFromSamePage(dtab, RowErrAnnexureC1, ColErrAnnexureC1)
                Else

                    lblErr.Text = "XML Files created at " + DIRName.ToString + "\XML"
                    lblErr.ForeColor = Color.Green
                    lblErr.Visible = True
                    LoadDatagridFromSamePage(dtab, RowErrAnnexureC1, ColErrAnnexureC1)
                End If

            ' Twenty-one entries per list. The composition-money columns come first, then the tax
            ' columns, including CommCode at the seventeenth position.
            Case "AnnexureC2"
                Dim aHead1 As ArrayList
                Dim AFormat1, AFormat2, col As ArrayList

                aFormat1 = New ArrayList
                aHead1 = New ArrayList
                aFormat2 = New ArrayList
                col = New ArrayList

                ' Contract number is tagged Number here, while TaxableTurnover_NoAcBook tags its
                ' Contract No. as Char. Each branch describes its own sheet.
                col.Add("TIN")
                col.Add("AYear")
                col.Add("TPeriod")
                col.Add("Month")
                col.Add("Quarter")
                col.Add("Number")
                col.Add("Char")
                col.Add("Char")
                col.Add("Char")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("CommCode")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")

                aFormat1.Add("11")
                aFormat1.Add("9")
                aFormat1.Add("1")
                aFormat1.Add("2")
                aFormat1.Add("1")
                aFormat1.Add("20")
                aFormat1.Add("50")
                aFormat1.Add("100")
                aFormat1.Add("50")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("8")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")

                ' The heading arithmetic, such as [5-(6+7+8+9)] and (11+15), refers to column
                ' numbers on the form and is label text only.
                aHead1.Add("DealerTin")
                aHead1.Add("Assessment Year")
                aHead1.Add("Tax Period")
                aHead1.Add("Month")
                aHead1.Add("Quarter")
                aHead1.Add("Contract No.")
                aHead1.Add("Contractee Name")
                aHead1.Add("Contractee Address")
                aHead1.Add("Nature of Contract")
                aHead1.Add("Gross Amount received")
                aHead1.Add("Amount paid to Registered Sub-Contractor")
                aHead1.Add("Deductions Admissible Earth Work")
                aHead1.Add("Deductions Admissible Material Supplied")
                aHead1.Add("Deductions Admissible Other Deductions")
                aHead1.Add("Net Compoundable Amount [5-(6+7+8+9)]")
                aHead1.Add("Amount of Composition Money")
                aHead1.Add("Commodity Code(Tax payable over composition money)")
                aHead1.Add("Turnover(Tax payable over composition money)")
                aHead1.Add("Rate of Tax(Tax payable over composition money)")
                aHead1.Add("Amount of Tax(Tax payable over composition money)")
                aHead1.Add("Total Compounding Amount (11+15)")


                aFormat2.Add("DealerTin")
                aFormat2.Add("AssYear")
                aFormat2.Add("TaxPeriod")
                aFormat2.Add("Month")
                aFormat2.Add("Quarter")
                aFormat2.Add("ContractNo")
                aFormat2.Add("ContracteeName")
                aFormat2.Add("ContracteeAddress")
                aFormat2.Add("ContractNature")
                aFormat2.Add("GrossAmount")
                aFormat2.Add("AmountSubContractor")
                aFormat2.Add("DeductEarthWork")
                aFormat2.Add("DeductMaterial")
                aFormat2.Add("DeductOther")
                aFormat2.Add("Net_Comp_Amount")
                aFormat2.Add("Amount_Comp_Money")
                aFormat2.Add("CommodityCode")
                aFormat2.Add("Turnover")
                aFormat2.Add("TaxRate")
                aFormat2.Add("TaxAmount")
                aFormat2.Add("Tot_Comp_Amount")

                ' Cleared first so only this run's errors are highlighted.
                RowErrAnnexureC2.Clear()
                ColErrAnnexureC2.Clear()

                If CheckGridValues(dtab, col, aFormat1, aHead1, aFormat2, SheetName, DIRName.ToString) = False Then
                    lblErr.Text = "Error Found.Please refer to error file at " + DIRName.ToString + "\Form24CErrors"
                    lblErr.ForeColor = Color.Red
                    lblErr.Visible = True
                    LoadDatagridFromSamePage(dtab, RowErrAnnexureC2, ColErrAnnexureC2)
                Else

                    lblErr.Text = "XML Files created at " + DIRName.ToString + "\XML"
                    lblErr.ForeColor = Color.Green
                    lblErr.Visible = True
                    LoadDatagridFromSamePage(dtab, RowErrAnnexureC2, ColErrAnnexureC2)
                End If

            ' Fifteen entries per list. The purchase columns appear twice, once for registered and
            ' once for non-registered dealers, each group with its own Char unit column taking
            ' "8".
            Case "AnnexureC3ITC"

                Dim aHead1 As ArrayList
                Dim AFormat1, AFormat2, col As ArrayList

                aFormat1 = New ArrayList
                aHead1 = New ArrayList
                aFormat2 = New ArrayList
                col = New ArrayList

                ' Both Char tags mark the commodity-unit columns, one per dealer group. The final
                ' Number column is the total credit.
                col.Add("TIN")
                col.Add("AYear")
                col.Add("TPeriod")
                col.Add("Month")
                col.Add("Quarter")
                col.Add("CommCode")
                col.Add("Number")
                col.Add("Char")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Char")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")

                aFormat1.Add("11")
                aFormat1.Add("9")
                aFormat1.Add("1")
                aFormat1.Add("2")
                aFormat1.Add("1")
                aFormat1.Add("8")
                aFormat1.Add("15")
                aFormat1.Add("8")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("8")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")

                aHead1.Add("Dealer TIN")
                aHead1.Add("Assessment Year")
                aHead1.Add("Tax Period")
                aHead1.Add("Month")
                aHead1.Add("Quarter")
                aHead1.Add("Commodity Code")
                aHead1.Add("Commodity Quantity (Purchased from Registered dealer)")
                aHead1.Add("Commodity Unit (Purchased from Registered dealer)")
                aHead1.Add("Goods Value (Purchased from Registered dealer)")
                aHead1.Add("Tax Paid or Payable (Purchased from Registered dealer)")
                aHead1.Add("Commodity Quantity (Purchased from NonRegistered dealer)")
                aHead1.Add("Commodity Unit (Purchased from NonRegistered dealer)")
                aHead1.Add("Goods Value (Purchased from NonRegistered dealer)")
                aHead1.Add("Tax Paid to Treasury (Purchased from NonRegistered dealer)")
                aHead1.Add("Total input tax credit")

                aFormat2.Add("DealerTin")
                aFormat2.Add("AssYear")
                aFormat2.Add("TaxPeriod")
                aFormat2.Add("Month")
                aFormat2.Add("Quarter")
                aFormat2.Add("ComCode")
                aFormat2.Add("ComQty_RegDlr")
                aFormat2.Add("ComUnit_RegDlr")
                aFormat2.Add("GoodValue_RegDlr")
                aFormat2.Add("TaxPaid_RegDlr")
                aFormat2.Add("ComQty_UnRegDlr")
                aFormat2.Add("ComUnit_UnRegDlr")
                aFormat2.Add("GoodValue_UnRegDlr")
                aFormat2.Add("TaxPaid_UnRegDlr")
                aFormat2.Add("TotTax")

                ' This sheet's pair is separate from AnnexureC3RITC's, so checking one does not
                ' clear the other.
                RowErrAnnexureC3ITC.Clear()
                ColErrAnnexureC3ITC.Clear()

                If CheckGridValues(dtab, col, aFormat1, aHead1, aFormat2, SheetName, DIRName.ToString) = False Then
                    lblErr.Text = "Error Found.Please refer to error file at " + DIRName.ToString + "\Form24CErrors"
                    lblErr.ForeColor = Color.Red
                    lblErr.Visible = True
                    LoadDatagridFromSamePage(dtab, RowErrAnnexureC3ITC, ColErrAnnexureC3ITC)
                Else

                    lblErr.Text = "XML Files created at " + DIRName.ToString + "\XML"
                    lblErr.ForeColor = Color.Green
                    lblErr.Visible = True
                    LoadDatagridFromSamePage(dtab, RowErrAnnexureC3ITC, ColErrAnnexureC3ITC)
                End If

            ' Thirteen entries per list. Commodity code and a Char unit column are followed by
            ' five Number columns, ending with the reverse-credit amount.
            Case "AnnexureC3RITC"

                Dim aHead1 As ArrayList
                Dim AFormat1, AFormat2, col As ArrayList

                aFormat1 = New ArrayList
                aHead1 = New ArrayList
                aFormat2 = New ArrayList
                col = New ArrayList

                ' The unit column is tagged Char with "8", the same pairing AnnexureC3ITC uses for
                ' its unit columns.
                col.Add("TIN")
                col.Add("AYear")
                col.Add("TPeriod")
                col.Add("Month")
                col.Add("Quarter")
                col.Add("CommCode")
                col.Add("Number")
                col.Add("Char")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")
                col.Add("Number")

                aFormat1.Add("11")
                aFormat1.Add("9")
                aFormat1.Add("1")
                aFormat1.Add("2")
                aFormat1.Add("1")
                aFormat1.Add("8")
                aFormat1.Add("15")
                aFormat1.Add("8")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")
                aFormat1.Add("15")

                ' Heading references such as "col. 3" and [4+5] point to the form's own column
                ' numbers and are not evaluated here.
                aHead1.Add("Dealer TIN")
                aHead1.Add("Assessment Year")
                aHead1.Add("Tax Period")
                aHead1.Add("Month")
                aHead1.Add("Quarter")
                aHead1.Add("Commodity Code")
                aHead1.Add("Quantity used in execution of work")
                aHead1.Add("Commodity Quantity Unit")
                aHead1.Add("Purchase value of quantity as in col. 3")
                aHead1.Add("Value of goods disposed off")
                aHead1.Add("Total[4+5]")
                aHead1.Add("Rate of tax payable under the Act")
                aHead1.Add("Amount of reverse input tax credit")

                aFormat2.Add("DealerTin")
                aFormat2.Add("AssYear")
                aFormat2.Add("TaxPeriod")
                aFormat2.Add("Month")
                aFormat2.Add("Quarter")
                aFormat2.Add("ComCode")
                aFormat2.Add("QtyUsed")
                aFormat2.Add("Unit")
                aFormat2.Add("PurValue")
                aFormat2.Add("ValueDisposed")
                aFormat2.Add("Total")
                aFormat2.Add("TaxRate")
                aFormat2.Add("RevAmount")

                ' Emptied before the check so only this run's errors are highlighted.
                RowErrAnnexureC3RITC.Clear()
                ColErrAnnexureC3RITC.Clear()

                If CheckGridValues(dtab, col, aFormat1, aHead1, aFormat2, SheetName, DIRName.ToString) = False Then
                    lblErr.Text = "Error Found.Please refer to error file at " + DIRName.ToString + "\Form24CErrors"
                    lblErr.ForeColor = Color.Red
                    lblErr.Visible = True
                    LoadDatagridFromSamePage(dtab, RowErrAnnexureC3RITC, ColErrAnnexureC3RITC)
                Else

                    lblErr.Text = "XML Files created at " + DIRName.ToString + "\XML"
                    lblErr.ForeColor = Color.Green
                    lblErr.Visible = True
                    LoadDatagridFromSamePage(dtab, RowErrAnnexureC3RITC, ColErrAnnexureC3RITC)
                End If

        End Select


    End Sub

    ''' <summary>
    ''' Closing the form is the link's only action; no data is saved or validated on the way out.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Me.Close()
    End Sub
End Class
