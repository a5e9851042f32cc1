Imports ReturnForm24C

''' <summary>
''' The "Validate Excel and Create ZIP" tab on the sample workbook, whose AnnexureC1 sheet holds
''' one deliberate error (a Commodity Quantity of "12a" in its second record).
''' </summary>
Public Class ValidateTabTests

    ''' <summary>
    ''' The thirteen sheets of the workbook, in the same order as the links that ValidateEverySheet
    ''' clicks.
    ''' </summary>
    Private Shared ReadOnly Sheets As String() = {"MainForm", "DetailOfPurchase_7a", "UnregisteredDealerPurchase_7b", "TaxableTurnover_AcBook", "TaxableTurnover_NoAcBook", "ComputationOfTax", "TaxDeposit_BankOrTreasury", "TaxDeposit_AdjustmentVouchers", "TaxDeduction_AtSource", "AnnexureC1", "AnnexureC2", "AnnexureC3ITC", "AnnexureC3RITC"}

    <Fact>
    Public Sub EverySheetIsValidatedAndTheErrorCorrectedInTheGrid()
        ' Each test copies the sample into a fresh folder, so the XML, ZIP and error outputs of
        ' one test never reach another.
        Dim Book As String = CopySample()
        Dim Dir As String = Path.GetDirectoryName(Book)
        Dim Menu As MenuPage = OpenMenu(Book)
        ValidateEverySheet(Menu)

        For Each Sheet As String In Sheets
            ' Only AnnexureC1 holds an error, so it alone gets an error text file and no XML or
            ' ZIP.
            Dim Valid As Boolean = Sheet <> "AnnexureC1"
            Assert.Equal(Valid, File.Exists(Path.Combine(Dir, "XML", "Form24C" & Sheet & ".xml")))
            Assert.Equal(Valid, File.Exists(Path.Combine(Dir, "ZIP", "Form24C" & Sheet & ".zip")))
            Assert.Equal(Not Valid, File.Exists(Path.Combine(Dir, "Form24CErrors", "Form24C" & Sheet & ".txt")))
        Next
        Assert.Contains("Commodity Quantity Must be Numeric", File.ReadAllText(Path.Combine(Dir, "Form24CErrors", "Form24CAnnexureC1.txt")))
        Assert.Equal("Remove Errors", Menu.LinkLabel12.Text)
        Assert.Equal("Success", Menu.LinkLabel15.Text)
        Assert.Contains("<RevAmount>", File.ReadAllText(Path.Combine(Dir, "XML", "Form24CAnnexureC3RITC.xml")))

        ' "Remove Errors" opens the grid with the wrong cell marked; correcting it writes the XML.
        Click(Menu, "LinkLabel12_LinkClicked")
        ' Single throws unless exactly one GridData is open, so every test closes its grid before
        ' it ends.
        Dim Grid As GridData = Application.OpenForms.OfType(Of GridData)().Single()
        ' The indexer takes the column first, so (11, 1) is the twelfth column of the second
        ' record, the Commodity Quantity that holds "12a".
        Assert.Equal(Color.Red, Grid.DataGridView1(11, 1).Style.BackColor)
        Grid.DataGridView1(11, 1).Value = "12"
        Click(Grid, "BtnChkData_Click")
        Assert.True(File.Exists(Path.Combine(Dir, "XML", "Form24CAnnexureC1.xml")))
        Assert.False(File.Exists(Path.Combine(Dir, "Form24CErrors", "Form24CAnnexureC1.txt")))
        Grid.Close()

        ' The arrow button cross-checks the sheets and moves on to the upload tab.
        Click(Menu, "Button1_Click")
        Assert.Equal(1, Menu.TabControl1.SelectedIndex)
        ' Separators are unified on both sides, so the paths compare equal whichever separator the
        ' program builds them with.
        Assert.Equal(Path.Combine(Dir, "XML").Replace("/", "\"), Menu.txtXml.Text.Replace("/", "\"))
        Menu.Close()
    End Sub

    <Fact>
    Public Sub TheArrowButtonStopsOnASheetOfAnotherPeriod()
        Dim Book As String = CopySample()
        Dim Menu As MenuPage = OpenMenu(Book)
        ValidateEverySheet(Menu)
        Dim Sheet As String = Path.Combine(Path.GetDirectoryName(Book), "XML", "Form24CComputationOfTax.xml")
        ' Raising the month from 5 to 6 in a single sheet's XML is enough to make the sheets
        ' disagree.
        File.WriteAllText(Sheet, File.ReadAllText(Sheet).Replace("<Month>5</Month>", "<Month>6</Month>"))
        Messages(Sub() Click(Menu, "Button1_Click"))
        Assert.StartsWith("Error: Tin Number/Assessment Year/Tax Period/Month/Quarter in Sheets do not match", Menu.lblerr.Text)
        ' After the mismatch the first tab stays selected.
        Assert.Equal(0, Menu.TabControl1.SelectedIndex)
        Menu.Close()
    End Sub

    <Theory>
    <InlineData("FuncYear", "2024-2026", 9, "Invalid Assessment Year")>
    <InlineData("FuncYear", "2024/2025", 9, "format 2009-2010")>
    <InlineData("FuncPeriod", "3", 1, "Quarter must be between 1 and 4")>
    <InlineData("FuncTin", "9123456789", 11, "")>
    <InlineData("FuncTin", "0912345678", 11, "Length of TIN Must be 11")>
    <InlineData("FuncNumericChkWithMaxLen", "1,000", 15, "special characters")>
    <InlineData("FuncNumericChkWithMaxLen", "-5", 15, "cannot be Negative")>
    <InlineData("FuncNumericChkWithMaxLen", "1234567890123456", 15, "Must be maximum 15")>
    <InlineData("FuncCommCode", "1001010", 8, "Must be 8")>
    <InlineData("FuncDate", "2024-06-05", 10, "dd/mm/yyyy")>
    Public Sub FieldRulesOfAMonthlyReturn(ByVal Rule As String, ByVal Value As String, ByVal Length As Integer, ByVal Message As String)
        ' YearGlobal takes the tested value, so FuncYear checks a year against itself, while the
        ' TIN and period globals stand for a monthly return.
        Validate.TinGlobal = "09123456789" : Validate.YearGlobal = Value : Validate.PeriodGlobal = "3"
        Validate.MonthGlobal = "5" : Validate.QuarterGlobal = "0"
        ' Each rule is a public shared method of Validate called by name with (value, maximum
        ' length, field label); the label is "Assessment Year" for FuncYear and "TIN" for every
        ' other rule.
        Dim Found As String = GetType(Validate).GetMethod(Rule).Invoke(Nothing, New Object() {Value, Length, If(Rule = "FuncYear", "Assessment Year", "TIN")})
        ' An empty expected message means the rule must return "", as for the ten-digit TIN, while
        ' "0912345678" must be reported for its length.
        If Message = "" Then Assert.Equal("", Found) Else Assert.Contains(Message, Found)
    End Sub

    <Fact>
    Public Sub AWorkbookOfAnotherNameIsRefusedAndOneInTheNewerFormatTaken()
        Dim Book As String = CopySample()
        Dim Other As String = Path.Combine(Path.GetDirectoryName(Book), "Return.xls")
        File.Move(Book, Other)
        Dim Menu As MenuPage = OpenMenu(Other)
        Assert.Equal({"Sorry, Incorrect file selected"}, Messages(Sub() Click(Menu, "lnkMainform_LinkClicked")))
        ' A refused workbook leaves no XML folder behind.
        Assert.False(Directory.Exists(Path.Combine(Path.GetDirectoryName(Other), "XML")))
        Menu.Close()

        ' The sample saved as ReturnForm24C.xlsx passes every sheet's link.
        Book = CopySample("ReturnForm24C.xlsx")
        Menu = OpenMenu(Book)
        Assert.Empty(Messages(Sub() ValidateEverySheet(Menu)))
        ' AnnexureC1 still holds its error in the .xlsx copy, so 12 of the 13 sheets give XML
        ' files.
        Assert.Equal(Sheets.Length - 1, Directory.GetFiles(Path.Combine(Path.GetDirectoryName(Book), "XML")).Length)
        Menu.Close()
    End Sub

    <Fact>
    Public Sub ASheetValidatedBeforeTheMainFormIsCheckedAgainstItsOwnMonthAndQuarter()
        Dim Dir As String = Path.GetDirectoryName(CopySample())
        Dim Menu As MenuPage = OpenMenu(Path.Combine(Dir, "ReturnForm24C.xls"))
        ' As at the program's start, no sheet has left a month or quarter behind.
        For Each Link As String In {"lnkDtlPur_LinkClicked", "lnkTaxAcBook_LinkClicked", "LinkLabel15_LinkClicked"}
            ' The month and quarter are cleared before each link, so no sheet sees values left
            ' behind by an earlier sheet.
            Validate.MonthGlobal = Nothing : Validate.QuarterGlobal = Nothing
            Click(Menu, Link)
        Next
        ' LinkLabel15 opened AnnexureC3RITC's grid, which is the only GridData open at this point.
        Dim Grid As GridData = Application.OpenForms.OfType(Of GridData)().Single()
        Validate.MonthGlobal = Nothing : Validate.QuarterGlobal = Nothing
        Click(Grid, "BtnChkData_Click")
        Grid.Close()
        Menu.Close()
        For Each Sheet As String In {"DetailOfPurchase_7a", "TaxableTurnover_AcBook", "AnnexureC3RITC"}
            Assert.True(File.Exists(Path.Combine(Dir, "XML", "Form24C" & Sheet & ".xml")), Sheet)
        Next
    End Sub

    <Fact>
    Public Sub AnnexureC3RITCIsCheckedColumnByColumnInTheGridAndOnAnEmptySheet()
        Dim Book As String = CopySample()
        Dim Menu As MenuPage = OpenMenu(Book)
        Click(Menu, "LinkLabel15_LinkClicked")
        Dim Grid As GridData = Application.OpenForms.OfType(Of GridData)().Single()
        Grid.DataGridView1(12, 0).Value = "abc"
        Click(Grid, "BtnChkData_Click")
        Assert.Equal(Color.Red, Grid.DataGridView1(12, 0).Style.BackColor)
        Grid.DataGridView1(12, 0).Value = "250"
        ' A Dealer TIN typed as a number loses its leading zero, which goes back into the XML.
        Grid.DataGridView1(0, 0).Value = "9123456789"
        Grid.DataGridView1(0, 1).Value = "9123456789"
        Click(Grid, "BtnChkData_Click")
        Dim Xml As String = File.ReadAllText(Path.Combine(Path.GetDirectoryName(Book), "XML", "Form24CAnnexureC3RITC.xml"))
        Assert.Contains("<Unit>KG</Unit>", Xml)
        Assert.Contains("<RevAmount>250</RevAmount>", Xml)
        Assert.Contains("<DealerTin>09123456789</DealerTin>", Xml)
        ' No record may keep the ten-digit form.
        Assert.DoesNotContain("<DealerTin>9123456789</DealerTin>", Xml)
        Grid.Close()
        Menu.Close()

        ' An empty sheet is reported on its own status link, not on Annexure-C-3-ITC's.
        Menu = OpenMenu(CopySample(Path.Combine("EmptyAnnexureC3RITC", "ReturnForm24C.xls")))
        Click(Menu, "lnkAnnexureC3RITC_LinkClicked")
        ' Annexure-C-3-ITC's status link stays Pending while the empty sheet's own link reports
        ' the error.
        Assert.Equal("Pending", Menu.LinkLabel14.Text)
        Assert.Equal("Remove Errors", Menu.LinkLabel15.Text)
        Menu.Close()
    End Sub

End Class
