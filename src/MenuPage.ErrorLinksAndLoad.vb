' Handles the menu form's error-report links, the check that runs before the XML step, and the
' form's startup setup. Each error link reads one worksheet from the workbook chosen in
' OpenFileDialog1 into the form-level dt, using the shared SQL field. It then hides itself and
' hands the table to the GridData form, together with that sheet's row and column error lists from
' ReturnForm24C.Validate. The load handler disables the links and certificate pickers, binds four
' lists to certificate items and fills the financial-year list. Small helpers hash a string, draw
' a random number and probe a configured URL for connectivity.
Imports System
Imports System.Data
Imports System.IO
Imports System.Net
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Text
Imports System.Math
Imports TinValidateUP.clsValidations
Imports Microsoft.Win32
Imports System.Text.RegularExpressions
Imports System.Security.Cryptography.X509Certificates
Imports System.Security

Partial Public Class MenuPage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The sheet is read again from the workbook file here rather than reused, so the grid shows
    ''' the file's current rows beside the error positions recorded for that sheet.
    ''' </summary>
    Private Sub LinkLabel7_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked

        ' dt is shared by every link handler, so the previous sheet's table is emptied and
        ' released before the next one replaces it; dt must already hold a table here.
        dt.Clear()
        dt.Dispose()

        ' In Excel-style SQL, a bracketed name ending in $ selects a whole worksheet.
        SQL = "SELECT * FROM [TaxableTurnover_AcBook$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "Data")

        ' Once clicked, the link is hidden, so each sheet's error view opens from it only once
        ' while it stays hidden.
        LinkLabel7.Visible = False
        My.Forms.GridData.Show()
        ' The sheet name and both error lists go to GridData together, so they must all belong to
        ' the same worksheet.
        My.Forms.GridData.LoadDatagrid(dt, "TaxableTurnover_AcBook", ReturnForm24C.Validate.RowErrAcBook, ReturnForm24C.Validate.ColErrAcBook)

    End Sub

    Private Sub LinkLabel8_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked

        dt.Clear()
        dt.Dispose()

        SQL = "SELECT * FROM [TaxableTurnover_NoAcBook$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "Data")

        LinkLabel8.Visible = False
        My.Forms.GridData.Show()
        My.Forms.GridData.LoadDatagrid(dt, "TaxableTurnover_NoAcBook", ReturnForm24C.Validate.RowErrNoAcBook, ReturnForm24C.Validate.ColErrNoAcBook)

    End Sub

    ''' <summary>
    ''' Shows the bank or treasury deposit sheet in the same way, paired with the TaxBank error
    ''' lists.
    ''' </summary>
    Private Sub LinkLabel9_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked

        SQL = "SELECT * FROM [TaxDeposit_BankOrTreasury$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "Data")

        LinkLabel9.Visible = False
        My.Forms.GridData.Show()
        My.Forms.GridData.LoadDatagrid(dt, "TaxDeposit_BankOrTreasury", ReturnForm24C.Validate.RowErrTaxBank, ReturnForm24C.Validate.ColErrTaxBank)

    End Sub

    Private Sub LinkLabel10_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel10.LinkClicked

        dt.Clear()
        dt.Dispose()

        SQL = "SELECT * FROM [TaxDeposit_AdjustmentVouchers$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "Data")

        LinkLabel10.Visible = False
        My.Forms.GridData.Show()
        My.Forms.GridData.LoadDatagrid(dt, "TaxDeposit_AdjustmentVouchers", ReturnForm24C.Validate.RowErrTaxVoucher, ReturnForm24C.Validate.ColErrTaxVoucher)

    End Sub

    Private Sub LinkLabel11_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel11.LinkClicked

        dt.Clear()
        dt.Dispose()

        SQL = "SELECT * FROM [TaxDeduction_AtSource$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "Data")

        LinkLabel11.Visible = False
        My.Forms.GridData.Show()
        My.Forms.GridData.LoadDatagrid(dt, "TaxDeduction_AtSource", ReturnForm24C.Validate.RowErrTaxSource, ReturnForm24C.Validate.ColErrTaxSource)

    End Sub

    ''' <summary>
    ''' Shows Annexure C2 in the same way; the table name and error lists must match the sheet
    ''' queried below.
    ''' </summary>
    Private Sub LinkLabel13_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel13.LinkClicked

        dt.Clear()
        dt.Dispose()

        SQL = "SELECT * FROM [AnnexureC2$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "Data")

        LinkLabel13.Visible = False
        My.Forms.GridData.Show()
        My.Forms.GridData.LoadDatagrid(dt, "AnnexureC2", ReturnForm24C.Validate.RowErrAnnexureC2, ReturnForm24C.Validate.ColErrAnnexureC2)

    End Sub

    Private Sub LinkLabel14_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel14.LinkClicked

        dt.Clear()
        dt.Dispose()

        SQL = "SELECT * FROM [AnnexureC3ITC$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "Data")

        LinkLabel14.Visible = False
        My.Forms.GridData.Show()

        My.Forms.GridData.LoadDatagrid(dt, "AnnexureC3ITC", ReturnForm24C.Validate.RowErrAnnexureC3ITC, ReturnForm24C.Validate.ColErrAnnexureC3ITC)

    End Sub

    ''' <summary>
    ''' Derives the output folder as an XML subfolder beside the workbook. For example,
    ''' D:\Data\book.xls gives D:\Data\XML. It moves on only when ValidateExcelData accepts that
    ''' folder.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim FolderName As String = Trim(Path.GetDirectoryName(OpenFileDialog1.FileName) + "\XML")
        ' On a mismatch ValidateExcelData shows the sheets that differ and only the message is
        ' set here. The tab stays where it is and txtXml is left unchanged.
        If Not (ReturnForm24C.Validate.ValidateExcelData(FolderName)) Then
            lblerr.Text = "Error: Tin Number/Assessment Year/Tax Period/Month/Quarter in Sheets do not match Tin Number/Assessment Year/Tax Period/Month/Quarter Main From, please correct it."
        Else
            ' On success the folder is shown in txtXml and the second tab (index 1) is opened.
            Me.txtXml.Text = Path.GetDirectoryName(OpenFileDialog1.FileName) + "\XML"
            TabControl1.SelectTab(1)
        End If
    End Sub

    ''' <summary>
    ''' Encodes the string with the system's default code page and hashes it with MD5. BitConverter
    ''' renders the 16 bytes as "AB-CD-…", so removing the dashes leaves 32 uppercase hex
    ''' characters.
    ''' </summary>
    Private Function GetMD5Hash(ByVal rawString As String) As String
        Dim hash As MD5 = MD5.Create()
        Dim asciiString As Byte() = System.Text.Encoding.Default.GetBytes(rawString)
        Dim hashedBytes As Byte() = hash.ComputeHash(asciiString)
        Return BitConverter.ToString(hashedBytes).Replace("-", String.Empty)
    End Function

    ''' <summary>
    ''' Random.Next includes min and excludes max, so RandomNumber(1, 10) returns 1 through 9; it
    ''' throws when min is greater than max.
    ''' </summary>
    Private Function RandomNumber(ByVal min As Integer, ByVal max As Integer) As Integer
        Dim random As Random = New Random()
        Return random.Next(min, max)
    End Function

    ''' <summary>
    ''' Returns True only when a request to My.Settings.InternetCheckUrl answers with status 200.
    ''' Any exception, including the WebException that GetResponse raises for error statuses, gives
    ''' False.
    ''' </summary>
    Public Function GotInternet() As Boolean
        Dim inetAvailable As Boolean = False
        Try
            Dim Request As System.Net.HttpWebRequest
            Request = System.Net.HttpWebRequest.Create(My.Settings.InternetCheckUrl)
            Dim Response As System.Net.HttpWebResponse = Request.GetResponse
            Request.Abort()
            If Response.StatusCode = Net.HttpStatusCode.OK Then
                inetAvailable = True
            End If

        Catch ex As WebException
            inetAvailable = False
        Catch ex As Exception
            inetAvailable = False
        End Try
        Return inetAvailable
    End Function

    ''' <summary>
    ''' Everything runs in one Try, so a failure at any step shows its message and leaves the later
    ''' setup steps undone.
    ''' </summary>
    Private Sub MenuPage_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Try

            LinkLabel4.Enabled = False
            LinkLabel5.Enabled = False
            LinkLabel6.Enabled = False
            LinkLabel7.Enabled = False
            LinkLabel8.Enabled = False
            LinkLabel3.Enabled = False
            LinkLabel9.Enabled = False
            LinkLabel10.Enabled = False
            LinkLabel11.Enabled = False
            LinkLabel12.Enabled = False
            LinkLabel13.Enabled = False
            LinkLabel14.Enabled = False
            LinkLabel15.Enabled = False

            ' Setting index 0 needs Combo_month to already hold items.
            Combo_month.SelectedIndex = 0
            ComboBox4.Items.Clear()

            ' The bound items must expose Text and Value properties, because the display and value
            ' members below name them.
            ComboBox4.DataSource = GetCertificateItems()
            ComboBox4.DisplayMember = "Text"
            ComboBox4.ValueMember = "Value"
            CMBNew_DigiSign.Items.Clear()
            CMBNew_DigiSign.DataSource = GetCertificateItems()
            CMBNew_DigiSign.DisplayMember = "Text"
            CMBNew_DigiSign.ValueMember = "Value"
            CmbPendingDigiSign.Items.Clear()
            CmbPendingDigiSign.DataSource = GetCertificateItems()
            CmbPendingDigiSign.DisplayMember = "Text"
            CmbPendingDigiSign.ValueMember = "Value"

            CMBNew_DigiSign.Enabled = False
            CmbPendingDigiSign.Enabled = False
            Combo_month.Enabled = False
            Combo_quarter.Enabled = False
            ddlFinYr.Items.Clear()

            Dim n As Integer
            ' Counts down from next year to five years back, giving seven entries. For current
            ' year Y, the first entry is "Y-(Y+1)" and the last is "(Y-6)-(Y-5)".
            For n = DateTime.Now.Year + 1 To DateTime.Now.Year - 5 Step -1
                ddlFinYr.Items.Add((n - 1) & "-" & n)
            Next n
            ' Index 1 selects "(Y-1)-Y", the financial year that ends in the current calendar
            ' year.
            ddlFinYr.SelectedIndex = 1

            ' The zero-return certificate list is filled the same way and starts disabled, like
            ' the other signing pickers.
            ddlZeroR_Digisign.Items.Clear()
            ddlZeroR_Digisign.DataSource = GetCertificateItems()
            ddlZeroR_Digisign.DisplayMember = "Text"
            ddlZeroR_Digisign.ValueMember = "Value"
            ddlZeroR_Digisign.Enabled = False

        Catch Exp As Exception
            MsgBox(Exp.Message)
        End Try
    End Sub

    Public Sub GetInternetInfo()

    End Sub

    ''' <summary>
    ''' Each tick creates a new ConnectQualityView and calls CheckInetConnection on it, so no state
    ''' is kept between ticks.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Dim NetConnect As New ConnectQualityView
        NetConnect.CheckInetConnection()
    End Sub

    ''' <summary>
    ''' Shows Annexure C3 RITC in the same way, paired with the AnnexureC3RITC error lists.
    ''' </summary>
    Private Sub LinkLabel15_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel15.LinkClicked

        dt.Clear()
        dt.Dispose()

        SQL = "SELECT * FROM [AnnexureC3RITC$]"
        dt = SqlDataFunctions.LoadData(OpenFileDialog1.FileName, SQL, "Data")

        LinkLabel15.Visible = False
        My.Forms.GridData.Show()

        My.Forms.GridData.LoadDatagrid(dt, "AnnexureC3RITC", ReturnForm24C.Validate.RowErrAnnexureC3RITC, ReturnForm24C.Validate.ColErrAnnexureC3RITC)

    End Sub

    Private Sub TabPage3_Click(sender As System.Object, e As System.EventArgs) Handles TabPage3.Click

    End Sub
End Class
