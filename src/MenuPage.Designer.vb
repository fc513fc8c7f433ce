Partial Class MenuPage
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MenuPage))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.lblFCRC_receiptNo = New System.Windows.Forms.Label()
        Me.lnkFCRC_PrintRC = New System.Windows.Forms.LinkLabel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.GroupBox_FCRCDigitised = New System.Windows.Forms.GroupBox()
        Me.FCRC_RBDigitisedYes = New System.Windows.Forms.RadioButton()
        Me.FCRC_RBDigitisedNo = New System.Windows.Forms.RadioButton()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.txtFCRC_ExpectedNoRec = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.FCRC_DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.txtFCRC_FcPwd = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txtFCRC_FcUserId = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.ChkFCRC_ZeroReturn = New System.Windows.Forms.CheckBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.FC_ComboQuarter = New System.Windows.Forms.ComboBox()
        Me.FC_ComboMonth = New System.Windows.Forms.ComboBox()
        Me.FCRC_RBQuarter = New System.Windows.Forms.RadioButton()
        Me.FCRC_RBMonth = New System.Windows.Forms.RadioButton()
        Me.FCRC_RBYear = New System.Windows.Forms.RadioButton()
        Me.txtFCRC_Panno = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.txtFCRC_Tinno = New System.Windows.Forms.TextBox()
        Me.txtFCRC_challanamt = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.FC_ComboAssYear = New System.Windows.Forms.ComboBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PB6 = New System.Windows.Forms.PictureBox()
        Me.PB5 = New System.Windows.Forms.PictureBox()
        Me.PB4 = New System.Windows.Forms.PictureBox()
        Me.PB3 = New System.Windows.Forms.PictureBox()
        Me.PB2 = New System.Windows.Forms.PictureBox()
        Me.PB1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel()
        Me.lnkListOfISales = New System.Windows.Forms.LinkLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.lnkAnxB = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.lnkAnxA = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblerr = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lnkVatNonVat = New System.Windows.Forms.LinkLabel()
        Me.lnkTaxDtlS = New System.Windows.Forms.LinkLabel()
        Me.lnkMainform = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.CMBNew_DigiSign = New System.Windows.Forms.ComboBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.txtPan = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblmsg = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblRcptMsg = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.lblRcpt = New System.Windows.Forms.Label()
        Me.btnUpload = New System.Windows.Forms.Button()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.txtXml = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtPwd = New System.Windows.Forms.TextBox()
        Me.lblPwd = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.lnkFCUP_PrintReport = New System.Windows.Forms.LinkLabel()
        Me.GroupBoxDealer = New System.Windows.Forms.GroupBox()
        Me.txtUPwd = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CmbPendingDigiSign = New System.Windows.Forms.ComboBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.GroupBoxCSC = New System.Windows.Forms.GroupBox()
        Me.txtRefNo = New System.Windows.Forms.TextBox()
        Me.txtVLEID = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.GroupBoxFC = New System.Windows.Forms.GroupBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.txtFCUP_Pwd = New System.Windows.Forms.TextBox()
        Me.txtFCUP_UserId = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtmsg1 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.lblIsValid = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtXMLFold = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtURcpt = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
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
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.GroupBoxFCRPT = New System.Windows.Forms.GroupBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtRptNFCpwd = New System.Windows.Forms.TextBox()
        Me.txtRptNFCID = New System.Windows.Forms.TextBox()
        Me.GroupBoxCSCRPT = New System.Windows.Forms.GroupBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.btnRptAck = New System.Windows.Forms.Button()
        Me.txtRptReceiptNo = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.OpenFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ConnectStateView3 = New ReturnFormCST.ConnectStateView()
        Me.ConnectStateView2 = New ReturnFormCST.ConnectStateView()
        Me.ConnectQualityView2 = New ReturnFormCST.ConnectQualityView()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox_FCRCDigitised.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PB6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBoxDealer.SuspendLayout()
        Me.GroupBoxCSC.SuspendLayout()
        Me.GroupBoxFC.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.groupbox2.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBoxFCRPT.SuspendLayout()
        Me.GroupBoxCSCRPT.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Location = New System.Drawing.Point(15, 49)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(918, 553)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabPage6.Controls.Add(Me.GroupBox8)
        Me.TabPage6.Controls.Add(Me.Label65)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(910, 527)
        Me.TabPage6.TabIndex = 6
        Me.TabPage6.Text = "Temporary Receipt/Zero Return"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.lblFCRC_receiptNo)
        Me.GroupBox8.Controls.Add(Me.lnkFCRC_PrintRC)
        Me.GroupBox8.Controls.Add(Me.Button5)
        Me.GroupBox8.Controls.Add(Me.GroupBox12)
        Me.GroupBox8.Controls.Add(Me.GroupBox10)
        Me.GroupBox8.Location = New System.Drawing.Point(-4, 26)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(919, 505)
        Me.GroupBox8.TabIndex = 19
        Me.GroupBox8.TabStop = False
        '
        'lblFCRC_receiptNo
        '
        Me.lblFCRC_receiptNo.AutoSize = True
        Me.lblFCRC_receiptNo.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFCRC_receiptNo.ForeColor = System.Drawing.Color.Red
        Me.lblFCRC_receiptNo.Location = New System.Drawing.Point(193, 311)
        Me.lblFCRC_receiptNo.Name = "lblFCRC_receiptNo"
        Me.lblFCRC_receiptNo.Size = New System.Drawing.Size(23, 17)
        Me.lblFCRC_receiptNo.TabIndex = 47
        Me.lblFCRC_receiptNo.Text = "..."
        Me.lblFCRC_receiptNo.Visible = False
        '
        'lnkFCRC_PrintRC
        '
        Me.lnkFCRC_PrintRC.AutoSize = True
        Me.lnkFCRC_PrintRC.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkFCRC_PrintRC.Image = CType(resources.GetObject("lnkFCRC_PrintRC.Image"), System.Drawing.Image)
        Me.lnkFCRC_PrintRC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkFCRC_PrintRC.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkFCRC_PrintRC.Location = New System.Drawing.Point(584, 460)
        Me.lnkFCRC_PrintRC.Name = "lnkFCRC_PrintRC"
        Me.lnkFCRC_PrintRC.Size = New System.Drawing.Size(140, 25)
        Me.lnkFCRC_PrintRC.TabIndex = 46
        Me.lnkFCRC_PrintRC.TabStop = True
        Me.lnkFCRC_PrintRC.Text = "     Print Receipt"
        Me.lnkFCRC_PrintRC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lnkFCRC_PrintRC.UseCompatibleTextRendering = True
        Me.lnkFCRC_PrintRC.Visible = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button5.Font = New System.Drawing.Font("Verdana", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.Button5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.Location = New System.Drawing.Point(416, 451)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(149, 41)
        Me.Button5.TabIndex = 45
        Me.Button5.Text = "Submit"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.GroupBox_FCRCDigitised)
        Me.GroupBox12.Controls.Add(Me.Label79)
        Me.GroupBox12.Controls.Add(Me.Label81)
        Me.GroupBox12.Controls.Add(Me.txtFCRC_ExpectedNoRec)
        Me.GroupBox12.Controls.Add(Me.Label76)
        Me.GroupBox12.Controls.Add(Me.FCRC_DatePicker)
        Me.GroupBox12.Controls.Add(Me.txtFCRC_FcPwd)
        Me.GroupBox12.Controls.Add(Me.Label72)
        Me.GroupBox12.Controls.Add(Me.txtFCRC_FcUserId)
        Me.GroupBox12.Controls.Add(Me.Label75)
        Me.GroupBox12.Location = New System.Drawing.Point(114, 325)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(691, 120)
        Me.GroupBox12.TabIndex = 44
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "FC Details"
        '
        'GroupBox_FCRCDigitised
        '
        Me.GroupBox_FCRCDigitised.Controls.Add(Me.FCRC_RBDigitisedYes)
        Me.GroupBox_FCRCDigitised.Controls.Add(Me.FCRC_RBDigitisedNo)
        Me.GroupBox_FCRCDigitised.Location = New System.Drawing.Point(357, 68)
        Me.GroupBox_FCRCDigitised.Name = "GroupBox_FCRCDigitised"
        Me.GroupBox_FCRCDigitised.Size = New System.Drawing.Size(121, 40)
        Me.GroupBox_FCRCDigitised.TabIndex = 56
        Me.GroupBox_FCRCDigitised.TabStop = False
        '
        'FCRC_RBDigitisedYes
        '
        Me.FCRC_RBDigitisedYes.AutoSize = True
        Me.FCRC_RBDigitisedYes.Checked = True
        Me.FCRC_RBDigitisedYes.Font = New System.Drawing.Font("Verdana", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FCRC_RBDigitisedYes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FCRC_RBDigitisedYes.Location = New System.Drawing.Point(9, 15)
        Me.FCRC_RBDigitisedYes.Name = "FCRC_RBDigitisedYes"
        Me.FCRC_RBDigitisedYes.Size = New System.Drawing.Size(53, 20)
        Me.FCRC_RBDigitisedYes.TabIndex = 54
        Me.FCRC_RBDigitisedYes.TabStop = True
        Me.FCRC_RBDigitisedYes.Text = "Yes"
        Me.FCRC_RBDigitisedYes.UseVisualStyleBackColor = True
        '
        'FCRC_RBDigitisedNo
        '
        Me.FCRC_RBDigitisedNo.AutoSize = True
        Me.FCRC_RBDigitisedNo.Font = New System.Drawing.Font("Verdana", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FCRC_RBDigitisedNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FCRC_RBDigitisedNo.Location = New System.Drawing.Point(67, 16)
        Me.FCRC_RBDigitisedNo.Name = "FCRC_RBDigitisedNo"
        Me.FCRC_RBDigitisedNo.Size = New System.Drawing.Size(45, 20)
        Me.FCRC_RBDigitisedNo.TabIndex = 53
        Me.FCRC_RBDigitisedNo.TabStop = True
        Me.FCRC_RBDigitisedNo.Text = "No"
        Me.FCRC_RBDigitisedNo.UseVisualStyleBackColor = True
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label79.Location = New System.Drawing.Point(212, 86)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(139, 13)
        Me.Label79.TabIndex = 55
        Me.Label79.Text = "Digitised By NSDL/FC :"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label81.Location = New System.Drawing.Point(346, 17)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(242, 13)
        Me.Label81.TabIndex = 51
        Me.Label81.Text = "Expected No. of Records to be Digitised :"
        '
        'txtFCRC_ExpectedNoRec
        '
        Me.txtFCRC_ExpectedNoRec.Location = New System.Drawing.Point(589, 14)
        Me.txtFCRC_ExpectedNoRec.Name = "txtFCRC_ExpectedNoRec"
        Me.txtFCRC_ExpectedNoRec.Size = New System.Drawing.Size(92, 20)
        Me.txtFCRC_ExpectedNoRec.TabIndex = 49
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label76.Location = New System.Drawing.Point(346, 48)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(174, 13)
        Me.Label76.TabIndex = 48
        Me.Label76.Text = "Expected Date of Uploading :"
        '
        'FCRC_DatePicker
        '
        Me.FCRC_DatePicker.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FCRC_DatePicker.Location = New System.Drawing.Point(523, 44)
        Me.FCRC_DatePicker.Name = "FCRC_DatePicker"
        Me.FCRC_DatePicker.Size = New System.Drawing.Size(160, 20)
        Me.FCRC_DatePicker.TabIndex = 47
        '
        'txtFCRC_FcPwd
        '
        Me.txtFCRC_FcPwd.Location = New System.Drawing.Point(137, 45)
        Me.txtFCRC_FcPwd.Name = "txtFCRC_FcPwd"
        Me.txtFCRC_FcPwd.Size = New System.Drawing.Size(180, 20)
        Me.txtFCRC_FcPwd.TabIndex = 46
        Me.txtFCRC_FcPwd.UseSystemPasswordChar = True
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label72.Location = New System.Drawing.Point(5, 48)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(125, 13)
        Me.Label72.TabIndex = 45
        Me.Label72.Text = "NSDL/FC Password :"
        '
        'txtFCRC_FcUserId
        '
        Me.txtFCRC_FcUserId.Location = New System.Drawing.Point(136, 14)
        Me.txtFCRC_FcUserId.Name = "txtFCRC_FcUserId"
        Me.txtFCRC_FcUserId.Size = New System.Drawing.Size(180, 20)
        Me.txtFCRC_FcUserId.TabIndex = 44
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label75.Location = New System.Drawing.Point(15, 17)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(115, 13)
        Me.Label75.TabIndex = 43
        Me.Label75.Text = "NSDL/FC User ID :"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.ChkFCRC_ZeroReturn)
        Me.GroupBox10.Controls.Add(Me.GroupBox9)
        Me.GroupBox10.Controls.Add(Me.txtFCRC_Panno)
        Me.GroupBox10.Controls.Add(Me.Label66)
        Me.GroupBox10.Controls.Add(Me.Label71)
        Me.GroupBox10.Controls.Add(Me.txtFCRC_Tinno)
        Me.GroupBox10.Controls.Add(Me.txtFCRC_challanamt)
        Me.GroupBox10.Controls.Add(Me.Label68)
        Me.GroupBox10.Controls.Add(Me.Label67)
        Me.GroupBox10.Controls.Add(Me.Label69)
        Me.GroupBox10.Controls.Add(Me.FC_ComboAssYear)
        Me.GroupBox10.Location = New System.Drawing.Point(65, 20)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(784, 286)
        Me.GroupBox10.TabIndex = 43
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Dealer's Details"
        '
        'ChkFCRC_ZeroReturn
        '
        Me.ChkFCRC_ZeroReturn.AutoSize = True
        Me.ChkFCRC_ZeroReturn.Font = New System.Drawing.Font("Verdana", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFCRC_ZeroReturn.ForeColor = System.Drawing.Color.Maroon
        Me.ChkFCRC_ZeroReturn.Location = New System.Drawing.Point(463, 198)
        Me.ChkFCRC_ZeroReturn.Name = "ChkFCRC_ZeroReturn"
        Me.ChkFCRC_ZeroReturn.Size = New System.Drawing.Size(132, 18)
        Me.ChkFCRC_ZeroReturn.TabIndex = 43
        Me.ChkFCRC_ZeroReturn.Text = "File Zero Return"
        Me.ChkFCRC_ZeroReturn.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.FC_ComboQuarter)
        Me.GroupBox9.Controls.Add(Me.FC_ComboMonth)
        Me.GroupBox9.Controls.Add(Me.FCRC_RBQuarter)
        Me.GroupBox9.Controls.Add(Me.FCRC_RBMonth)
        Me.GroupBox9.Controls.Add(Me.FCRC_RBYear)
        Me.GroupBox9.Location = New System.Drawing.Point(299, 83)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(329, 93)
        Me.GroupBox9.TabIndex = 31
        Me.GroupBox9.TabStop = False
        '
        'FC_ComboQuarter
        '
        Me.FC_ComboQuarter.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FC_ComboQuarter.FormattingEnabled = True
        Me.FC_ComboQuarter.Items.AddRange(New Object() {"-- Select Quarter --", "I", "II", "III", "IV"})
        Me.FC_ComboQuarter.Location = New System.Drawing.Point(161, 57)
        Me.FC_ComboQuarter.Name = "FC_ComboQuarter"
        Me.FC_ComboQuarter.Size = New System.Drawing.Size(127, 21)
        Me.FC_ComboQuarter.TabIndex = 24
        '
        'FC_ComboMonth
        '
        Me.FC_ComboMonth.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FC_ComboMonth.FormattingEnabled = True
        Me.FC_ComboMonth.Items.AddRange(New Object() {"-- Select Month --", "April", "May", "June", "July", "August", "September", "October", "November", "December", "January", "Febuary", "March"})
        Me.FC_ComboMonth.Location = New System.Drawing.Point(21, 57)
        Me.FC_ComboMonth.Name = "FC_ComboMonth"
        Me.FC_ComboMonth.Size = New System.Drawing.Size(116, 21)
        Me.FC_ComboMonth.TabIndex = 23
        '
        'FCRC_RBQuarter
        '
        Me.FCRC_RBQuarter.AutoSize = True
        Me.FCRC_RBQuarter.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FCRC_RBQuarter.Location = New System.Drawing.Point(161, 19)
        Me.FCRC_RBQuarter.Name = "FCRC_RBQuarter"
        Me.FCRC_RBQuarter.Size = New System.Drawing.Size(79, 17)
        Me.FCRC_RBQuarter.TabIndex = 2
        Me.FCRC_RBQuarter.Text = "Quarterly"
        Me.FCRC_RBQuarter.UseVisualStyleBackColor = True
        '
        'FCRC_RBMonth
        '
        Me.FCRC_RBMonth.AutoSize = True
        Me.FCRC_RBMonth.Location = New System.Drawing.Point(85, 19)
        Me.FCRC_RBMonth.Name = "FCRC_RBMonth"
        Me.FCRC_RBMonth.Size = New System.Drawing.Size(62, 17)
        Me.FCRC_RBMonth.TabIndex = 1
        Me.FCRC_RBMonth.Text = "Monthly"
        Me.FCRC_RBMonth.UseVisualStyleBackColor = True
        '
        'FCRC_RBYear
        '
        Me.FCRC_RBYear.AutoSize = True
        Me.FCRC_RBYear.Checked = True
        Me.FCRC_RBYear.Location = New System.Drawing.Point(6, 19)
        Me.FCRC_RBYear.Name = "FCRC_RBYear"
        Me.FCRC_RBYear.Size = New System.Drawing.Size(54, 17)
        Me.FCRC_RBYear.TabIndex = 0
        Me.FCRC_RBYear.TabStop = True
        Me.FCRC_RBYear.Text = "Yearly"
        Me.FCRC_RBYear.UseVisualStyleBackColor = True
        '
        'txtFCRC_Panno
        '
        Me.txtFCRC_Panno.Location = New System.Drawing.Point(301, 231)
        Me.txtFCRC_Panno.Name = "txtFCRC_Panno"
        Me.txtFCRC_Panno.Size = New System.Drawing.Size(123, 20)
        Me.txtFCRC_Panno.TabIndex = 42
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label66.Location = New System.Drawing.Point(167, 23)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(82, 13)
        Me.Label66.TabIndex = 26
        Me.Label66.Text = "Tin Number :"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label71.Location = New System.Drawing.Point(161, 234)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(88, 13)
        Me.Label71.TabIndex = 41
        Me.Label71.Text = "PAN Number :"
        '
        'txtFCRC_Tinno
        '
        Me.txtFCRC_Tinno.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFCRC_Tinno.Location = New System.Drawing.Point(296, 20)
        Me.txtFCRC_Tinno.MaxLength = 11
        Me.txtFCRC_Tinno.Name = "txtFCRC_Tinno"
        Me.txtFCRC_Tinno.Size = New System.Drawing.Size(213, 21)
        Me.txtFCRC_Tinno.TabIndex = 27
        '
        'txtFCRC_challanamt
        '
        Me.txtFCRC_challanamt.Location = New System.Drawing.Point(301, 200)
        Me.txtFCRC_challanamt.Name = "txtFCRC_challanamt"
        Me.txtFCRC_challanamt.Size = New System.Drawing.Size(123, 20)
        Me.txtFCRC_challanamt.TabIndex = 40
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label68.Location = New System.Drawing.Point(154, 53)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(95, 13)
        Me.Label68.TabIndex = 28
        Me.Label68.Text = "Financial Year :"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label67.Location = New System.Drawing.Point(46, 92)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(203, 13)
        Me.Label67.TabIndex = 29
        Me.Label67.Text = "Return (Yearly/Quaterly/Monthly):"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label69.Location = New System.Drawing.Point(142, 203)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(107, 13)
        Me.Label69.TabIndex = 38
        Me.Label69.Text = "Challan Amount :"
        '
        'FC_ComboAssYear
        '
        Me.FC_ComboAssYear.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FC_ComboAssYear.FormattingEnabled = True
        Me.FC_ComboAssYear.Location = New System.Drawing.Point(296, 50)
        Me.FC_ComboAssYear.Name = "FC_ComboAssYear"
        Me.FC_ComboAssYear.Size = New System.Drawing.Size(213, 21)
        Me.FC_ComboAssYear.TabIndex = 30
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(305, 8)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(329, 18)
        Me.Label65.TabIndex = 18
        Me.Label65.Text = "Temporary Receipt/File Zero Return"
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.PB6)
        Me.TabPage1.Controls.Add(Me.PB5)
        Me.TabPage1.Controls.Add(Me.PB4)
        Me.TabPage1.Controls.Add(Me.PB3)
        Me.TabPage1.Controls.Add(Me.PB2)
        Me.TabPage1.Controls.Add(Me.PB1)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.LinkLabel8)
        Me.TabPage1.Controls.Add(Me.lnkListOfISales)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.LinkLabel3)
        Me.TabPage1.Controls.Add(Me.lnkAnxB)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.LinkLabel2)
        Me.TabPage1.Controls.Add(Me.lnkAnxA)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.lblerr)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.LinkLabel6)
        Me.TabPage1.Controls.Add(Me.LinkLabel5)
        Me.TabPage1.Controls.Add(Me.LinkLabel4)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.lnkVatNonVat)
        Me.TabPage1.Controls.Add(Me.lnkTaxDtlS)
        Me.TabPage1.Controls.Add(Me.lnkMainform)
        Me.TabPage1.Controls.Add(Me.LinkLabel1)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(910, 527)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Validate Excel and Create ZIP"
        '
        'PB6
        '
        Me.PB6.ErrorImage = CType(resources.GetObject("PB6.ErrorImage"), System.Drawing.Image)
        Me.PB6.Image = CType(resources.GetObject("PB6.Image"), System.Drawing.Image)
        Me.PB6.Location = New System.Drawing.Point(746, 379)
        Me.PB6.Name = "PB6"
        Me.PB6.Size = New System.Drawing.Size(25, 25)
        Me.PB6.TabIndex = 110
        Me.PB6.TabStop = False
        Me.PB6.Visible = False
        '
        'PB5
        '
        Me.PB5.ErrorImage = CType(resources.GetObject("PB5.ErrorImage"), System.Drawing.Image)
        Me.PB5.Image = CType(resources.GetObject("PB5.Image"), System.Drawing.Image)
        Me.PB5.Location = New System.Drawing.Point(746, 330)
        Me.PB5.Name = "PB5"
        Me.PB5.Size = New System.Drawing.Size(25, 25)
        Me.PB5.TabIndex = 109
        Me.PB5.TabStop = False
        Me.PB5.Visible = False
        '
        'PB4
        '
        Me.PB4.ErrorImage = CType(resources.GetObject("PB4.ErrorImage"), System.Drawing.Image)
        Me.PB4.Image = CType(resources.GetObject("PB4.Image"), System.Drawing.Image)
        Me.PB4.Location = New System.Drawing.Point(746, 285)
        Me.PB4.Name = "PB4"
        Me.PB4.Size = New System.Drawing.Size(25, 25)
        Me.PB4.TabIndex = 108
        Me.PB4.TabStop = False
        Me.PB4.Visible = False
        '
        'PB3
        '
        Me.PB3.ErrorImage = CType(resources.GetObject("PB3.ErrorImage"), System.Drawing.Image)
        Me.PB3.Image = CType(resources.GetObject("PB3.Image"), System.Drawing.Image)
        Me.PB3.Location = New System.Drawing.Point(746, 239)
        Me.PB3.Name = "PB3"
        Me.PB3.Size = New System.Drawing.Size(25, 25)
        Me.PB3.TabIndex = 107
        Me.PB3.TabStop = False
        Me.PB3.Visible = False
        '
        'PB2
        '
        Me.PB2.ErrorImage = CType(resources.GetObject("PB2.ErrorImage"), System.Drawing.Image)
        Me.PB2.Image = CType(resources.GetObject("PB2.Image"), System.Drawing.Image)
        Me.PB2.Location = New System.Drawing.Point(746, 193)
        Me.PB2.Name = "PB2"
        Me.PB2.Size = New System.Drawing.Size(25, 25)
        Me.PB2.TabIndex = 106
        Me.PB2.TabStop = False
        Me.PB2.Visible = False
        '
        'PB1
        '
        Me.PB1.ErrorImage = CType(resources.GetObject("PB1.ErrorImage"), System.Drawing.Image)
        Me.PB1.Image = CType(resources.GetObject("PB1.Image"), System.Drawing.Image)
        Me.PB1.Location = New System.Drawing.Point(746, 150)
        Me.PB1.Name = "PB1"
        Me.PB1.Size = New System.Drawing.Size(25, 25)
        Me.PB1.TabIndex = 105
        Me.PB1.TabStop = False
        Me.PB1.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(609, 26)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 104
        Me.PictureBox1.TabStop = False
        '
        'LinkLabel8
        '
        Me.LinkLabel8.AutoSize = True
        Me.LinkLabel8.Location = New System.Drawing.Point(642, 382)
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.Size = New System.Drawing.Size(52, 13)
        Me.LinkLabel8.TabIndex = 103
        Me.LinkLabel8.TabStop = True
        Me.LinkLabel8.Text = "Pending"
        '
        'lnkListOfISales
        '
        Me.lnkListOfISales.AutoSize = True
        Me.lnkListOfISales.Location = New System.Drawing.Point(478, 382)
        Me.lnkListOfISales.Name = "lnkListOfISales"
        Me.lnkListOfISales.Size = New System.Drawing.Size(145, 13)
        Me.lnkListOfISales.TabIndex = 102
        Me.lnkListOfISales.TabStop = True
        Me.lnkListOfISales.Text = "Validate and Create ZIP"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(176, 379)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(182, 16)
        Me.Label5.TabIndex = 101
        Me.Label5.Text = "6. List of Interstate sales "
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(642, 332)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(52, 13)
        Me.LinkLabel3.TabIndex = 100
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Pending"
        '
        'lnkAnxB
        '
        Me.lnkAnxB.AutoSize = True
        Me.lnkAnxB.Location = New System.Drawing.Point(478, 332)
        Me.lnkAnxB.Name = "lnkAnxB"
        Me.lnkAnxB.Size = New System.Drawing.Size(145, 13)
        Me.lnkAnxB.TabIndex = 99
        Me.lnkAnxB.TabStop = True
        Me.lnkAnxB.Text = "Validate and Create ZIP"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(175, 330)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 16)
        Me.Label4.TabIndex = 98
        Me.Label4.Text = "5. Annexure - B"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(642, 287)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(52, 13)
        Me.LinkLabel2.TabIndex = 97
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Pending"
        '
        'lnkAnxA
        '
        Me.lnkAnxA.AutoSize = True
        Me.lnkAnxA.Location = New System.Drawing.Point(478, 287)
        Me.lnkAnxA.Name = "lnkAnxA"
        Me.lnkAnxA.Size = New System.Drawing.Size(145, 13)
        Me.lnkAnxA.TabIndex = 96
        Me.lnkAnxA.TabStop = True
        Me.lnkAnxA.Text = "Validate and Create ZIP"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(175, 285)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 16)
        Me.Label3.TabIndex = 95
        Me.Label3.Text = "4. Annexure - A"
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
        'Button1
        '
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = Global.ReturnFormCST.My.Resources.Resources.proceedarrow
        Me.Button1.Location = New System.Drawing.Point(693, 443)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(142, 63)
        Me.Button1.TabIndex = 93
        Me.Button1.UseVisualStyleBackColor = True
        '
        'LinkLabel6
        '
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.Location = New System.Drawing.Point(642, 242)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(52, 13)
        Me.LinkLabel6.TabIndex = 82
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "Pending"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Location = New System.Drawing.Point(642, 195)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(52, 13)
        Me.LinkLabel5.TabIndex = 81
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Pending"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(642, 150)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(52, 13)
        Me.LinkLabel4.TabIndex = 80
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Pending"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(175, 239)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(92, 16)
        Me.Label13.TabIndex = 75
        Me.Label13.Text = "3. Turn Over"
        '
        'lnkVatNonVat
        '
        Me.lnkVatNonVat.AutoSize = True
        Me.lnkVatNonVat.Location = New System.Drawing.Point(478, 195)
        Me.lnkVatNonVat.Name = "lnkVatNonVat"
        Me.lnkVatNonVat.Size = New System.Drawing.Size(145, 13)
        Me.lnkVatNonVat.TabIndex = 72
        Me.lnkVatNonVat.TabStop = True
        Me.lnkVatNonVat.Text = "Validate and Create ZIP"
        '
        'lnkTaxDtlS
        '
        Me.lnkTaxDtlS.AutoSize = True
        Me.lnkTaxDtlS.Location = New System.Drawing.Point(478, 242)
        Me.lnkTaxDtlS.Name = "lnkTaxDtlS"
        Me.lnkTaxDtlS.Size = New System.Drawing.Size(145, 13)
        Me.lnkTaxDtlS.TabIndex = 71
        Me.lnkTaxDtlS.TabStop = True
        Me.lnkTaxDtlS.Text = "Validate and Create ZIP"
        '
        'lnkMainform
        '
        Me.lnkMainform.AutoSize = True
        Me.lnkMainform.Location = New System.Drawing.Point(478, 150)
        Me.lnkMainform.Name = "lnkMainform"
        Me.lnkMainform.Size = New System.Drawing.Size(145, 13)
        Me.lnkMainform.TabIndex = 63
        Me.lnkMainform.TabStop = True
        Me.lnkMainform.Text = "Validate and Create ZIP"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(633, 31)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(138, 13)
        Me.LinkLabel1.TabIndex = 62
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Select Excel File to ZIP"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(175, 193)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 16)
        Me.Label11.TabIndex = 56
        Me.Label11.Text = "2. Tax Paid"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(175, 148)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 16)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "1. Main Form"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(277, 27)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(324, 21)
        Me.TextBox1.TabIndex = 51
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
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.Label50)
        Me.TabPage2.Controls.Add(Me.CMBNew_DigiSign)
        Me.TabPage2.Controls.Add(Me.CheckBox1)
        Me.TabPage2.Controls.Add(Me.txtPan)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.lblmsg)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.lblRcptMsg)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.TextBox2)
        Me.TabPage2.Controls.Add(Me.lblRcpt)
        Me.TabPage2.Controls.Add(Me.btnUpload)
        Me.TabPage2.Controls.Add(Me.btnBrowse)
        Me.TabPage2.Controls.Add(Me.txtXml)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.txtPwd)
        Me.TabPage2.Controls.Add(Me.lblPwd)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(910, 527)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Upload ZIP File / File e-Return"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label50.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label50.Location = New System.Drawing.Point(167, 210)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(160, 13)
        Me.Label50.TabIndex = 25
        Me.Label50.Text = "Select Digital Signature"
        '
        'CMBNew_DigiSign
        '
        Me.CMBNew_DigiSign.FormattingEnabled = True
        Me.CMBNew_DigiSign.Location = New System.Drawing.Point(379, 210)
        Me.CMBNew_DigiSign.Name = "CMBNew_DigiSign"
        Me.CMBNew_DigiSign.Size = New System.Drawing.Size(210, 21)
        Me.CMBNew_DigiSign.TabIndex = 24
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(601, 214)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(159, 17)
        Me.CheckBox1.TabIndex = 23
        Me.CheckBox1.Text = "Digitally Sign Return"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'txtPan
        '
        Me.txtPan.Location = New System.Drawing.Point(462, 124)
        Me.txtPan.MaxLength = 10
        Me.txtPan.Name = "txtPan"
        Me.txtPan.Size = New System.Drawing.Size(127, 20)
        Me.txtPan.TabIndex = 20
        Me.txtPan.UseSystemPasswordChar = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(167, 127)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(234, 17)
        Me.Label29.TabIndex = 19
        Me.Label29.Text = "Please enter your PAN Number :"
        '
        'lblmsg
        '
        Me.lblmsg.AutoSize = True
        Me.lblmsg.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblmsg.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmsg.ForeColor = System.Drawing.Color.White
        Me.lblmsg.Location = New System.Drawing.Point(195, 315)
        Me.lblmsg.Name = "lblmsg"
        Me.lblmsg.Size = New System.Drawing.Size(0, 14)
        Me.lblmsg.TabIndex = 18
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Red
        Me.Label28.Location = New System.Drawing.Point(195, 359)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(52, 15)
        Me.Label28.TabIndex = 17
        Me.Label28.Text = "Message"
        '
        'lblRcptMsg
        '
        Me.lblRcptMsg.BackColor = System.Drawing.Color.White
        Me.lblRcptMsg.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRcptMsg.ForeColor = System.Drawing.Color.Black
        Me.lblRcptMsg.Location = New System.Drawing.Point(188, 377)
        Me.lblRcptMsg.Multiline = True
        Me.lblRcptMsg.Name = "lblRcptMsg"
        Me.lblRcptMsg.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.lblRcptMsg.Size = New System.Drawing.Size(539, 72)
        Me.lblRcptMsg.TabIndex = 16
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(321, 28)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(255, 19)
        Me.Label23.TabIndex = 15
        Me.Label23.Text = "Upload Files and File Fresh e-Return"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Red
        Me.Label22.Location = New System.Drawing.Point(18, 442)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(105, 14)
        Me.Label22.TabIndex = 14
        Me.Label22.Text = "Please Note : -"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(18, 452)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(871, 13)
        Me.Label21.TabIndex = 13
        Me.Label21.Text = "________________________________________________________________________________________" & _
            "________________________________________________________________"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(460, 100)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(335, 12)
        Me.Label20.TabIndex = 12
        Me.Label20.Text = "(The Password that you put while Online Filing of e-Return)"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.LightGray
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(21, 478)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(773, 43)
        Me.TextBox2.TabIndex = 11
        Me.TextBox2.Text = "You may upload a new return using this option.A New Token Number/Receipt Number w" & _
            "ill be generated in this option." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblRcpt
        '
        Me.lblRcpt.AutoSize = True
        Me.lblRcpt.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblRcpt.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRcpt.ForeColor = System.Drawing.Color.White
        Me.lblRcpt.Location = New System.Drawing.Point(638, 315)
        Me.lblRcpt.Name = "lblRcpt"
        Me.lblRcpt.Size = New System.Drawing.Size(0, 14)
        Me.lblRcpt.TabIndex = 8
        '
        'btnUpload
        '
        Me.btnUpload.BackColor = System.Drawing.Color.Green
        Me.btnUpload.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnUpload.ForeColor = System.Drawing.Color.White
        Me.btnUpload.Location = New System.Drawing.Point(601, 265)
        Me.btnUpload.Name = "btnUpload"
        Me.btnUpload.Size = New System.Drawing.Size(126, 47)
        Me.btnUpload.TabIndex = 7
        Me.btnUpload.Text = "Upload Files"
        Me.btnUpload.UseVisualStyleBackColor = False
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(632, 168)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowse.TabIndex = 5
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'txtXml
        '
        Me.txtXml.Location = New System.Drawing.Point(379, 168)
        Me.txtXml.Name = "txtXml"
        Me.txtXml.Size = New System.Drawing.Size(210, 20)
        Me.txtXml.TabIndex = 4
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(167, 168)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(123, 13)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "Select XML folder "
        '
        'txtPwd
        '
        Me.txtPwd.Location = New System.Drawing.Point(462, 77)
        Me.txtPwd.Name = "txtPwd"
        Me.txtPwd.Size = New System.Drawing.Size(127, 20)
        Me.txtPwd.TabIndex = 1
        Me.txtPwd.UseSystemPasswordChar = True
        '
        'lblPwd
        '
        Me.lblPwd.AutoSize = True
        Me.lblPwd.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPwd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblPwd.Location = New System.Drawing.Point(167, 77)
        Me.lblPwd.Name = "lblPwd"
        Me.lblPwd.Size = New System.Drawing.Size(281, 17)
        Me.lblPwd.TabIndex = 0
        Me.lblPwd.Text = "Please enter your e-Return Password :"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.lnkFCUP_PrintReport)
        Me.TabPage3.Controls.Add(Me.GroupBoxDealer)
        Me.TabPage3.Controls.Add(Me.GroupBoxCSC)
        Me.TabPage3.Controls.Add(Me.GroupBoxFC)
        Me.TabPage3.Controls.Add(Me.Label27)
        Me.TabPage3.Controls.Add(Me.Label26)
        Me.TabPage3.Controls.Add(Me.Label25)
        Me.TabPage3.Controls.Add(Me.Label24)
        Me.TabPage3.Controls.Add(Me.txtmsg1)
        Me.TabPage3.Controls.Add(Me.TextBox3)
        Me.TabPage3.Controls.Add(Me.lblIsValid)
        Me.TabPage3.Controls.Add(Me.Button4)
        Me.TabPage3.Controls.Add(Me.Button3)
        Me.TabPage3.Controls.Add(Me.txtXMLFold)
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TabPage3.Controls.Add(Me.txtURcpt)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(910, 527)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Upload Files on Existing Receipt No."
        '
        'lnkFCUP_PrintReport
        '
        Me.lnkFCUP_PrintReport.AutoSize = True
        Me.lnkFCUP_PrintReport.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkFCUP_PrintReport.Image = CType(resources.GetObject("lnkFCUP_PrintReport.Image"), System.Drawing.Image)
        Me.lnkFCUP_PrintReport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkFCUP_PrintReport.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkFCUP_PrintReport.Location = New System.Drawing.Point(558, 296)
        Me.lnkFCUP_PrintReport.Name = "lnkFCUP_PrintReport"
        Me.lnkFCUP_PrintReport.Size = New System.Drawing.Size(134, 25)
        Me.lnkFCUP_PrintReport.TabIndex = 48
        Me.lnkFCUP_PrintReport.TabStop = True
        Me.lnkFCUP_PrintReport.Text = "     Print Report"
        Me.lnkFCUP_PrintReport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lnkFCUP_PrintReport.UseCompatibleTextRendering = True
        Me.lnkFCUP_PrintReport.Visible = False
        '
        'GroupBoxDealer
        '
        Me.GroupBoxDealer.Controls.Add(Me.txtUPwd)
        Me.GroupBoxDealer.Controls.Add(Me.Label7)
        Me.GroupBoxDealer.Controls.Add(Me.CmbPendingDigiSign)
        Me.GroupBoxDealer.Controls.Add(Me.Label51)
        Me.GroupBoxDealer.Controls.Add(Me.CheckBox2)
        Me.GroupBoxDealer.Location = New System.Drawing.Point(99, 91)
        Me.GroupBoxDealer.Name = "GroupBoxDealer"
        Me.GroupBoxDealer.Size = New System.Drawing.Size(738, 87)
        Me.GroupBoxDealer.TabIndex = 30
        Me.GroupBoxDealer.TabStop = False
        '
        'txtUPwd
        '
        Me.txtUPwd.Location = New System.Drawing.Point(318, 25)
        Me.txtUPwd.Name = "txtUPwd"
        Me.txtUPwd.Size = New System.Drawing.Size(209, 20)
        Me.txtUPwd.TabIndex = 29
        Me.txtUPwd.UseSystemPasswordChar = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(22, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(264, 14)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Please enter your e-Return Password :"
        '
        'CmbPendingDigiSign
        '
        Me.CmbPendingDigiSign.FormattingEnabled = True
        Me.CmbPendingDigiSign.Location = New System.Drawing.Point(317, 57)
        Me.CmbPendingDigiSign.Name = "CmbPendingDigiSign"
        Me.CmbPendingDigiSign.Size = New System.Drawing.Size(210, 21)
        Me.CmbPendingDigiSign.TabIndex = 27
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label51.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label51.Location = New System.Drawing.Point(20, 53)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(160, 13)
        Me.Label51.TabIndex = 28
        Me.Label51.Text = "Select Digital Signature"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(545, 59)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(159, 17)
        Me.CheckBox2.TabIndex = 26
        Me.CheckBox2.Text = "Digitally Sign Return"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'GroupBoxCSC
        '
        Me.GroupBoxCSC.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupBoxCSC.Controls.Add(Me.txtRefNo)
        Me.GroupBoxCSC.Controls.Add(Me.txtVLEID)
        Me.GroupBoxCSC.Controls.Add(Me.Label57)
        Me.GroupBoxCSC.Controls.Add(Me.Label56)
        Me.GroupBoxCSC.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxCSC.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxCSC.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GroupBoxCSC.Location = New System.Drawing.Point(124, 103)
        Me.GroupBoxCSC.Name = "GroupBoxCSC"
        Me.GroupBoxCSC.Size = New System.Drawing.Size(679, 83)
        Me.GroupBoxCSC.TabIndex = 29
        Me.GroupBoxCSC.TabStop = False
        '
        'txtRefNo
        '
        Me.txtRefNo.Location = New System.Drawing.Point(476, 27)
        Me.txtRefNo.Name = "txtRefNo"
        Me.txtRefNo.Size = New System.Drawing.Size(132, 19)
        Me.txtRefNo.TabIndex = 29
        '
        'txtVLEID
        '
        Me.txtVLEID.Location = New System.Drawing.Point(143, 28)
        Me.txtVLEID.Name = "txtVLEID"
        Me.txtVLEID.Size = New System.Drawing.Size(132, 19)
        Me.txtVLEID.TabIndex = 27
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(287, 32)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(178, 14)
        Me.Label57.TabIndex = 28
        Me.Label57.Text = "Enter Reference Number :"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(37, 29)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(100, 14)
        Me.Label56.TabIndex = 27
        Me.Label56.Text = "Enter VLE ID :"
        '
        'GroupBoxFC
        '
        Me.GroupBoxFC.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupBoxFC.Controls.Add(Me.Label77)
        Me.GroupBoxFC.Controls.Add(Me.Label78)
        Me.GroupBoxFC.Controls.Add(Me.txtFCUP_Pwd)
        Me.GroupBoxFC.Controls.Add(Me.txtFCUP_UserId)
        Me.GroupBoxFC.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxFC.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxFC.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GroupBoxFC.Location = New System.Drawing.Point(172, 140)
        Me.GroupBoxFC.Name = "GroupBoxFC"
        Me.GroupBoxFC.Size = New System.Drawing.Size(614, 64)
        Me.GroupBoxFC.TabIndex = 31
        Me.GroupBoxFC.TabStop = False
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(348, 28)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(120, 14)
        Me.Label77.TabIndex = 38
        Me.Label77.Text = "Enter Password :"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(9, 30)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(137, 14)
        Me.Label78.TabIndex = 37
        Me.Label78.Text = "Enter NSDL/FC ID :"
        '
        'txtFCUP_Pwd
        '
        Me.txtFCUP_Pwd.Location = New System.Drawing.Point(479, 27)
        Me.txtFCUP_Pwd.Name = "txtFCUP_Pwd"
        Me.txtFCUP_Pwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtFCUP_Pwd.Size = New System.Drawing.Size(132, 19)
        Me.txtFCUP_Pwd.TabIndex = 36
        '
        'txtFCUP_UserId
        '
        Me.txtFCUP_UserId.Location = New System.Drawing.Point(145, 25)
        Me.txtFCUP_UserId.MaxLength = 20
        Me.txtFCUP_UserId.Name = "txtFCUP_UserId"
        Me.txtFCUP_UserId.Size = New System.Drawing.Size(132, 19)
        Me.txtFCUP_UserId.TabIndex = 35
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label27.ForeColor = System.Drawing.Color.Red
        Me.Label27.Location = New System.Drawing.Point(177, 321)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(52, 15)
        Me.Label27.TabIndex = 16
        Me.Label27.Text = "Message"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Red
        Me.Label26.Location = New System.Drawing.Point(25, 456)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(102, 15)
        Me.Label26.TabIndex = 15
        Me.Label26.Text = "Please Note : -"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(25, 469)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(871, 13)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "________________________________________________________________________________________" & _
            "________________________________________________________________"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Times New Roman", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(372, 28)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(183, 22)
        Me.Label24.TabIndex = 14
        Me.Label24.Text = "Upload Pending Files"
        '
        'txtmsg1
        '
        Me.txtmsg1.BackColor = System.Drawing.Color.White
        Me.txtmsg1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmsg1.Location = New System.Drawing.Point(179, 336)
        Me.txtmsg1.Multiline = True
        Me.txtmsg1.Name = "txtmsg1"
        Me.txtmsg1.ReadOnly = True
        Me.txtmsg1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtmsg1.Size = New System.Drawing.Size(590, 80)
        Me.txtmsg1.TabIndex = 13
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.LightGray
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox3.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBox3.Location = New System.Drawing.Point(95, 494)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(731, 25)
        Me.TextBox3.TabIndex = 12
        Me.TextBox3.Text = "Using This option,you may upload the files which has not been uploaded earlier due" & _
            " to any reason." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblIsValid
        '
        Me.lblIsValid.AutoSize = True
        Me.lblIsValid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblIsValid.Location = New System.Drawing.Point(830, 64)
        Me.lblIsValid.Name = "lblIsValid"
        Me.lblIsValid.Size = New System.Drawing.Size(45, 13)
        Me.lblIsValid.TabIndex = 11
        Me.lblIsValid.Text = "Label20"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Green
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.White
        Me.Button4.Location = New System.Drawing.Point(417, 277)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(127, 44)
        Me.Button4.TabIndex = 10
        Me.Button4.Text = "UploadFiles"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(729, 243)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 9
        Me.Button3.Text = "Browse"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txtXMLFold
        '
        Me.txtXMLFold.Location = New System.Drawing.Point(417, 243)
        Me.txtXMLFold.Name = "txtXMLFold"
        Me.txtXMLFold.Size = New System.Drawing.Size(306, 20)
        Me.txtXMLFold.TabIndex = 8
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(122, 243)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(111, 13)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "Select XML Folder"
        '
        'txtURcpt
        '
        Me.txtURcpt.Location = New System.Drawing.Point(417, 207)
        Me.txtURcpt.Name = "txtURcpt"
        Me.txtURcpt.Size = New System.Drawing.Size(210, 20)
        Me.txtURcpt.TabIndex = 5
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(122, 207)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(257, 17)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Please enter your Receipt Number :"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabPage4.Controls.Add(Me.Label55)
        Me.TabPage4.Controls.Add(Me.Label34)
        Me.TabPage4.Controls.Add(Me.GroupBox1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(910, 527)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "Zero Details Return"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Blue
        Me.Label55.Location = New System.Drawing.Point(59, 49)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(795, 14)
        Me.Label55.TabIndex = 34
        Me.Label55.Text = "[Note : For those dealers whose sale/purchase/sales return/purchase return/TDS et" & _
            "c. during the month/quarter is nil]"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(358, 15)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(204, 20)
        Me.Label34.TabIndex = 33
        Me.Label34.Text = "Zero Detail Return Filing"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label6)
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
        Me.GroupBox1.Location = New System.Drawing.Point(51, 92)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(818, 413)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Please Enter Following Details"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(83, 105)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(182, 17)
        Me.Label6.TabIndex = 53
        Me.Label6.Text = "Select Digital Signature :"
        '
        'ddlZeroR_Digisign
        '
        Me.ddlZeroR_Digisign.FormattingEnabled = True
        Me.ddlZeroR_Digisign.Location = New System.Drawing.Point(402, 104)
        Me.ddlZeroR_Digisign.Name = "ddlZeroR_Digisign"
        Me.ddlZeroR_Digisign.Size = New System.Drawing.Size(213, 21)
        Me.ddlZeroR_Digisign.TabIndex = 52
        '
        'Chk_ZeroR_DigiSign
        '
        Me.Chk_ZeroR_DigiSign.AutoSize = True
        Me.Chk_ZeroR_DigiSign.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_ZeroR_DigiSign.Location = New System.Drawing.Point(623, 108)
        Me.Chk_ZeroR_DigiSign.Name = "Chk_ZeroR_DigiSign"
        Me.Chk_ZeroR_DigiSign.Size = New System.Drawing.Size(159, 17)
        Me.Chk_ZeroR_DigiSign.TabIndex = 51
        Me.Chk_ZeroR_DigiSign.Text = "Digitally Sign Return"
        Me.Chk_ZeroR_DigiSign.UseVisualStyleBackColor = True
        '
        'txtZeroPwd
        '
        Me.txtZeroPwd.Location = New System.Drawing.Point(402, 69)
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
        Me.Label52.Location = New System.Drawing.Point(83, 73)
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
        Me.txt_msgzr.Size = New System.Drawing.Size(529, 81)
        Me.txt_msgzr.TabIndex = 30
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Green
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(604, 275)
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
        Me.groupbox2.Location = New System.Drawing.Point(402, 175)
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
        Me.ddlFinYr.Location = New System.Drawing.Point(402, 141)
        Me.ddlFinYr.Name = "ddlFinYr"
        Me.ddlFinYr.Size = New System.Drawing.Size(213, 21)
        Me.ddlFinYr.TabIndex = 26
        '
        'txtTIN
        '
        Me.txtTIN.Location = New System.Drawing.Point(402, 31)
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
        Me.Label36.Location = New System.Drawing.Point(83, 194)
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
        Me.Label35.Location = New System.Drawing.Point(83, 141)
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
        Me.Label33.Location = New System.Drawing.Point(83, 35)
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
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabPage7.Controls.Add(Me.GroupBoxFCRPT)
        Me.TabPage7.Controls.Add(Me.GroupBoxCSCRPT)
        Me.TabPage7.Controls.Add(Me.Label64)
        Me.TabPage7.Controls.Add(Me.GroupBox7)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(910, 527)
        Me.TabPage7.TabIndex = 7
        Me.TabPage7.Text = "Print Reports"
        '
        'GroupBoxFCRPT
        '
        Me.GroupBoxFCRPT.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupBoxFCRPT.Controls.Add(Me.Label58)
        Me.GroupBoxFCRPT.Controls.Add(Me.Label60)
        Me.GroupBoxFCRPT.Controls.Add(Me.txtRptNFCpwd)
        Me.GroupBoxFCRPT.Controls.Add(Me.txtRptNFCID)
        Me.GroupBoxFCRPT.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxFCRPT.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxFCRPT.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GroupBoxFCRPT.Location = New System.Drawing.Point(102, 114)
        Me.GroupBoxFCRPT.Name = "GroupBoxFCRPT"
        Me.GroupBoxFCRPT.Size = New System.Drawing.Size(706, 90)
        Me.GroupBoxFCRPT.TabIndex = 35
        Me.GroupBoxFCRPT.TabStop = False
        Me.GroupBoxFCRPT.Text = "NSDL/FC Users only"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(352, 43)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(120, 14)
        Me.Label58.TabIndex = 34
        Me.Label58.Text = "Enter Password :"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(72, 45)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(137, 14)
        Me.Label60.TabIndex = 33
        Me.Label60.Text = "Enter NSDL/FC ID :"
        '
        'txtRptNFCpwd
        '
        Me.txtRptNFCpwd.Location = New System.Drawing.Point(488, 40)
        Me.txtRptNFCpwd.Name = "txtRptNFCpwd"
        Me.txtRptNFCpwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtRptNFCpwd.Size = New System.Drawing.Size(132, 19)
        Me.txtRptNFCpwd.TabIndex = 32
        '
        'txtRptNFCID
        '
        Me.txtRptNFCID.Location = New System.Drawing.Point(208, 40)
        Me.txtRptNFCID.MaxLength = 20
        Me.txtRptNFCID.Name = "txtRptNFCID"
        Me.txtRptNFCID.Size = New System.Drawing.Size(132, 19)
        Me.txtRptNFCID.TabIndex = 31
        '
        'GroupBoxCSCRPT
        '
        Me.GroupBoxCSCRPT.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupBoxCSCRPT.Controls.Add(Me.TextBox12)
        Me.GroupBoxCSCRPT.Controls.Add(Me.TextBox13)
        Me.GroupBoxCSCRPT.Controls.Add(Me.Label61)
        Me.GroupBoxCSCRPT.Controls.Add(Me.Label62)
        Me.GroupBoxCSCRPT.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxCSCRPT.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxCSCRPT.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GroupBoxCSCRPT.Location = New System.Drawing.Point(114, 167)
        Me.GroupBoxCSCRPT.Name = "GroupBoxCSCRPT"
        Me.GroupBoxCSCRPT.Size = New System.Drawing.Size(679, 72)
        Me.GroupBoxCSCRPT.TabIndex = 38
        Me.GroupBoxCSCRPT.TabStop = False
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(476, 27)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(132, 19)
        Me.TextBox12.TabIndex = 29
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(143, 28)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(132, 19)
        Me.TextBox13.TabIndex = 27
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(287, 32)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(178, 14)
        Me.Label61.TabIndex = 28
        Me.Label61.Text = "Enter Reference Number :"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(37, 29)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(100, 14)
        Me.Label62.TabIndex = 27
        Me.Label62.Text = "Enter VLE ID :"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(330, 69)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(283, 18)
        Me.Label64.TabIndex = 37
        Me.Label64.Text = "Print Acknowledgement Report"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.btnRptAck)
        Me.GroupBox7.Controls.Add(Me.txtRptReceiptNo)
        Me.GroupBox7.Controls.Add(Me.Label63)
        Me.GroupBox7.Location = New System.Drawing.Point(102, 252)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(706, 206)
        Me.GroupBox7.TabIndex = 36
        Me.GroupBox7.TabStop = False
        '
        'btnRptAck
        '
        Me.btnRptAck.Font = New System.Drawing.Font("Verdana", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRptAck.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnRptAck.Image = CType(resources.GetObject("btnRptAck.Image"), System.Drawing.Image)
        Me.btnRptAck.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRptAck.Location = New System.Drawing.Point(265, 112)
        Me.btnRptAck.Name = "btnRptAck"
        Me.btnRptAck.Size = New System.Drawing.Size(245, 59)
        Me.btnRptAck.TabIndex = 36
        Me.btnRptAck.Text = "Acknowledgement Report"
        Me.btnRptAck.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRptAck.UseVisualStyleBackColor = True
        '
        'txtRptReceiptNo
        '
        Me.txtRptReceiptNo.Location = New System.Drawing.Point(366, 52)
        Me.txtRptReceiptNo.MaxLength = 14
        Me.txtRptReceiptNo.Name = "txtRptReceiptNo"
        Me.txtRptReceiptNo.Size = New System.Drawing.Size(214, 20)
        Me.txtRptReceiptNo.TabIndex = 35
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label63.Location = New System.Drawing.Point(96, 52)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(257, 17)
        Me.Label63.TabIndex = 34
        Me.Label63.Text = "Please enter your Receipt Number :"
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
        Me.Label15.Text = "Developed by Example Tools Team , Sample Town - 000000"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'ConnectStateView3
        '
        Me.ConnectStateView3.Location = New System.Drawing.Point(198, 28)
        Me.ConnectStateView3.Name = "ConnectStateView3"
        Me.ConnectStateView3.Size = New System.Drawing.Size(8, 8)
        Me.ConnectStateView3.TabIndex = 4
        '
        'ConnectStateView2
        '
        Me.ConnectStateView2.Location = New System.Drawing.Point(438, -5)
        Me.ConnectStateView2.Name = "ConnectStateView2"
        Me.ConnectStateView2.Size = New System.Drawing.Size(273, 53)
        Me.ConnectStateView2.TabIndex = 3
        '
        'ConnectQualityView2
        '
        Me.ConnectQualityView2.Location = New System.Drawing.Point(712, -4)
        Me.ConnectQualityView2.Name = "ConnectQualityView2"
        Me.ConnectQualityView2.Size = New System.Drawing.Size(231, 53)
        Me.ConnectQualityView2.TabIndex = 2
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(16, 12)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(98, 28)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox8.TabIndex = 36
        Me.PictureBox8.TabStop = False
        '
        'MenuPage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Lavender
        Me.ClientSize = New System.Drawing.Size(945, 627)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.ConnectStateView3)
        Me.Controls.Add(Me.ConnectStateView2)
        Me.Controls.Add(Me.ConnectQualityView2)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MenuPage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tool for Validation of Return Form CST"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox_FCRCDigitised.ResumeLayout(False)
        Me.GroupBox_FCRCDigitised.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PB6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBoxDealer.ResumeLayout(False)
        Me.GroupBoxDealer.PerformLayout()
        Me.GroupBoxCSC.ResumeLayout(False)
        Me.GroupBoxCSC.PerformLayout()
        Me.GroupBoxFC.ResumeLayout(False)
        Me.GroupBoxFC.PerformLayout()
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
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.GroupBoxFCRPT.ResumeLayout(False)
        Me.GroupBoxFCRPT.PerformLayout()
        Me.GroupBoxCSCRPT.ResumeLayout(False)
        Me.GroupBoxCSCRPT.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
