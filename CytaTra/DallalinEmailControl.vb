' Collects sender, message, transport and attachment settings for mailing per-record PDF files,
' stores them in an XML options file and sends mail through Outlook or System.Net.Mail SMTP. Load
' writes a default options file when none exists, reads it back into the fields and gdtEmail, and
' reads a second options file through GetOptions. The OK button validates input, copies the
' choices into shared g-prefixed variables, saves both option sets and hands this control to
' FormProcess as its Mailer. The test button instead sends one message built from the first
' selected record to the sender's own address. The send functions and Get_Dynamic_Files get their
' settings from those shared variables, so SaveAttachmentOptions has to run before any attachment
' lookup.
Imports System.IO
Imports ObraLia
Imports System.Security.Cryptography
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports SecureBlackbox.PDF
Imports System.ComponentModel
Public Class DallalinEmailControl
    Dim obj As New DataSetHelper()
    ''' <summary>
    ''' Resets the output table, shows the version and registration note, then fills the fields from
    ''' the email options XML; any failure inside the Try is shown in a message box and leaves the
    ''' remaining fields at their designer values.
    ''' </summary>
    Private Sub DallalinEmailControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gUpdateTable.Rows.Clear()
        gUpdateTable.Columns.Clear()
        lblVersion.Text = "Version: " & Assembly.GetExecutingAssembly().GetName().Version.ToString()
        If gIsRegister = False Then
            txtNoteUnregistered.Visible = True
            LinkLabelRegister.Visible = True
        Else
            txtNoteUnregistered.Visible = False
            LinkLabelRegister.Visible = False
        End If
        Try
            ' The default file escapes the angle brackets as &lt; and &gt;, so the <Employee Name>
            ' placeholder survives XML parsing.
            If IO.File.Exists(gEmailOptionsFilePath) = False Then
                IO.File.WriteAllText(gEmailOptionsFilePath, ("<?xml version=""1.0"" encoding=""UTF-8""?><EmailOptions><EmailFrom>test@sender.example</EmailFrom><EmailFromName>Tester</EmailFromName><Subject>Form16 " & gAYFY & "</Subject><Body>Dear &lt;Employee Name&gt;," & vbCrLf & "Please find attached herewith this form 16 has been signed and certified using a Digital Signature Certificate" _
                                                   & " as specified under section 119 of the Income-tax Act, 1961" _
                                                   & ".(Please refer Circular No.2/2007,dated 21-5-2007)." & vbCrLf & "Regards," & vbCrLf & "Payroll Team.</Body>" _
                                                 & "<IsBodyHml>0</IsBodyHml>" _
                                                 & "<BodyHtmlPath></BodyHtmlPath>" _
                                               & "<IsFromOutlook>1</IsFromOutlook>" _
                                               & "<IsFromSmtp>0</IsFromSmtp>" _
                                               & "<SMTPIP></SMTPIP>" _
                                               & "<IsAddPassword>1</IsAddPassword>" _
                                               & "<SMTPPort></SMTPPort>" _
                                               & "<IsSMTPCredentials>0</IsSMTPCredentials>" _
                                            & "</EmailOptions>"))
            End If
            If ReadXMLToDT(gEmailOptionsFilePath).Tables.Count > 0 Then
                gdtEmail = ReadXMLToDT(gEmailOptionsFilePath).Tables("EmailOptions")
                If gdtEmail.Rows.Count > 0 Then
                    TxtEmailAddress.Text = gdtEmail.Rows(0)("EmailFrom").ToString()
                    TxtEmailName.Text = gdtEmail.Rows(0)("EmailFromName").ToString()
                    TxtEmailSubject.Text = gdtEmail.Rows(0)("Subject").ToString()
                    TxtEmailBody.Text = gdtEmail.Rows(0)("Body").ToString()
                    ' The HTML body path is kept only while the file still exists, so a moved or
                    ' deleted file falls back to the plain text body when OK or test send checks
                    ' TextFileHTML.
                    If System.IO.File.Exists(gdtEmail.Rows(0)("BodyHtmlPath").ToString()) Then
                        TextFileHTML.Text = gdtEmail.Rows(0)("BodyHtmlPath").ToString()
                    Else
                        TextFileHTML.Text = ""
                    End If
                    ' CType on the stored text accepts both the "1"/"0" of the default file and
                    ' the True/False text that SaveEmailOptions writes back.
                    rbMSOutlook.Checked = CType(gdtEmail.Rows(0)("IsFromOutlook"), Boolean)
                    rbSMTP.Checked = CType(gdtEmail.Rows(0)("IsFromSmtp"), Boolean)
                    TxtIP.Text = gdtEmail.Rows(0)("SMTPIP").ToString()
                    TxtPort.Text = gdtEmail.Rows(0)("SMTPPort").ToString()
                    CheckBoxSMTPServerCredentials.Checked = CType(gdtEmail.Rows(0)("IsSMTPCredentials"), Boolean)


                    If gIsRegister = False Then
                        txtNoteUnregistered.Visible = True
                        LinkLabelRegister.Visible = True
                    Else
                        txtNoteUnregistered.Visible = False
                        LinkLabelRegister.Visible = False
                    End If

                End If
            End If
            ' GetOptions has to run before the gAddPwd test below, because it reloads gAddPwd from
            ' the general options file.
            GetOptions()
            If gAddPwd = False Then
                GroupBox3.Visible = False
                Label16.Visible = True
            Else
                GroupBox3.Visible = True
                Label16.Visible = False
            End If
            ' Setting index 0 expects each extension combo to hold at least one item; an empty
            ' list throws and is reported by the Catch.
            cmbExt1.SelectedIndex = 0
            cmbExt2.SelectedIndex = 0
            cmbExt3.SelectedIndex = 0
        Catch ex As Exception
            MsgBox("Error while loading email options. Error: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reads row 0 of the Options table at gOptionsPath into gSignedPath, gSign, gAddPwd and
    ''' gPDFName, creating the signed-PDF folder when it is missing; on any error it shows a
    ''' message, and the shared values not yet assigned keep what they held before.
    ''' </summary>
    Public Sub GetOptions()
        Dim DtOptions As DataTable
        Try
            DtOptions = ReadXMLToDT(gOptionsPath).Tables("Options")
            gSignedPath = DtOptions.Rows(0).Item("SignedPDFPath").ToString()
            ' Only a missing folder is created; an existing one is left as it is.
            If My.Computer.FileSystem.DirectoryExists(gSignedPath) Then
            Else : My.Computer.FileSystem.CreateDirectory(gSignedPath)
            End If
            gSign = CType(DtOptions.Rows(0).Item("IsSign"), Boolean)
            gAddPwd = CType(DtOptions.Rows(0).Item("IsAddPwd"), Boolean)
            gPDFName = DtOptions.Rows(0).Item("PdfName").ToString()

        Catch ex As Exception
            MsgBox("Error While Getting Options before creating Form16A at GetOptions(). Error:" & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Ticking the credentials box forces SMTP, since only the SMTP path can send with gUserName
    ''' and gPwd; unticking falls back to Outlook.
    ''' </summary>
    Private Sub CheckBoxSMTPServerCredentials_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSMTPServerCredentials.CheckedChanged
        If CheckBoxSMTPServerCredentials.Checked = True Then
            rbSMTP.Checked = True
            rbMSOutlook.Checked = False
        Else
            rbSMTP.Checked = False
            rbMSOutlook.Checked = True
        End If
    End Sub

    Private Sub LinkLabelWhat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelWhat.LinkClicked
        MsgBox("If you are ready to start sending the emails to your employees then" & _
               " check the box on the left. Incase the box is unchecked then all the emails " & _
               "will go to  your email mentioned above.", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' An unregistered copy cannot go live. The box unticks itself, which raises this handler again
    ''' through the Else branch and hides the note. The registration dialog may then run, and the
    ''' note is shown or hidden again by the registration state after the dialog closes.
    ''' </summary>
    Private Sub CheckBoxLive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxLive.CheckedChanged
        If gIsRegister = False And CheckBoxLive.Checked = True Then
            CheckBoxLive.Checked = False
            If MsgBox("You cannot make the system live in an unregistered version." & vbCrLf & _
                "Do you wish to make the register now?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                gDallalinRegistrationForm.ShowDialog()
            End If
            If gIsRegister = False Then
                txtNoteUnregistered.Visible = True
                LinkLabelRegister.Visible = True
            Else
                txtNoteUnregistered.Visible = False
                LinkLabelRegister.Visible = False
            End If
        Else
            ' Any other change, including an untick in an unregistered copy, hides the note.
            txtNoteUnregistered.Visible = False
            LinkLabelRegister.Visible = False
        End If
    End Sub

    Private Sub LinkLabelRegister_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelRegister.LinkClicked
        gDallalinRegistrationForm.ShowDialog()
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        MsgBox("If you wish to send a BCC Email to an account then write the Email Address here. This can be also used for confirming that every Email has been sent." & vbCrLf & _
        "Remember: Every Email that is sent will be BCC'd to this Email Account", MsgBoxStyle.Information)
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        ' The filter is set on every click because btnBrowseForOtherFiles reuses OpenFileDialog1
        ' with an all-files filter.
        OpenFileDialog1.Filter = "HTM files (*.htm) |*.htm"
        OpenFileDialog1.Title = "Select Html File For Mail Body"
        OpenFileDialog1.FileName = ""
        ' Cancelling the dialog clears the path, which switches OK and test send back to the plain
        ' text body.
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextFileHTML.Text = OpenFileDialog1.FileName
        Else
            TextFileHTML.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' The rbMSOutlook and rbSMTP handlers mirror each other. The chain stops because assigning a
    ''' radio button the value it already has raises no CheckedChanged. Ticking SMTP sets Outlook
    ''' False; that handler sets SMTP True, which is unchanged, so no further event fires.
    ''' </summary>
    Private Sub rbMSOutlook_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMSOutlook.CheckedChanged
        rbSMTP.Checked = Not (rbMSOutlook.Checked)
    End Sub

    ''' <summary>
    ''' Validates the sender and BCC addresses, builds gBody and asks for confirmation. On Yes it
    ''' stores the settings in shared variables, saves both option sets and opens FormProcess. Once
    ''' validation passes, the parent form is closed whatever the answer.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If gAllowMailing = False Then
            MsgBox("Service not available for you. Contact 1800-555-0100 to enable this option.", MsgBoxStyle.Information)
            Exit Sub
        End If
        gIsMakeSysLive = CheckBoxLive.Checked
        Dim ReFrom As Regex
        If TxtEmailAddress.Text = "" Or TxtEmailName.Text = "" Then
            MsgBox("Please fill the email address and email name of the sender before continuing.", MsgBoxStyle.Information)
            Exit Sub
        Else
            ReFrom = New Regex("\S+@\S+\.\S+")
            If ReFrom.IsMatch(TxtEmailAddress.Text) = False Then
                MsgBox("Please fill the email address and email name of the sender before continuing.", MsgBoxStyle.Information)
                TxtEmailAddress.Focus()
                Exit Sub
            End If
        End If
        ' ReFrom is always assigned by this point, because the empty-field branch above exits
        ' before reaching it.
        If Not txtCCAddress.Text = "" Then
            If Not ReFrom.IsMatch(txtCCAddress.Text) Then
                MsgBox("Please fill the email address and email name of the BCC before continuing.", MsgBoxStyle.Information)
                txtCCAddress.Focus()
                Exit Sub
            End If
        End If
        ' A file wins over typed text: a non-empty HTML path makes the file contents the body and
        ' marks it HTML.
        If Not TextFileHTML.Text = "" Then
            gBody = My.Computer.FileSystem.ReadAllText(TextFileHTML.Text)
            gIsbodyHtml = True
        Else
            gBody = TxtEmailBody.Text
            gIsbodyHtml = False
        End If
        If TxtEmailName.Text = "" Then
            Exit Sub
        End If
        ' Only Yes, No and Cancel are handled below; any other result leaves gStartMailing as it
        ' was before this click.
        Dim DR As DialogResult = MsgBox("Do you want to save the changes and start sending  certificate(s)?", CType(MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question, Microsoft.VisualBasic.MsgBoxStyle))
        If DR = Windows.Forms.DialogResult.Yes Then
            ' The body is rebuilt on Yes so it reflects the HTML file as it stands at confirmation
            ' time.
            If Not TextFileHTML.Text = "" Then
                gBody = My.Computer.FileSystem.ReadAllText(TextFileHTML.Text)
                gIsbodyHtml = True
            Else
                gBody = TxtEmailBody.Text
                gIsbodyHtml = False
            End If
            gFromEmailAddress = TxtEmailAddress.Text
            gFormName = TxtEmailName.Text
            gStartMailing = True
            gCCEmailID = txtCCAddress.Text
            ' SaveEmailOptions rewrites the XML file, and SaveAttachmentOptions copies the dynamic
            ' attachment rules into the shared variables that Get_Dynamic_Files reads during
            ' mailing.
            SaveEmailOptions()
            SaveAttachmentOptions()
        ElseIf DR = Windows.Forms.DialogResult.No Then
            gStartMailing = False
            gCCEmailID = ""
        ElseIf DR = Windows.Forms.DialogResult.Cancel Then
            gStartMailing = False
            gCCEmailID = ""
        End If
        If gStartMailing = True Then
            ' The transport choice is copied just before FormProcess opens, and Mailer gives
            ' FormProcess a reference to this control.
            gIsFromOutLook = rbMSOutlook.Checked
            gIsFromSmtp = rbSMTP.Checked
            FormProcess.Mailer = Me
            FormProcess.ShowDialog()
            ' Shown comes once per form: the next mailing run gets a new FormProcess.
            FormProcess.Dispose()
        End If

        ' The control has to be hosted on a form for ParentForm to be closed here.
        Me.ParentForm.Close()
    End Sub

    
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.ParentForm.Close()
    End Sub

    ''' <summary>
    ''' Uses only the first selected record, because the loop ends with Exit For. It sends to the
    ''' sender's own address with the display name "Test Mail" and reports one result.
    ''' SaveAttachmentOptions runs first so Get_Dynamic_Files sees the current folder and rule
    ''' fields.
    ''' </summary>
    Private Sub btnTestSendMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestSendMail.Click
        Dim bMailSent As Boolean
        SaveAttachmentOptions()
        If gAllowMailing = False Then
            MsgBox("Service not available for you. Contact 1800-555-0100 to enable this option.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim DtSelectedRecs As DataTable
        Dim sAttachments As String = gSignedPath
        If gSelectedRecs Is Nothing Then
            MsgBox("No record available.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Try
            'Send Mail with Attachment
            DtSelectedRecs = gSelectedRecs
            For i As Integer = 0 To DtSelectedRecs.Rows.Count - 1
                ' The per-record PDF comes from PDF_Filepath; a missing file stops the test before
                ' anything is sent.
                sAttachments = DtSelectedRecs.Rows(i)("PDF_Filepath").ToString()
                If Not My.Computer.FileSystem.FileExists(sAttachments) Then
                    MsgBox("Unable to attach file.'" & sAttachments & "'" & vbCrLf & " may be deleted/open." & vbCrLf & _
                           "System exiting sending test mail.", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                ' Attachments travel as one comma-joined string. The PDF "C:\o\a.pdf", an extra
                ' "C:\x.doc" and a dynamic result ",D:\d\E1.pdf" give
                ' "C:\o\a.pdf,C:\x.doc,D:\d\E1.pdf". Each send function splits this on commas and
                ' drops empty entries, so a path that contains a comma is split as well.
                For Each file As String In ListBoxFileNames.Items
                    sAttachments = sAttachments & "," & file
                Next
                Dim DynamicFilePath As String = Get_Dynamic_Files(DtSelectedRecs.Rows(i)("EmpCode").ToString(), DtSelectedRecs.Rows(i)("PAN").ToString())
                If Not (DynamicFilePath = "") Then
                    ' Get_Dynamic_Files puts a comma before every path, so plain concatenation
                    ' keeps the separator.
                    sAttachments = sAttachments + DynamicFilePath
                End If
                ' An HTML body file is sent as read, with no <Employee Name> substitution; the
                ' text body is trimmed and gets the record's EmpName value.
                If Not TextFileHTML.Text = "" Then
                    gBody = My.Computer.FileSystem.ReadAllText(TextFileHTML.Text)
                Else
                    gBody = Replace(Trim(TxtEmailBody.Text), "<Employee Name>", DtSelectedRecs.Rows(i)("EmpName").ToString())
                End If

                ' Same-mail mode appends the password text with <Form Name> replaced by gFormName
                ' and <Password> replaced by the record's PAN value.
                If rbSendWithInMail.Checked And ChkSendPassword.Checked Then
                    gBody = gBody & Replace( _
                        (Replace(txtPwdBody.Text _
                                 , "<Form Name>", gFormName)) _
                                 , "<Password>", DtSelectedRecs.Rows(i)("PAN").ToString())
                End If

                ' Outlook is used only while SMTP is off; with neither option selected, no send is
                ' attempted and bMailSent stays False.
                If rbMSOutlook.Checked = True And rbSMTP.Checked = False Then
                    bMailSent = sendMAPImail(TxtEmailAddress.Text, TxtEmailName.Text, _
                                               TxtEmailAddress.Text, "Test Mail", _
                                               TxtEmailSubject.Text, gBody, sAttachments, txtCCAddress.Text)
                ElseIf rbSMTP.Checked = True Then
                    ' The credentials box decides between the authenticated sender and the one
                    ' without credentials.
                    If CheckBoxSMTPServerCredentials.Checked = False Then
                        bMailSent = sendSMTPMail(TxtEmailAddress.Text, TxtEmailName.Text, TxtEmailAddress.Text, "Test Mail", TxtEmailSubject.Text, gBody, _
                                                   sAttachments, Trim(TxtIP.Text), Trim(TxtPort.Text), txtCCAddress.Text)

                    Else
                        bMailSent = SendMailOneAttachment(TxtEmailAddress.Text, TxtEmailName.Text, TxtEmailAddress.Text, "Test Mail", TxtEmailSubject.Text, gBody, _
                                                            sAttachments, Trim(TxtIP.Text), Trim(TxtPort.Text), txtCCAddress.Text)

                    End If
                End If

                ' In separate-mail mode bMailSent is overwritten, so the result reported below
                ' is that of the password mail.
                If rbSendInSeparateMail.Checked And ChkSendPassword.Checked Then
                    gBody = Replace( _
                     (Replace(txtPwdBody.Text _
                              , "<Form Name>", gFormName)) _
                              , "<Password>", DtSelectedRecs.Rows(i)("PAN").ToString())
                    ' The password mail goes with its own subject and without the protected files.
                    If rbMSOutlook.Checked Then
                        bMailSent = sendMAPImail(TxtEmailAddress.Text, TxtEmailName.Text, _
                                                   TxtEmailAddress.Text, "Test Password Mail", _
                                                   txtPwdSubject.Text, gBody, "", txtCCAddress.Text)
                    ElseIf CheckBoxSMTPServerCredentials.Checked = False Then
                        bMailSent = sendSMTPMail(TxtEmailAddress.Text, TxtEmailName.Text, _
                                                   TxtEmailAddress.Text, "Test Password Mail", _
                                                   txtPwdSubject.Text, gBody, "", Trim(TxtIP.Text), Trim(TxtPort.Text), txtCCAddress.Text)
                    Else
                        bMailSent = SendMailOneAttachment(TxtEmailAddress.Text, TxtEmailName.Text, _
                                                            TxtEmailAddress.Text, "Test Password Mail", _
                                                            txtPwdSubject.Text, gBody, _
                                                            "", Trim(TxtIP.Text), Trim(TxtPort.Text), txtCCAddress.Text)

                    End If
                End If

                If bMailSent = True Then
                    MsgBox("Test mail(s) was sent to " & Trim(TxtEmailAddress.Text) & " on " & Date.Now, MsgBoxStyle.Information)

                Else
                    ' When a send function recorded gErrMail, its text is shown; otherwise the
                    ' message names the transport that was tried. gErrMail is then cleared so the
                    ' next failure shows fresh text.
                    MsgBox("Unable to send mail. " & _
                          "If you are using MS Outlook or any other mail client please make sure that the mail client is running." & _
                          IIf(gErrMail <> "", vbCrLf & " Error:" & gErrMail, ("Service tried to use: " & IIf(rbMSOutlook.Checked, ("MS Outlook"), ("SMTP Server")))), MsgBoxStyle.Information)
                    gErrMail = ""
                End If
                Exit For
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    <Description("Sets PDF Files Source Folder")> _
    Public Property Dallalin_AttachmentFolder() As String
        Get
            Return gAttachmentFilePath
        End Get
        Set(ByVal value As String)
            gAttachmentFilePath = value
        End Set
    End Property
    <Description("Sets Dallalin Product ID")> _
    Public Property Dallalin_ProductID() As String
        Get
            Return gDallalinProductID
        End Get
        Set(ByVal value As String)
            gDallalinProductID = value
        End Set
    End Property
    <Description("Sets the PDF Name of the field")> _
    Public Property Dallalin_FilenameField() As String
        Get
            Return gFileName
        End Get
        Set(ByVal value As String)
            gFileName = value
        End Set
    End Property
    ''' <summary>
    ''' Rows need PDF_Filepath, EmpCode, PAN and EmpName columns for the test send; a Nothing table
    ''' makes the test button report that no record is available.
    ''' </summary>
    <Description("Sets Details of Recipients which includes PID,DID,Identifier,Email and Name of the field which user for PDF name")> _
    Public Property Dallalin_Details() As DataTable

        Get
            Return gSelectedRecs
        End Get
        Set(ByVal value As DataTable)
            gSelectedRecs = value
        End Set
    End Property
    ''' <summary>
    ''' Drives the unregistered note and, when False, stops the live checkbox from staying ticked.
    ''' </summary>
    <Description("Set Whether Software Registered Or Not returns boolean")> _
    Public Property Dallalin_IsRegistered() As Boolean

        Get
            Return gIsRegister
        End Get
        Set(ByVal value As Boolean)
            gIsRegister = value
        End Set
    End Property
    ''' <summary>
    ''' Shown modally by the live checkbox and the register link.
    ''' </summary>
    <Description("Sets Dallalin Registration Form")> _
    Public Property Dallalin_RegistrationForm() As Form
        Get
            Return gDallalinRegistrationForm
        End Get
        Set(ByVal value As Form)
            gDallalinRegistrationForm = value
        End Set
    End Property

    ''' <summary>
    ''' Load clears both the rows and the columns of this table each time the control loads, so a
    ''' table passed in by a caller is emptied.
    ''' </summary>
    <Description("Gets Output Updates Table Files Source Folder")> _
    Public Property Dallalin_OutputTable() As DataTable
        Get
            Return gUpdateTable
        End Get
        Set(ByVal value As DataTable)
            gUpdateTable = value
        End Set
    End Property
    ''' <summary>
    ''' When False, both OK and test send stop with a message before any mail is sent.
    ''' </summary>
    <Description("Sets permission to mail")> _
    Public Property Dallalin_AllowMailing() As Boolean
        Get
            Return gAllowMailing
        End Get
        Set(ByVal value As Boolean)
            gAllowMailing = value
        End Set
    End Property

    ''' <summary>
    ''' Inserted into the default subject only when Load has to create a new options file.
    ''' </summary>
    <Description("Sets AY & FY")> _
    Public Property Dallalin_FYAY() As String
        Get
            Return gAYFY
        End Get
        Set(ByVal value As String)
            gAYFY = value
        End Set
    End Property

    ''' <summary>
    ''' Only digits and dots can be typed into the IP box; control keys such as Backspace still pass
    ''' because e.Handled stays False for them.
    ''' </summary>
    Private Sub TxtIP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtIP.KeyPress
        Dim acceptablechars As String = "0123456789."
        If acceptablechars.IndexOf(e.KeyChar) = -1 AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The port box accepts digits and control keys only.
    ''' </summary>
    Private Sub TxtPort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPort.KeyPress
        Dim acceptablechars As String = "0123456789"
        If acceptablechars.IndexOf(e.KeyChar) = -1 AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub llWhatisPwdInSeparateMail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llWhatisPwdInSeparateMail.LinkClicked
        MsgBox("The password will be sent in separate mail. The user would get 2 emails" & vbCrLf & _
               "(One with the attachment and other with the password but no attachment.)", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' The password subject, body and delivery mode are editable only while sending the password is
    ''' ticked; the test send also checks the box before using them.
    ''' </summary>
    Private Sub ChkSendPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSendPassword.CheckedChanged
        rbSendWithInMail.Enabled = ChkSendPassword.Checked
        rbSendInSeparateMail.Enabled = ChkSendPassword.Checked
        txtPwdSubject.Enabled = ChkSendPassword.Checked
        txtPwdBody.Enabled = ChkSendPassword.Checked
    End Sub

    ''' <summary>
    ''' Adds the picked files up to ten entries in total. Paths already listed are skipped, matched
    ''' by FindStringExact, which ignores case. The count label is refreshed even when the dialog is
    ''' cancelled.
    ''' </summary>
    Private Sub btnBrowseForOtherFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseForOtherFiles.Click
        OpenFileDialog1.Filter = "All files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            For Each chosenFile As String In OpenFileDialog1.FileNames
                If ListBoxFileNames.Items.Count = 10 Then
                    Exit For
                End If
                If ListBoxFileNames.FindStringExact(chosenFile) = ListBox.NoMatches Then
                    ListBoxFileNames.Items.Add(chosenFile)
                End If
            Next
        End If
        lblFileCount.Text = "File Count: " & CStr(ListBoxFileNames.Items.Count)
    End Sub

    Private Sub LinkLabelRemoveSelectedFile_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelRemoveSelectedFile.LinkClicked
        ' ListBox Text is empty when nothing is selected, so RemoveAt is never called with index
        ' -1.
        If Not ListBoxFileNames.Text = "" Then
            ListBoxFileNames.Items.RemoveAt(ListBoxFileNames.SelectedIndex)
        End If
        lblFileCount.Text = "File Count: " & CStr(ListBoxFileNames.Items.Count)
    End Sub

    ''' <summary>
    ''' Replaces the single row of gdtEmail with the current field values, rewrites
    ''' gEmailOptionsFilePath from it and reloads gOptionsDt. gdtEmail is read again from the file
    ''' only when it has no rows.
    ''' </summary>
    Public Sub SaveEmailOptions()
        If gdtEmail.Rows.Count = 0 Then gdtEmail = ReadXMLToDT(gEmailOptionsFilePath).Tables("EmailOptions")
        gdtEmail.Rows.Clear()

        Dim R As DataRow = gdtEmail.NewRow
        R.Item("EmailFrom") = TxtEmailAddress.Text
        R.Item("EmailFromName") = TxtEmailName.Text
        R.Item("Subject") = TxtEmailSubject.Text
        ' Ends trimmed; WriteXml escapes the text itself.
        R.Item("Body") = Trim(TxtEmailBody.Text)
        R.Item("BodyHtmlPath") = TextFileHTML.Text

        ' Boolean values are stored here as True/False, which the CType calls in Load read back.
        R.Item("IsFromOutlook") = rbMSOutlook.Checked
        R.Item("IsFromSmtp") = rbSMTP.Checked
        R.Item("SMTPIP") = TxtIP.Text
        R.Item("SMTPPort") = TxtPort.Text
        R.Item("IsSMTPCredentials") = CheckBoxSMTPServerCredentials.Checked
        gIsMakeSysLive = CheckBoxLive.Checked
        ' Columns not set on R, such as IsBodyHml and IsAddPassword, stay null, and WriteXml
        ' leaves null columns out of the file.
        gdtEmail.Rows.Add(R)
        gdtEmail.AcceptChanges()
        ' The old file is removed first, then WriteXml creates it again without an inline schema.
        If IO.File.Exists(gEmailOptionsFilePath) Then
            IO.File.Delete(gEmailOptionsFilePath)
        End If
        gdtEmail.WriteXml(gEmailOptionsFilePath, XmlWriteMode.IgnoreSchema)
        gOptionsDt = ReadXMLToDT(gEmailOptionsFilePath).Tables(0)
    End Sub

    ''' <summary>
    ''' Sends through a new Outlook application instance. The body goes in as plain text while
    ''' gHTMLPath is empty and as HTML otherwise, whatever gIsbodyHtml says. Returns True once Send
    ''' returns; on any error it returns False with gErrMail set.
    ''' </summary>
    <Description("Set 'n' no of attachments file paths separated by comma")> _
 Public Function sendMAPImail(ByVal FromEmail As String, ByVal FromEmailName As String, ByVal sendToEmail As String, _
                              ByVal sendToName As String, ByVal Subject As String, ByVal Body As String, _
                              Optional ByVal AttachmentFile As String = "", Optional ByVal CCEmailId As String = "") As Boolean
        Try
            Dim objOutlook As Outlook._Application
            objOutlook = New Outlook.Application
            Dim objMessage As Outlook._MailItem
            objMessage = objOutlook.CreateItem(Outlook.OlItemType.olMailItem)
            objMessage.Subject = Subject
            If gHTMLPath = "" Then
                objMessage.Body = Body
            Else
                objMessage.HTMLBody = Body
            End If
            objMessage.SentOnBehalfOfName = FromEmailName + "<" + FromEmail + ">"
            objMessage.To = sendToEmail
            If Not (CCEmailId = "") Then
                objMessage.BCC = CCEmailId
            End If
            Dim spath As String = AttachmentFile
            Dim sBodyType As String
            Dim sFormName As String = gFormName
            ' The attachment position is the body length plus one, so a 120-character body places
            ' each attachment at 121, after the text; each attachment gets gFormName as its
            ' display name.
            If gHTMLPath = "" Then
                sBodyType = CType(objMessage.Body.Length, String)
            Else
                sBodyType = CType(objMessage.HTMLBody.Length, String)
            End If
            Dim objAttachments As Outlook.Attachments
            Dim objAttachment As Outlook.Attachment
            objAttachments = objMessage.Attachments
            ' Splitting with RemoveEmptyEntries means an empty AttachmentFile adds nothing and a
            ' leading comma is ignored.
            For Each file As String In AttachmentFile.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
                objAttachment = objAttachments.Add(file, , CDbl(sBodyType) + 1, sFormName)
            Next
            objMessage.Send()
            objOutlook = Nothing
            objMessage = Nothing
            objAttachment = Nothing
            objAttachments = Nothing
            Return True
        Catch
            gErrMail = Err.Description
            ' All three senders run this same error-text check, so any of them can open
            ' FormErrRecover before returning False.
            If InStr(gErrMail, "80080005") > 0 Then
                FormErrRecover.ShowDialog()
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends without credentials through an SmtpClient on SMTPServerString. An empty port keeps the
    ''' client's default; a non-numeric one makes CInt throw, which returns False with gErrMail set.
    ''' </summary>
    <Description("Set n no of attachments file paths separated by comma")> _
    Public Function sendSMTPMail(ByVal FromEmail As String, ByVal FromEmailName As String, ByVal sendToEmail As String, _
                                 ByVal sendToName As String, ByVal Subject As String, ByVal Body As String, _
                            Optional ByVal AttachmentFile As String = "", Optional ByVal SMTPServerString As String = "", _
                            Optional ByVal SMTPServerPort As String = "", Optional ByVal CCEmailID As String = "") As Boolean
        Try
            Dim server As String
            Dim toEmailString As String
            Dim ccEmailString As String
            Dim toNameString As String
            Dim fromNameString As String


            server = SMTPServerString
            toEmailString = sendToEmail
            toNameString = sendToName
            fromNameString = FromEmailName
            ccEmailString = CCEmailID


            Dim SMTP_Server As New System.Net.Mail.SmtpClient(server)
            If SMTPServerPort <> "" Then SMTP_Server.Port = CInt(SMTPServerPort)
            Dim SMTP_from As New System.Net.Mail.MailAddress(FromEmail, fromNameString)
            Dim SMTP_to As New System.Net.Mail.MailAddress(toEmailString, toNameString)
            ' Using disposes the message, and with it the attachment file handles, even when Send
            ' throws.
            Using WebMessages As New System.Net.Mail.MailMessage(SMTP_from, SMTP_to)
                If Not (ccEmailString = "") Then
                    WebMessages.Bcc.Add(ccEmailString)
                End If
                WebMessages.Subject = Subject
                ' The body is always sent as HTML, so CRLF pairs become <br /> to keep line
                ' breaks: "a" & vbCrLf & "b" becomes "a<br />b".
                WebMessages.IsBodyHtml = True
                WebMessages.Body = Replace(Body, vbCrLf, "<br />")
                For Each file As String In AttachmentFile.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
                    Dim attach As System.Net.Mail.Attachment = New System.Net.Mail.Attachment(file)
                    WebMessages.Attachments.Add(attach)
                Next
                SMTP_Server.DeliveryMethod = System.Net.Mail.SmtpDeliveryMethod.Network
                SMTP_Server.Send(WebMessages)
            End Using
            Return True
        Catch
            gErrMail = (Err.Description)
            If InStr(gErrMail, "80080005") > 0 Then
                FormErrRecover.ShowDialog()
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends with the trimmed gUserName and gPwd as network credentials and attaches every
    ''' comma-separated path, whatever its name says. From is the bare address. An empty or
    ''' non-numeric port makes CInt throw, which is caught as a False result, and Finally disposes
    ''' the message and the client on both paths.
    ''' </summary>
    <Description("Set n no of attachments file paths separated by comma")> _
    Public Function SendMailOneAttachment(ByVal FromEmail As String, ByVal FromEmailName As String, _
                                          ByVal sendToEmail As String, ByVal sendToName As String, _
                                          ByVal Subject As String, ByVal Body As String, _
                                     Optional ByVal AttachmentFile As String = "", Optional ByVal SMTPServerString As String = "", _
                                     Optional ByVal SMTPServerPort As String = "", Optional ByVal CCEmailID As String = "") As Boolean
        Dim message As New System.Net.Mail.MailMessage()
        Dim Smtp As New System.Net.Mail.SmtpClient()
        Dim basicAuthInfo As New System.Net.NetworkCredential(Trim(gUserName), Trim(gPwd))
        Try
            message.To.Add(sendToEmail)
            If Not (CCEmailID = "") Then
                message.Bcc.Add(CCEmailID)
            End If
            message.IsBodyHtml = True
            message.From = New System.Net.Mail.MailAddress(FromEmail)
            message.Body = Replace(Body, vbCrLf, "<br/>")
            message.Subject = Subject
            For Each file As String In AttachmentFile.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
                Dim attach As System.Net.Mail.Attachment = New System.Net.Mail.Attachment(file)
                message.Attachments.Add(attach)
            Next
            Smtp.Host = SMTPServerString
            Smtp.Port = CInt(SMTPServerPort)
            Smtp.Credentials = basicAuthInfo

            Smtp.Send(message)
            Return True
        Catch
            gErrMail = (Err.Description)
            If InStr(gErrMail, "80080005") > 0 Then
                FormErrRecover.ShowDialog()
            End If
            Return False
        Finally
            message.Dispose()
            Smtp.Dispose()
        End Try
    End Function

    Private Sub rbSMTP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSMTP.CheckedChanged
        rbMSOutlook.Checked = Not rbSMTP.Checked
    End Sub

    ''' <summary>
    ''' Cancelling clears the folder, which makes Get_Dynamic_Files return an empty string.
    ''' </summary>
    Private Sub btnFolderBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolderBrowse.Click
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtDynaFilePath.Text = FolderBrowserDialog1.SelectedPath
        Else
            txtDynaFilePath.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Finds extra attachments for one employee in sFolderPath using the first ticked rule of
    ''' three. The rule's combo picks EmpCode when its text is "Emp Code" and the PAN value
    ''' otherwise. The search pattern joins prefix, id, suffix and extension: "F_", "E101", "_Q1"
    ''' and "*.pdf" search "F_E101_Q1*.pdf". Each match is appended after a comma; an empty folder
    ''' path, no ticked rule or any error gives "".
    ''' </summary>
    Public Function Get_Dynamic_Files(ByVal EmpCode As String, ByVal EmpPAN As String) As String
        Dim strEmpID As String = ""
        Dim strReqFiles As String = ""
        Dim strMatchString As String = ""

        Try
            If sFolderPath <> "" Then
                If bEmp1 = True Then
                    If sEmp1 = "Emp Code" Then
                        strEmpID = EmpCode
                    Else : strEmpID = EmpPAN
                    End If
                    If sExtn1 <> "*.*" Then
                        strMatchString = sAFileF1 & strEmpID & sAFileS1 & Replace(sExtn1, "*", "")
                    Else : strMatchString = "*.*"
                    End If


                    ' The subfolder checkbox switches between a top-level search and a full
                    ' recursive one.
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles( _
                        sFolderPath, IIf((bScanSubFolder), FileIO.SearchOption.SearchAllSubDirectories, FileIO.SearchOption.SearchTopLevelOnly), _
                        sAFileF1 & strEmpID & sAFileS1 & sExtn1)
                        strReqFiles = strReqFiles & "," & foundFile.ToString()
                    Next


                ElseIf bEmp2 Then
                    If sEmp2 = "Emp Code" Then
                        strEmpID = EmpCode
                    Else : strEmpID = EmpPAN
                    End If
                    If sExtn1 <> "*.*" Then
                        strMatchString = sAFileF1 & strEmpID & sAFileS1 & Replace(sExtn1, "*", "")
                    Else : strMatchString = "*.*"
                    End If


                    For Each foundFile As String In My.Computer.FileSystem.GetFiles( _
                        sFolderPath, IIf((bScanSubFolder), FileIO.SearchOption.SearchAllSubDirectories, FileIO.SearchOption.SearchTopLevelOnly), _
                        sAFileF2 & strEmpID & sAFileS2 & sExtn2)
                        strReqFiles = strReqFiles & "," & foundFile.ToString()
                    Next

                ElseIf bEmp3 Then
                    If sEmp3 = "Emp Code" Then
                        strEmpID = EmpCode
                    Else : strEmpID = EmpPAN
                    End If
                    If sExtn1 <> "*.*" Then
                        strMatchString = sAFileF1 & strEmpID & sAFileS1 & Replace(sExtn1, "*", "")
                    Else : strMatchString = "*.*"
                    End If


                    For Each foundFile As String In My.Computer.FileSystem.GetFiles( _
                        sFolderPath, IIf((bScanSubFolder), FileIO.SearchOption.SearchAllSubDirectories, FileIO.SearchOption.SearchTopLevelOnly), _
                        sAFileF3 & strEmpID & sAFileS3 & sExtn3)
                        strReqFiles = strReqFiles & "," & foundFile.ToString()
                    Next
                End If
            Else : Return ""
            End If

            Return strReqFiles

        Catch ex As Exception
            Return ""
        End Try


    End Function

    ''' <summary>
    ''' Copies the folder, the subfolder flag and each rule's tick, id source, prefix, suffix and
    ''' extension into shared variables. Get_Dynamic_Files reads only those variables, so this has
    ''' to run after the fields change and before the lookup.
    ''' </summary>
    Public Sub SaveAttachmentOptions()
        sFolderPath = txtDynaFilePath.Text
        bScanSubFolder = chkScanSubFolder.Checked
        bEmp1 = chkFile1.Checked
        bEmp2 = chkFile2.Checked
        bEmp3 = chkFile3.Checked
        sEmp1 = cmbEmp1.Text
        sEmp2 = cmbEmp2.Text
        sEmp3 = cmbEmp3.Text
        sAFileF1 = txtAFileF1.Text
        sAFileF2 = txtAFileF2.Text
        sAFileF3 = txtAFileF3.Text
        sAFileS1 = txtAFileS1.Text
        sAFileS2 = txtAFileS2.Text
        sAFileS3 = txtAFileS3.Text
        sExtn1 = cmbExt1.Text
        sExtn2 = cmbExt2.Text
        sExtn3 = cmbExt3.Text
    End Sub

End Class
