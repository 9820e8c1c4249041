<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DallalinEmailControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DallalinEmailControl))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TxtEmailBody = New System.Windows.Forms.RichTextBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPwd = New System.Windows.Forms.TextBox
        Me.TxtPort = New System.Windows.Forms.TextBox
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.TxtIP = New System.Windows.Forms.MaskedTextBox
        Me.rbMSOutlook = New System.Windows.Forms.RadioButton
        Me.rbSMTP = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.CheckBoxSMTPServerCredentials = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rbSendInSeparateMail = New System.Windows.Forms.RadioButton
        Me.rbSendWithInMail = New System.Windows.Forms.RadioButton
        Me.txtPwdBody = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtPwdSubject = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.llWhatisPwdInSeparateMail = New System.Windows.Forms.LinkLabel
        Me.ChkSendPassword = New System.Windows.Forms.CheckBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.ListBoxFileNames = New System.Windows.Forms.ListBox
        Me.LinkLabelRemoveSelectedFile = New System.Windows.Forms.LinkLabel
        Me.lblFileCount = New System.Windows.Forms.Label
        Me.btnBrowseForOtherFiles = New System.Windows.Forms.Button
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.cmbEmp3 = New System.Windows.Forms.ComboBox
        Me.cmbEmp2 = New System.Windows.Forms.ComboBox
        Me.cmbEmp1 = New System.Windows.Forms.ComboBox
        Me.chkFile1 = New System.Windows.Forms.CheckBox
        Me.chkFile3 = New System.Windows.Forms.CheckBox
        Me.chkFile2 = New System.Windows.Forms.CheckBox
        Me.cmbExt3 = New System.Windows.Forms.ComboBox
        Me.txtAFileS3 = New System.Windows.Forms.TextBox
        Me.txtAFileF3 = New System.Windows.Forms.TextBox
        Me.cmbExt2 = New System.Windows.Forms.ComboBox
        Me.txtAFileS2 = New System.Windows.Forms.TextBox
        Me.txtAFileF2 = New System.Windows.Forms.TextBox
        Me.cmbExt1 = New System.Windows.Forms.ComboBox
        Me.txtAFileS1 = New System.Windows.Forms.TextBox
        Me.txtAFileF1 = New System.Windows.Forms.TextBox
        Me.chkScanSubFolder = New System.Windows.Forms.CheckBox
        Me.btnFolderBrowse = New System.Windows.Forms.Button
        Me.txtDynaFilePath = New System.Windows.Forms.TextBox
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.OK_Button = New System.Windows.Forms.Button
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnTestSendMail = New System.Windows.Forms.Button
        Me.txtCCAddress = New System.Windows.Forms.TextBox
        Me.LinkLabelRegister = New System.Windows.Forms.LinkLabel
        Me.LinkLabelWhat = New System.Windows.Forms.LinkLabel
        Me.CheckBoxLive = New System.Windows.Forms.CheckBox
        Me.txtNoteUnregistered = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.TextFileHTML = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TxtEmailSubject = New System.Windows.Forms.TextBox
        Me.TxtEmailName = New System.Windows.Forms.TextBox
        Me.TxtEmailAddress = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.lblVersion = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackgroundImage = CType(resources.GetObject("GroupBox1.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBox1.Controls.Add(Me.TxtEmailBody)
        Me.GroupBox1.Controls.Add(Me.TabControl1)
        Me.GroupBox1.Controls.Add(Me.Cancel_Button)
        Me.GroupBox1.Controls.Add(Me.OK_Button)
        Me.GroupBox1.Controls.Add(Me.LinkLabel1)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.btnTestSendMail)
        Me.GroupBox1.Controls.Add(Me.txtCCAddress)
        Me.GroupBox1.Controls.Add(Me.LinkLabelRegister)
        Me.GroupBox1.Controls.Add(Me.LinkLabelWhat)
        Me.GroupBox1.Controls.Add(Me.CheckBoxLive)
        Me.GroupBox1.Controls.Add(Me.txtNoteUnregistered)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.btnBrowse)
        Me.GroupBox1.Controls.Add(Me.TextFileHTML)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TxtEmailSubject)
        Me.GroupBox1.Controls.Add(Me.TxtEmailName)
        Me.GroupBox1.Controls.Add(Me.TxtEmailAddress)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(19, 18)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(551, 612)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "             Select Email Options"
        '
        'TxtEmailBody
        '
        Me.TxtEmailBody.Location = New System.Drawing.Point(122, 126)
        Me.TxtEmailBody.Name = "TxtEmailBody"
        Me.TxtEmailBody.Size = New System.Drawing.Size(416, 81)
        Me.TxtEmailBody.TabIndex = 30
        Me.TxtEmailBody.Text = "Dear <Employee Name>," & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10) & "Please find attached herewith this" & _
            " form 16 has been signed and certified using a Digital" & _
            " Signature Certificate." & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10) & "Regards," & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10) & "Payroll Team"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(122, 265)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(416, 249)
        Me.TabControl1.TabIndex = 29
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(408, 223)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Email Configuration"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.rbMSOutlook)
        Me.GroupBox2.Controls.Add(Me.rbSMTP)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.CheckBoxSMTPServerCredentials)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(399, 214)
        Me.GroupBox2.TabIndex = 25
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Email Configuration"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.txtPwd)
        Me.GroupBox5.Controls.Add(Me.TxtPort)
        Me.GroupBox5.Controls.Add(Me.txtUserName)
        Me.GroupBox5.Controls.Add(Me.TxtIP)
        Me.GroupBox5.Location = New System.Drawing.Point(46, 109)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(272, 99)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Relay Serve Authentication"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 74)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 13)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Password"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "IP Address"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "User Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(181, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Port"
        '
        'txtPwd
        '
        Me.txtPwd.Location = New System.Drawing.Point(80, 71)
        Me.txtPwd.Name = "txtPwd"
        Me.txtPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPwd.Size = New System.Drawing.Size(91, 20)
        Me.txtPwd.TabIndex = 14
        '
        'TxtPort
        '
        Me.TxtPort.Location = New System.Drawing.Point(213, 19)
        Me.TxtPort.Name = "TxtPort"
        Me.TxtPort.Size = New System.Drawing.Size(51, 20)
        Me.TxtPort.TabIndex = 12
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(80, 45)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(91, 20)
        Me.txtUserName.TabIndex = 13
        '
        'TxtIP
        '
        Me.TxtIP.Location = New System.Drawing.Point(80, 19)
        Me.TxtIP.Name = "TxtIP"
        Me.TxtIP.Size = New System.Drawing.Size(91, 20)
        Me.TxtIP.TabIndex = 11
        '
        'rbMSOutlook
        '
        Me.rbMSOutlook.AutoSize = True
        Me.rbMSOutlook.Checked = True
        Me.rbMSOutlook.Location = New System.Drawing.Point(22, 19)
        Me.rbMSOutlook.Name = "rbMSOutlook"
        Me.rbMSOutlook.Size = New System.Drawing.Size(274, 17)
        Me.rbMSOutlook.TabIndex = 8
        Me.rbMSOutlook.TabStop = True
        Me.rbMSOutlook.Text = "Send using Default Mail Client like Microsoft Outlook."
        Me.rbMSOutlook.UseVisualStyleBackColor = True
        '
        'rbSMTP
        '
        Me.rbSMTP.AutoSize = True
        Me.rbSMTP.Location = New System.Drawing.Point(22, 67)
        Me.rbSMTP.Name = "rbSMTP"
        Me.rbSMTP.Size = New System.Drawing.Size(143, 17)
        Me.rbSMTP.TabIndex = 9
        Me.rbSMTP.Text = "Send using SMTP server"
        Me.rbSMTP.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(43, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(271, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Your (From) Email would be used from default mail client."
        '
        'CheckBoxSMTPServerCredentials
        '
        Me.CheckBoxSMTPServerCredentials.AutoSize = True
        Me.CheckBoxSMTPServerCredentials.Location = New System.Drawing.Point(46, 88)
        Me.CheckBoxSMTPServerCredentials.Name = "CheckBoxSMTPServerCredentials"
        Me.CheckBoxSMTPServerCredentials.Size = New System.Drawing.Size(338, 17)
        Me.CheckBoxSMTPServerCredentials.TabIndex = 10
        Me.CheckBoxSMTPServerCredentials.Text = "Use SMTP Server Credentials (for advanced users/Relay Servers)"
        Me.CheckBoxSMTPServerCredentials.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(408, 223)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Send Password"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(110, 84)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(190, 13)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "Password not set for certificates"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbSendInSeparateMail)
        Me.GroupBox3.Controls.Add(Me.rbSendWithInMail)
        Me.GroupBox3.Controls.Add(Me.txtPwdBody)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.txtPwdSubject)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.llWhatisPwdInSeparateMail)
        Me.GroupBox3.Controls.Add(Me.ChkSendPassword)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(396, 211)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Send Password Settings"
        '
        'rbSendInSeparateMail
        '
        Me.rbSendInSeparateMail.AutoSize = True
        Me.rbSendInSeparateMail.Location = New System.Drawing.Point(124, 48)
        Me.rbSendInSeparateMail.Name = "rbSendInSeparateMail"
        Me.rbSendInSeparateMail.Size = New System.Drawing.Size(191, 17)
        Me.rbSendInSeparateMail.TabIndex = 8
        Me.rbSendInSeparateMail.Text = "Send Password in a separate Email"
        Me.rbSendInSeparateMail.UseVisualStyleBackColor = True
        '
        'rbSendWithInMail
        '
        Me.rbSendWithInMail.AutoSize = True
        Me.rbSendWithInMail.Checked = True
        Me.rbSendWithInMail.Location = New System.Drawing.Point(11, 48)
        Me.rbSendWithInMail.Name = "rbSendWithInMail"
        Me.rbSendWithInMail.Size = New System.Drawing.Size(111, 17)
        Me.rbSendWithInMail.TabIndex = 7
        Me.rbSendWithInMail.TabStop = True
        Me.rbSendWithInMail.Text = "Send with in Email"
        Me.rbSendWithInMail.UseVisualStyleBackColor = True
        '
        'txtPwdBody
        '
        Me.txtPwdBody.Location = New System.Drawing.Point(11, 134)
        Me.txtPwdBody.Multiline = True
        Me.txtPwdBody.Name = "txtPwdBody"
        Me.txtPwdBody.Size = New System.Drawing.Size(374, 71)
        Me.txtPwdBody.TabIndex = 6
        Me.txtPwdBody.Text = "Please find the password for the document." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Form: <Form Name>." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Password: <Password>" & Global.Microsoft.VisualBasic.ChrW(13) & _
            Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Incase you are unable to open the Document with this password then please cont" & _
            "act the sender of the email."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 117)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(116, 13)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "Mail Body for password"
        '
        'txtPwdSubject
        '
        Me.txtPwdSubject.Location = New System.Drawing.Point(11, 89)
        Me.txtPwdSubject.Name = "txtPwdSubject"
        Me.txtPwdSubject.Size = New System.Drawing.Size(374, 20)
        Me.txtPwdSubject.TabIndex = 4
        Me.txtPwdSubject.Text = "Password for Digitally Signed Document"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 73)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Subject"
        '
        'llWhatisPwdInSeparateMail
        '
        Me.llWhatisPwdInSeparateMail.AutoSize = True
        Me.llWhatisPwdInSeparateMail.Location = New System.Drawing.Point(323, 50)
        Me.llWhatisPwdInSeparateMail.Name = "llWhatisPwdInSeparateMail"
        Me.llWhatisPwdInSeparateMail.Size = New System.Drawing.Size(68, 13)
        Me.llWhatisPwdInSeparateMail.TabIndex = 2
        Me.llWhatisPwdInSeparateMail.TabStop = True
        Me.llWhatisPwdInSeparateMail.Text = "What is this?"
        '
        'ChkSendPassword
        '
        Me.ChkSendPassword.AutoSize = True
        Me.ChkSendPassword.Location = New System.Drawing.Point(11, 20)
        Me.ChkSendPassword.Name = "ChkSendPassword"
        Me.ChkSendPassword.Size = New System.Drawing.Size(100, 17)
        Me.ChkSendPassword.TabIndex = 0
        Me.ChkSendPassword.Text = "Send Password"
        Me.ChkSendPassword.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(408, 223)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Attach Files"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.White
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.ListBoxFileNames)
        Me.GroupBox4.Controls.Add(Me.LinkLabelRemoveSelectedFile)
        Me.GroupBox4.Controls.Add(Me.lblFileCount)
        Me.GroupBox4.Controls.Add(Me.btnBrowseForOtherFiles)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(399, 214)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Additional Document(s) that you want to send"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(145, 26)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(96, 13)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "(Maximum 10 Files)"
        '
        'ListBoxFileNames
        '
        Me.ListBoxFileNames.FormattingEnabled = True
        Me.ListBoxFileNames.IntegralHeight = False
        Me.ListBoxFileNames.Location = New System.Drawing.Point(10, 50)
        Me.ListBoxFileNames.Name = "ListBoxFileNames"
        Me.ListBoxFileNames.Size = New System.Drawing.Size(380, 143)
        Me.ListBoxFileNames.TabIndex = 4
        '
        'LinkLabelRemoveSelectedFile
        '
        Me.LinkLabelRemoveSelectedFile.AutoSize = True
        Me.LinkLabelRemoveSelectedFile.Location = New System.Drawing.Point(7, 194)
        Me.LinkLabelRemoveSelectedFile.Name = "LinkLabelRemoveSelectedFile"
        Me.LinkLabelRemoveSelectedFile.Size = New System.Drawing.Size(111, 13)
        Me.LinkLabelRemoveSelectedFile.TabIndex = 3
        Me.LinkLabelRemoveSelectedFile.TabStop = True
        Me.LinkLabelRemoveSelectedFile.Text = "Remove Selected File"
        '
        'lblFileCount
        '
        Me.lblFileCount.AutoSize = True
        Me.lblFileCount.Location = New System.Drawing.Point(324, 26)
        Me.lblFileCount.Name = "lblFileCount"
        Me.lblFileCount.Size = New System.Drawing.Size(66, 13)
        Me.lblFileCount.TabIndex = 2
        Me.lblFileCount.Text = "File Count: 0"
        Me.lblFileCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnBrowseForOtherFiles
        '
        Me.btnBrowseForOtherFiles.Location = New System.Drawing.Point(10, 21)
        Me.btnBrowseForOtherFiles.Name = "btnBrowseForOtherFiles"
        Me.btnBrowseForOtherFiles.Size = New System.Drawing.Size(129, 23)
        Me.btnBrowseForOtherFiles.TabIndex = 0
        Me.btnBrowseForOtherFiles.Text = "Browse and Add Files"
        Me.btnBrowseForOtherFiles.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.White
        Me.TabPage4.Controls.Add(Me.GroupBox6)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(408, 223)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Attach Dynamic Files"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.GroupBox7)
        Me.GroupBox6.Controls.Add(Me.chkScanSubFolder)
        Me.GroupBox6.Controls.Add(Me.btnFolderBrowse)
        Me.GroupBox6.Controls.Add(Me.txtDynaFilePath)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(396, 211)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Dynamic files are files that are dynamically chosen for each employee"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label18)
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Controls.Add(Me.cmbEmp3)
        Me.GroupBox7.Controls.Add(Me.cmbEmp2)
        Me.GroupBox7.Controls.Add(Me.cmbEmp1)
        Me.GroupBox7.Controls.Add(Me.chkFile1)
        Me.GroupBox7.Controls.Add(Me.chkFile3)
        Me.GroupBox7.Controls.Add(Me.chkFile2)
        Me.GroupBox7.Controls.Add(Me.cmbExt3)
        Me.GroupBox7.Controls.Add(Me.txtAFileS3)
        Me.GroupBox7.Controls.Add(Me.txtAFileF3)
        Me.GroupBox7.Controls.Add(Me.cmbExt2)
        Me.GroupBox7.Controls.Add(Me.txtAFileS2)
        Me.GroupBox7.Controls.Add(Me.txtAFileF2)
        Me.GroupBox7.Controls.Add(Me.cmbExt1)
        Me.GroupBox7.Controls.Add(Me.txtAFileS1)
        Me.GroupBox7.Controls.Add(Me.txtAFileF1)
        Me.GroupBox7.Location = New System.Drawing.Point(21, 79)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(349, 126)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Attach files matching any of the below nomernclature"
        '
        'cmbEmp3
        '
        Me.cmbEmp3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEmp3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEmp3.FormattingEnabled = True
        Me.cmbEmp3.Items.AddRange(New Object() {"Emp Code", "Emp PAN"})
        Me.cmbEmp3.Location = New System.Drawing.Point(112, 90)
        Me.cmbEmp3.Name = "cmbEmp3"
        Me.cmbEmp3.Size = New System.Drawing.Size(88, 21)
        Me.cmbEmp3.TabIndex = 17
        '
        'cmbEmp2
        '
        Me.cmbEmp2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEmp2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEmp2.FormattingEnabled = True
        Me.cmbEmp2.Items.AddRange(New Object() {"Emp Code", "Emp PAN"})
        Me.cmbEmp2.Location = New System.Drawing.Point(112, 62)
        Me.cmbEmp2.Name = "cmbEmp2"
        Me.cmbEmp2.Size = New System.Drawing.Size(88, 21)
        Me.cmbEmp2.TabIndex = 16
        '
        'cmbEmp1
        '
        Me.cmbEmp1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEmp1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEmp1.FormattingEnabled = True
        Me.cmbEmp1.Items.AddRange(New Object() {"Emp Code", "Emp PAN"})
        Me.cmbEmp1.Location = New System.Drawing.Point(112, 35)
        Me.cmbEmp1.Name = "cmbEmp1"
        Me.cmbEmp1.Size = New System.Drawing.Size(88, 21)
        Me.cmbEmp1.TabIndex = 15
        '
        'chkFile1
        '
        Me.chkFile1.AutoSize = True
        Me.chkFile1.Location = New System.Drawing.Point(10, 37)
        Me.chkFile1.Name = "chkFile1"
        Me.chkFile1.Size = New System.Drawing.Size(15, 14)
        Me.chkFile1.TabIndex = 14
        Me.chkFile1.UseVisualStyleBackColor = True
        '
        'chkFile3
        '
        Me.chkFile3.AutoSize = True
        Me.chkFile3.Location = New System.Drawing.Point(10, 92)
        Me.chkFile3.Name = "chkFile3"
        Me.chkFile3.Size = New System.Drawing.Size(35, 17)
        Me.chkFile3.TabIndex = 13
        Me.chkFile3.Text = "or"
        Me.chkFile3.UseVisualStyleBackColor = True
        '
        'chkFile2
        '
        Me.chkFile2.AutoSize = True
        Me.chkFile2.Location = New System.Drawing.Point(10, 64)
        Me.chkFile2.Name = "chkFile2"
        Me.chkFile2.Size = New System.Drawing.Size(35, 17)
        Me.chkFile2.TabIndex = 12
        Me.chkFile2.Text = "or"
        Me.chkFile2.UseVisualStyleBackColor = True
        '
        'cmbExt3
        '
        Me.cmbExt3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExt3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbExt3.FormattingEnabled = True
        Me.cmbExt3.Items.AddRange(New Object() {"*.*", "*.doc", "*.docx", "*.pdf", "*.xps", "*.rtf", "*.txt"})
        Me.cmbExt3.Location = New System.Drawing.Point(272, 90)
        Me.cmbExt3.Name = "cmbExt3"
        Me.cmbExt3.Size = New System.Drawing.Size(60, 21)
        Me.cmbExt3.TabIndex = 11
        '
        'txtAFileS3
        '
        Me.txtAFileS3.Location = New System.Drawing.Point(206, 90)
        Me.txtAFileS3.Name = "txtAFileS3"
        Me.txtAFileS3.Size = New System.Drawing.Size(60, 20)
        Me.txtAFileS3.TabIndex = 10
        '
        'txtAFileF3
        '
        Me.txtAFileF3.Location = New System.Drawing.Point(46, 90)
        Me.txtAFileF3.Name = "txtAFileF3"
        Me.txtAFileF3.Size = New System.Drawing.Size(60, 20)
        Me.txtAFileF3.TabIndex = 8
        '
        'cmbExt2
        '
        Me.cmbExt2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbExt2.FormattingEnabled = True
        Me.cmbExt2.Items.AddRange(New Object() {"*.*", "*.doc", "*.docx", "*.pdf", "*.xps", "*.rtf", "*.txt"})
        Me.cmbExt2.Location = New System.Drawing.Point(272, 62)
        Me.cmbExt2.Name = "cmbExt2"
        Me.cmbExt2.Size = New System.Drawing.Size(60, 21)
        Me.cmbExt2.TabIndex = 7
        '
        'txtAFileS2
        '
        Me.txtAFileS2.Location = New System.Drawing.Point(206, 62)
        Me.txtAFileS2.Name = "txtAFileS2"
        Me.txtAFileS2.Size = New System.Drawing.Size(60, 20)
        Me.txtAFileS2.TabIndex = 6
        '
        'txtAFileF2
        '
        Me.txtAFileF2.Location = New System.Drawing.Point(46, 62)
        Me.txtAFileF2.Name = "txtAFileF2"
        Me.txtAFileF2.Size = New System.Drawing.Size(60, 20)
        Me.txtAFileF2.TabIndex = 4
        '
        'cmbExt1
        '
        Me.cmbExt1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbExt1.FormattingEnabled = True
        Me.cmbExt1.Items.AddRange(New Object() {"*.*", "*.doc", "*.docx", "*.pdf", "*.xps", "*.rtf", "*.txt"})
        Me.cmbExt1.Location = New System.Drawing.Point(272, 35)
        Me.cmbExt1.Name = "cmbExt1"
        Me.cmbExt1.Size = New System.Drawing.Size(60, 21)
        Me.cmbExt1.TabIndex = 3
        '
        'txtAFileS1
        '
        Me.txtAFileS1.Location = New System.Drawing.Point(206, 35)
        Me.txtAFileS1.Name = "txtAFileS1"
        Me.txtAFileS1.Size = New System.Drawing.Size(60, 20)
        Me.txtAFileS1.TabIndex = 2
        '
        'txtAFileF1
        '
        Me.txtAFileF1.Location = New System.Drawing.Point(46, 35)
        Me.txtAFileF1.Name = "txtAFileF1"
        Me.txtAFileF1.Size = New System.Drawing.Size(60, 20)
        Me.txtAFileF1.TabIndex = 0
        '
        'chkScanSubFolder
        '
        Me.chkScanSubFolder.AutoSize = True
        Me.chkScanSubFolder.Location = New System.Drawing.Point(21, 55)
        Me.chkScanSubFolder.Name = "chkScanSubFolder"
        Me.chkScanSubFolder.Size = New System.Drawing.Size(111, 17)
        Me.chkScanSubFolder.TabIndex = 2
        Me.chkScanSubFolder.Text = "Scan sub-folder(s)"
        Me.chkScanSubFolder.UseVisualStyleBackColor = True
        '
        'btnFolderBrowse
        '
        Me.btnFolderBrowse.Location = New System.Drawing.Point(295, 27)
        Me.btnFolderBrowse.Name = "btnFolderBrowse"
        Me.btnFolderBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnFolderBrowse.TabIndex = 1
        Me.btnFolderBrowse.Text = "Browse..."
        Me.btnFolderBrowse.UseVisualStyleBackColor = True
        '
        'txtDynaFilePath
        '
        Me.txtDynaFilePath.Location = New System.Drawing.Point(21, 29)
        Me.txtDynaFilePath.Name = "txtDynaFilePath"
        Me.txtDynaFilePath.ReadOnly = True
        Me.txtDynaFilePath.Size = New System.Drawing.Size(268, 20)
        Me.txtDynaFilePath.TabIndex = 0
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(471, 583)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 16
        Me.Cancel_Button.Text = "Cancel"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(397, 583)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 15
        Me.OK_Button.Text = "OK"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(470, 74)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(68, 13)
        Me.LinkLabel1.TabIndex = 28
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "What is this?"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(48, 74)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 13)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "Send BCC To"
        '
        'btnTestSendMail
        '
        Me.btnTestSendMail.Location = New System.Drawing.Point(444, 527)
        Me.btnTestSendMail.Name = "btnTestSendMail"
        Me.btnTestSendMail.Size = New System.Drawing.Size(94, 23)
        Me.btnTestSendMail.TabIndex = 14
        Me.btnTestSendMail.Text = "Send Test Mail"
        Me.btnTestSendMail.UseVisualStyleBackColor = True
        '
        'txtCCAddress
        '
        Me.txtCCAddress.Location = New System.Drawing.Point(122, 71)
        Me.txtCCAddress.Name = "txtCCAddress"
        Me.txtCCAddress.Size = New System.Drawing.Size(342, 20)
        Me.txtCCAddress.TabIndex = 3
        '
        'LinkLabelRegister
        '
        Me.LinkLabelRegister.AutoSize = True
        Me.LinkLabelRegister.Location = New System.Drawing.Point(148, 555)
        Me.LinkLabelRegister.Name = "LinkLabelRegister"
        Me.LinkLabelRegister.Size = New System.Drawing.Size(117, 13)
        Me.LinkLabelRegister.TabIndex = 22
        Me.LinkLabelRegister.TabStop = True
        Me.LinkLabelRegister.Text = "Click here to Register..."
        Me.LinkLabelRegister.Visible = False
        '
        'LinkLabelWhat
        '
        Me.LinkLabelWhat.AutoSize = True
        Me.LinkLabelWhat.Location = New System.Drawing.Point(148, 532)
        Me.LinkLabelWhat.Name = "LinkLabelWhat"
        Me.LinkLabelWhat.Size = New System.Drawing.Size(68, 13)
        Me.LinkLabelWhat.TabIndex = 24
        Me.LinkLabelWhat.TabStop = True
        Me.LinkLabelWhat.Text = "What is this?"
        '
        'CheckBoxLive
        '
        Me.CheckBoxLive.AutoSize = True
        Me.CheckBoxLive.BackColor = System.Drawing.Color.LightYellow
        Me.CheckBoxLive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxLive.Location = New System.Drawing.Point(19, 531)
        Me.CheckBoxLive.Name = "CheckBoxLive"
        Me.CheckBoxLive.Size = New System.Drawing.Size(123, 17)
        Me.CheckBoxLive.TabIndex = 15
        Me.CheckBoxLive.Text = "Make system live"
        Me.CheckBoxLive.UseVisualStyleBackColor = False
        '
        'txtNoteUnregistered
        '
        Me.txtNoteUnregistered.Location = New System.Drawing.Point(16, 555)
        Me.txtNoteUnregistered.Name = "txtNoteUnregistered"
        Me.txtNoteUnregistered.Size = New System.Drawing.Size(299, 55)
        Me.txtNoteUnregistered.TabIndex = 22
        Me.txtNoteUnregistered.Text = "Unregistered Version:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The email will be sent to the email mentioned above. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "In regist" & _
            "ered version the email will be sent to the deductee's email address." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.txtNoteUnregistered.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(119, 249)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(257, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "HTML templates will not work with Microsoft Outlook."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(119, 209)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(132, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Choose a HTML Template"
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(474, 224)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(64, 23)
        Me.btnBrowse.TabIndex = 7
        Me.btnBrowse.Text = "Browse..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'TextFileHTML
        '
        Me.TextFileHTML.BackColor = System.Drawing.Color.White
        Me.TextFileHTML.Location = New System.Drawing.Point(122, 226)
        Me.TextFileHTML.Name = "TextFileHTML"
        Me.TextFileHTML.ReadOnly = True
        Me.TextFileHTML.Size = New System.Drawing.Size(346, 20)
        Me.TextFileHTML.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(53, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Your Name"
        '
        'TxtEmailSubject
        '
        Me.TxtEmailSubject.Location = New System.Drawing.Point(122, 97)
        Me.TxtEmailSubject.Name = "TxtEmailSubject"
        Me.TxtEmailSubject.Size = New System.Drawing.Size(416, 20)
        Me.TxtEmailSubject.TabIndex = 4
        Me.TxtEmailSubject.Text = "Form 16"
        '
        'TxtEmailName
        '
        Me.TxtEmailName.Location = New System.Drawing.Point(122, 17)
        Me.TxtEmailName.Name = "TxtEmailName"
        Me.TxtEmailName.Size = New System.Drawing.Size(416, 20)
        Me.TxtEmailName.TabIndex = 0
        '
        'TxtEmailAddress
        '
        Me.TxtEmailAddress.Location = New System.Drawing.Point(122, 44)
        Me.TxtEmailAddress.Name = "TxtEmailAddress"
        Me.TxtEmailAddress.Size = New System.Drawing.Size(416, 20)
        Me.TxtEmailAddress.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Your (From) Email"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 126)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(108, 141)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Mail Body" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Write the text in the box provided on the" & _
            " right" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "or" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Use an HTML template as your mail body"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(70, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Subject"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Multiselect = True
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.ForeColor = System.Drawing.Color.Gray
        Me.lblVersion.Location = New System.Drawing.Point(16, 634)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(42, 13)
        Me.lblVersion.TabIndex = 4
        Me.lblVersion.Text = "Version"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Dallalin_Logo_Medium
        Me.PictureBox1.Location = New System.Drawing.Point(494, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(82, 19)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(59, 17)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(33, 13)
        Me.Label17.TabIndex = 31
        Me.Label17.Text = "Prefix"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(220, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(33, 13)
        Me.Label18.TabIndex = 32
        Me.Label18.Text = "Suffix"
        '
        'DallalinEmailControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "DallalinEmailControl"
        Me.Size = New System.Drawing.Size(587, 653)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCCAddress As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabelRegister As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPwd As System.Windows.Forms.TextBox
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents rbMSOutlook As System.Windows.Forms.RadioButton
    Friend WithEvents btnTestSendMail As System.Windows.Forms.Button
    Friend WithEvents TxtIP As System.Windows.Forms.MaskedTextBox
    Friend WithEvents rbSMTP As System.Windows.Forms.RadioButton
    Friend WithEvents TxtPort As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxSMTPServerCredentials As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LinkLabelWhat As System.Windows.Forms.LinkLabel
    Friend WithEvents CheckBoxLive As System.Windows.Forms.CheckBox
    Friend WithEvents txtNoteUnregistered As System.Windows.Forms.Label
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents TextFileHTML As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtEmailSubject As System.Windows.Forms.TextBox
    Friend WithEvents TxtEmailName As System.Windows.Forms.TextBox
    Friend WithEvents TxtEmailAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPwdSubject As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents llWhatisPwdInSeparateMail As System.Windows.Forms.LinkLabel
    Friend WithEvents ChkSendPassword As System.Windows.Forms.CheckBox
    Friend WithEvents txtPwdBody As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnBrowseForOtherFiles As System.Windows.Forms.Button
    Friend WithEvents ListBoxFileNames As System.Windows.Forms.ListBox
    Friend WithEvents LinkLabelRemoveSelectedFile As System.Windows.Forms.LinkLabel
    Friend WithEvents lblFileCount As System.Windows.Forms.Label
    Friend WithEvents rbSendWithInMail As System.Windows.Forms.RadioButton
    Friend WithEvents rbSendInSeparateMail As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtEmailBody As System.Windows.Forms.RichTextBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkScanSubFolder As System.Windows.Forms.CheckBox
    Friend WithEvents btnFolderBrowse As System.Windows.Forms.Button
    Friend WithEvents txtDynaFilePath As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents txtAFileS1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAFileF1 As System.Windows.Forms.TextBox
    Friend WithEvents cmbExt1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbExt3 As System.Windows.Forms.ComboBox
    Friend WithEvents txtAFileS3 As System.Windows.Forms.TextBox
    Friend WithEvents txtAFileF3 As System.Windows.Forms.TextBox
    Friend WithEvents cmbExt2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtAFileS2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAFileF2 As System.Windows.Forms.TextBox
    Friend WithEvents chkFile3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFile2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFile1 As System.Windows.Forms.CheckBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cmbEmp1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEmp2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEmp3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label

End Class
