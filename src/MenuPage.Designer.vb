<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuPage
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MenuPage))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.OpenFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.CmbPendingDigiSign = New System.Windows.Forms.ComboBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.lblIsValid = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtmsg1 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.txtXMLFold = New System.Windows.Forms.TextBox()
        Me.txtURcpt = New System.Windows.Forms.TextBox()
        Me.txtUPwd = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.CMBNew_DigiSign = New System.Windows.Forms.ComboBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.lblmsg = New System.Windows.Forms.Label()
        Me.lblRcpt = New System.Windows.Forms.Label()
        Me.txtPan = New System.Windows.Forms.TextBox()
        Me.lblRcptMsg = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.txtXml = New System.Windows.Forms.TextBox()
        Me.txtPwd = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnUpload = New System.Windows.Forms.Button()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblPwd = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LinkLabel15 = New System.Windows.Forms.LinkLabel()
        Me.lnkAnnexureC3RITC = New System.Windows.Forms.LinkLabel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblerr = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LinkLabel14 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel13 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel12 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel11 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel10 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel9 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.lnkAnnexureC2 = New System.Windows.Forms.LinkLabel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lnkTaxAcBook = New System.Windows.Forms.LinkLabel()
        Me.lnkDtlPur = New System.Windows.Forms.LinkLabel()
        Me.lnkDtlPurUnReg = New System.Windows.Forms.LinkLabel()
        Me.lnkTaxNAcBook = New System.Windows.Forms.LinkLabel()
        Me.lnkCompTax = New System.Windows.Forms.LinkLabel()
        Me.lnkTaxBank = New System.Windows.Forms.LinkLabel()
        Me.lnkTaxVoucher = New System.Windows.Forms.LinkLabel()
        Me.lnkTaxAtSource = New System.Windows.Forms.LinkLabel()
        Me.lnkAnnexureC1 = New System.Windows.Forms.LinkLabel()
        Me.lnkAnnexureC3ITC = New System.Windows.Forms.LinkLabel()
        Me.lnkMainform = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ddlZeroR_Digisign = New System.Windows.Forms.ComboBox()
        Me.Chk_ZeroR_DigiSign = New System.Windows.Forms.CheckBox()
        Me.txtZeroPwd = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txt_msgzr = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.groupbox2 = New System.Windows.Forms.GroupBox()
        Me.Combo_quarter = New System.Windows.Forms.ComboBox()
        Me.Combo_month = New System.Windows.Forms.ComboBox()
        Me.RadioButton_quarter = New System.Windows.Forms.RadioButton()
        Me.RadioButton_month = New System.Windows.Forms.RadioButton()
        Me.RadioButton_year = New System.Windows.Forms.RadioButton()
        Me.ddlFinYr = New System.Windows.Forms.ComboBox()
        Me.txtTIN = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.txtDCPwd = New System.Windows.Forms.TextBox()
        Me.lblDCPwd = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txt_tindr = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btn_registerdc = New System.Windows.Forms.Button()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lbl_validfrom = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.lbl_thumbprint = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.lbl_validto = New System.Windows.Forms.Label()
        Me.lbl_issuer = New System.Windows.Forms.Label()
        Me.lbl_friendlyName = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.ConnectStateView1 = New ReturnForm24C.ConnectStateView()
        Me.ConnectQualityView1 = New ReturnForm24C.ConnectQualityView()
        Me.TabPage3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.groupbox2.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(172, 605)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(532, 14)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Developed by Example Software Group , Sample Town - 000000"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.LightGray
        Me.TabPage3.Controls.Add(Me.Label51)
        Me.TabPage3.Controls.Add(Me.CmbPendingDigiSign)
        Me.TabPage3.Controls.Add(Me.CheckBox2)
        Me.TabPage3.Controls.Add(Me.lblIsValid)
        Me.TabPage3.Controls.Add(Me.Label26)
        Me.TabPage3.Controls.Add(Me.Label25)
        Me.TabPage3.Controls.Add(Me.Label24)
        Me.TabPage3.Controls.Add(Me.txtmsg1)
        Me.TabPage3.Controls.Add(Me.TextBox3)
        Me.TabPage3.Controls.Add(Me.txtXMLFold)
        Me.TabPage3.Controls.Add(Me.txtURcpt)
        Me.TabPage3.Controls.Add(Me.txtUPwd)
        Me.TabPage3.Controls.Add(Me.Button4)
        Me.TabPage3.Controls.Add(Me.Button3)
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(910, 527)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Upload Files on Existing Receipt Number"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label51.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label51.Location = New System.Drawing.Point(167, 196)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(160, 13)
        Me.Label51.TabIndex = 32
        Me.Label51.Text = "Select Digital Signature"
        '
        'CmbPendingDigiSign
        '
        Me.CmbPendingDigiSign.FormattingEnabled = True
        Me.CmbPendingDigiSign.Location = New System.Drawing.Point(461, 191)
        Me.CmbPendingDigiSign.Name = "CmbPendingDigiSign"
        Me.CmbPendingDigiSign.Size = New System.Drawing.Size(210, 21)
        Me.CmbPendingDigiSign.TabIndex = 31
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(689, 195)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(159, 17)
        Me.CheckBox2.TabIndex = 30
        Me.CheckBox2.Text = "Digitally Sign Return"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'lblIsValid
        '
        Me.lblIsValid.AutoSize = True
        Me.lblIsValid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblIsValid.Location = New System.Drawing.Point(696, 48)
        Me.lblIsValid.Name = "lblIsValid"
        Me.lblIsValid.Size = New System.Drawing.Size(45, 13)
        Me.lblIsValid.TabIndex = 29
        Me.lblIsValid.Text = "Label20"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Red
        Me.Label26.Location = New System.Drawing.Point(20, 446)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(102, 15)
        Me.Label26.TabIndex = 28
        Me.Label26.Text = "Please Note : -"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(20, 459)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(871, 13)
        Me.Label25.TabIndex = 16
        Me.Label25.Text = "________________________________________________________________________________________________________________________________________________"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Times New Roman", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(316, 18)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(183, 22)
        Me.Label24.TabIndex = 27
        Me.Label24.Text = "Upload Pending Files"
        '
        'txtmsg1
        '
        Me.txtmsg1.BackColor = System.Drawing.Color.White
        Me.txtmsg1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmsg1.Location = New System.Drawing.Point(168, 340)
        Me.txtmsg1.Multiline = True
        Me.txtmsg1.Name = "txtmsg1"
        Me.txtmsg1.ReadOnly = True
        Me.txtmsg1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtmsg1.Size = New System.Drawing.Size(615, 99)
        Me.txtmsg1.TabIndex = 26
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.LightGray
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox3.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBox3.Location = New System.Drawing.Point(90, 484)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(731, 25)
        Me.TextBox3.TabIndex = 25
        Me.TextBox3.Text = "Using This option,you may upload the files which has not been uploaded earlier d" & _
            "ue to any reason." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtXMLFold
        '
        Me.txtXMLFold.Location = New System.Drawing.Point(462, 150)
        Me.txtXMLFold.Name = "txtXMLFold"
        Me.txtXMLFold.Size = New System.Drawing.Size(177, 20)
        Me.txtXMLFold.TabIndex = 22
        '
        'txtURcpt
        '
        Me.txtURcpt.Location = New System.Drawing.Point(461, 108)
        Me.txtURcpt.Name = "txtURcpt"
        Me.txtURcpt.Size = New System.Drawing.Size(127, 20)
        Me.txtURcpt.TabIndex = 20
        '
        'txtUPwd
        '
        Me.txtUPwd.Location = New System.Drawing.Point(461, 69)
        Me.txtUPwd.Name = "txtUPwd"
        Me.txtUPwd.Size = New System.Drawing.Size(127, 20)
        Me.txtUPwd.TabIndex = 18
        Me.txtUPwd.UseSystemPasswordChar = True
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Green
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.White
        Me.Button4.Location = New System.Drawing.Point(466, 269)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(127, 44)
        Me.Button4.TabIndex = 24
        Me.Button4.Text = "UploadFiles"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(681, 150)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 23
        Me.Button3.Text = "Browse"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(167, 150)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(111, 13)
        Me.Label19.TabIndex = 21
        Me.Label19.Text = "Select XML Folder"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(166, 108)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(257, 17)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "Please enter your Receipt Number :"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(166, 69)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(281, 17)
        Me.Label17.TabIndex = 17
        Me.Label17.Text = "Please enter your e-Return Password :"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.LightGray
        Me.TabPage2.Controls.Add(Me.Label50)
        Me.TabPage2.Controls.Add(Me.CMBNew_DigiSign)
        Me.TabPage2.Controls.Add(Me.CheckBox1)
        Me.TabPage2.Controls.Add(Me.lblmsg)
        Me.TabPage2.Controls.Add(Me.lblRcpt)
        Me.TabPage2.Controls.Add(Me.txtPan)
        Me.TabPage2.Controls.Add(Me.lblRcptMsg)
        Me.TabPage2.Controls.Add(Me.TextBox2)
        Me.TabPage2.Controls.Add(Me.txtXml)
        Me.TabPage2.Controls.Add(Me.txtPwd)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.btnUpload)
        Me.TabPage2.Controls.Add(Me.btnBrowse)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.lblPwd)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(910, 527)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Upload ZIP File / File e-Return"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label50.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label50.Location = New System.Drawing.Point(169, 197)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(160, 13)
        Me.Label50.TabIndex = 40
        Me.Label50.Text = "Select Digital Signature"
        '
        'CMBNew_DigiSign
        '
        Me.CMBNew_DigiSign.FormattingEnabled = True
        Me.CMBNew_DigiSign.Location = New System.Drawing.Point(381, 197)
        Me.CMBNew_DigiSign.Name = "CMBNew_DigiSign"
        Me.CMBNew_DigiSign.Size = New System.Drawing.Size(210, 21)
        Me.CMBNew_DigiSign.TabIndex = 39
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(603, 201)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(159, 17)
        Me.CheckBox1.TabIndex = 38
        Me.CheckBox1.Text = "Digitally Sign Return"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'lblmsg
        '
        Me.lblmsg.AutoSize = True
        Me.lblmsg.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblmsg.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmsg.ForeColor = System.Drawing.Color.White
        Me.lblmsg.Location = New System.Drawing.Point(189, 300)
        Me.lblmsg.Name = "lblmsg"
        Me.lblmsg.Size = New System.Drawing.Size(0, 14)
        Me.lblmsg.TabIndex = 37
        '
        'lblRcpt
        '
        Me.lblRcpt.AutoSize = True
        Me.lblRcpt.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblRcpt.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRcpt.ForeColor = System.Drawing.Color.White
        Me.lblRcpt.Location = New System.Drawing.Point(642, 300)
        Me.lblRcpt.Name = "lblRcpt"
        Me.lblRcpt.Size = New System.Drawing.Size(0, 14)
        Me.lblRcpt.TabIndex = 36
        '
        'txtPan
        '
        Me.txtPan.Location = New System.Drawing.Point(464, 113)
        Me.txtPan.MaxLength = 10
        Me.txtPan.Name = "txtPan"
        Me.txtPan.Size = New System.Drawing.Size(127, 20)
        Me.txtPan.TabIndex = 35
        Me.txtPan.UseSystemPasswordChar = True
        '
        'lblRcptMsg
        '
        Me.lblRcptMsg.BackColor = System.Drawing.Color.White
        Me.lblRcptMsg.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRcptMsg.ForeColor = System.Drawing.Color.Black
        Me.lblRcptMsg.Location = New System.Drawing.Point(192, 349)
        Me.lblRcptMsg.Multiline = True
        Me.lblRcptMsg.Name = "lblRcptMsg"
        Me.lblRcptMsg.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.lblRcptMsg.Size = New System.Drawing.Size(497, 72)
        Me.lblRcptMsg.TabIndex = 32
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.LightGray
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(23, 467)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(773, 43)
        Me.TextBox2.TabIndex = 27
        Me.TextBox2.Text = "You may upload a new return using this option.A New Token Number/Receipt Number w" & _
            "ill be generated in this option." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtXml
        '
        Me.txtXml.Location = New System.Drawing.Point(381, 157)
        Me.txtXml.Name = "txtXml"
        Me.txtXml.Size = New System.Drawing.Size(210, 20)
        Me.txtXml.TabIndex = 24
        '
        'txtPwd
        '
        Me.txtPwd.Location = New System.Drawing.Point(464, 66)
        Me.txtPwd.Name = "txtPwd"
        Me.txtPwd.Size = New System.Drawing.Size(127, 20)
        Me.txtPwd.TabIndex = 22
        Me.txtPwd.UseSystemPasswordChar = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(169, 116)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(234, 17)
        Me.Label29.TabIndex = 34
        Me.Label29.Text = "Please enter your PAN Number :"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Red
        Me.Label28.Location = New System.Drawing.Point(189, 331)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(52, 15)
        Me.Label28.TabIndex = 33
        Me.Label28.Text = "Message"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(323, 17)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(255, 19)
        Me.Label23.TabIndex = 31
        Me.Label23.Text = "Upload Files and File Fresh e-Return"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Red
        Me.Label22.Location = New System.Drawing.Point(20, 431)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(105, 14)
        Me.Label22.TabIndex = 30
        Me.Label22.Text = "Please Note : -"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(20, 441)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(871, 13)
        Me.Label21.TabIndex = 29
        Me.Label21.Text = "________________________________________________________________________________________________________________________________________________"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(462, 89)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(335, 12)
        Me.Label20.TabIndex = 28
        Me.Label20.Text = "(The Password that you put while Online Filing of e-Return)"
        '
        'btnUpload
        '
        Me.btnUpload.BackColor = System.Drawing.Color.Green
        Me.btnUpload.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnUpload.ForeColor = System.Drawing.Color.White
        Me.btnUpload.Location = New System.Drawing.Point(603, 250)
        Me.btnUpload.Name = "btnUpload"
        Me.btnUpload.Size = New System.Drawing.Size(126, 47)
        Me.btnUpload.TabIndex = 26
        Me.btnUpload.Text = "Upload Files"
        Me.btnUpload.UseVisualStyleBackColor = False
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(634, 157)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowse.TabIndex = 25
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(169, 157)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(123, 13)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "Select XML folder "
        '
        'lblPwd
        '
        Me.lblPwd.AutoSize = True
        Me.lblPwd.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPwd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblPwd.Location = New System.Drawing.Point(169, 66)
        Me.lblPwd.Name = "lblPwd"
        Me.lblPwd.Size = New System.Drawing.Size(281, 17)
        Me.lblPwd.TabIndex = 21
        Me.lblPwd.Text = "Please enter your e-Return Password :"
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.LinkLabel15)
        Me.TabPage1.Controls.Add(Me.lnkAnnexureC3RITC)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.lblerr)
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.LinkLabel14)
        Me.TabPage1.Controls.Add(Me.LinkLabel13)
        Me.TabPage1.Controls.Add(Me.LinkLabel12)
        Me.TabPage1.Controls.Add(Me.LinkLabel11)
        Me.TabPage1.Controls.Add(Me.LinkLabel10)
        Me.TabPage1.Controls.Add(Me.LinkLabel9)
        Me.TabPage1.Controls.Add(Me.LinkLabel8)
        Me.TabPage1.Controls.Add(Me.LinkLabel7)
        Me.TabPage1.Controls.Add(Me.LinkLabel6)
        Me.TabPage1.Controls.Add(Me.LinkLabel5)
        Me.TabPage1.Controls.Add(Me.LinkLabel4)
        Me.TabPage1.Controls.Add(Me.LinkLabel3)
        Me.TabPage1.Controls.Add(Me.lnkAnnexureC2)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.lnkTaxAcBook)
        Me.TabPage1.Controls.Add(Me.lnkDtlPur)
        Me.TabPage1.Controls.Add(Me.lnkDtlPurUnReg)
        Me.TabPage1.Controls.Add(Me.lnkTaxNAcBook)
        Me.TabPage1.Controls.Add(Me.lnkCompTax)
        Me.TabPage1.Controls.Add(Me.lnkTaxBank)
        Me.TabPage1.Controls.Add(Me.lnkTaxVoucher)
        Me.TabPage1.Controls.Add(Me.lnkTaxAtSource)
        Me.TabPage1.Controls.Add(Me.lnkAnnexureC1)
        Me.TabPage1.Controls.Add(Me.lnkAnnexureC3ITC)
        Me.TabPage1.Controls.Add(Me.lnkMainform)
        Me.TabPage1.Controls.Add(Me.LinkLabel1)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(910, 527)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Validate Excel and Create ZIP"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'LinkLabel15
        '
        Me.LinkLabel15.AutoSize = True
        Me.LinkLabel15.Location = New System.Drawing.Point(642, 447)
        Me.LinkLabel15.Name = "LinkLabel15"
        Me.LinkLabel15.Size = New System.Drawing.Size(52, 13)
        Me.LinkLabel15.TabIndex = 98
        Me.LinkLabel15.TabStop = True
        Me.LinkLabel15.Text = "Pending"
        '
        'lnkAnnexureC3RITC
        '
        Me.lnkAnnexureC3RITC.AutoSize = True
        Me.lnkAnnexureC3RITC.Location = New System.Drawing.Point(477, 447)
        Me.lnkAnnexureC3RITC.Name = "lnkAnnexureC3RITC"
        Me.lnkAnnexureC3RITC.Size = New System.Drawing.Size(145, 13)
        Me.lnkAnnexureC3RITC.TabIndex = 97
        Me.lnkAnnexureC3RITC.TabStop = True
        Me.lnkAnnexureC3RITC.Text = "Validate and Create ZIP"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(169, 444)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(164, 16)
        Me.Label12.TabIndex = 96
        Me.Label12.Text = "13. Annexure-C-3-RITC"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(169, 420)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(156, 16)
        Me.Label10.TabIndex = 95
        Me.Label10.Text = "12. Annexure-C-3-ITC"
        '
        'lblerr
        '
        Me.lblerr.BackColor = System.Drawing.Color.White
        Me.lblerr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblerr.ForeColor = System.Drawing.Color.Blue
        Me.lblerr.Location = New System.Drawing.Point(197, 64)
        Me.lblerr.Multiline = True
        Me.lblerr.Name = "lblerr"
        Me.lblerr.ReadOnly = True
        Me.lblerr.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.lblerr.Size = New System.Drawing.Size(469, 46)
        Me.lblerr.TabIndex = 94
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(277, 27)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(324, 21)
        Me.TextBox1.TabIndex = 51
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = My.Resources.Resources.proceedarrow
        Me.Button1.Location = New System.Drawing.Point(746, 458)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(142, 63)
        Me.Button1.TabIndex = 93
        Me.Button1.UseVisualStyleBackColor = True
        '
        'LinkLabel14
        '
        Me.LinkLabel14.AutoSize = True
        Me.LinkLabel14.Location = New System.Drawing.Point(642, 423)
        Me.LinkLabel14.Name = "LinkLabel14"
        Me.LinkLabel14.Size = New System.Drawing.Size(52, 13)
        Me.LinkLabel14.TabIndex = 90
        Me.LinkLabel14.TabStop = True
        Me.LinkLabel14.Text = "Pending"
        '
        'LinkLabel13
        '
        Me.LinkLabel13.AutoSize = True
        Me.LinkLabel13.Location = New System.Drawing.Point(642, 396)
        Me.LinkLabel13.Name = "LinkLabel13"
        Me.LinkLabel13.Size = New System.Drawing.Size(52, 13)
        Me.LinkLabel13.TabIndex = 89
        Me.LinkLabel13.TabStop = True
        Me.LinkLabel13.Text = "Pending"
        '
        'LinkLabel12
        '
        Me.LinkLabel12.AutoSize = True
        Me.LinkLabel12.Location = New System.Drawing.Point(642, 369)
        Me.LinkLabel12.Name = "LinkLabel12"
        Me.LinkLabel12.Size = New System.Drawing.Size(52, 13)
        Me.LinkLabel12.TabIndex = 88
        Me.LinkLabel12.TabStop = True
        Me.LinkLabel12.Text = "Pending"
        '
        'LinkLabel11
        '
        Me.LinkLabel11.AutoSize = True
        Me.LinkLabel11.Location = New System.Drawing.Point(642, 345)
        Me.LinkLabel11.Name = "LinkLabel11"
        Me.LinkLabel11.Size = New System.Drawing.Size(52, 13)
        Me.LinkLabel11.TabIndex = 87
        Me.LinkLabel11.TabStop = True
        Me.LinkLabel11.Text = "Pending"
        '
        'LinkLabel10
        '
        Me.LinkLabel10.AutoSize = True
        Me.LinkLabel10.Location = New System.Drawing.Point(642, 320)
        Me.LinkLabel10.Name = "LinkLabel10"
        Me.LinkLabel10.Size = New System.Drawing.Size(52, 13)
        Me.LinkLabel10.TabIndex = 86
        Me.LinkLabel10.TabStop = True
        Me.LinkLabel10.Text = "Pending"
        '
        'LinkLabel9
        '
        Me.LinkLabel9.AutoSize = True
        Me.LinkLabel9.Location = New System.Drawing.Point(642, 295)
        Me.LinkLabel9.Name = "LinkLabel9"
        Me.LinkLabel9.Size = New System.Drawing.Size(52, 13)
        Me.LinkLabel9.TabIndex = 85
        Me.LinkLabel9.TabStop = True
        Me.LinkLabel9.Text = "Pending"
        '
        'LinkLabel8
        '
        Me.LinkLabel8.AutoSize = True
        Me.LinkLabel8.Location = New System.Drawing.Point(642, 242)
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.Size = New System.Drawing.Size(52, 13)
        Me.LinkLabel8.TabIndex = 84
        Me.LinkLabel8.TabStop = True
        Me.LinkLabel8.Text = "Pending"
        '
        'LinkLabel7
        '
        Me.LinkLabel7.AutoSize = True
        Me.LinkLabel7.Location = New System.Drawing.Point(642, 216)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(52, 13)
        Me.LinkLabel7.TabIndex = 83
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "Pending"
        '
        'LinkLabel6
        '
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.Location = New System.Drawing.Point(642, 188)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(52, 13)
        Me.LinkLabel6.TabIndex = 82
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "Pending"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Location = New System.Drawing.Point(642, 164)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(52, 13)
        Me.LinkLabel5.TabIndex = 81
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Pending"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(642, 139)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(52, 13)
        Me.LinkLabel4.TabIndex = 80
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Pending"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(642, 267)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(52, 13)
        Me.LinkLabel3.TabIndex = 79
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Pending"
        '
        'lnkAnnexureC2
        '
        Me.lnkAnnexureC2.AutoSize = True
        Me.lnkAnnexureC2.Location = New System.Drawing.Point(478, 396)
        Me.lnkAnnexureC2.Name = "lnkAnnexureC2"
        Me.lnkAnnexureC2.Size = New System.Drawing.Size(145, 13)
        Me.lnkAnnexureC2.TabIndex = 77
        Me.lnkAnnexureC2.TabStop = True
        Me.lnkAnnexureC2.Text = "Validate and Create ZIP"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(170, 369)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(126, 16)
        Me.Label14.TabIndex = 76
        Me.Label14.Text = "10. Annexure-C-1"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(175, 185)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(247, 16)
        Me.Label13.TabIndex = 75
        Me.Label13.Text = "3. Unregistered-Dealer-Purchase-7b"
        '
        'lnkTaxAcBook
        '
        Me.lnkTaxAcBook.AutoSize = True
        Me.lnkTaxAcBook.Location = New System.Drawing.Point(477, 216)
        Me.lnkTaxAcBook.Name = "lnkTaxAcBook"
        Me.lnkTaxAcBook.Size = New System.Drawing.Size(145, 13)
        Me.lnkTaxAcBook.TabIndex = 74
        Me.lnkTaxAcBook.TabStop = True
        Me.lnkTaxAcBook.Text = "Validate and Create ZIP"
        '
        'lnkDtlPur
        '
        Me.lnkDtlPur.AutoSize = True
        Me.lnkDtlPur.Location = New System.Drawing.Point(478, 164)
        Me.lnkDtlPur.Name = "lnkDtlPur"
        Me.lnkDtlPur.Size = New System.Drawing.Size(145, 13)
        Me.lnkDtlPur.TabIndex = 72
        Me.lnkDtlPur.TabStop = True
        Me.lnkDtlPur.Text = "Validate and Create ZIP"
        '
        'lnkDtlPurUnReg
        '
        Me.lnkDtlPurUnReg.AutoSize = True
        Me.lnkDtlPurUnReg.Location = New System.Drawing.Point(477, 188)
        Me.lnkDtlPurUnReg.Name = "lnkDtlPurUnReg"
        Me.lnkDtlPurUnReg.Size = New System.Drawing.Size(145, 13)
        Me.lnkDtlPurUnReg.TabIndex = 71
        Me.lnkDtlPurUnReg.TabStop = True
        Me.lnkDtlPurUnReg.Text = "Validate and Create ZIP"
        '
        'lnkTaxNAcBook
        '
        Me.lnkTaxNAcBook.AutoSize = True
        Me.lnkTaxNAcBook.Location = New System.Drawing.Point(477, 241)
        Me.lnkTaxNAcBook.Name = "lnkTaxNAcBook"
        Me.lnkTaxNAcBook.Size = New System.Drawing.Size(145, 13)
        Me.lnkTaxNAcBook.TabIndex = 70
        Me.lnkTaxNAcBook.TabStop = True
        Me.lnkTaxNAcBook.Text = "Validate and Create ZIP"
        '
        'lnkCompTax
        '
        Me.lnkCompTax.AutoSize = True
        Me.lnkCompTax.Location = New System.Drawing.Point(477, 268)
        Me.lnkCompTax.Name = "lnkCompTax"
        Me.lnkCompTax.Size = New System.Drawing.Size(145, 13)
        Me.lnkCompTax.TabIndex = 69
        Me.lnkCompTax.TabStop = True
        Me.lnkCompTax.Text = "Validate and Create ZIP"
        '
        'lnkTaxBank
        '
        Me.lnkTaxBank.AutoSize = True
        Me.lnkTaxBank.Location = New System.Drawing.Point(477, 295)
        Me.lnkTaxBank.Name = "lnkTaxBank"
        Me.lnkTaxBank.Size = New System.Drawing.Size(145, 13)
        Me.lnkTaxBank.TabIndex = 68
        Me.lnkTaxBank.TabStop = True
        Me.lnkTaxBank.Text = "Validate and Create ZIP"
        '
        'lnkTaxVoucher
        '
        Me.lnkTaxVoucher.AutoSize = True
        Me.lnkTaxVoucher.Location = New System.Drawing.Point(477, 320)
        Me.lnkTaxVoucher.Name = "lnkTaxVoucher"
        Me.lnkTaxVoucher.Size = New System.Drawing.Size(145, 13)
        Me.lnkTaxVoucher.TabIndex = 67
        Me.lnkTaxVoucher.TabStop = True
        Me.lnkTaxVoucher.Text = "Validate and Create ZIP"
        '
        'lnkTaxAtSource
        '
        Me.lnkTaxAtSource.AutoSize = True
        Me.lnkTaxAtSource.Location = New System.Drawing.Point(477, 344)
        Me.lnkTaxAtSource.Name = "lnkTaxAtSource"
        Me.lnkTaxAtSource.Size = New System.Drawing.Size(145, 13)
        Me.lnkTaxAtSource.TabIndex = 66
        Me.lnkTaxAtSource.TabStop = True
        Me.lnkTaxAtSource.Text = "Validate and Create ZIP"
        '
        'lnkAnnexureC1
        '
        Me.lnkAnnexureC1.AutoSize = True
        Me.lnkAnnexureC1.Location = New System.Drawing.Point(477, 370)
        Me.lnkAnnexureC1.Name = "lnkAnnexureC1"
        Me.lnkAnnexureC1.Size = New System.Drawing.Size(145, 13)
        Me.lnkAnnexureC1.TabIndex = 65
        Me.lnkAnnexureC1.TabStop = True
        Me.lnkAnnexureC1.Text = "Validate and Create ZIP"
        '
        'lnkAnnexureC3ITC
        '
        Me.lnkAnnexureC3ITC.AutoSize = True
        Me.lnkAnnexureC3ITC.Location = New System.Drawing.Point(477, 423)
        Me.lnkAnnexureC3ITC.Name = "lnkAnnexureC3ITC"
        Me.lnkAnnexureC3ITC.Size = New System.Drawing.Size(145, 13)
        Me.lnkAnnexureC3ITC.TabIndex = 64
        Me.lnkAnnexureC3ITC.TabStop = True
        Me.lnkAnnexureC3ITC.Text = "Validate and Create ZIP"
        '
        'lnkMainform
        '
        Me.lnkMainform.AutoSize = True
        Me.lnkMainform.Location = New System.Drawing.Point(478, 139)
        Me.lnkMainform.Name = "lnkMainform"
        Me.lnkMainform.Size = New System.Drawing.Size(145, 13)
        Me.lnkMainform.TabIndex = 63
        Me.lnkMainform.TabStop = True
        Me.lnkMainform.Text = "Validate and Create ZIP"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(639, 34)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(138, 13)
        Me.LinkLabel1.TabIndex = 62
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Select Excel File to ZIP"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(175, 268)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(162, 16)
        Me.Label7.TabIndex = 61
        Me.Label7.Text = "6. Computation_of_Tax"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(174, 293)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(252, 16)
        Me.Label6.TabIndex = 60
        Me.Label6.Text = "7. Tax_Deposit_in_Bank_or_Treasury"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(175, 318)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(259, 16)
        Me.Label5.TabIndex = 59
        Me.Label5.Text = "8. Tax_Deposit_Adjustment_Vouchers"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(175, 343)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(200, 16)
        Me.Label4.TabIndex = 58
        Me.Label4.Text = "9. Tax_Deduction_at_Source"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(170, 396)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 16)
        Me.Label3.TabIndex = 57
        Me.Label3.Text = "11. Annexure-C-2"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(175, 161)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(175, 16)
        Me.Label11.TabIndex = 56
        Me.Label11.Text = "2. Detail-Of-Purchase-7a"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(175, 215)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(244, 16)
        Me.Label9.TabIndex = 54
        Me.Label9.Text = "4. Taxable_Turnover_with_Ac_Book"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(175, 241)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(233, 16)
        Me.Label8.TabIndex = 53
        Me.Label8.Text = "5. Taxable_Turnover_No_Ac_Book"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(175, 136)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 16)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "1. Main Form"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(142, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(129, 16)
        Me.Label1.TabIndex = 50
        Me.Label1.Text = "Select File Name :"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(15, 46)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(918, 553)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabPage4.Controls.Add(Me.Label34)
        Me.TabPage4.Controls.Add(Me.GroupBox1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(910, 527)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "Zero Details Return"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(389, 23)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(158, 20)
        Me.Label34.TabIndex = 22
        Me.Label34.Text = "Zero Filing  Return"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.ddlZeroR_Digisign)
        Me.GroupBox1.Controls.Add(Me.Chk_ZeroR_DigiSign)
        Me.GroupBox1.Controls.Add(Me.txtZeroPwd)
        Me.GroupBox1.Controls.Add(Me.Label52)
        Me.GroupBox1.Controls.Add(Me.txt_msgzr)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.groupbox2)
        Me.GroupBox1.Controls.Add(Me.ddlFinYr)
        Me.GroupBox1.Controls.Add(Me.txtTIN)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(77, 59)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(751, 413)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Please Enter Following Details"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(46, 92)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(182, 17)
        Me.Label27.TabIndex = 44
        Me.Label27.Text = "Select Digital Signature :"
        '
        'ddlZeroR_Digisign
        '
        Me.ddlZeroR_Digisign.FormattingEnabled = True
        Me.ddlZeroR_Digisign.Location = New System.Drawing.Point(367, 91)
        Me.ddlZeroR_Digisign.Name = "ddlZeroR_Digisign"
        Me.ddlZeroR_Digisign.Size = New System.Drawing.Size(213, 21)
        Me.ddlZeroR_Digisign.TabIndex = 42
        '
        'Chk_ZeroR_DigiSign
        '
        Me.Chk_ZeroR_DigiSign.AutoSize = True
        Me.Chk_ZeroR_DigiSign.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_ZeroR_DigiSign.Location = New System.Drawing.Point(588, 95)
        Me.Chk_ZeroR_DigiSign.Name = "Chk_ZeroR_DigiSign"
        Me.Chk_ZeroR_DigiSign.Size = New System.Drawing.Size(159, 17)
        Me.Chk_ZeroR_DigiSign.TabIndex = 41
        Me.Chk_ZeroR_DigiSign.Text = "Digitally Sign Return"
        Me.Chk_ZeroR_DigiSign.UseVisualStyleBackColor = True
        '
        'txtZeroPwd
        '
        Me.txtZeroPwd.Location = New System.Drawing.Point(367, 59)
        Me.txtZeroPwd.MaxLength = 11
        Me.txtZeroPwd.Name = "txtZeroPwd"
        Me.txtZeroPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtZeroPwd.Size = New System.Drawing.Size(213, 21)
        Me.txtZeroPwd.TabIndex = 32
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label52.Location = New System.Drawing.Point(48, 63)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(129, 17)
        Me.Label52.TabIndex = 31
        Me.Label52.Text = "Enter Password :"
        '
        'txt_msgzr
        '
        Me.txt_msgzr.BackColor = System.Drawing.Color.White
        Me.txt_msgzr.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_msgzr.ForeColor = System.Drawing.Color.Black
        Me.txt_msgzr.Location = New System.Drawing.Point(113, 326)
        Me.txt_msgzr.Multiline = True
        Me.txt_msgzr.Name = "txt_msgzr"
        Me.txt_msgzr.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_msgzr.Size = New System.Drawing.Size(529, 58)
        Me.txt_msgzr.TabIndex = 30
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Green
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(515, 260)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(127, 44)
        Me.Button2.TabIndex = 28
        Me.Button2.Text = "Upload Return"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'groupbox2
        '
        Me.groupbox2.Controls.Add(Me.Combo_quarter)
        Me.groupbox2.Controls.Add(Me.Combo_month)
        Me.groupbox2.Controls.Add(Me.RadioButton_quarter)
        Me.groupbox2.Controls.Add(Me.RadioButton_month)
        Me.groupbox2.Controls.Add(Me.RadioButton_year)
        Me.groupbox2.Location = New System.Drawing.Point(367, 155)
        Me.groupbox2.Name = "groupbox2"
        Me.groupbox2.Size = New System.Drawing.Size(329, 93)
        Me.groupbox2.TabIndex = 27
        Me.groupbox2.TabStop = False
        '
        'Combo_quarter
        '
        Me.Combo_quarter.FormattingEnabled = True
        Me.Combo_quarter.Items.AddRange(New Object() {"-- Select Quarter --", "I", "II", "III", "IV"})
        Me.Combo_quarter.Location = New System.Drawing.Point(161, 57)
        Me.Combo_quarter.Name = "Combo_quarter"
        Me.Combo_quarter.Size = New System.Drawing.Size(127, 21)
        Me.Combo_quarter.TabIndex = 24
        '
        'Combo_month
        '
        Me.Combo_month.FormattingEnabled = True
        Me.Combo_month.Items.AddRange(New Object() {"-- Select Month --", "April", "May", "June", "July", "August", "September", "October", "November", "December", "January", "Febuary", "March"})
        Me.Combo_month.Location = New System.Drawing.Point(21, 57)
        Me.Combo_month.Name = "Combo_month"
        Me.Combo_month.Size = New System.Drawing.Size(116, 21)
        Me.Combo_month.TabIndex = 23
        '
        'RadioButton_quarter
        '
        Me.RadioButton_quarter.AutoSize = True
        Me.RadioButton_quarter.Location = New System.Drawing.Point(161, 19)
        Me.RadioButton_quarter.Name = "RadioButton_quarter"
        Me.RadioButton_quarter.Size = New System.Drawing.Size(79, 17)
        Me.RadioButton_quarter.TabIndex = 2
        Me.RadioButton_quarter.Text = "Quarterly"
        Me.RadioButton_quarter.UseVisualStyleBackColor = True
        '
        'RadioButton_month
        '
        Me.RadioButton_month.AutoSize = True
        Me.RadioButton_month.Location = New System.Drawing.Point(85, 19)
        Me.RadioButton_month.Name = "RadioButton_month"
        Me.RadioButton_month.Size = New System.Drawing.Size(69, 17)
        Me.RadioButton_month.TabIndex = 1
        Me.RadioButton_month.Text = "Monthly"
        Me.RadioButton_month.UseVisualStyleBackColor = True
        '
        'RadioButton_year
        '
        Me.RadioButton_year.AutoSize = True
        Me.RadioButton_year.Checked = True
        Me.RadioButton_year.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton_year.Name = "RadioButton_year"
        Me.RadioButton_year.Size = New System.Drawing.Size(61, 17)
        Me.RadioButton_year.TabIndex = 0
        Me.RadioButton_year.TabStop = True
        Me.RadioButton_year.Text = "Yearly"
        Me.RadioButton_year.UseVisualStyleBackColor = True
        '
        'ddlFinYr
        '
        Me.ddlFinYr.FormattingEnabled = True
        Me.ddlFinYr.Location = New System.Drawing.Point(367, 128)
        Me.ddlFinYr.Name = "ddlFinYr"
        Me.ddlFinYr.Size = New System.Drawing.Size(213, 21)
        Me.ddlFinYr.TabIndex = 26
        '
        'txtTIN
        '
        Me.txtTIN.Location = New System.Drawing.Point(367, 21)
        Me.txtTIN.MaxLength = 11
        Me.txtTIN.Name = "txtTIN"
        Me.txtTIN.Size = New System.Drawing.Size(213, 21)
        Me.txtTIN.TabIndex = 25
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label36.Location = New System.Drawing.Point(48, 174)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(247, 17)
        Me.Label36.TabIndex = 24
        Me.Label36.Text = "Return (Yearly/Quaterly/Monthly):"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label35.Location = New System.Drawing.Point(48, 128)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(113, 17)
        Me.Label35.TabIndex = 23
        Me.Label35.Text = "Financial Year :"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label33.Location = New System.Drawing.Point(48, 25)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(100, 17)
        Me.Label33.TabIndex = 21
        Me.Label33.Text = "Tin Number :"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabPage5.Controls.Add(Me.txtDCPwd)
        Me.TabPage5.Controls.Add(Me.lblDCPwd)
        Me.TabPage5.Controls.Add(Me.Label41)
        Me.TabPage5.Controls.Add(Me.txt_tindr)
        Me.TabPage5.Controls.Add(Me.GroupBox4)
        Me.TabPage5.Controls.Add(Me.ComboBox4)
        Me.TabPage5.Controls.Add(Me.Label47)
        Me.TabPage5.Controls.Add(Me.Label37)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(910, 527)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "Registration for Digital Signatures"
        '
        'txtDCPwd
        '
        Me.txtDCPwd.Location = New System.Drawing.Point(382, 91)
        Me.txtDCPwd.Name = "txtDCPwd"
        Me.txtDCPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtDCPwd.Size = New System.Drawing.Size(162, 20)
        Me.txtDCPwd.TabIndex = 35
        '
        'lblDCPwd
        '
        Me.lblDCPwd.AutoSize = True
        Me.lblDCPwd.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDCPwd.Location = New System.Drawing.Point(250, 91)
        Me.lblDCPwd.Name = "lblDCPwd"
        Me.lblDCPwd.Size = New System.Drawing.Size(108, 13)
        Me.lblDCPwd.TabIndex = 34
        Me.lblDCPwd.Text = "Enter Password"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(250, 63)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(91, 13)
        Me.Label41.TabIndex = 26
        Me.Label41.Text = "Enter Tin No."
        '
        'txt_tindr
        '
        Me.txt_tindr.Location = New System.Drawing.Point(382, 58)
        Me.txt_tindr.MaxLength = 11
        Me.txt_tindr.Name = "txt_tindr"
        Me.txt_tindr.Size = New System.Drawing.Size(162, 20)
        Me.txt_tindr.TabIndex = 25
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btn_registerdc)
        Me.GroupBox4.Controls.Add(Me.Label49)
        Me.GroupBox4.Controls.Add(Me.Label48)
        Me.GroupBox4.Controls.Add(Me.Label44)
        Me.GroupBox4.Controls.Add(Me.Label42)
        Me.GroupBox4.Controls.Add(Me.Label39)
        Me.GroupBox4.Controls.Add(Me.lbl_validfrom)
        Me.GroupBox4.Controls.Add(Me.Label43)
        Me.GroupBox4.Controls.Add(Me.lbl_thumbprint)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Controls.Add(Me.Label40)
        Me.GroupBox4.Controls.Add(Me.Label45)
        Me.GroupBox4.Controls.Add(Me.Label46)
        Me.GroupBox4.Controls.Add(Me.lbl_validto)
        Me.GroupBox4.Controls.Add(Me.lbl_issuer)
        Me.GroupBox4.Controls.Add(Me.lbl_friendlyName)
        Me.GroupBox4.Location = New System.Drawing.Point(220, 171)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(508, 233)
        Me.GroupBox4.TabIndex = 24
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Details Of Selected Certificate"
        '
        'btn_registerdc
        '
        Me.btn_registerdc.BackColor = System.Drawing.Color.Green
        Me.btn_registerdc.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_registerdc.ForeColor = System.Drawing.Color.White
        Me.btn_registerdc.Location = New System.Drawing.Point(184, 183)
        Me.btn_registerdc.Name = "btn_registerdc"
        Me.btn_registerdc.Size = New System.Drawing.Size(127, 44)
        Me.btn_registerdc.TabIndex = 33
        Me.btn_registerdc.Text = "Register Certificate"
        Me.btn_registerdc.UseVisualStyleBackColor = False
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(200, 138)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(0, 13)
        Me.Label49.TabIndex = 32
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(200, 110)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(0, 13)
        Me.Label48.TabIndex = 31
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(200, 85)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(0, 13)
        Me.Label44.TabIndex = 30
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(200, 57)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(0, 13)
        Me.Label42.TabIndex = 29
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(200, 31)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(0, 13)
        Me.Label39.TabIndex = 27
        '
        'lbl_validfrom
        '
        Me.lbl_validfrom.AutoSize = True
        Me.lbl_validfrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_validfrom.Location = New System.Drawing.Point(159, 85)
        Me.lbl_validfrom.Name = "lbl_validfrom"
        Me.lbl_validfrom.Size = New System.Drawing.Size(23, 13)
        Me.lbl_validfrom.TabIndex = 28
        Me.lbl_validfrom.Text = "...."
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label43.Location = New System.Drawing.Point(30, 108)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(119, 16)
        Me.Label43.TabIndex = 27
        Me.Label43.Text = "Expire Date      :"
        '
        'lbl_thumbprint
        '
        Me.lbl_thumbprint.AutoSize = True
        Me.lbl_thumbprint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_thumbprint.Location = New System.Drawing.Point(159, 139)
        Me.lbl_thumbprint.Name = "lbl_thumbprint"
        Me.lbl_thumbprint.Size = New System.Drawing.Size(23, 13)
        Me.lbl_thumbprint.TabIndex = 25
        Me.lbl_thumbprint.Text = "...."
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(30, 136)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(118, 16)
        Me.Label38.TabIndex = 24
        Me.Label38.Text = "Thumb Print     :"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label40.Location = New System.Drawing.Point(30, 82)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(118, 16)
        Me.Label40.TabIndex = 22
        Me.Label40.Text = "Valid From Date:"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label45.Location = New System.Drawing.Point(28, 54)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(120, 16)
        Me.Label45.TabIndex = 20
        Me.Label45.Text = "Issuer Name     :"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label46.Location = New System.Drawing.Point(28, 28)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(121, 16)
        Me.Label46.TabIndex = 19
        Me.Label46.Text = "Friendly  Name  :"
        '
        'lbl_validto
        '
        Me.lbl_validto.AutoSize = True
        Me.lbl_validto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_validto.Location = New System.Drawing.Point(159, 111)
        Me.lbl_validto.Name = "lbl_validto"
        Me.lbl_validto.Size = New System.Drawing.Size(23, 13)
        Me.lbl_validto.TabIndex = 17
        Me.lbl_validto.Text = "...."
        '
        'lbl_issuer
        '
        Me.lbl_issuer.AutoSize = True
        Me.lbl_issuer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_issuer.Location = New System.Drawing.Point(158, 57)
        Me.lbl_issuer.Name = "lbl_issuer"
        Me.lbl_issuer.Size = New System.Drawing.Size(23, 13)
        Me.lbl_issuer.TabIndex = 15
        Me.lbl_issuer.Text = "...."
        '
        'lbl_friendlyName
        '
        Me.lbl_friendlyName.AutoSize = True
        Me.lbl_friendlyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_friendlyName.Location = New System.Drawing.Point(160, 31)
        Me.lbl_friendlyName.Name = "lbl_friendlyName"
        Me.lbl_friendlyName.Size = New System.Drawing.Size(23, 13)
        Me.lbl_friendlyName.TabIndex = 14
        Me.lbl_friendlyName.Text = "...."
        '
        'ComboBox4
        '
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(382, 121)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(346, 21)
        Me.ComboBox4.TabIndex = 22
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(250, 126)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(119, 13)
        Me.Label47.TabIndex = 23
        Me.Label47.Text = "Select Certificate"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(342, 12)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(240, 20)
        Me.Label37.TabIndex = 17
        Me.Label37.Text = "Digital Signature Registration"
        '
        'ConnectStateView1
        '
        Me.ConnectStateView1.Location = New System.Drawing.Point(456, -5)
        Me.ConnectStateView1.Name = "ConnectStateView1"
        Me.ConnectStateView1.Size = New System.Drawing.Size(265, 53)
        Me.ConnectStateView1.TabIndex = 3
        '
        'ConnectQualityView1
        '
        Me.ConnectQualityView1.Location = New System.Drawing.Point(718, -4)
        Me.ConnectQualityView1.Name = "ConnectQualityView1"
        Me.ConnectQualityView1.Size = New System.Drawing.Size(237, 53)
        Me.ConnectQualityView1.TabIndex = 2
        '
        'MenuPage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Lavender
        Me.ClientSize = New System.Drawing.Size(945, 627)
        Me.Controls.Add(Me.ConnectStateView1)
        Me.Controls.Add(Me.ConnectQualityView1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MenuPage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tool for Validation of Return Form-24C"
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.groupbox2.ResumeLayout(False)
        Me.groupbox2.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
