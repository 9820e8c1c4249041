''' <summary>
''' The mailing run that DallalinEmailControl's OK starts (Mailer is that control): for each
''' selected row, its Form16 (PDF_Filepath) with the other and the dynamic attachments, through
''' Outlook or SMTP as chosen; to the employee when the run is live, else to the sender's own
''' address, as the test mail does; the password within the mail or in a separate one as chosen.
''' Each row gets a Status row in gUpdateTable.
''' </summary>
Public Class FormProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mailer supplies every choice of the run (check boxes, radio buttons, text boxes, the
    ''' attachment list) and the three send routines. It must be set before the form is shown,
    ''' because Shown reads it at once.
    ''' </summary>
    Friend Mailer As DallalinEmailControl
    Friend WithEvents lblStatus As New Label With {.Location = New Point(20, 20), .AutoSize = True, .Text = "Sending mails ..."}
    Friend WithEvents ProgressBar1 As New ProgressBar With {.Location = New Point(20, 50), .Size = New Size(440, 20)}

    Public Sub New()
        Me.Text = "Sending Form16"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(480, 90)
        Me.Controls.AddRange(New Control() {lblStatus, ProgressBar1})
    End Sub

    ''' <summary>
    ''' Send chooses the transport: MAPI when gIsFromOutLook is set, otherwise SMTP. It uses
    ''' SendMailOneAttachment when the server-credentials box is checked and sendSMTPMail when it is
    ''' not. Host and port are read, trimmed, from Mailer's text boxes on each call.
    ''' </summary>
    Private Function Send(ByVal sendTo As String, ByVal sendToName As String, ByVal subject As String, ByVal body As String, ByVal attachments As String) As Boolean
        If gIsFromOutLook Then
            Return Mailer.sendMAPImail(gFromEmailAddress, gFormName, sendTo, sendToName, subject, body, attachments, gCCEmailID)
        ElseIf Mailer.CheckBoxSMTPServerCredentials.Checked Then
            Return Mailer.SendMailOneAttachment(gFromEmailAddress, gFormName, sendTo, sendToName, subject, body, attachments, Trim(Mailer.TxtIP.Text), Trim(Mailer.TxtPort.Text), gCCEmailID)
        Else
            Return Mailer.sendSMTPMail(gFromEmailAddress, gFormName, sendTo, sendToName, subject, body, attachments, Trim(Mailer.TxtIP.Text), Trim(Mailer.TxtPort.Text), gCCEmailID)
        End If
    End Function

    Private Sub FormProcess_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Columns are added only when the table has none, so a later run appends its rows to the
        ' same table.
        If gUpdateTable.Columns.Count = 0 Then
            For Each sCol As String In {"EmpNo", "PDFFilePath", "Password", "Status"}
                gUpdateTable.Columns.Add(sCol)
            Next
        End If
        ProgressBar1.Maximum = gSelectedRecs.Rows.Count
        For Each r As DataRow In gSelectedRecs.Rows
            Dim sPDF As String = r("PDF_Filepath").ToString
            Dim sPassword As String = r("PAN").ToString
            Dim sStatus As String
            lblStatus.Text = "Sending " & r("EmpCode").ToString & " ..."
            ' The loop runs on the UI thread inside Shown, so DoEvents is needed for the label and
            ' the progress bar to repaint between rows.
            Application.DoEvents()
            If Not My.Computer.FileSystem.FileExists(sPDF) Then
                sStatus = "Not emailed: file '" & sPDF & "' not found"
            Else
                ' Attachments travel as one comma-joined string: the PDF first, then each
                ' ListBoxFileNames item, then the text Get_Dynamic_Files returns, appended as it
                ' is.
                Dim sAttach As String = sPDF
                For Each file As String In Mailer.ListBoxFileNames.Items
                    sAttach = sAttach & "," & file
                Next
                sAttach = sAttach & Mailer.Get_Dynamic_Files(r("EmpCode").ToString, r("PAN").ToString)
                Dim sTo As String = If(gIsMakeSysLive, r("Email").ToString, gFromEmailAddress)
                Dim sBody As String = If(gIsbodyHtml, gBody, Replace(gBody, "<Employee Name>", r("EmpName").ToString))
                ' The PAN column serves as the password, both here and in the Status row.
                Dim sPwdBody As String = Replace(Replace(Mailer.txtPwdBody.Text, "<Form Name>", gFormName), "<Password>", sPassword)
                If Mailer.ChkSendPassword.Checked AndAlso Mailer.rbSendWithInMail.Checked Then sBody = sBody & sPwdBody
                ' A failed send's Status is built from gErrMail, so it is cleared before each row.
                gErrMail = ""
                Dim bSent As Boolean = Send(sTo, r("EmpName").ToString, Mailer.TxtEmailSubject.Text, sBody, sAttach)
                ' The separate password mail goes out only after the main mail succeeded, and if
                ' it fails the whole row is recorded as not emailed.
                If bSent AndAlso Mailer.ChkSendPassword.Checked AndAlso Mailer.rbSendInSeparateMail.Checked Then
                    bSent = Send(sTo, r("EmpName").ToString, Mailer.txtPwdSubject.Text, sPwdBody, "")
                End If
                sStatus = If(bSent, "Emailed to " & sTo & " on " & Format(Now, "dd/MM/yyyy hh:mm tt"), "Not emailed: " & gErrMail)
            End If
            ' Every selected row gets a Status row, including one whose PDF was missing and was
            ' never sent.
            gUpdateTable.Rows.Add(r("EmpCode"), sPDF, sPassword, sStatus)
            ProgressBar1.Value += 1
        Next
        MsgBox("Mailing finished: " & gUpdateTable.Select("Status Like 'Emailed%'").Length & " of " & gSelectedRecs.Rows.Count & " sent.", MsgBoxStyle.Information)
        Me.Close()
    End Sub

End Class
