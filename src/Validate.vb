Imports System.IO
Imports Scripting
Imports System.Reflection
Imports System.Data.OleDb
''' <summary>
''' Validation of the return's sheets, with XML and zip output and cross-sheet header checks. All
''' state is module-level, so only one sheet can be processed at a time.
''' </summary>
Module Validate
    ''' <summary>
    ''' Shared result buffer for all Func validators, reset on entry to each.
    ''' </summary>
    Private FuncError As String
    ''' <summary>
    ''' Collects the messages for the current cell. The Check loops reset it to empty before each
    ''' cell and append every validator's result to it. OpenRootTag also appends to it, so a call
    ''' made while a cell is being checked adds to that cell's messages.
    ''' </summary>
    Private ErrorMessage As String
    ''' <summary>
    ''' Reference header values for the sheet being checked. They are compared by FuncTin, FuncYear,
    ''' FuncPeriod, FuncMonth and FuncQuarter.
    ''' </summary>
    Public TinGlobal As String
    Public YearGlobal As String
    Public PeriodGlobal As String
    ''' <summary>
    ''' MonthGlobal and QuarterGlobal also drive FuncPeriod's rule for the tax period, so they must
    ''' hold the current sheet's month and quarter before the period column or row is checked.
    ''' </summary>
    Public MonthGlobal As String
    Public QuarterGlobal As String

    Public Filename As String
    Public XMLFileName1 As String
    Public XMLFileName2 As String
    Public path1 As String
    Public ZIPXMLName As String
    ''' <summary>
    ''' Must be assigned before each Check call, since every Check function sets it to Nothing.
    ''' </summary>
    Public fso1 As FileSystemObject
    ''' <summary>
    ''' The XML stream of the sheet being processed. Each Check function opens it and then closes it
    ''' and sets it to Nothing, so GenerateXML, OpenRootTag and CloseRootTag can write only while a
    ''' Check call is running.
    ''' </summary>
    Public XMLFile As TextStream
    ''' <summary>
    ''' Receives one heading per failing row and the messages for each failing cell. It is closed
    ''' and cleared together with XMLFile.
    ''' </summary>
    Private ErrorFile As TextStream
    Public FolderCHK As String
    Public XMLFolderPath As String
    Public ProcessCount As Integer
    Public ChkInstance As Boolean
    Public DIRName As String


    ''' <summary>
    ''' The full paths of the two files that the current call created. They are kept after both
    ''' streams close so that the right one can be deleted with Kill once the outcome is known.
    ''' </summary>
    Private ErrorFilePath As String
    Private XmlFilePath As String


    ''' <summary>
    ''' Per-sheet lists of failed cells with zero-based row indexes. Each entry pairs with the same
    ''' position in the matching ColErr list below.
    ''' </summary>
    Public RowErrReturnMain As New ArrayList
    Public RowErrDetPur As New ArrayList
    Public RowErrUnregDetPur As New ArrayList
    Public RowErrAcBook As New ArrayList
    Public RowErrNoAcBook As New ArrayList
    Public RowErrCompTax As New ArrayList
    Public RowErrTaxBank As New ArrayList
    Public RowErrTaxVoucher As New ArrayList
    Public RowErrTaxSource As New ArrayList
    Public RowErrAnnexureC1 As New ArrayList
    Public RowErrAnnexureC2 As New ArrayList
    Public RowErrAnnexureC3ITC As New ArrayList
    Public RowErrAnnexureC3RITC As New ArrayList

    ''' <summary>
    ''' Column indexes of failed cells. The grid layouts store J. The one-field-per-row layouts
    ''' always store 1, because every value there sits in column 1.
    ''' </summary>
    Public ColErrReturnMain As New ArrayList
    Public ColErrDetPur As New ArrayList
    Public ColErrUnregDetPur As New ArrayList
    Public ColErrAcBook As New ArrayList
    Public ColErrNoAcBook As New ArrayList
    Public ColErrCompTax As New ArrayList
    Public ColErrTaxBank As New ArrayList
    Public ColErrTaxVoucher As New ArrayList
    Public ColErrTaxSource As New ArrayList
    Public ColErrAnnexureC1 As New ArrayList
    Public ColErrAnnexureC2 As New ArrayList
    Public ColErrAnnexureC3ITC As New ArrayList
    Public ColErrAnnexureC3RITC As New ArrayList

    ''' <summary>
    ''' Validates a sheet laid out one record per row. Column J is checked by the rule named in
    ''' ColumnType(J), with ColumnLength(J) and ColumnName(J) as its length and label. The other
    ''' lists and the table's columns must cover every ColumnType entry. Writes one Record per row
    ''' and returns True only when no cell failed.
    ''' </summary>
    Public Function CheckValues(ByVal DTab As DataTable, ByVal ColumnType As ArrayList, ByVal ColumnLength As ArrayList, ByVal ColumnName As ArrayList, ByVal ColumnXmlTag As ArrayList, ByVal XMLRootTag As String, ByVal DirectoryName As String) As Boolean
        ' errflag records that any cell in the sheet failed, and it decides which of the two files
        ' survives. errflag1 records that the current row's heading has already been written.
        Dim errflag As Boolean = False
        Dim errflag1 As Boolean = False
        Dim strLine As String
        Dim I, J As Integer

        ' With no rows, nothing is created and the function falls through to return False, the
        ' Boolean default.
        If DTab.Rows.Count > 0 Then
            ' The root tag chooses both file names. The error log goes under Form24CErrors and the
            ' XML under XML, each named Form24C followed by the tag.
            Select Case XMLRootTag
                Case "Main_Form"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CMainForm.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CMainForm.xml"

                    ' CreateTextFile with overwrite True replaces an earlier run's file and writes
                    ' ANSI text. The Form24CErrors and XML folders must already exist. XMLRootTag
                    ' must be one of the names below, or no file is opened for this call.
                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)
                Case "DetailOfPurchase_7a"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CDetailOfPurchase_7a.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CDetailOfPurchase_7a.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)
                Case "UnregisteredDealerPurchase_7b"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CUnregisteredDealerPurchase_7b.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CUnregisteredDealerPurchase_7b.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)
                Case "TaxableTurnover_AcBook"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CTaxableTurnover_AcBook.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CTaxableTurnover_AcBook.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)
                Case "TaxableTurnover_NoAcBook"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CTaxableTurnover_NoAcBook.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CTaxableTurnover_NoAcBook.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)
                Case "ComputationOfTax"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CComputationOfTax.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CComputationOfTax.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)
                Case "TaxDeposit_BankOrTreasury"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CTaxDeposit_BankOrTreasury.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CTaxDeposit_BankOrTreasury.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)
                Case "TaxDeposit_AdjustmentVouchers"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CTaxDeposit_AdjustmentVouchers.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CTaxDeposit_AdjustmentVouchers.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)
                Case "TaxDeduction_AtSource"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CTaxDeduction_AtSource.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CTaxDeduction_AtSource.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)
                Case "AnnexureC1"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CAnnexureC1.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CAnnexureC1.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)
                Case "AnnexureC2"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CAnnexureC2.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CAnnexureC2.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)
                Case "AnnexureC3ITC"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CAnnexureC3ITC.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CAnnexureC3ITC.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)
                Case "AnnexureC3RITC"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CAnnexureC3RITC.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CAnnexureC3RITC.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)

            End Select

            ' The XML is written as plain text lines: a declaration, an element named after
            ' XMLRootTag, then one Record per table row containing one element per named column.
            XMLFile.WriteLine("<?xml version='1.0'?>")
            XMLFile.WriteLine("<" & XMLRootTag & ">")
            ' FuncPeriod, reached at column 2 of row 0, compares against MonthGlobal and
            ' QuarterGlobal, so this sheet's own month and quarter are read ahead.
            MonthGlobal = Trim(IIf(IsDBNull(DTab.Rows(0).Item(3)), "", DTab.Rows(0).Item(3)))
            QuarterGlobal = Trim(IIf(IsDBNull(DTab.Rows(0).Item(4)), "", DTab.Rows(0).Item(4)))

            ' In a one-row table, the month and quarter read ahead are the same values that the
            ' loop sets again at columns 3 and 4 of row 0.
            For I = 0 To DTab.Rows.Count - 1

                ' Reset per row so the line-number heading is written once above that row's
                ' messages.
                errflag1 = False
                XMLFile.WriteLine("<Record>")

                ' The loop runs over ColumnType, not over the table's columns. Extra table columns
                ' are never read. A table with fewer columns than ColumnType entries throws when
                ' Item(J) is read.
                For J = 0 To ColumnType.Count - 1
                    strLine = String.Empty
                    ErrorMessage = String.Empty

                    ' Row 0, columns 0 to 4, sets the reference TIN, year, period, month and
                    ' quarter, and every later row is checked against them, so those five columns
                    ' must come first and in this order. Each global is set before its own check
                    ' at the same J, so row 0 always matches itself.
                    If I = 0 Then
                        If J = 0 Then
                            TinGlobal = Trim(IIf(IsDBNull(DTab.Rows(I).Item(J)), "", DTab.Rows(I).Item(J)))
                        ElseIf J = 1 Then
                            YearGlobal = Trim(IIf(IsDBNull(DTab.Rows(I).Item(J)), "", DTab.Rows(I).Item(J)))
                        ElseIf J = 2 Then
                            PeriodGlobal = Trim(IIf(IsDBNull(DTab.Rows(I).Item(J)), "", DTab.Rows(I).Item(J)))
                        ElseIf J = 3 Then
                            MonthGlobal = Trim(IIf(IsDBNull(DTab.Rows(I).Item(J)), "", DTab.Rows(I).Item(J)))
                        ElseIf J = 4 Then
                            QuarterGlobal = Trim(IIf(IsDBNull(DTab.Rows(I).Item(J)), "", DTab.Rows(I).Item(J)))
                        End If
                    End If

                    ' IIf evaluates both of its branches, so the cell is read even when it is
                    ' DBNull. A DBNull cell becomes an empty string, and every validator reports
                    ' that as blank. Trim strips outer spaces before the value is validated and
                    ' before it is written to the XML.
                    strLine = Trim(IIf(IsDBNull(DTab.Rows(I).Item(J)), "", DTab.Rows(I).Item(J)))
                    ' These tests are separate Ifs. Each one compares the same type text against a
                    ' different name, so at most one validator runs per cell. A type missing from
                    ' this list runs no check, so that cell never fails and is still written out.
                    If ColumnType.Item(J) = "TIN" Then ErrorMessage += FuncTin(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "AYear" Then ErrorMessage += FuncYear(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "TPeriod" Then ErrorMessage += FuncPeriod(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "Month" Then ErrorMessage += FuncMonth(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "Quarter" Then ErrorMessage += FuncQuarter(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "Date" Then ErrorMessage += FuncDate(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "Char" Then ErrorMessage += FuncCharChk(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "Number" Then ErrorMessage += FuncNumericChkWithMaxLen(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "NegNumber" Then ErrorMessage += FuncWithNegValues(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "NumberWithFixLen" Then ErrorMessage += FuncNumericChkWithFixLen(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "AnnexureType" Then ErrorMessage += FuncAnnexureTypeAB(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "SaleOrPurchase" Then ErrorMessage += FuncSaleOrPurchase(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "CommCode" Then ErrorMessage += FuncCommCode(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "Type" Then ErrorMessage += FuncType(strLine, ColumnLength.Item(J), ColumnName.Item(J))

                    ' Columns with an empty ColumnName are still validated but left out of the
                    ' XML.
                    If Not ColumnName.Item(J) = String.Empty Then XMLFile.WriteLine("<" & ColumnXmlTag.Item(J) & ">" & System.Security.SecurityElement.Escape(strLine) & "</" & ColumnXmlTag.Item(J) & ">")

                    ' Every validator ends each message with vbCrLf, so any non-empty text here
                    ' means at least one rule failed for this cell.
                    If Not String.IsNullOrEmpty(ErrorMessage) Then
                        If errflag1 = False Then ErrorFile.WriteLine("Errors in Line Number : " & I + 2 & vbCrLf)
                        errflag1 = True
                        ' Several failed rules for one cell arrive as one string with embedded
                        ' line breaks. The three-space indent is therefore applied only to its
                        ' first line.
                        ErrorFile.WriteLine("   " & ErrorMessage)
                        errflag = True

                        ' One row and one column index are added per failed cell, and both lists
                        ' grow in step, so the same position in each refers to one cell. Nothing
                        ' in this module clears them, so repeated runs append.
                        Select Case XMLRootTag
                            Case "Main_Form"
                                RowErrReturnMain.Add(I)
                                ColErrReturnMain.Add(J)
                            Case "DetailOfPurchase_7a"
                                RowErrDetPur.Add(I)
                                ColErrDetPur.Add(J)
                            Case "UnregisteredDealerPurchase_7b"
                                RowErrUnregDetPur.Add(I)
                                ColErrUnregDetPur.Add(J)
                            Case "TaxableTurnover_AcBook"
                                RowErrAcBook.Add(I)
                                ColErrAcBook.Add(J)
                            Case "TaxableTurnover_NoAcBook"
                                RowErrNoAcBook.Add(I)
                                ColErrNoAcBook.Add(J)
                            Case "ComputationOfTax"
                                RowErrCompTax.Add(I)
                                ColErrCompTax.Add(J)
                            Case "TaxDeposit_BankOrTreasury"
                                RowErrTaxBank.Add(I)
                                ColErrTaxBank.Add(J)
                            Case "TaxDeposit_AdjustmentVouchers"
                                RowErrTaxVoucher.Add(I)
                                ColErrTaxVoucher.Add(J)
                            Case "TaxDeduction_AtSource"
                                RowErrTaxSource.Add(I)
                                ColErrTaxSource.Add(J)
                            Case "AnnexureC1"
                                RowErrAnnexureC1.Add(I)
                                ColErrAnnexureC1.Add(J)
                            Case "AnnexureC2"
                                RowErrAnnexureC2.Add(I)
                                ColErrAnnexureC2.Add(J)
                            Case "AnnexureC3ITC"
                                RowErrAnnexureC3ITC.Add(I)
                                ColErrAnnexureC3ITC.Add(J)
                            Case "AnnexureC3RITC"
                                RowErrAnnexureC3RITC.Add(I)
                                ColErrAnnexureC3RITC.Add(J)
                        End Select
                    End If
                Next
                XMLFile.WriteLine("</Record>")

            Next
            ' Nothing in this function catches exceptions. If a validator or a cell read throws,
            ' both streams stay open and both files stay on disk.
            XMLFile.WriteLine("</" & XMLRootTag & ">")

            ' fso1 is cleared on every call, so the caller must assign a FileSystemObject again
            ' before the next Check call. XMLFile and ErrorFile are held separately and are still
            ' closed below.
            fso1 = Nothing
            ' Closing flushes both streams, so the Kill and the zip step below work on complete
            ' files.
            XMLFile.Close()
            ErrorFile.Close()

            XMLFile = Nothing
            ErrorFile = Nothing

            ' A sheet with any error keeps only its error log. A clean sheet keeps only its XML,
            ' which is also zipped.
            If errflag = True Then
                ' Deleting the XML means a failed sheet leaves nothing for ValidateExcelData to
                ' load, so that sheet takes no part in the cross-check.
                Kill(XmlFilePath)
                Return False
            Else
                ' On a clean run the error log holds no lines, and it is removed here. Only the
                ' XML and its zip remain.
                Kill(ErrorFilePath)
                ' The zip takes the XML base name, e.g. Form24CAnnexureC1.xml becomes
                ' ZIP\Form24CAnnexureC1.zip.
                CreateZipFile(DirectoryName & "\ZIP\", Path.GetFileNameWithoutExtension(XmlFilePath) & ".zip", XmlFilePath)

                Return True
            End If
        Else

        End If
    End Function

    ''' <summary>
    ''' Validates a sheet laid out one field per row. Row J's value is in column 1, and
    ''' ColumnType(J), ColumnLength(J) and ColumnName(J) describe it. The whole sheet becomes a
    ''' single Record. Needs at least five rows, with TIN, year, period, month and quarter in rows 0
    ''' to 4, and a ColumnType entry for every row.
    ''' </summary>
    Public Function ChkMainForm(ByVal DTab As DataTable, ByVal ColumnType As ArrayList, ByVal ColumnLength As ArrayList, ByVal ColumnName As ArrayList, ByVal ColumnXmlTag As ArrayList, ByVal XMLRootTag As String, ByVal DirectoryName As String) As Boolean
        Dim errflag As Boolean = False
        Dim errflag1 As Boolean = False
        Dim strLine As String
        Dim J As Integer

        ' An empty table creates no files and falls through to return False. A table with fewer
        ' than five rows throws while rows 1 to 4 are read ahead below.
        If DTab.Rows.Count > 0 Then
            errflag1 = False
            ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CMainForm.txt"
            XmlFilePath = DirectoryName & "\XML\Form24CMainForm.xml"

            ' This function always writes the Form24CMainForm pair, whatever XMLRootTag is. The
            ' tag only names the root element and decides whether failures are recorded.
            XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
            ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)

            XMLFile.WriteLine("<?xml version='1.0'?>")
            XMLFile.WriteLine("<" & XMLRootTag & ">")
            ' A single Record wraps the whole sheet. Its child elements are the sheet's rows in
            ' table order, skipping rows whose ColumnLength is 0.
            XMLFile.WriteLine("<Record>")


            ' All five header values are read before the loop because FuncPeriod, reached at row
            ' 2, compares against MonthGlobal and QuarterGlobal. Without this it would see values
            ' left by an earlier call.
            TinGlobal = Trim(IIf(IsDBNull(DTab.Rows(0).Item(1)), "", DTab.Rows(0).Item(1)))
            YearGlobal = Trim(IIf(IsDBNull(DTab.Rows(1).Item(1)), "", DTab.Rows(1).Item(1)))
            PeriodGlobal = Trim(IIf(IsDBNull(DTab.Rows(2).Item(1)), "", DTab.Rows(2).Item(1)))
            MonthGlobal = Trim(IIf(IsDBNull(DTab.Rows(3).Item(1)), "", DTab.Rows(3).Item(1)))
            QuarterGlobal = Trim(IIf(IsDBNull(DTab.Rows(4).Item(1)), "", DTab.Rows(4).Item(1)))

            ' The loop runs over the table's rows, so ColumnType, ColumnLength, ColumnName and
            ' ColumnXmlTag each need an entry for every row. A shorter list throws at the first
            ' row beyond it.
            For J = 0 To DTab.Rows.Count - 1
                strLine = String.Empty
                ErrorMessage = String.Empty

                ' Only column 1 is read as the value. Column 0 takes no part in validation or
                ' output.
                strLine = Trim(IIf(IsDBNull(DTab.Rows(J).Item(1)), "", DTab.Rows(J).Item(1)))


                ' Each global is overwritten with this row's value just before its check, so the
                ' equality test against the global always passes here. Only FuncPeriod's month and
                ' quarter rule depends on the values read ahead.
                If ColumnType.Item(J) = "TIN" Then
                    TinGlobal = strLine
                    ErrorMessage += FuncTin(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                End If

                If ColumnType.Item(J) = "AYear" Then
                    YearGlobal = strLine
                    ErrorMessage += FuncYear(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                End If

                If ColumnType.Item(J) = "TPeriod" Then
                    PeriodGlobal = strLine
                    ErrorMessage += FuncPeriod(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                End If
                If ColumnType.Item(J) = "Month" Then
                    MonthGlobal = strLine
                    ErrorMessage += FuncMonth(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                End If
                If ColumnType.Item(J) = "Quarter" Then
                    QuarterGlobal = strLine
                    ErrorMessage += FuncQuarter(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                End If
                If ColumnType.Item(J) = "Date" Then ErrorMessage += FuncDate(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                If ColumnType.Item(J) = "Char" Then ErrorMessage += FuncCharChk(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                If ColumnType.Item(J) = "Number" Then ErrorMessage += FuncNumericChkWithMaxLen(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                If ColumnType.Item(J) = "NegNumber" Then ErrorMessage += FuncWithNegValues(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                If ColumnType.Item(J) = "NumberWithFixLen" Then ErrorMessage += FuncNumericChkWithFixLen(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                If ColumnType.Item(J) = "AnnexureType" Then ErrorMessage += FuncAnnexureTypeAB(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                If ColumnType.Item(J) = "SaleOrPurchase" Then ErrorMessage += FuncSaleOrPurchase(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                If ColumnType.Item(J) = "CommCode" Then ErrorMessage += FuncCommCode(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                If ColumnType.Item(J) = "Type" Then ErrorMessage += FuncType(strLine, ColumnLength.Item(J), ColumnName.Item(J))

                ' Rows with ColumnLength 0 are validated but not written to the XML.
                If Not CInt(ColumnLength.Item(J)) = 0 Then XMLFile.WriteLine("<" & ColumnXmlTag.Item(J) & ">" & System.Security.SecurityElement.Escape(strLine) & "</" & ColumnXmlTag.Item(J) & ">")

                If Not String.IsNullOrEmpty(ErrorMessage) Then
                    If errflag1 = False Then ErrorFile.WriteLine("Errors in Line Number : " & J + 2 & vbCrLf)
                    errflag1 = True
                    ErrorFile.WriteLine("   " & ErrorMessage)
                    errflag = True
                    ' Positions are kept only when XMLRootTag is Main_Form. With any other tag the
                    ' error log is still written, but the Row and Col lists stay unchanged.
                    Select Case XMLRootTag
                        Case "Main_Form"
                            RowErrReturnMain.Add(J)
                            ' The column is always recorded as 1 because every value of this
                            ' layout sits in column 1.
                            ColErrReturnMain.Add(1)
                    End Select
                End If

            Next
            XMLFile.WriteLine("</Record>")

            XMLFile.WriteLine("</" & XMLRootTag & ">")

            fso1 = Nothing
            XMLFile.Close()
            ErrorFile.Close()

            XMLFile = Nothing
            ErrorFile = Nothing

            If errflag = True Then
                Kill(XmlFilePath)
                Return False
            Else
                Kill(ErrorFilePath)
                ' The zip name is fixed, matching the fixed XML name that this function always
                ' writes.
                CreateZipFile(DirectoryName & "\ZIP\", "Form24CMainForm.zip", XmlFilePath)

                Return True
            End If
        Else

        End If
    End Function


    ''' <summary>
    ''' Same one-field-per-row layout as ChkMainForm. Only the TaxableTurnover_AcBook root tag
    ''' records failed cells in the Row and Col lists.
    ''' </summary>
    Public Function ChkTaxableTurnover_AcBook(ByVal DTab As DataTable, ByVal ColumnType As ArrayList, ByVal ColumnLength As ArrayList, ByVal ColumnName As ArrayList, ByVal ColumnXmlTag As ArrayList, ByVal XMLRootTag As String, ByVal DirectoryName As String) As Boolean
        Dim errflag As Boolean = False
        Dim errflag1 As Boolean = False
        Dim strLine As String
        Dim J As Integer

        ' At least five rows are needed, because rows 3 and 4 are read before the loop.
        If DTab.Rows.Count > 0 Then
            errflag1 = False
            ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CTaxableTurnover_AcBook.txt"
            XmlFilePath = DirectoryName & "\XML\Form24CTaxableTurnover_AcBook.xml"

            ' As in ChkMainForm, the file names are fixed, and XMLRootTag only names the root
            ' element and selects the recording case.
            XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
            ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)

            XMLFile.WriteLine("<?xml version='1.0'?>")
            XMLFile.WriteLine("<" & XMLRootTag & ">")
            XMLFile.WriteLine("<Record>")

            ' As in ChkMainForm, the month and quarter of rows 3 and 4 are read ahead for
            ' FuncPeriod, reached at row 2.
            MonthGlobal = Trim(IIf(IsDBNull(DTab.Rows(3).Item(1)), "", DTab.Rows(3).Item(1)))
            QuarterGlobal = Trim(IIf(IsDBNull(DTab.Rows(4).Item(1)), "", DTab.Rows(4).Item(1)))

            ' TIN, year and period are not read ahead here. Each global is overwritten at its own
            ' row just before its check, so a value left by an earlier sheet is replaced before it
            ' is used.
            For J = 0 To DTab.Rows.Count - 1
                strLine = String.Empty
                ErrorMessage = String.Empty

                strLine = Trim(IIf(IsDBNull(DTab.Rows(J).Item(1)), "", DTab.Rows(J).Item(1)))


                ' Each global is overwritten with this row's value just before its check.
                If ColumnType.Item(J) = "TIN" Then
                    TinGlobal = strLine
                    ErrorMessage += FuncTin(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                End If
                If ColumnType.Item(J) = "AYear" Then
                    YearGlobal = strLine
                    ErrorMessage += FuncYear(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                End If
                If ColumnType.Item(J) = "TPeriod" Then
                    PeriodGlobal = strLine
                    ErrorMessage += FuncPeriod(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                End If
                If ColumnType.Item(J) = "Month" Then
                    MonthGlobal = strLine
                    ErrorMessage += FuncMonth(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                End If
                If ColumnType.Item(J) = "Quarter" Then
                    QuarterGlobal = strLine
                    ErrorMessage += FuncQuarter(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                End If
                If ColumnType.Item(J) = "Date" Then ErrorMessage += FuncDate(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                If ColumnType.Item(J) = "Char" Then ErrorMessage += FuncCharChk(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                If ColumnType.Item(J) = "Number" Then ErrorMessage += FuncNumericChkWithMaxLen(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                If ColumnType.Item(J) = "NegNumber" Then ErrorMessage += FuncWithNegValues(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                If ColumnType.Item(J) = "NumberWithFixLen" Then ErrorMessage += FuncNumericChkWithFixLen(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                If ColumnType.Item(J) = "AnnexureType" Then ErrorMessage += FuncAnnexureTypeAB(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                If ColumnType.Item(J) = "SaleOrPurchase" Then ErrorMessage += FuncSaleOrPurchase(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                If ColumnType.Item(J) = "CommCode" Then ErrorMessage += FuncCommCode(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                If ColumnType.Item(J) = "Type" Then ErrorMessage += FuncType(strLine, ColumnLength.Item(J), ColumnName.Item(J))

                If Not CInt(ColumnLength.Item(J)) = 0 Then XMLFile.WriteLine("<" & ColumnXmlTag.Item(J) & ">" & System.Security.SecurityElement.Escape(strLine) & "</" & ColumnXmlTag.Item(J) & ">")

                If Not String.IsNullOrEmpty(ErrorMessage) Then
                    ' As in ChkMainForm, errflag1 is never reset inside the loop. Only one heading
                    ' appears, at the first failing row plus 2.
                    If errflag1 = False Then ErrorFile.WriteLine("Errors in Line Number : " & J + 2 & vbCrLf)
                    errflag1 = True
                    ErrorFile.WriteLine("   " & ErrorMessage)
                    errflag = True

                    ' Recording happens only under the TaxableTurnover_AcBook tag. The column is
                    ' stored as 1 because all values sit in column 1.
                    Select Case XMLRootTag
                        Case "TaxableTurnover_AcBook"
                            RowErrAcBook.Add(J)
                            ColErrAcBook.Add(1)
                    End Select
                End If

            Next
            XMLFile.WriteLine("</Record>")

            XMLFile.WriteLine("</" & XMLRootTag & ">")

            fso1 = Nothing
            XMLFile.Close()
            ErrorFile.Close()

            XMLFile = Nothing
            ErrorFile = Nothing

            If errflag = True Then
                Kill(XmlFilePath)
                Return False
            Else
                Kill(ErrorFilePath)
                ' The zip name is fixed to match this function's XML name.
                CreateZipFile(DirectoryName & "\ZIP\", "Form24CTaxableTurnover_AcBook.zip", XmlFilePath)

                Return True
            End If
        Else

        End If
    End Function



    '' Validations for All Grids 
    Public Function CheckGridValues(ByVal DTab As DataTable, ByVal ColumnType As ArrayList, ByVal ColumnLength As ArrayList, ByVal ColumnName As ArrayList, ByVal ColumnXmlTag As ArrayList, ByVal XMLRootTag As String, ByVal DirectoryName As String) As Boolean
        ' Same per-row rules as CheckValues for rows, columns, error lists and zip naming. Only
        ' the Main_Form file names differ.
        Dim errflag As Boolean = False
        ' errflag marks the whole sheet as failed, and errflag1 limits the heading to one per row.
        ' They play the same roles as in CheckValues.
        Dim errflag1 As Boolean = False
        Dim strLine As String
        Dim I, J As Integer

        ' An empty table creates nothing and the function returns False. For any non-empty table,
        ' row 0 must have at least five columns, because columns 3 and 4 are read ahead.
        If DTab.Rows.Count > 0 Then
            Select Case XMLRootTag
                Case "Main_Form"
                    ' Main_Form files are named Form24MainForm here, while CheckValues and
                    ' ChkMainForm use Form24CMainForm. ValidateExcelData loads only
                    ' Form24CMainForm.xml.
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24MainForm.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24MainForm.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)
                Case "DetailOfPurchase_7a"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CDetailOfPurchase_7a.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CDetailOfPurchase_7a.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)
                Case "UnregisteredDealerPurchase_7b"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CUnregisteredDealerPurchase_7b.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CUnregisteredDealerPurchase_7b.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)
                Case "TaxableTurnover_AcBook"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CTaxableTurnover_AcBook.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CTaxableTurnover_AcBook.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)
                Case "TaxableTurnover_NoAcBook"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CTaxableTurnover_NoAcBook.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CTaxableTurnover_NoAcBook.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)
                Case "ComputationOfTax"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CComputationOfTax.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CComputationOfTax.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)
                Case "TaxDeposit_BankOrTreasury"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CTaxDeposit_BankOrTreasury.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CTaxDeposit_BankOrTreasury.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)
                Case "TaxDeposit_AdjustmentVouchers"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CTaxDeposit_AdjustmentVouchers.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CTaxDeposit_AdjustmentVouchers.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)
                Case "TaxDeduction_AtSource"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CTaxDeduction_AtSource.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CTaxDeduction_AtSource.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)
                Case "AnnexureC1"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CAnnexureC1.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CAnnexureC1.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)
                Case "AnnexureC2"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CAnnexureC2.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CAnnexureC2.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)
                Case "AnnexureC3ITC"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CAnnexureC3ITC.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CAnnexureC3ITC.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)
                Case "AnnexureC3RITC"
                    ErrorFilePath = DirectoryName & "\Form24CErrors\Form24CAnnexureC3RITC.txt"
                    XmlFilePath = DirectoryName & "\XML\Form24CAnnexureC3RITC.xml"

                    XMLFile = fso1.CreateTextFile(XmlFilePath, True, False)
                    ErrorFile = fso1.CreateTextFile(ErrorFilePath, True, False)

            End Select

            ' The XML layout matches CheckValues: a declaration, the root element, and one Record
            ' per table row.
            XMLFile.WriteLine("<?xml version='1.0'?>")
            XMLFile.WriteLine("<" & XMLRootTag & ">")
            ' As in CheckValues, this sheet's own month and quarter are read ahead for FuncPeriod.
            MonthGlobal = Trim(IIf(IsDBNull(DTab.Rows(0).Item(3)), "", DTab.Rows(0).Item(3)))
            QuarterGlobal = Trim(IIf(IsDBNull(DTab.Rows(0).Item(4)), "", DTab.Rows(0).Item(4)))

            ' Row 0 sets the reference header values at columns 0 to 4, and every later row is
            ' compared with them. Different header values in a later row produce Invalid messages
            ' for that row.
            For I = 0 To DTab.Rows.Count - 1

                errflag1 = False
                XMLFile.WriteLine("<Record>")

                ' The columns are driven by ColumnType's length, so the other three lists and the
                ' table must have at least that many entries.
                For J = 0 To ColumnType.Count - 1
                    strLine = String.Empty
                    ErrorMessage = String.Empty

                    If I = 0 Then
                        If J = 0 Then
                            TinGlobal = Trim(IIf(IsDBNull(DTab.Rows(I).Item(J)), "", DTab.Rows(I).Item(J)))
                        ElseIf J = 1 Then
                            YearGlobal = Trim(IIf(IsDBNull(DTab.Rows(I).Item(J)), "", DTab.Rows(I).Item(J)))
                        ElseIf J = 2 Then
                            PeriodGlobal = Trim(IIf(IsDBNull(DTab.Rows(I).Item(J)), "", DTab.Rows(I).Item(J)))
                        ElseIf J = 3 Then
                            MonthGlobal = Trim(IIf(IsDBNull(DTab.Rows(I).Item(J)), "", DTab.Rows(I).Item(J)))
                        ElseIf J = 4 Then
                            QuarterGlobal = Trim(IIf(IsDBNull(DTab.Rows(I).Item(J)), "", DTab.Rows(I).Item(J)))
                        End If
                    End If

                    ' A DBNull cell becomes an empty string, which the validators report as blank.
                    ' Trimmed text is what gets validated and written.
                    strLine = Trim(IIf(IsDBNull(DTab.Rows(I).Item(J)), "", DTab.Rows(I).Item(J)))
                    If ColumnType.Item(J) = "TIN" Then ErrorMessage += FuncTin(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "AYear" Then ErrorMessage += FuncYear(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "TPeriod" Then ErrorMessage += FuncPeriod(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "Month" Then ErrorMessage += FuncMonth(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "Quarter" Then ErrorMessage += FuncQuarter(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "Date" Then ErrorMessage += FuncDate(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "Char" Then ErrorMessage += FuncCharChk(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "Number" Then ErrorMessage += FuncNumericChkWithMaxLen(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "NegNumber" Then ErrorMessage += FuncWithNegValues(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "NumberWithFixLen" Then ErrorMessage += FuncNumericChkWithFixLen(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "AnnexureType" Then ErrorMessage += FuncAnnexureTypeAB(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "SaleOrPurchase" Then ErrorMessage += FuncSaleOrPurchase(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "CommCode" Then ErrorMessage += FuncCommCode(strLine, ColumnLength.Item(J), ColumnName.Item(J))
                    If ColumnType.Item(J) = "Type" Then ErrorMessage += FuncType(strLine, ColumnLength.Item(J), ColumnName.Item(J))

                    ' Columns with an empty ColumnName are validated but not written, so the XML
                    ' carries only the named columns, in ColumnType order.
                    If Not ColumnName.Item(J) = String.Empty Then XMLFile.WriteLine("<" & ColumnXmlTag.Item(J) & ">" & System.Security.SecurityElement.Escape(strLine) & "</" & ColumnXmlTag.Item(J) & ">")

                    If Not String.IsNullOrEmpty(ErrorMessage) Then
                        If errflag1 = False Then ErrorFile.WriteLine("Errors in Line Number : " & I + 2 & vbCrLf)
                        errflag1 = True
                        ErrorFile.WriteLine("   " & ErrorMessage)
                        errflag = True

                        Select Case XMLRootTag
                            Case "Main_Form"
                                RowErrReturnMain.Add(I)
                                ColErrReturnMain.Add(J)
                            Case "DetailOfPurchase_7a"
                                RowErrDetPur.Add(I)
                                ColErrDetPur.Add(J)
                            Case "UnregisteredDealerPurchase_7b"
                                RowErrUnregDetPur.Add(I)
                                ColErrUnregDetPur.Add(J)
                            Case "TaxableTurnover_AcBook"
                                RowErrAcBook.Add(I)
                                ColErrAcBook.Add(J)
                            Case "TaxableTurnover_NoAcBook"
                                RowErrNoAcBook.Add(I)
                                ColErrNoAcBook.Add(J)
                            Case "ComputationOfTax"
                                RowErrCompTax.Add(I)
                                ColErrCompTax.Add(J)
                            Case "TaxDeposit_BankOrTreasury"
                                RowErrTaxBank.Add(I)
                                ColErrTaxBank.Add(J)
                            Case "TaxDeposit_AdjustmentVouchers"
                                RowErrTaxVoucher.Add(I)
                                ColErrTaxVoucher.Add(J)
                            Case "TaxDeduction_AtSource"
                                RowErrTaxSource.Add(I)
                                ColErrTaxSource.Add(J)
                            Case "AnnexureC1"
                                RowErrAnnexureC1.Add(I)
                                ColErrAnnexureC1.Add(J)
                            Case "AnnexureC2"
                                RowErrAnnexureC2.Add(I)
                                ColErrAnnexureC2.Add(J)
                            Case "AnnexureC3ITC"
                                RowErrAnnexureC3ITC.Add(I)
                                ColErrAnnexureC3ITC.Add(J)
                            Case "AnnexureC3RITC"
                                RowErrAnnexureC3RITC.Add(I)
                                ColErrAnnexureC3RITC.Add(J)
                        End Select
                    End If
                Next
                XMLFile.WriteLine("</Record>")

            Next
            XMLFile.WriteLine("</" & XMLRootTag & ">")

            fso1 = Nothing
            XMLFile.Close()
            ErrorFile.Close()

            XMLFile = Nothing
            ErrorFile = Nothing

            ' A failing sheet keeps only its error log. A clean one keeps its XML and a zip named
            ' after the XML base name, for example Form24MainForm.zip under the Main_Form tag.
            If errflag = True Then
                Kill(XmlFilePath)
                Return False
            Else
                Kill(ErrorFilePath)
                CreateZipFile(DirectoryName & "\ZIP\", Path.GetFileNameWithoutExtension(XmlFilePath) & ".zip", XmlFilePath)

                Return True
            End If
        Else

        End If
    End Function

    ''Check TIN Number'

    Public Function FuncTin(ByRef DealerTin As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        ' Returns the messages for one TIN value, or an empty string. The result lives in the
        ' shared FuncError, so callers must use it before calling another validator. Values arrive
        ' trimmed, so an all-space cell counts as blank. Only the field named exactly "Dealer TIN"
        ' is matched against TinGlobal.
        FuncError = ""
        ' A blank value returns only the blank message, because every other rule sits in the Else
        ' branch.
        If String.IsNullOrEmpty(DealerTin) Or DealerTin = "" Then
            FuncError += FieldName & " cannot be Blank " & vbCrLf

        Else

            ''Checked with TinGlobal
            If FieldName = "Dealer TIN" Then
                ' Only the label Dealer TIN is compared with TinGlobal. A TIN column with any
                ' other label is checked only for length and digits. The comparison uses the value
                ' before any zero is prepended below.
                If Not DealerTin = TinGlobal Then
                    FuncError += " Invalid " & FieldName & vbCrLf
                End If
            End If

            ' The length test runs on the value as passed in. With FieldLength 11, a 10-character
            ' value starting with a non-zero digit is padded instead of failing. A 10-character
            ' value starting with 0, or a value of any other wrong length, gets the length
            ' message.
            If Not Len(DealerTin) = FieldLength Then

                ' A 10-character value whose first character is not 0 gets no length error.
                ' Instead it gets back the 0 that Excel drops from a number, e.g. 1234567890
                ' becomes 01234567890, in the caller's value and so in the XML.
                If Mid$(DealerTin, 1, 1) <> "0" And Len(DealerTin) = 10 Then
                    ' The padded value is what IsNumeric checks next. Because DealerTin is ByRef,
                    ' the padded value is also what the Check loops write to the XML.
                    DealerTin = "0" + DealerTin
                Else
                    FuncError = FuncError & " Length of " & FieldName & " Must be " & FieldLength & vbCrLf
                End If
            End If

            ' IsNumeric accepts forms such as a leading sign or an exponent, so this test does not
            ' by itself limit the value to digits.
            If Not IsNumeric(DealerTin) Then
                FuncError += " " & FieldName & " Must be Numeric." & vbCrLf
            End If

        End If
        Return FuncError
    End Function

    Public Function FuncYear(ByVal AssessmentYear As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        ' A blank year returns only the blank message. The comparison, length, arithmetic and
        ' format tests run only for non-blank text.
        If String.IsNullOrEmpty(AssessmentYear) Or AssessmentYear = "" Then
            FuncError += FieldName & " cannot be Blank " & vbCrLf

        Else

            ''Checked with YearGlobal
            If Not AssessmentYear = YearGlobal Then
                FuncError += " Invalid " & FieldName & vbCrLf
            End If

            ' The length test and the tests below are independent, so one malformed value can
            ' collect several messages at once.
            If Not Len(AssessmentYear) = FieldLength Then
                FuncError = FuncError + " Length of " & FieldName & " must be " & FieldLength & vbCrLf
            End If

            ' Example 2009-2010: Mid(1, 4) gives 2009, plus 1 is 2010, which equals Mid(6, 4).
            ' Text that Val cannot read yields 0 and fails this test.
            If Not Val(Mid(AssessmentYear, 1, 4)) + 1 = Val(Mid(AssessmentYear, 6, 4)) Then
                FuncError += " Invalid " & FieldName & vbCrLf
            End If

            ' A separator other than a dash at character 5 passes the arithmetic test above,
            ' because Val reads the two years, but fails here.
            If Mid(AssessmentYear, 5, 1) <> "-" Then
                FuncError += " " & FieldName & " Must be in the format 2009-2010" & vbCrLf
            End If

        End If
        Return FuncError
    End Function

    Public Function FuncPeriod(ByVal TaxPeriod As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        ' A blank period returns only the blank message and skips the month and quarter rule.
        If String.IsNullOrEmpty(TaxPeriod) Or TaxPeriod = "" Then
            FuncError += FieldName & " cannot be Blank " & vbCrLf

        Else

            ''Checked with PeriodGlobal
            If Not TaxPeriod = PeriodGlobal Then
                FuncError += "Invalid " & FieldName & vbCrLf
            End If

            ''Returnform24C'
            If TaxPeriod = "1" And (MonthGlobal <> "0" Or QuarterGlobal <> "0") Then
                FuncError += "Month and Quarter must be 0 for Tax Period=1 " & vbCrLf
            ElseIf TaxPeriod = "2" And (MonthGlobal = "0" Or QuarterGlobal <> "0") Then
                FuncError += "Month must be between 1 and 12 and Quarter must be 0 for Tax Period=2 " & vbCrLf
            ElseIf TaxPeriod = "3" And (MonthGlobal <> "0" Or QuarterGlobal = "0") Then
                FuncError += "Month must be 0 and Quarter must be between 1 and 4 for Tax Period=3 " & vbCrLf
            End If

            ' The length and value tests below both run. With FieldLength 1, the text "12"
            ' collects a length message and a value message.
            If Not Len(TaxPeriod) = FieldLength Then
                FuncError = FuncError & " Length of " & FieldName & "Must be " & FieldLength & vbCrLf
            End If

            ' Only the exact texts 1, 2 and 3 pass; "01" fails here even though IsNumeric accepts
            ' it.
            If Not TaxPeriod = "1" And Not TaxPeriod = "2" And Not TaxPeriod = "3" Then
                FuncError = FuncError + " Value of " & FieldName + " Must be 1,2 or 3" & vbCrLf
            End If

            ' Non-numeric text such as "x" has already failed the value test above, so it collects
            ' both messages.
            If Not IsNumeric(TaxPeriod) Then
                FuncError = FuncError + " " & FieldName + " Must be Numeric" & vbCrLf
            End If

        End If
        Return FuncError
    End Function


    Public Function FuncMonth(ByVal month As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        ' A blank month returns only the blank message.
        If String.IsNullOrEmpty(month) Or month = "" Then
            FuncError += FieldName & " cannot be Blank " & vbCrLf
        Else
            ''Checked with MonthGlobal
            If Not month = MonthGlobal Then
                FuncError += " Invalid " & FieldName & vbCrLf
            End If

            ' A value longer than FieldLength gets the range message, not a length message.
            If Len(month) > FieldLength Then
                FuncError += "  " & FieldName & " must be within the range of 1-12" & vbCrLf
            End If

            ' A non-numeric month gets this message, and the range test below is skipped because
            ' it requires IsNumeric.
            If Not IsNumeric(month) Then
                FuncError += "  " & FieldName & " must be numeric" & vbCrLf
            End If

            ' Month 0 passes, which FuncPeriod needs for periods 1 and 3; only values above 12
            ' fail. CInt rounds first, so 12.4 becomes 12 and passes.
            If Not String.IsNullOrEmpty(month) And Not month = "" And IsNumeric(month) Then
                ' Only the upper bound is enforced here. A negative value such as -1 is not above
                ' 12 and passes this test.
                If CInt(month) > 12 Then
                    FuncError += "  " & FieldName & " must be within the range of 1-12 only." & vbCrLf
                End If
            End If
        End If
        Return FuncError
    End Function


    Public Function FuncQuarter(ByVal quarter As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        ' A blank quarter returns only the blank message.
        If String.IsNullOrEmpty(quarter) Or quarter = "" Then
            FuncError += FieldName & " cannot be Blank " & vbCrLf

        Else

            ''Checked with QuarterGlobal
            If Not quarter = QuarterGlobal Then
                FuncError += " Invalid " & FieldName & vbCrLf
            End If

            ' With FieldLength 1, the value 10 gets both this length message and the range message
            ' below.
            If Len(quarter) > FieldLength Then
                FuncError = FuncError + " Length of " & FieldName & " Must be Maximum " & FieldLength & vbCrLf
            End If

            If Not IsNumeric(quarter) Then
                FuncError = FuncError + " " & FieldName & " Must be Numeric." & vbCrLf
            End If

            If Not String.IsNullOrEmpty(quarter) And Not quarter = "" And IsNumeric(quarter) Then
                ' quarter is text that is converted to a number for this comparison. 0 passes and
                ' only values above 4 fail.
                If quarter > 4 Then
                    ' A negative quarter is not above 4 and passes the range test.
                    FuncError = FuncError + " " & FieldName & " Must be in the Range 1-4" & vbCrLf
                End If
            End If

        End If
        Return FuncError

    End Function

    Public Function FuncDate(ByVal Fieldvalue As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        ' Only blank values are handled before the shape tests, which run on any non-blank text.
        If String.IsNullOrEmpty(Fieldvalue) Or Fieldvalue = "" Then
            FuncError += FieldName & " cannot be Blank " & vbCrLf

        Else
            ' Only the shape is checked: length FieldLength and slashes at positions 3 and 6, e.g.
            ' 05/07/2010 with FieldLength 10. Day and month are not range-checked, so 31/02/2010
            ' passes.
            If Len(Fieldvalue) <> FieldLength Then
                FuncError += " Length of " + FieldName + " Must be maximum.Must be in dd/mm/yyyy format. " & vbCrLf
            End If

            ' Mid returns empty text past the end of a short value, so a short value fails this
            ' test instead of throwing. A value of 8 characters with FieldLength 10 collects the
            ' length message, and also this one if its slashes are not at positions 3 and 6.
            If Not Mid(Fieldvalue, 3, 1) = "/" Or Not Mid(Fieldvalue, 6, 1) = "/" Then
                FuncError += " " & FieldName & " Must be in dd/mm/yyyy format." & vbCrLf
            End If
        End If

        Return FuncError

    End Function


    ''' <summary>
    ''' Splits on "/" and builds a DateTime from part 2 as the year, part 0 as the month and part 1
    ''' as the day. Any exception, such as fewer than three parts, non-numeric text or an
    ''' out-of-range month or day, returns False.
    ''' </summary>
    Private Function ValidateDate(ByVal dateString As String) As Boolean
        Try
            Dim dateArray() = dateString.Split("/")
            Dim dateObj As New DateTime(Convert.ToInt32(dateArray(2)), Convert.ToInt32(dateArray(0)), Convert.ToInt32(dateArray(1)))
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    '***** Check Annexure C1 type A for AnnexureC1, B for AnnexureC2
    Public Function FuncAnnexureTypeAB(ByVal Fieldvalue As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        ' A blank value returns only the blank message.
        If String.IsNullOrEmpty(Fieldvalue) Or Fieldvalue = "" Then
            FuncError += FieldName & " cannot be Blank " & vbCrLf

        Else
            ' With FieldLength 1, "AB" fails both the length test and the value test.
            If Not Len(Fieldvalue) = FieldLength Then
                FuncError = FuncError + " Length of " & FieldName & " Must be " & FieldLength & vbCrLf
            End If

            ' Case is ignored, so a lowercase a or b passes and goes into the XML as typed.
            If UCase(Fieldvalue) <> "A" And UCase(Fieldvalue) <> "B" Then
                FuncError += " " & FieldName & " Must be either A or B" & vbCrLf
            End If

        End If
        Return FuncError
    End Function


    '***** Check Sales OR Purchase '*****
    Public Function FuncSaleOrPurchase(ByVal Fieldvalue As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        ' A blank value returns only the blank message.
        If String.IsNullOrEmpty(Fieldvalue) Or Fieldvalue = "" Then
            FuncError += FieldName & " cannot be Blank " & vbCrLf

        Else
            ' With FieldLength 1, "SP" collects both the length and value messages.
            If Not Len(Fieldvalue) = FieldLength Then
                FuncError = FuncError & " Length of " & FieldName & " Must be " & FieldLength & vbCrLf
            End If

            ' Case is ignored here too; the value is written to the XML as typed.
            If UCase(Fieldvalue) <> "S" And UCase(Fieldvalue) <> "P" Then
                FuncError += " " & FieldName & " Must be either S or P.S for Sale and P for Purchase." & vbCrLf
            End If
        End If
        Return FuncError
    End Function

    '''' Check Numeric value of any datatype with maxlen upto FieldLength
    Public Function FuncNumericChkWithMaxLen(ByVal Fieldvalue As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        ' A blank value returns only the blank message. The remaining tests run independently and
        ' can each add a message.
        If String.IsNullOrEmpty(Fieldvalue) Or Fieldvalue = "" Then
            FuncError += FieldName & " cannot be Blank " & vbCrLf
        Else
            ' A failed numeric test does not stop the special-character and length tests. The sign
            ' test is guarded by IsNumeric, so text that cannot be converted never reaches that
            ' comparison.
            If Not IsNumeric(Fieldvalue) Then
                FuncError += " " & FieldName & " Must be Numeric." & vbCrLf
            End If
            ' Commas count as special characters in numbers, so 1,000 is rejected. FuncCharChk
            ' allows commas.
            If InStr(Fieldvalue, "&") <> 0 Or InStr(Fieldvalue, "*") <> 0 Or InStr(Fieldvalue, "#") <> 0 Or InStr(Fieldvalue, ";") <> 0 Or InStr(Fieldvalue, "'") <> 0 Or InStr(Fieldvalue, ",") <> 0 Then
                FuncError += FieldName & " should not contain special characters. " & vbCrLf
            End If
            If IsNumeric(Fieldvalue) Then
                ' The text is converted to a number for this test, so -0.5 fails and 0 passes.
                If Fieldvalue < 0 Then
                    ' The message is added once. A value such as -5 with FieldLength 1 also gets
                    ' the length message below.
                    FuncError += FieldName & " cannot be Negative " & vbCrLf
                End If
            End If

            ' Length counts the raw text, including sign and decimal point; 1234.50 is 7
            ' characters.
            If Len(Fieldvalue) > FieldLength Then
                FuncError = FuncError & " Length of " & FieldName & " Must be maximum " & FieldLength & vbCrLf
            End If
        End If
        Return FuncError
    End Function

    '''' Check Negative value of Numeric datatype with maxlen upto FieldLength
    Public Function FuncWithNegValues(ByVal Fieldvalue As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        ' Same checks as FuncNumericChkWithMaxLen without the negative test, so -250 passes when
        ' FieldLength is at least 4.
        FuncError = ""
        If String.IsNullOrEmpty(Fieldvalue) Or Fieldvalue = "" Then
            FuncError += FieldName & " cannot be Blank " & vbCrLf
        Else
            ' The special characters tested are ampersand, asterisk, hash, semicolon, apostrophe
            ' and comma.
            If InStr(Fieldvalue, "&") <> 0 Or InStr(Fieldvalue, "*") <> 0 Or InStr(Fieldvalue, "#") <> 0 Or InStr(Fieldvalue, ";") <> 0 Or InStr(Fieldvalue, "'") <> 0 Or InStr(Fieldvalue, ",") <> 0 Then
                FuncError += FieldName & " should not contain special characters. " & vbCrLf
            End If

            ' Length counts the raw text, so a minus sign uses one of the FieldLength characters.
            If Len(Fieldvalue) > FieldLength Then
                FuncError = FuncError & " Length of " & FieldName & " Must be maximum " & FieldLength & vbCrLf
            End If

            ' The numeric test runs last here, so its message appears after any special-character
            ' and length messages.
            If Not IsNumeric(Fieldvalue) Then
                FuncError += " " & FieldName & " Must be Numeric." & vbCrLf
            End If
        End If
        Return FuncError
    End Function

    '''' Check Numeric value of any datatype with fixed len = FieldLength
    Public Function FuncNumericChkWithFixLen(ByVal Fieldvalue As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        ' FuncLen holds the measured length that is compared with FieldLength. FuncFormat holds
        ' the pattern text built from FieldLength.
        Dim FuncLen As Long
        Dim FuncFormat As String

        If String.IsNullOrEmpty(Fieldvalue) Or Fieldvalue = "" Then
            FuncError += FieldName & " cannot be Blank " & vbCrLf
        Else
            ' The same special characters as FuncNumericChkWithMaxLen are rejected, comma
            ' included.
            If InStr(Fieldvalue, "&") <> 0 Or InStr(Fieldvalue, "*") <> 0 Or InStr(Fieldvalue, "#") <> 0 Or InStr(Fieldvalue, ";") <> 0 Or InStr(Fieldvalue, "'") <> 0 Or InStr(Fieldvalue, ",") <> 0 Then
                FuncError += FieldName & " should not contain special characters. " & vbCrLf
            End If


            ' For a value longer than FieldLength, the measured length comes from Format's output
            ' rather than from the typed text. That output must still equal FieldLength for the
            ' value to pass.
            If Len(Fieldvalue) > FieldLength Then
                FuncFormat = Format(FieldLength, "0")
                FuncLen = Len(Format(Fieldvalue, FuncFormat))
            Else
                ' A value no longer than FieldLength is measured as typed, so leading zeros must
                ' be present. With FieldLength 5, 00123 passes and 123 fails.
                FuncLen = Len(Fieldvalue)
            End If


            If Not FuncLen = FieldLength Then
                FuncError = FuncError & " Length of " & FieldName & " Must be " & FieldLength & vbCrLf
            End If

            ' The numeric test is independent of the length test, so a value such as "00A23" with
            ' FieldLength 5 passes on length but fails here.
            If Not IsNumeric(Fieldvalue) Then
                FuncError += " " & FieldName & " Must be Numeric." & vbCrLf
            End If
        End If
        Return FuncError
    End Function

    '***** Check for Characters
    Public Function FuncCharChk(ByVal Fieldvalue As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        ' A blank value returns only the blank message.
        If String.IsNullOrEmpty(Fieldvalue) Or Fieldvalue = "" Then
            FuncError += FieldName & " cannot be Blank " & vbCrLf
        Else
            ' Length counts characters after trimming. A 40-character value passes with
            ' FieldLength 40, and 41 characters fail.
            If Len(Fieldvalue) > FieldLength Then
                FuncError = FuncError & " Length of " & FieldName & " Must be maximum " & FieldLength & vbCrLf
            End If


            ' Unlike the numeric checks, a comma is allowed in text fields.
            If InStr(Fieldvalue, "&") <> 0 Or InStr(Fieldvalue, "*") <> 0 Or InStr(Fieldvalue, "#") <> 0 Or InStr(Fieldvalue, ";") <> 0 Or InStr(Fieldvalue, "'") <> 0 Then
                FuncError += FieldName & " should not contain special characters. " & vbCrLf
            End If

        End If
        Return FuncError
    End Function


    Public Function FuncCommCode(ByVal Fieldvalue As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        ' A blank code returns only the blank message.
        If String.IsNullOrEmpty(Fieldvalue) Or Fieldvalue = "" Then
            FuncError += FieldName & " cannot be Blank " & vbCrLf
        Else

            ' The length test is fixed at 8 characters; FieldLength only appears in the message.
            If Not Len(Fieldvalue) = 8 Then
                FuncError = FuncError & " Length of " & FieldName & " Must be " & FieldLength & "." & vbCrLf
            End If

        End If
        Return FuncError
    End Function


    Public Function FuncType(ByVal Fieldvalue As String, ByVal FieldLength As Integer, ByVal FieldName As String) As String
        FuncError = ""
        Dim FirstChar As String
        Dim SecondChar As String

        ' A blank value returns only the blank message, before any letters are taken from the
        ' label.
        If String.IsNullOrEmpty(Fieldvalue) Or Fieldvalue = "" Then
            FuncError += FieldName & " cannot be Blank " & vbCrLf
        Else
            ' The allowed values come from the field label: the character after "(" and
            ' FieldLength characters after "/". A label like Type (R/U) with FieldLength 1 gives R
            ' and U. Without "(", InStr returns 0 and the label's first character is used.
            ' Matching ignores case.
            FirstChar = Mid(FieldName, InStr(FieldName, "(") + 1, 1)
            SecondChar = Mid(FieldName, InStr(FieldName, "/") + 1, FieldLength)

            If String.IsNullOrEmpty(Fieldvalue) Or Fieldvalue = "" Then
                FuncError = FuncError & " " & FieldName & " Must be either " & FirstChar & " or " & SecondChar & vbCrLf
            End If

            ' The whole value is compared, so with allowed letters R and U the text RU matches
            ' neither and fails.
            If Not UCase(Fieldvalue) = UCase(FirstChar) And Not UCase(Fieldvalue) = UCase(SecondChar) Then
                FuncError = FuncError & " " & FieldName & " Must be either " & FirstChar & " or " & SecondChar & vbCrLf
            End If
        End If
        Return FuncError
    End Function

    ''' <summary>
    ''' Writes into the currently open XMLFile, so it only works between file creation and close
    ''' inside a Check function.
    ''' </summary>
    Public Sub GenerateXML(ByVal RSData As String, ByVal TagXML As String)
        ' SecurityElement.Escape replaces angle brackets, ampersands, quotes and apostrophes with
        ' entity references, so the element stays well-formed whatever the cell holds. The value
        ' is trimmed first, as in the Check loops.
        XMLFile.WriteLine("<" & TagXML & ">" & System.Security.SecurityElement.Escape(Trim(RSData)) & "</" & TagXML & ">")
    End Sub

    ''' <summary>
    ''' Flags 1 and 2 both open a Record. Any other flag appends to the shared ErrorMessage, which
    ''' the Check loops reset for each cell.
    ''' </summary>
    Public Sub OpenRootTag(ByVal XMLFileFlag As String)
        ' Flags 1 and 2 write the same element, so the flag only separates a valid call from an
        ' invalid one.
        If XMLFileFlag = "1" Then
            XMLFile.WriteLine("<Record>")
        ElseIf XMLFileFlag = "2" Then
            XMLFile.WriteLine("<Record>")
        Else
            ErrorMessage += ("Invalid Type")
        End If


    End Sub

    Public Sub CloseRootTag(ByVal XMLFileFlag As String)
        ' Any flag other than 1 or 2 writes nothing and, unlike OpenRootTag, adds no message.
        If XMLFileFlag = "1" Then
            XMLFile.WriteLine("</Record>")
        ElseIf XMLFileFlag = "2" Then
            XMLFile.WriteLine("</Record>")
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the first spreadsheet row of Sheet holds the expected marker in column
    ''' ColumnIndex. HDR=NO makes the header row itself the first data row, and IMEX=1 reads
    ''' mixed-type columns as text. Sheet must be one of the listed names. A sheet with no rows
    ''' throws when Rows(0) is read.
    ''' </summary>
    Public Function ChkValidExcelFile(ByVal file As String, ByVal Sheet As String, ByVal ColumnIndex As Integer) As Boolean
        ' A fresh connection, command, adapter and DataSet are used for each call, so nothing is
        ' shared between workbooks.
        Dim strExcelConn As OleDbConnection = New OleDbConnection
        Dim cmd As OleDbCommand = New OleDbCommand
        Dim da As OleDbDataAdapter = New OleDbDataAdapter
        Dim ds As DataSet = New DataSet

        ' The Jet 4.0 provider with Excel 8.0 reads .xls workbooks. The extended properties are
        ' quoted because they contain their own semicolons.
        strExcelConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + file + ";Extended Properties=" + ControlChars.Quote + "Excel 8.0;HDR=NO;IMEX=1;" + ControlChars.Quote + ";Persist Security Info=False"

        Dim sqlSelect As String = String.Empty

        ' Jet addresses a worksheet as its name followed by $ in brackets, and TOP 1 limits the
        ' read to the first row. A Sheet value outside this list leaves the query text empty, and
        ' the command then fails during Fill.
        If Sheet = "Main_Form" Then sqlSelect = "SELECT top 1 * FROM [Main_Form$]"
        If Sheet = "DetailOfPurchase_7a" Then sqlSelect = "SELECT top 1 * FROM [DetailOfPurchase_7a$]"
        If Sheet = "UnregisteredDealerPurchase_7b" Then sqlSelect = "SELECT top 1 * FROM [UnregisteredDealerPurchase_7b$]"
        If Sheet = "TaxableTurnover_AcBook" Then sqlSelect = "SELECT top 1 * FROM [TaxableTurnover_AcBook$]"
        If Sheet = "TaxableTurnover_NoAcBook" Then sqlSelect = "SELECT top 1 * FROM [TaxableTurnover_NoAcBook$]"
        If Sheet = "ComputationOfTax" Then sqlSelect = "SELECT top 1 * FROM [ComputationOfTax$]"
        If Sheet = "TaxDeposit_BankOrTreasury" Then sqlSelect = "SELECT top 1 * FROM [TaxDeposit_BankOrTreasury$]"
        If Sheet = "TaxDeposit_AdjustmentVouchers" Then sqlSelect = "SELECT top 1 * FROM [TaxDeposit_AdjustmentVouchers$]"
        If Sheet = "TaxDeduction_AtSource" Then sqlSelect = "SELECT top 1 * FROM [TaxDeduction_AtSource$]"
        If Sheet = "AnnexureC1" Then sqlSelect = "SELECT top 1 * FROM [AnnexureC1$]"
        If Sheet = "AnnexureC2" Then sqlSelect = "SELECT top 1 * FROM [AnnexureC2$]"
        If Sheet = "AnnexureC3ITC" Then sqlSelect = "SELECT top 1 * FROM [AnnexureC3ITC$]"
        If Sheet = "AnnexureC3RITC" Then sqlSelect = "SELECT top 1 * FROM [AnnexureC3RITC$]"

        ' Open sits outside the Try, so a failed open throws before there is anything to close.
        ' The Finally closes the connection even when Fill throws.
        strExcelConn.Open()
        Try
            cmd = New OleDbCommand(sqlSelect, strExcelConn)
            da.SelectCommand = cmd
            da.Fill(ds, "Data")
        Finally
            strExcelConn.Close()
        End Try

        ' An empty cell becomes "" and returns False. A ColumnIndex beyond the row's width throws.
        ' Only the exact marker text returns True.
        If IIf(IsDBNull(ds.Tables("Data").Rows(0).Item(ColumnIndex)), "", ds.Tables("Data").Rows(0).Item(ColumnIndex)) = "PELREVEL123" Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' The password is set before AddFile, so the added entry is encrypted with it. The empty
    ''' directory path puts the XML at the archive root. zipFileStoragePath must exist and end with
    ''' a separator.
    ''' </summary>
    Public Sub CreateZipFile(ByVal zipFileStoragePath As String, ByVal zipFileName As String, ByVal fileToCompress As String)
        ' The Using block disposes the ZipFile when it ends, including when AddFile or Save
        ' throws.
        Using zipFile As New Ionic.Zip.ZipFile

            ' Every archive this module writes uses this same fixed password.
            zipFile.Password = "<ZIP_PASSWORD>"

            zipFile.AddFile(System.IO.Path.GetFullPath(fileToCompress), "")
            ' The archive is written at the concatenation of folder and name, for example the ZIP
            ' folder plus Form24CAnnexureC1.zip. The source XML stays where it was.
            zipFile.Save(zipFileStoragePath & zipFileName)

        End Using
    End Sub

    ''' <summary>
    ''' Cross-checks the first record of every sheet's XML in XMLPath against the main form. TIN,
    ''' year, period, month and quarter in columns 0 to 4 must match as exact text. XML files exist
    ''' only for sheets that passed validation, so failed or absent sheets are skipped. Shows why
    ''' and returns False when the main form is missing or any sheet differs.
    ''' </summary>
    Public Function ValidateExcelData(ByVal XMLPath As String) As Boolean

        ' Each sheet has its own table, which starts empty. A sheet with no matching file keeps
        ' zero rows, and its comparison below is skipped.
        Dim redefile As FileInfo()
        Dim errormsg As String = String.Empty
        Dim ds As New DataSet
        Dim dtReturnMain As New DataTable
        Dim dtDetPur7A As New DataTable
        Dim dtUnRegDetPur7B As New DataTable
        Dim dtTurnoverAcBook As New DataTable
        Dim dtTurnoverNoAcBook As New DataTable
        Dim dtCompTax As New DataTable
        Dim dtTaxDepBank As New DataTable
        Dim dtTaxDepVoucher As New DataTable
        Dim dtTaxDedSource As New DataTable
        Dim dtAnnexurec1 As New DataTable
        Dim dtAnnexurec2 As New DataTable
        Dim dtAnnexurec3_ITC As New DataTable
        Dim dtAnnexurec3_RITC As New DataTable

        ' Only files directly inside XMLPath are listed, and only those with an xml extension.
        Dim dirinfo1 As New DirectoryInfo(Trim(XMLPath))
        redefile = dirinfo1.GetFiles("*.xml")
        ' ExcelData starts True and is cleared by a missing main form or by any mismatching sheet.
        Dim ExcelData As Boolean = True
        Dim Tin As String = String.Empty
        Dim Year As String = String.Empty
        Dim Period As String = String.Empty
        Dim Month As String = String.Empty
        Dim Quarter As String = String.Empty

        ' Each listed file is tested against every known name. A recognised name loads its table,
        ' and unrecognised xml files are ignored.
        For Each fil As FileInfo In redefile
            ' File names are matched without regard to case.
            If UCase(fil.Name) = UCase("Form24CMainForm.XML") Then
                ' A fresh DataSet for each file keeps the tables of different files apart. ReadXml
                ' infers the columns from the elements of the file being read.
                ds = New DataSet
                ds.Clear()
                ds.Dispose()
                ds.ReadXml(XMLPath & "\Form24CMainForm.xml")
                ' Copy detaches the table so ds can be replaced for the next file. Tables(0) is
                ' the table ReadXml builds from the Record elements.
                dtReturnMain = ds.Tables(0).Copy
            End If
            If UCase(fil.Name) = UCase("Form24CDetailOfPurchase_7a.XML") Then
                ds = New DataSet
                ds.Clear()
                ds.Dispose()
                ds.ReadXml(XMLPath & "\Form24CDetailOfPurchase_7a.xml")
                dtDetPur7A = ds.Tables(0).Copy
            End If

            If UCase(fil.Name) = UCase("Form24CUnregisteredDealerPurchase_7b.XML") Then
                ds = New DataSet
                ds.Clear()
                ds.Dispose()
                ds.ReadXml(XMLPath & "\Form24CUnregisteredDealerPurchase_7b.xml")
                dtUnRegDetPur7B = ds.Tables(0).Copy
            End If

            If UCase(fil.Name) = UCase("Form24CTaxableTurnover_AcBook.XML") Then
                ds = New DataSet
                ds.Clear()
                ds.Dispose()
                ds.ReadXml(XMLPath & "\Form24CTaxableTurnover_AcBook.xml")
                dtTurnoverAcBook = ds.Tables(0).Copy
            End If

            If UCase(fil.Name) = UCase("Form24CTaxableTurnover_NoAcBook.XML") Then
                ds = New DataSet
                ds.Clear()
                ds.Dispose()
                ds.ReadXml(XMLPath & "\Form24CTaxableTurnover_NoAcBook.xml")
                dtTurnoverNoAcBook = ds.Tables(0).Copy
            End If

            If UCase(fil.Name) = UCase("Form24CComputationOfTax.XML") Then
                ds = New DataSet
                ds.Clear()
                ds.Dispose()
                ds.ReadXml(XMLPath & "\Form24CComputationOfTax.xml")
                dtCompTax = ds.Tables(0).Copy
            End If

            If UCase(fil.Name) = UCase("Form24CTaxDeposit_BankOrTreasury.XML") Then
                ds = New DataSet
                ds.Clear()
                ds.Dispose()
                ds.ReadXml(XMLPath & "\Form24CTaxDeposit_BankOrTreasury.xml")
                dtTaxDepBank = ds.Tables(0).Copy
            End If

            If UCase(fil.Name) = UCase("Form24CTaxDeposit_AdjustmentVouchers.XML") Then
                ds = New DataSet
                ds.Clear()
                ds.Dispose()
                ds.ReadXml(XMLPath & "\Form24CTaxDeposit_AdjustmentVouchers.xml")
                dtTaxDepVoucher = ds.Tables(0).Copy
            End If

            If UCase(fil.Name) = UCase("Form24CTaxDeduction_AtSource.XML") Then
                ds = New DataSet
                ds.Clear()
                ds.Dispose()
                ds.ReadXml(XMLPath & "\Form24CTaxDeduction_AtSource.xml")
                dtTaxDedSource = ds.Tables(0).Copy
            End If

            If UCase(fil.Name) = UCase("Form24CAnnexureC1.XML") Then
                ds = New DataSet
                ds.Clear()
                ds.Dispose()
                ds.ReadXml(XMLPath & "\Form24CAnnexureC1.xml")
                dtAnnexurec1 = ds.Tables(0).Copy
            End If

            If UCase(fil.Name) = UCase("Form24CAnnexureC2.XML") Then
                ds = New DataSet
                ds.Clear()
                ds.Dispose()
                ds.ReadXml(XMLPath & "\Form24CAnnexureC2.xml")
                dtAnnexurec2 = ds.Tables(0).Copy
            End If

            If UCase(fil.Name) = UCase("Form24CAnnexureC3ITC.XML") Then
                ds = New DataSet
                ds.Clear()
                ds.Dispose()
                ds.ReadXml(XMLPath & "\Form24CAnnexureC3ITC.xml")
                dtAnnexurec3_ITC = ds.Tables(0).Copy
            End If

            If UCase(fil.Name) = UCase("Form24CAnnexureC3RITC.XML") Then
                ds = New DataSet
                ds.Clear()
                ds.Dispose()
                ds.ReadXml(XMLPath & "\Form24CAnnexureC3RITC.xml")
                dtAnnexurec3_RITC = ds.Tables(0).Copy
            End If


        Next

        ''' Check this First
        If dtReturnMain.Rows.Count = 0 Then
            ' This message is shown at once, separately from the mismatch messages collected
            ' below.
            errormsg += ">> Main Form is Mandatory to upload" & vbCrLf
            MsgBox(errormsg)
            ExcelData = False
        End If

        ' With no main form, Tin, Year, Period, Month and Quarter stay empty. Any loaded sheet
        ' then differs and is added to errormsg, but that text is never shown, because the final
        ' MsgBox needs main form rows.
        If dtReturnMain.Rows.Count > 0 Then
            ' Main form values are trimmed here. The other sheets are compared as read, which
            ' matches because the Check functions trimmed every value before writing it.
            Tin = Trim(dtReturnMain.Rows(0).Item(0).ToString)
            Year = Trim(dtReturnMain.Rows(0).Item(1).ToString)
            Period = Trim(dtReturnMain.Rows(0).Item(2).ToString)
            Month = Trim(dtReturnMain.Rows(0).Item(3).ToString)
            Quarter = Trim(dtReturnMain.Rows(0).Item(4).ToString)
        End If

        ' ReadXml's columns follow the element order of a Record, so items 0 to 4 are the first
        ' five elements written for this sheet. The header fields must therefore be the first five
        ' tags in its XML.
        If dtDetPur7A.Rows.Count > 0 Then
            ' Only row 0 is compared here, because the remaining rows of each sheet were already
            ' matched to their own row 0 during validation.
            If Not dtDetPur7A.Rows(0).Item(0).ToString = Tin Or Not dtDetPur7A.Rows(0).Item(1).ToString = Year Or Not dtDetPur7A.Rows(0).Item(2).ToString = Period Or Not dtDetPur7A.Rows(0).Item(3).ToString = Month Or Not dtDetPur7A.Rows(0).Item(4).ToString = Quarter Then
                ' Or evaluates all five comparisons, and any single difference marks the whole
                ' sheet. Each sheet adds its own line, so several mismatching sheets are listed
                ' together.
                errormsg += ">> Tin Number/Assessment Year/Tax Period/Month/Quarter  in DetailOfPurchase_7a Sheet does not Match with Main Form." & vbCrLf
                ExcelData = False

            End If
        End If

        ' Same five-field test as the other sheets, using this sheet's first record.
        If dtUnRegDetPur7B.Rows.Count > 0 Then
            If Not dtUnRegDetPur7B.Rows(0).Item(0).ToString = Tin Or Not dtUnRegDetPur7B.Rows(0).Item(1).ToString = Year Or Not dtUnRegDetPur7B.Rows(0).Item(2).ToString = Period Or Not dtUnRegDetPur7B.Rows(0).Item(3).ToString = Month Or Not dtUnRegDetPur7B.Rows(0).Item(4).ToString = Quarter Then
                errormsg += ">> Tin Number/Assessment Year/Tax Period/Month/Quarter  in UnregisteredDealerPurchase_7b Sheet does not Match with Main Form." & vbCrLf
                ExcelData = False
            End If
        End If
        ' Same five-field test. This table may come from ChkTaxableTurnover_AcBook, whose single
        ' Record has its fields in row order.
        If dtTurnoverAcBook.Rows.Count > 0 Then
            If Not dtTurnoverAcBook.Rows(0).Item(0).ToString = Tin Or Not dtTurnoverAcBook.Rows(0).Item(1).ToString = Year Or Not dtTurnoverAcBook.Rows(0).Item(2).ToString = Period Or Not dtTurnoverAcBook.Rows(0).Item(3).ToString = Month Or Not dtTurnoverAcBook.Rows(0).Item(4).ToString = Quarter Then
                errormsg += ">> Tin Number/Assessment Year/Tax Period/Month/Quarter  in TaxableTurnover_AcBook Sheet does not Match with Main Form." & vbCrLf
                ExcelData = False
            End If
        End If
        ' Same five-field test for the turnover sheet without account books.
        If dtTurnoverNoAcBook.Rows.Count > 0 Then
            If Not dtTurnoverNoAcBook.Rows(0).Item(0).ToString = Tin Or Not dtTurnoverNoAcBook.Rows(0).Item(1).ToString = Year Or Not dtTurnoverNoAcBook.Rows(0).Item(2).ToString = Period Or Not dtTurnoverNoAcBook.Rows(0).Item(3).ToString = Month Or Not dtTurnoverNoAcBook.Rows(0).Item(4).ToString = Quarter Then
                errormsg += ">> Tin Number/Assessment Year/Tax Period/Month/Quarter  in TaxableTurnover_NoAcBook Sheet does not Match with Main Form." & vbCrLf
                ExcelData = False
            End If
        End If
        ' Same five-field test for the tax computation sheet.
        If dtCompTax.Rows.Count > 0 Then
            If Not dtCompTax.Rows(0).Item(0).ToString = Tin Or Not dtCompTax.Rows(0).Item(1).ToString = Year Or Not dtCompTax.Rows(0).Item(2).ToString = Period Or Not dtCompTax.Rows(0).Item(3).ToString = Month Or Not dtCompTax.Rows(0).Item(4).ToString = Quarter Then
                errormsg += ">> Tin Number/Assessment Year/Tax Period/Month/Quarter  in ComputationOfTax Sheet does not Match with Main Form." & vbCrLf
                ExcelData = False
            End If
        End If
        ' Same five-field test for bank or treasury deposits.
        If dtTaxDepBank.Rows.Count > 0 Then
            If Not dtTaxDepBank.Rows(0).Item(0).ToString = Tin Or Not dtTaxDepBank.Rows(0).Item(1).ToString = Year Or Not dtTaxDepBank.Rows(0).Item(2).ToString = Period Or Not dtTaxDepBank.Rows(0).Item(3).ToString = Month Or Not dtTaxDepBank.Rows(0).Item(4).ToString = Quarter Then
                errormsg += ">> Tin Number/Assessment Year/Tax Period/Month/Quarter  in TaxDeposit_BankOrTreasury Sheet does not Match with Main Form." & vbCrLf
                ExcelData = False
            End If
        End If
        ' Same five-field test for adjustment vouchers.
        If dtTaxDepVoucher.Rows.Count > 0 Then
            If Not dtTaxDepVoucher.Rows(0).Item(0).ToString = Tin Or Not dtTaxDepVoucher.Rows(0).Item(1).ToString = Year Or Not dtTaxDepVoucher.Rows(0).Item(2).ToString = Period Or Not dtTaxDepVoucher.Rows(0).Item(3).ToString = Month Or Not dtTaxDepVoucher.Rows(0).Item(4).ToString = Quarter Then
                errormsg += ">> Tin Number/Assessment Year/Tax Period/Month/Quarter  in TaxDeposit_AdjustmentVouchers Sheet does not Match with Main Form." & vbCrLf
                ExcelData = False
            End If
        End If
        ' Same five-field test for tax deducted at source.
        If dtTaxDedSource.Rows.Count > 0 Then
            If Not dtTaxDedSource.Rows(0).Item(0).ToString = Tin Or Not dtTaxDedSource.Rows(0).Item(1).ToString = Year Or Not dtTaxDedSource.Rows(0).Item(2).ToString = Period Or Not dtTaxDedSource.Rows(0).Item(3).ToString = Month Or Not dtTaxDedSource.Rows(0).Item(4).ToString = Quarter Then
                errormsg += ">> Tin Number/Assessment Year/Tax Period/Month/Quarter  in TaxDeduction_AtSource Sheet does not Match with Main Form." & vbCrLf
                ExcelData = False
            End If
        End If
        ' Same five-field test for the first annexure.
        If dtAnnexurec1.Rows.Count > 0 Then
            If Not dtAnnexurec1.Rows(0).Item(0).ToString = Tin Or Not dtAnnexurec1.Rows(0).Item(1).ToString = Year Or Not dtAnnexurec1.Rows(0).Item(2).ToString = Period Or Not dtAnnexurec1.Rows(0).Item(3).ToString = Month Or Not dtAnnexurec1.Rows(0).Item(4).ToString = Quarter Then
                errormsg += ">> Tin Number/Assessment Year/Tax Period/Month/Quarter  in AnnexureC1 Sheet does not Match with Main Form." & vbCrLf
                ExcelData = False
            End If
        End If
        ' Same five-field test for the second annexure.
        If dtAnnexurec2.Rows.Count > 0 Then
            If Not dtAnnexurec2.Rows(0).Item(0).ToString = Tin Or Not dtAnnexurec2.Rows(0).Item(1).ToString = Year Or Not dtAnnexurec2.Rows(0).Item(2).ToString = Period Or Not dtAnnexurec2.Rows(0).Item(3).ToString = Month Or Not dtAnnexurec2.Rows(0).Item(4).ToString = Quarter Then
                errormsg += ">> Tin Number/Assessment Year/Tax Period/Month/Quarter  in AnnexureC2 Sheet does not Match with Main Form." & vbCrLf
                ExcelData = False
            End If
        End If
        ' Same five-field test for the ITC part of the third annexure.
        If dtAnnexurec3_ITC.Rows.Count > 0 Then
            If Not dtAnnexurec3_ITC.Rows(0).Item(0).ToString = Tin Or Not dtAnnexurec3_ITC.Rows(0).Item(1).ToString = Year Or Not dtAnnexurec3_ITC.Rows(0).Item(2).ToString = Period Or Not dtAnnexurec3_ITC.Rows(0).Item(3).ToString = Month Or Not dtAnnexurec3_ITC.Rows(0).Item(4).ToString = Quarter Then
                errormsg += ">> Tin Number/Assessment Year/Tax Period/Month/Quarter  in AnnexureC3ITC Sheet does not Match with Main Form." & vbCrLf
                ExcelData = False
            End If
        End If
        ' Same five-field test for the RITC part of the third annexure.
        If dtAnnexurec3_RITC.Rows.Count > 0 Then
            If Not dtAnnexurec3_RITC.Rows(0).Item(0).ToString = Tin Or Not dtAnnexurec3_RITC.Rows(0).Item(1).ToString = Year Or Not dtAnnexurec3_RITC.Rows(0).Item(2).ToString = Period Or Not dtAnnexurec3_RITC.Rows(0).Item(3).ToString = Month Or Not dtAnnexurec3_RITC.Rows(0).Item(4).ToString = Quarter Then
                errormsg += ">> Tin Number/Assessment Year/Tax Period/Month/Quarter  in AnnexureC3RITC Sheet does not Match with Main Form." & vbCrLf
                ExcelData = False
            End If
        End If

        ' The sheets that differ are shown; a missing main form was shown above.
        If Not ExcelData And dtReturnMain.Rows.Count > 0 Then MsgBox(errormsg)
        ' True only when the main form was found and every loaded sheet matched it on all five
        ' fields.
        Return ExcelData
    End Function

End Module
