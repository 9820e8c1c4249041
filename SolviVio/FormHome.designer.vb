Partial Class FormHome
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormHome))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.gb_Org = New System.Windows.Forms.GroupBox()
        Me.TabControlHome = New System.Windows.Forms.TabControl()
        Me.tabregistration = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.GroupBoxRegistration = New System.Windows.Forms.GroupBox()
        Me.ButtonRegNow = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.llCopy = New System.Windows.Forms.LinkLabel()
        Me.lblRegMsg = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRegPin = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ButtonWinPrizes = New System.Windows.Forms.Button()
        Me.ButtonReadCircular = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.PBMITR = New System.Windows.Forms.PictureBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.gbSummary = New System.Windows.Forms.GroupBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lblToBeGenerate = New System.Windows.Forms.Label()
        Me.lblTotGenerated = New System.Windows.Forms.Label()
        Me.lblTotImported = New System.Windows.Forms.Label()
        Me.PanelSlice2 = New System.Windows.Forms.Panel()
        Me.PanelSlice1 = New System.Windows.Forms.Panel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.gvOrgDetails = New System.Windows.Forms.DataGridView()
        Me.Table = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Form16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Challan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Form12BA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Annexure = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBoxPie = New System.Windows.Forms.PictureBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TxtPin = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cmbState = New System.Windows.Forms.ComboBox()
        Me.TxtAdd1 = New System.Windows.Forms.TextBox()
        Me.TxtTDSRange = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtCity = New System.Windows.Forms.TextBox()
        Me.TxtPan = New System.Windows.Forms.TextBox()
        Me.TxtTan = New System.Windows.Forms.TextBox()
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.TxtAdd4 = New System.Windows.Forms.TextBox()
        Me.TxtAdd3 = New System.Windows.Forms.TextBox()
        Me.TxtAdd2 = New System.Windows.Forms.TextBox()
        Me.TxtDeductor = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextAck1 = New System.Windows.Forms.TextBox()
        Me.TextAck2 = New System.Windows.Forms.TextBox()
        Me.TextAck3 = New System.Windows.Forms.TextBox()
        Me.TextAck4 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.TxtPerson = New System.Windows.Forms.TextBox()
        Me.TxtFather = New System.Windows.Forms.TextBox()
        Me.TxtPersonDesig = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnUpload = New System.Windows.Forms.Button()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.cmbImageType = New System.Windows.Forms.ComboBox()
        Me.txtImgPath = New System.Windows.Forms.TextBox()
        Me.btnBrowseLogo = New System.Windows.Forms.Button()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.btnDeleteStamp = New System.Windows.Forms.Button()
        Me.pbStampImg = New System.Windows.Forms.PictureBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.btnScanImg = New System.Windows.Forms.Button()
        Me.pbScanImge = New System.Windows.Forms.PictureBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.btnDeleteLogo = New System.Windows.Forms.Button()
        Me.pbLogo = New System.Windows.Forms.PictureBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ddAY = New System.Windows.Forms.ComboBox()
        Me.pb_Home_Logo = New System.Windows.Forms.PictureBox()
        Me.lbOrg = New System.Windows.Forms.ComboBox()
        Me.btnAddnewOrg = New System.Windows.Forms.Button()
        Me.llChooseDb = New System.Windows.Forms.LinkLabel()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.gb_Org.SuspendLayout()
        Me.TabControlHome.SuspendLayout()
        Me.tabregistration.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBoxRegistration.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        CType(Me.PBMITR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.gbSummary.SuspendLayout()
        CType(Me.gvOrgDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxPie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.pbStampImg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.pbScanImge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.pb_Home_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBox1.Controls.Add(Me.gb_Org)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(905, 588)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Organisation Details"
        '
        'gb_Org
        '
        Me.gb_Org.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gb_Org.Controls.Add(Me.TabControlHome)
        Me.gb_Org.Location = New System.Drawing.Point(20, 149)
        Me.gb_Org.Name = "gb_Org"
        Me.gb_Org.Size = New System.Drawing.Size(875, 428)
        Me.gb_Org.TabIndex = 22
        Me.gb_Org.TabStop = False
        Me.gb_Org.Text = "Organisation Details"
        '
        'TabControlHome
        '
        Me.TabControlHome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlHome.Controls.Add(Me.tabregistration)
        Me.TabControlHome.Controls.Add(Me.TabPage3)
        Me.TabControlHome.Controls.Add(Me.TabPage1)
        Me.TabControlHome.Controls.Add(Me.TabPage2)
        Me.TabControlHome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControlHome.Location = New System.Drawing.Point(20, 22)
        Me.TabControlHome.Name = "TabControlHome"
        Me.TabControlHome.SelectedIndex = 0
        Me.TabControlHome.Size = New System.Drawing.Size(833, 392)
        Me.TabControlHome.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.TabControlHome.TabIndex = 6
        '
        'tabregistration
        '
        Me.tabregistration.BackColor = System.Drawing.Color.White
        Me.tabregistration.Controls.Add(Me.GroupBox3)
        Me.tabregistration.Location = New System.Drawing.Point(4, 22)
        Me.tabregistration.Name = "tabregistration"
        Me.tabregistration.Padding = New System.Windows.Forms.Padding(3)
        Me.tabregistration.Size = New System.Drawing.Size(825, 366)
        Me.tabregistration.TabIndex = 3
        Me.tabregistration.Text = "Win Prizes"
        Me.tabregistration.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.BackColor = System.Drawing.Color.White
        Me.GroupBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBox3.Controls.Add(Me.GroupBox9)
        Me.GroupBox3.Controls.Add(Me.GroupBox10)
        Me.GroupBox3.Controls.Add(Me.Label43)
        Me.GroupBox3.Controls.Add(Me.PBMITR)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(813, 355)
        Me.GroupBox3.TabIndex = 16
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Introduction"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.GroupBoxRegistration)
        Me.GroupBox9.Controls.Add(Me.Label4)
        Me.GroupBox9.Controls.Add(Me.ButtonWinPrizes)
        Me.GroupBox9.Controls.Add(Me.ButtonReadCircular)
        Me.GroupBox9.Controls.Add(Me.Label6)
        Me.GroupBox9.Controls.Add(Me.Label8)
        Me.GroupBox9.Location = New System.Drawing.Point(484, 14)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(317, 297)
        Me.GroupBox9.TabIndex = 25
        Me.GroupBox9.TabStop = False
        '
        'GroupBoxRegistration
        '
        Me.GroupBoxRegistration.Controls.Add(Me.ButtonRegNow)
        Me.GroupBoxRegistration.Controls.Add(Me.PictureBox1)
        Me.GroupBoxRegistration.Controls.Add(Me.llCopy)
        Me.GroupBoxRegistration.Controls.Add(Me.lblRegMsg)
        Me.GroupBoxRegistration.Controls.Add(Me.Label3)
        Me.GroupBoxRegistration.Controls.Add(Me.txtRegPin)
        Me.GroupBoxRegistration.Location = New System.Drawing.Point(9, 135)
        Me.GroupBoxRegistration.Name = "GroupBoxRegistration"
        Me.GroupBoxRegistration.Size = New System.Drawing.Size(300, 156)
        Me.GroupBoxRegistration.TabIndex = 24
        Me.GroupBoxRegistration.TabStop = False
        Me.GroupBoxRegistration.Text = "Free Registration:"
        '
        'ButtonRegNow
        '
        Me.ButtonRegNow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRegNow.Location = New System.Drawing.Point(92, 128)
        Me.ButtonRegNow.Name = "ButtonRegNow"
        Me.ButtonRegNow.Size = New System.Drawing.Size(103, 28)
        Me.ButtonRegNow.TabIndex = 22
        Me.ButtonRegNow.Text = "Register Now..."
        Me.ButtonRegNow.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(1, 17)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 21
        Me.PictureBox1.TabStop = False
        '
        'llCopy
        '
        Me.llCopy.AutoSize = True
        Me.llCopy.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llCopy.Location = New System.Drawing.Point(220, 99)
        Me.llCopy.Name = "llCopy"
        Me.llCopy.Size = New System.Drawing.Size(57, 15)
        Me.llCopy.TabIndex = 20
        Me.llCopy.TabStop = True
        Me.llCopy.Text = "Copy PIN"
        '
        'lblRegMsg
        '
        Me.lblRegMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegMsg.Location = New System.Drawing.Point(102, 17)
        Me.lblRegMsg.Name = "lblRegMsg"
        Me.lblRegMsg.Size = New System.Drawing.Size(195, 60)
        Me.lblRegMsg.TabIndex = 10
        Me.lblRegMsg.Text = "To register the software click the 'Register Now' button and use the below Free P" & _
            "IN for registering the software." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 23)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Free PIN:"
        '
        'txtRegPin
        '
        Me.txtRegPin.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtRegPin.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegPin.Location = New System.Drawing.Point(77, 85)
        Me.txtRegPin.Name = "txtRegPin"
        Me.txtRegPin.ReadOnly = True
        Me.txtRegPin.Size = New System.Drawing.Size(137, 29)
        Me.txtRegPin.TabIndex = 16
        Me.txtRegPin.Text = "202041963108"
        Me.txtRegPin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(25, 213)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(275, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Have you told your friends about this software?"
        '
        'ButtonWinPrizes
        '
        Me.ButtonWinPrizes.BackColor = System.Drawing.Color.Gold
        Me.ButtonWinPrizes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonWinPrizes.Location = New System.Drawing.Point(204, 83)
        Me.ButtonWinPrizes.Name = "ButtonWinPrizes"
        Me.ButtonWinPrizes.Size = New System.Drawing.Size(96, 34)
        Me.ButtonWinPrizes.TabIndex = 22
        Me.ButtonWinPrizes.Text = "Win Prizes..."
        Me.ButtonWinPrizes.UseVisualStyleBackColor = False
        '
        'ButtonReadCircular
        '
        Me.ButtonReadCircular.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonReadCircular.Location = New System.Drawing.Point(202, 21)
        Me.ButtonReadCircular.Name = "ButtonReadCircular"
        Me.ButtonReadCircular.Size = New System.Drawing.Size(104, 30)
        Me.ButtonReadCircular.TabIndex = 21
        Me.ButtonReadCircular.Text = "Read Circular"
        Me.ButtonReadCircular.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(198, 34)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Generated Form16 digitally. Now win free gifts and prizes."
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(198, 34)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "The software meets the guidelines issued by the Income-tax Dept."
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label39)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 14)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(472, 335)
        Me.GroupBox10.TabIndex = 24
        Me.GroupBox10.TabStop = False
        '
        'Label39
        '
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(3, 16)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(466, 316)
        Me.Label39.TabIndex = 1
        Me.Label39.Text = resources.GetString("Label39.Text")
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(484, 334)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(166, 15)
        Me.Label43.TabIndex = 9
        Me.Label43.Text = "Sponsored and Supported by"
        '
        'PBMITR
        '
        Me.PBMITR.Image = My.Resources.Resources.myIt
        Me.PBMITR.Location = New System.Drawing.Point(654, 317)
        Me.PBMITR.Name = "PBMITR"
        Me.PBMITR.Size = New System.Drawing.Size(147, 32)
        Me.PBMITR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PBMITR.TabIndex = 8
        Me.PBMITR.TabStop = False
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.gbSummary)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(825, 366)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Summary"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'gbSummary
        '
        Me.gbSummary.Controls.Add(Me.LinkLabel1)
        Me.gbSummary.Controls.Add(Me.lblToBeGenerate)
        Me.gbSummary.Controls.Add(Me.lblTotGenerated)
        Me.gbSummary.Controls.Add(Me.lblTotImported)
        Me.gbSummary.Controls.Add(Me.PanelSlice2)
        Me.gbSummary.Controls.Add(Me.PanelSlice1)
        Me.gbSummary.Controls.Add(Me.Label32)
        Me.gbSummary.Controls.Add(Me.Label31)
        Me.gbSummary.Controls.Add(Me.Label30)
        Me.gbSummary.Controls.Add(Me.Label5)
        Me.gbSummary.Controls.Add(Me.Label29)
        Me.gbSummary.Controls.Add(Me.Label28)
        Me.gbSummary.Controls.Add(Me.gvOrgDetails)
        Me.gbSummary.Controls.Add(Me.Panel2)
        Me.gbSummary.Controls.Add(Me.Panel1)
        Me.gbSummary.Controls.Add(Me.PictureBoxPie)
        Me.gbSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbSummary.Location = New System.Drawing.Point(3, 3)
        Me.gbSummary.Name = "gbSummary"
        Me.gbSummary.Size = New System.Drawing.Size(819, 360)
        Me.gbSummary.TabIndex = 20
        Me.gbSummary.TabStop = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(560, 284)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(44, 13)
        Me.LinkLabel1.TabIndex = 17
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Refresh"
        '
        'lblToBeGenerate
        '
        Me.lblToBeGenerate.Location = New System.Drawing.Point(719, 261)
        Me.lblToBeGenerate.Name = "lblToBeGenerate"
        Me.lblToBeGenerate.Size = New System.Drawing.Size(44, 13)
        Me.lblToBeGenerate.TabIndex = 16
        Me.lblToBeGenerate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotGenerated
        '
        Me.lblTotGenerated.Location = New System.Drawing.Point(719, 239)
        Me.lblTotGenerated.Name = "lblTotGenerated"
        Me.lblTotGenerated.Size = New System.Drawing.Size(44, 13)
        Me.lblTotGenerated.TabIndex = 15
        Me.lblTotGenerated.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotImported
        '
        Me.lblTotImported.Location = New System.Drawing.Point(719, 221)
        Me.lblTotImported.Name = "lblTotImported"
        Me.lblTotImported.Size = New System.Drawing.Size(44, 13)
        Me.lblTotImported.TabIndex = 14
        Me.lblTotImported.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelSlice2
        '
        Me.PanelSlice2.Location = New System.Drawing.Point(563, 240)
        Me.PanelSlice2.Name = "PanelSlice2"
        Me.PanelSlice2.Size = New System.Drawing.Size(11, 10)
        Me.PanelSlice2.TabIndex = 13
        '
        'PanelSlice1
        '
        Me.PanelSlice1.Location = New System.Drawing.Point(563, 223)
        Me.PanelSlice1.Name = "PanelSlice1"
        Me.PanelSlice1.Size = New System.Drawing.Size(11, 10)
        Me.PanelSlice1.TabIndex = 12
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(708, 258)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(10, 13)
        Me.Label32.TabIndex = 11
        Me.Label32.Text = ":"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label32.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(708, 239)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(10, 13)
        Me.Label31.TabIndex = 10
        Me.Label31.Text = ":"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label31.Visible = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(708, 221)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(10, 13)
        Me.Label30.TabIndex = 9
        Me.Label30.Text = ":"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label30.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(559, 261)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Total"
        Me.Label5.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(578, 239)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(93, 13)
        Me.Label29.TabIndex = 7
        Me.Label29.Text = "Form16 generated"
        Me.Label29.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(578, 221)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(120, 13)
        Me.Label28.TabIndex = 6
        Me.Label28.Text = "Form16 to be generated"
        Me.Label28.Visible = False
        '
        'gvOrgDetails
        '
        Me.gvOrgDetails.AllowUserToAddRows = False
        Me.gvOrgDetails.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gvOrgDetails.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gvOrgDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gvOrgDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvOrgDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Table, Me.Form16, Me.Challan, Me.Form12BA, Me.Annexure})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gvOrgDetails.DefaultCellStyle = DataGridViewCellStyle2
        Me.gvOrgDetails.Location = New System.Drawing.Point(21, 36)
        Me.gvOrgDetails.Name = "gvOrgDetails"
        Me.gvOrgDetails.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gvOrgDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.gvOrgDetails.RowHeadersVisible = False
        Me.gvOrgDetails.Size = New System.Drawing.Size(524, 177)
        Me.gvOrgDetails.TabIndex = 0
        '
        'Table
        '
        Me.Table.HeaderText = "Table"
        Me.Table.Name = "Table"
        Me.Table.ReadOnly = True
        Me.Table.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Form16
        '
        Me.Form16.HeaderText = "Form 16"
        Me.Form16.Name = "Form16"
        Me.Form16.ReadOnly = True
        '
        'Challan
        '
        Me.Challan.HeaderText = "Challan"
        Me.Challan.Name = "Challan"
        Me.Challan.ReadOnly = True
        '
        'Form12BA
        '
        Me.Form12BA.HeaderText = "Form 12 BA"
        Me.Form12BA.Name = "Form12BA"
        Me.Form12BA.ReadOnly = True
        '
        'Annexure
        '
        Me.Annexure.HeaderText = "Annexure"
        Me.Annexure.Name = "Annexure"
        Me.Annexure.ReadOnly = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel2.Location = New System.Drawing.Point(562, 254)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(200, 1)
        Me.Panel2.TabIndex = 4
        Me.Panel2.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.Location = New System.Drawing.Point(562, 254)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 1)
        Me.Panel1.TabIndex = 4
        '
        'PictureBoxPie
        '
        Me.PictureBoxPie.Location = New System.Drawing.Point(567, 36)
        Me.PictureBoxPie.Name = "PictureBoxPie"
        Me.PictureBoxPie.Size = New System.Drawing.Size(171, 177)
        Me.PictureBoxPie.TabIndex = 1
        Me.PictureBoxPie.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.OK_Button)
        Me.TabPage1.Controls.Add(Me.Frame2)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.Frame3)
        Me.TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(825, 366)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Deductor Details"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(667, 323)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(120, 25)
        Me.OK_Button.TabIndex = 7
        Me.OK_Button.Text = "Save"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'Frame2
        '
        Me.Frame2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Frame2.BackColor = System.Drawing.Color.White
        Me.Frame2.Controls.Add(Me.Label44)
        Me.Frame2.Controls.Add(Me.Label26)
        Me.Frame2.Controls.Add(Me.Label41)
        Me.Frame2.Controls.Add(Me.Label40)
        Me.Frame2.Controls.Add(Me.TxtPin)
        Me.Frame2.Controls.Add(Me.Label25)
        Me.Frame2.Controls.Add(Me.Label24)
        Me.Frame2.Controls.Add(Me.Label23)
        Me.Frame2.Controls.Add(Me.cmbState)
        Me.Frame2.Controls.Add(Me.TxtAdd1)
        Me.Frame2.Controls.Add(Me.TxtTDSRange)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.TxtCity)
        Me.Frame2.Controls.Add(Me.TxtPan)
        Me.Frame2.Controls.Add(Me.TxtTan)
        Me.Frame2.Controls.Add(Me.TxtEmail)
        Me.Frame2.Controls.Add(Me.TxtAdd4)
        Me.Frame2.Controls.Add(Me.TxtAdd3)
        Me.Frame2.Controls.Add(Me.TxtAdd2)
        Me.Frame2.Controls.Add(Me.TxtDeductor)
        Me.Frame2.Controls.Add(Me.Label17)
        Me.Frame2.Controls.Add(Me.Label9)
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.Controls.Add(Me.Label12)
        Me.Frame2.Controls.Add(Me.Label11)
        Me.Frame2.Controls.Add(Me.Label13)
        Me.Frame2.Controls.Add(Me.Label14)
        Me.Frame2.Controls.Add(Me.Label15)
        Me.Frame2.Controls.Add(Me.Label16)
        Me.Frame2.Controls.Add(Me.Label18)
        Me.Frame2.Controls.Add(Me.Label19)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(15, 15)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(392, 292)
        Me.Frame2.TabIndex = 1
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Deductor Details"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Red
        Me.Label26.Location = New System.Drawing.Point(284, 196)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(14, 17)
        Me.Label26.TabIndex = 71
        Me.Label26.Text = "*"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Red
        Me.Label41.Location = New System.Drawing.Point(271, 43)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(14, 17)
        Me.Label41.TabIndex = 70
        Me.Label41.Text = "*"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Red
        Me.Label40.Location = New System.Drawing.Point(87, 42)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(14, 17)
        Me.Label40.TabIndex = 70
        Me.Label40.Text = "*"
        '
        'TxtPin
        '
        Me.TxtPin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPin.Location = New System.Drawing.Point(301, 195)
        Me.TxtPin.MaxLength = 6
        Me.TxtPin.Name = "TxtPin"
        Me.TxtPin.Size = New System.Drawing.Size(78, 20)
        Me.TxtPin.TabIndex = 9
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Red
        Me.Label25.Location = New System.Drawing.Point(86, 195)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(14, 17)
        Me.Label25.TabIndex = 9
        Me.Label25.Text = "*"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Red
        Me.Label24.Location = New System.Drawing.Point(86, 172)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(14, 17)
        Me.Label24.TabIndex = 9
        Me.Label24.Text = "*"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Red
        Me.Label23.Location = New System.Drawing.Point(86, 68)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(14, 17)
        Me.Label23.TabIndex = 69
        Me.Label23.Text = "*"
        '
        'cmbState
        '
        Me.cmbState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbState.FormattingEnabled = True
        Me.cmbState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA & NAGAR HAVELI", "DAMAN & DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU & KASHMIR", "KARNATAKA", "KERALA", "LAKSHWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARANCHAL", "JHARKHAND"})
        Me.cmbState.Location = New System.Drawing.Point(102, 194)
        Me.cmbState.Name = "cmbState"
        Me.cmbState.Size = New System.Drawing.Size(136, 21)
        Me.cmbState.TabIndex = 8
        '
        'TxtAdd1
        '
        Me.TxtAdd1.AcceptsReturn = True
        Me.TxtAdd1.BackColor = System.Drawing.SystemColors.Window
        Me.TxtAdd1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtAdd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAdd1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtAdd1.Location = New System.Drawing.Point(102, 66)
        Me.TxtAdd1.MaxLength = 25
        Me.TxtAdd1.Name = "TxtAdd1"
        Me.TxtAdd1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtAdd1.Size = New System.Drawing.Size(277, 20)
        Me.TxtAdd1.TabIndex = 3
        '
        'TxtTDSRange
        '
        Me.TxtTDSRange.AcceptsReturn = True
        Me.TxtTDSRange.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTDSRange.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTDSRange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTDSRange.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTDSRange.Location = New System.Drawing.Point(102, 251)
        Me.TxtTDSRange.MaxLength = 75
        Me.TxtTDSRange.Name = "TxtTDSRange"
        Me.TxtTDSRange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTDSRange.Size = New System.Drawing.Size(277, 20)
        Me.TxtTDSRange.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 255)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(94, 19)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "CIT Address"
        '
        'TxtCity
        '
        Me.TxtCity.AcceptsReturn = True
        Me.TxtCity.BackColor = System.Drawing.SystemColors.Window
        Me.TxtCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCity.Location = New System.Drawing.Point(102, 170)
        Me.TxtCity.MaxLength = 25
        Me.TxtCity.Name = "TxtCity"
        Me.TxtCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCity.Size = New System.Drawing.Size(277, 20)
        Me.TxtCity.TabIndex = 7
        '
        'TxtPan
        '
        Me.TxtPan.AcceptsReturn = True
        Me.TxtPan.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPan.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPan.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPan.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPan.Location = New System.Drawing.Point(285, 42)
        Me.TxtPan.MaxLength = 10
        Me.TxtPan.Name = "TxtPan"
        Me.TxtPan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPan.Size = New System.Drawing.Size(94, 20)
        Me.TxtPan.TabIndex = 2
        '
        'TxtTan
        '
        Me.TxtTan.AcceptsReturn = True
        Me.TxtTan.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTan.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTan.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTan.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTan.Location = New System.Drawing.Point(102, 40)
        Me.TxtTan.MaxLength = 10
        Me.TxtTan.Name = "TxtTan"
        Me.TxtTan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTan.Size = New System.Drawing.Size(94, 20)
        Me.TxtTan.TabIndex = 1
        '
        'TxtEmail
        '
        Me.TxtEmail.AcceptsReturn = True
        Me.TxtEmail.BackColor = System.Drawing.SystemColors.Window
        Me.TxtEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEmail.Location = New System.Drawing.Point(102, 225)
        Me.TxtEmail.MaxLength = 75
        Me.TxtEmail.Name = "TxtEmail"
        Me.TxtEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEmail.Size = New System.Drawing.Size(277, 20)
        Me.TxtEmail.TabIndex = 10
        '
        'TxtAdd4
        '
        Me.TxtAdd4.AcceptsReturn = True
        Me.TxtAdd4.BackColor = System.Drawing.SystemColors.Window
        Me.TxtAdd4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtAdd4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAdd4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtAdd4.Location = New System.Drawing.Point(102, 142)
        Me.TxtAdd4.MaxLength = 25
        Me.TxtAdd4.Name = "TxtAdd4"
        Me.TxtAdd4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtAdd4.Size = New System.Drawing.Size(277, 20)
        Me.TxtAdd4.TabIndex = 6
        '
        'TxtAdd3
        '
        Me.TxtAdd3.AcceptsReturn = True
        Me.TxtAdd3.BackColor = System.Drawing.SystemColors.Window
        Me.TxtAdd3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtAdd3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAdd3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtAdd3.Location = New System.Drawing.Point(102, 116)
        Me.TxtAdd3.MaxLength = 25
        Me.TxtAdd3.Name = "TxtAdd3"
        Me.TxtAdd3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtAdd3.Size = New System.Drawing.Size(277, 20)
        Me.TxtAdd3.TabIndex = 5
        '
        'TxtAdd2
        '
        Me.TxtAdd2.AcceptsReturn = True
        Me.TxtAdd2.BackColor = System.Drawing.SystemColors.Window
        Me.TxtAdd2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtAdd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAdd2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtAdd2.Location = New System.Drawing.Point(102, 90)
        Me.TxtAdd2.MaxLength = 25
        Me.TxtAdd2.Name = "TxtAdd2"
        Me.TxtAdd2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtAdd2.Size = New System.Drawing.Size(277, 20)
        Me.TxtAdd2.TabIndex = 4
        '
        'TxtDeductor
        '
        Me.TxtDeductor.AcceptsReturn = True
        Me.TxtDeductor.BackColor = System.Drawing.SystemColors.Window
        Me.TxtDeductor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDeductor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDeductor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDeductor.Location = New System.Drawing.Point(102, 15)
        Me.TxtDeductor.MaxLength = 75
        Me.TxtDeductor.Name = "TxtDeductor"
        Me.TxtDeductor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDeductor.Size = New System.Drawing.Size(277, 20)
        Me.TxtDeductor.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.White
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(6, 173)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(24, 13)
        Me.Label17.TabIndex = 66
        Me.Label17.Text = "City"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(241, 45)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(29, 13)
        Me.Label9.TabIndex = 49
        Me.Label9.Text = "PAN"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(6, 42)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(94, 19)
        Me.Label10.TabIndex = 48
        Me.Label10.Text = "TAN"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(6, 228)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(94, 19)
        Me.Label12.TabIndex = 45
        Me.Label12.Text = "E-Mail ID"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(241, 198)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(46, 13)
        Me.Label11.TabIndex = 44
        Me.Label11.Text = "Pincode"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(6, 198)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(32, 13)
        Me.Label13.TabIndex = 43
        Me.Label13.Text = "State"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(6, 145)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(51, 13)
        Me.Label14.TabIndex = 42
        Me.Label14.Text = "Address4"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.White
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(6, 119)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(51, 13)
        Me.Label15.TabIndex = 41
        Me.Label15.Text = "Address3"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.White
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(6, 93)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(51, 13)
        Me.Label16.TabIndex = 40
        Me.Label16.Text = "Address2"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.White
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(6, 69)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(51, 13)
        Me.Label18.TabIndex = 39
        Me.Label18.Text = "Address1"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(6, 18)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(94, 19)
        Me.Label19.TabIndex = 26
        Me.Label19.Text = "Name of Deductor"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox5.Location = New System.Drawing.Point(419, 15)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(368, 164)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Receipt Numbers"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(2, 15)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(338, 27)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Mention the Receipt Numbers (NOT the acknowledgment numbers). You can get these nu" & _
            "mbers from http://tin.nsdl.com"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.07246!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 64.92754!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label21, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TextAck1, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TextAck2, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TextAck3, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TextAck4, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label22, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label27, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label33, 0, 3)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(9, 45)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(345, 100)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Label21
        '
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(3, 5)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(113, 13)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "Receipt Number of Q1"
        '
        'TextAck1
        '
        Me.TextAck1.Location = New System.Drawing.Point(123, 3)
        Me.TextAck1.MaxLength = 200
        Me.TextAck1.Name = "TextAck1"
        Me.TextAck1.Size = New System.Drawing.Size(208, 20)
        Me.TextAck1.TabIndex = 0
        '
        'TextAck2
        '
        Me.TextAck2.Location = New System.Drawing.Point(123, 26)
        Me.TextAck2.MaxLength = 200
        Me.TextAck2.Name = "TextAck2"
        Me.TextAck2.Size = New System.Drawing.Size(208, 20)
        Me.TextAck2.TabIndex = 1
        '
        'TextAck3
        '
        Me.TextAck3.Location = New System.Drawing.Point(123, 49)
        Me.TextAck3.MaxLength = 200
        Me.TextAck3.Name = "TextAck3"
        Me.TextAck3.Size = New System.Drawing.Size(208, 20)
        Me.TextAck3.TabIndex = 2
        '
        'TextAck4
        '
        Me.TextAck4.Location = New System.Drawing.Point(123, 73)
        Me.TextAck4.MaxLength = 200
        Me.TextAck4.Name = "TextAck4"
        Me.TextAck4.Size = New System.Drawing.Size(208, 20)
        Me.TextAck4.TabIndex = 3
        '
        'Label22
        '
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(3, 28)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(113, 13)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = "Receipt Number of Q2"
        '
        'Label27
        '
        Me.Label27.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(3, 51)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(113, 13)
        Me.Label27.TabIndex = 10
        Me.Label27.Text = "Receipt Number of Q3"
        '
        'Label33
        '
        Me.Label33.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(3, 78)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(113, 13)
        Me.Label33.TabIndex = 11
        Me.Label33.Text = "Receipt Number of Q4"
        '
        'Frame3
        '
        Me.Frame3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Frame3.BackColor = System.Drawing.Color.White
        Me.Frame3.Controls.Add(Me.TxtPerson)
        Me.Frame3.Controls.Add(Me.TxtFather)
        Me.Frame3.Controls.Add(Me.TxtPersonDesig)
        Me.Frame3.Controls.Add(Me.Label34)
        Me.Frame3.Controls.Add(Me.Label35)
        Me.Frame3.Controls.Add(Me.Label36)
        Me.Frame3.Controls.Add(Me.Label37)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(419, 187)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(368, 120)
        Me.Frame3.TabIndex = 2
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Responsible Person Details"
        '
        'TxtPerson
        '
        Me.TxtPerson.AcceptsReturn = True
        Me.TxtPerson.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPerson.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPerson.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPerson.Location = New System.Drawing.Point(92, 21)
        Me.TxtPerson.MaxLength = 75
        Me.TxtPerson.Name = "TxtPerson"
        Me.TxtPerson.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPerson.Size = New System.Drawing.Size(262, 20)
        Me.TxtPerson.TabIndex = 0
        '
        'TxtFather
        '
        Me.TxtFather.AcceptsReturn = True
        Me.TxtFather.BackColor = System.Drawing.SystemColors.Window
        Me.TxtFather.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFather.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFather.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFather.Location = New System.Drawing.Point(92, 85)
        Me.TxtFather.MaxLength = 75
        Me.TxtFather.Name = "TxtFather"
        Me.TxtFather.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFather.Size = New System.Drawing.Size(262, 20)
        Me.TxtFather.TabIndex = 2
        '
        'TxtPersonDesig
        '
        Me.TxtPersonDesig.AcceptsReturn = True
        Me.TxtPersonDesig.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPersonDesig.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPersonDesig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPersonDesig.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPersonDesig.Location = New System.Drawing.Point(92, 52)
        Me.TxtPersonDesig.MaxLength = 75
        Me.TxtPersonDesig.Name = "TxtPersonDesig"
        Me.TxtPersonDesig.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPersonDesig.Size = New System.Drawing.Size(262, 20)
        Me.TxtPersonDesig.TabIndex = 1
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.White
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(6, 24)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(94, 19)
        Me.Label34.TabIndex = 65
        Me.Label34.Text = "Name of Person"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.White
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(6, 87)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(75, 13)
        Me.Label35.TabIndex = 64
        Me.Label35.Text = "Father's Name"
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.White
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(6, 54)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(94, 19)
        Me.Label36.TabIndex = 55
        Me.Label36.Text = "Designation"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.SystemColors.Control
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(258, 50)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(0, 13)
        Me.Label37.TabIndex = 2
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.Label38)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Controls.Add(Me.GroupBox7)
        Me.TabPage2.Controls.Add(Me.GroupBox8)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(825, 366)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Images"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnUpload)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.cmbImageType)
        Me.GroupBox2.Controls.Add(Me.txtImgPath)
        Me.GroupBox2.Controls.Add(Me.btnBrowseLogo)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 13)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(442, 140)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Browse for images"
        '
        'btnUpload
        '
        Me.btnUpload.Location = New System.Drawing.Point(353, 102)
        Me.btnUpload.Name = "btnUpload"
        Me.btnUpload.Size = New System.Drawing.Size(75, 23)
        Me.btnUpload.TabIndex = 5
        Me.btnUpload.Text = "Save"
        Me.btnUpload.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(12, 72)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(77, 13)
        Me.Label42.TabIndex = 4
        Me.Label42.Text = "Save image as"
        '
        'cmbImageType
        '
        Me.cmbImageType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbImageType.FormattingEnabled = True
        Me.cmbImageType.Items.AddRange(New Object() {"Company Logo", "Company Seal", "Scanned Signature"})
        Me.cmbImageType.Location = New System.Drawing.Point(95, 69)
        Me.cmbImageType.Name = "cmbImageType"
        Me.cmbImageType.Size = New System.Drawing.Size(252, 21)
        Me.cmbImageType.TabIndex = 3
        '
        'txtImgPath
        '
        Me.txtImgPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtImgPath.Location = New System.Drawing.Point(15, 32)
        Me.txtImgPath.Name = "txtImgPath"
        Me.txtImgPath.ReadOnly = True
        Me.txtImgPath.Size = New System.Drawing.Size(332, 20)
        Me.txtImgPath.TabIndex = 0
        '
        'btnBrowseLogo
        '
        Me.btnBrowseLogo.Location = New System.Drawing.Point(353, 30)
        Me.btnBrowseLogo.Name = "btnBrowseLogo"
        Me.btnBrowseLogo.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowseLogo.TabIndex = 2
        Me.btnBrowseLogo.Text = "Browse..."
        Me.btnBrowseLogo.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(27, 177)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(416, 173)
        Me.Label38.TabIndex = 3
        Me.Label38.Text = resources.GetString("Label38.Text")
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.btnDeleteStamp)
        Me.GroupBox6.Controls.Add(Me.pbStampImg)
        Me.GroupBox6.Location = New System.Drawing.Point(463, 241)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(331, 118)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "3) Company Seal"
        '
        'btnDeleteStamp
        '
        Me.btnDeleteStamp.Location = New System.Drawing.Point(161, 86)
        Me.btnDeleteStamp.Name = "btnDeleteStamp"
        Me.btnDeleteStamp.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteStamp.TabIndex = 3
        Me.btnDeleteStamp.Text = "Delete"
        Me.btnDeleteStamp.UseVisualStyleBackColor = True
        '
        'pbStampImg
        '
        Me.pbStampImg.Location = New System.Drawing.Point(9, 19)
        Me.pbStampImg.Name = "pbStampImg"
        Me.pbStampImg.Size = New System.Drawing.Size(146, 90)
        Me.pbStampImg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbStampImg.TabIndex = 0
        Me.pbStampImg.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.Controls.Add(Me.btnScanImg)
        Me.GroupBox7.Controls.Add(Me.pbScanImge)
        Me.GroupBox7.Location = New System.Drawing.Point(463, 126)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(331, 113)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "2) Scanned Signature Image"
        '
        'btnScanImg
        '
        Me.btnScanImg.Location = New System.Drawing.Point(161, 84)
        Me.btnScanImg.Name = "btnScanImg"
        Me.btnScanImg.Size = New System.Drawing.Size(75, 23)
        Me.btnScanImg.TabIndex = 6
        Me.btnScanImg.Text = "Delete"
        Me.btnScanImg.UseVisualStyleBackColor = True
        '
        'pbScanImge
        '
        Me.pbScanImge.Location = New System.Drawing.Point(6, 19)
        Me.pbScanImge.Name = "pbScanImge"
        Me.pbScanImge.Size = New System.Drawing.Size(149, 90)
        Me.pbScanImge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbScanImge.TabIndex = 1
        Me.pbScanImge.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.btnDeleteLogo)
        Me.GroupBox8.Controls.Add(Me.pbLogo)
        Me.GroupBox8.Location = New System.Drawing.Point(463, 4)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(334, 116)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "1) Company Logo"
        '
        'btnDeleteLogo
        '
        Me.btnDeleteLogo.Location = New System.Drawing.Point(161, 86)
        Me.btnDeleteLogo.Name = "btnDeleteLogo"
        Me.btnDeleteLogo.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteLogo.TabIndex = 3
        Me.btnDeleteLogo.Text = "Delete"
        Me.btnDeleteLogo.UseVisualStyleBackColor = True
        '
        'pbLogo
        '
        Me.pbLogo.Location = New System.Drawing.Point(6, 19)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(149, 90)
        Me.pbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbLogo.TabIndex = 0
        Me.pbLogo.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.ddAY)
        Me.GroupBox4.Controls.Add(Me.pb_Home_Logo)
        Me.GroupBox4.Controls.Add(Me.lbOrg)
        Me.GroupBox4.Controls.Add(Me.btnAddnewOrg)
        Me.GroupBox4.Controls.Add(Me.llChooseDb)
        Me.GroupBox4.Location = New System.Drawing.Point(20, 19)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(875, 122)
        Me.GroupBox4.TabIndex = 18
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Select"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Assessment Year"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(248, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Organisation"
        '
        'ddAY
        '
        Me.ddAY.BackColor = System.Drawing.Color.LightYellow
        Me.ddAY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddAY.FormattingEnabled = True
        Me.ddAY.Location = New System.Drawing.Point(20, 43)
        Me.ddAY.Name = "ddAY"
        Me.ddAY.Size = New System.Drawing.Size(211, 28)
        Me.ddAY.TabIndex = 1
        '
        'pb_Home_Logo
        '
        Me.pb_Home_Logo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_Home_Logo.Location = New System.Drawing.Point(720, 43)
        Me.pb_Home_Logo.Name = "pb_Home_Logo"
        Me.pb_Home_Logo.Size = New System.Drawing.Size(145, 55)
        Me.pb_Home_Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pb_Home_Logo.TabIndex = 9
        Me.pb_Home_Logo.TabStop = False
        Me.pb_Home_Logo.Visible = False
        '
        'lbOrg
        '
        Me.lbOrg.BackColor = System.Drawing.Color.LightYellow
        Me.lbOrg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lbOrg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbOrg.FormattingEnabled = True
        Me.lbOrg.Location = New System.Drawing.Point(251, 43)
        Me.lbOrg.Name = "lbOrg"
        Me.lbOrg.Size = New System.Drawing.Size(463, 28)
        Me.lbOrg.TabIndex = 16
        '
        'btnAddnewOrg
        '
        Me.btnAddnewOrg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddnewOrg.Location = New System.Drawing.Point(251, 82)
        Me.btnAddnewOrg.Name = "btnAddnewOrg"
        Me.btnAddnewOrg.Size = New System.Drawing.Size(163, 28)
        Me.btnAddnewOrg.TabIndex = 6
        Me.btnAddnewOrg.Text = "Add Organisation"
        Me.btnAddnewOrg.UseVisualStyleBackColor = True
        '
        'llChooseDb
        '
        Me.llChooseDb.AutoSize = True
        Me.llChooseDb.Location = New System.Drawing.Point(420, 90)
        Me.llChooseDb.Name = "llChooseDb"
        Me.llChooseDb.Size = New System.Drawing.Size(90, 13)
        Me.llChooseDb.TabIndex = 11
        Me.llChooseDb.TabStop = True
        Me.llChooseDb.Text = "Select Location..."
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog2"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Red
        Me.Label44.Location = New System.Drawing.Point(87, 225)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(14, 17)
        Me.Label44.TabIndex = 72
        Me.Label44.Text = "*"
        '
        'FormHome
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(929, 612)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "FormHome"
        Me.Tag = "Home"
        Me.Text = "Home"
        Me.GroupBox1.ResumeLayout(False)
        Me.gb_Org.ResumeLayout(False)
        Me.TabControlHome.ResumeLayout(False)
        Me.tabregistration.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBoxRegistration.ResumeLayout(False)
        Me.GroupBoxRegistration.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        CType(Me.PBMITR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.gbSummary.ResumeLayout(False)
        Me.gbSummary.PerformLayout()
        CType(Me.gvOrgDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxPie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.pbStampImg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.pbScanImge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.pb_Home_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
