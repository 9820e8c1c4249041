Imports System.Reflection
Imports NPOI.HSSF.UserModel
Imports SolviVio

' Starts the program as My.MyApplication does (MDIMain, which opens Home) and drives its screens.
' Message boxes and input boxes are answered by a timer: the next queued answer, else OK / Yes.
Public Module Program
    ''' <summary>
    ''' Holds the text of every message box the answerer saw, in order; Start clears it.
    ''' </summary>
    Public Messages As New List(Of String)
    ''' <summary>
    ''' Holds pending answers: a DialogResult for message boxes and foreign modal dialogs, a String
    ''' for input and file-name boxes. Only the head is ever looked at, so the queue order must
    ''' match the order in which dialogs appear.
    ''' </summary>
    Public Answers As New Queue(Of Object)
    ''' <summary>
    ''' Set by the first Start, so cleanup runs once per test run and later tests share the data
    ''' folder.
    ''' </summary>
    Private Cleaned As Boolean
    ''' <summary>
    ''' A WinForms timer ticks from the message loop, so it also runs inside modal dialogs' loops.
    ''' </summary>
    Private WithEvents Answerer As New Timer With {.Interval = 100}

    Private Sub Answerer_Tick(sender As Object, e As EventArgs) Handles Answerer.Tick
        ' Peek, not Dequeue: an answer stays queued until a form that can take its kind appears.
        Dim answer As Object = If(Answers.Count > 0, Answers.Peek(), Nothing)
        ' Copied to a list because answering a form can close it and change OpenForms.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' A file dialog's name box is a drop-down ComboBox and its Open / Save button accepts.
            Dim box As Control = If(AllControls(f).OfType(Of TextBox).Where(Function(t) t.Enabled AndAlso Not t.ReadOnly).LastOrDefault(), AllControls(f).OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown))
            Dim accept As IButtonControl = If(f.AcceptButton, AllControls(f).OfType(Of Button).FirstOrDefault(Function(b) b.Text = "Open" OrElse b.Text = "Save"))
            ' The message box's text is read from its private field. Without a queued DialogResult
            ' the box is answered Yes.
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = If(TypeOf answer Is DialogResult, CType(Answers.Dequeue(), DialogResult), DialogResult.Yes)
            ElseIf f.Modal AndAlso TypeOf answer Is DialogResult AndAlso f.GetType().Assembly IsNot GetType(MDIMain).Assembly Then
                f.DialogResult = CType(Answers.Dequeue(), DialogResult)
            ElseIf f.Modal AndAlso TypeOf answer Is String AndAlso box IsNot Nothing Then
                box.Text = CStr(Answers.Dequeue())
                ' The accept click is posted so it runs after this tick returns; a form without an
                ' accept button is closed with OK instead.
                If accept IsNot Nothing Then f.BeginInvoke(New Action(AddressOf accept.PerformClick)) Else f.DialogResult = DialogResult.OK
            Else
                Continue For
            End If
            ' At most one form is answered per tick.
            Exit For
        Next
    End Sub

    ' Runs action on the first open form of type T once it is shown (modal dialogs included) and ready.
    Public Sub WhenShown(Of T As Form)(action As Action(Of T), Optional ready As Func(Of T, Boolean) = Nothing)
        ' Polls every 100 ms until the form exists, is visible and passes ready. The poll then
        ' stops, so the action runs once.
        Dim poll As New Timer With {.Interval = 100}
        AddHandler poll.Tick, Sub()
                                  Dim f As T = Application.OpenForms.OfType(Of T).FirstOrDefault()
                                  If f Is Nothing OrElse Not f.Visible OrElse (ready IsNot Nothing AndAlso Not ready(f)) Then Return
                                  poll.Stop()
                                  ' The action is posted onto the form's thread, and any exception
                                  ' is recorded in Messages instead of being raised.
                                  f.BeginInvoke(Sub()
                                                    Try
                                                        action(f)
                                                    Catch ex As Exception
                                                        Messages.Add("EXCEPTION: " & ex.ToString)
                                                    End Try
                                                End Sub)
                              End Sub
        poll.Start()
    End Sub

    Public Function AllControls(c As Control) As IEnumerable(Of Control)
        ' Depth-first: each control comes before its own children.
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    ' Pumps messages until done says so (10 s unless told).
    Public Sub WaitFor(done As Func(Of Boolean), Optional seconds As Integer = 10)
        Dim until As Date = Now.AddSeconds(seconds)
        ' Returns quietly at the deadline; the caller's assertions then report the failure.
        Do While Not done() AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Public Sub Pump()
        ' A fixed 20 rounds with no waiting, enough to let posted work and timer ticks run.
        For i As Integer = 1 To 20
            Application.DoEvents()
        Next
    End Sub

    Public Function Start() As FormHome
        Answerer.Start()
        Messages.Clear()
        Answers.Clear()
        ' Data lives under a folder named by the first four characters of AYear. Only the first
        ' Start of the run deletes that folder and the .Sef files.
        Dim data As String = My.Application.Info.DirectoryPath & "/data/" & Left(ModuleMain.AYear, 4)
        If Not Cleaned AndAlso IO.Directory.Exists(data) Then IO.Directory.Delete(data, True)
        If Not Cleaned Then Array.ForEach(IO.Directory.GetFiles(My.Application.Info.DirectoryPath, "*.Sef"), AddressOf IO.File.Delete)
        Cleaned = True
        ' The trailing slash is needed because callers append the database name directly.
        ModuleMain.DBPath = data & "/"
        Dim main As MDIMain = SolviVio.My.MyProject.Forms.MDIMain
        If Not main.Visible Then main.Show()
        ModuleMain.OpenForm("Home")
        Pump()
        Return SolviVio.My.MyProject.Forms.FormHome
    End Function

    ' Adds an organisation through Home's Add and Save, as a user does.
    Public Sub AddOrganisation(home As FormHome, name As String)
        home.btnAddnewOrg.PerformClick()
        ' The TAN and PAN are always the same values, which other tests assert.
        FillDeductor(home, name, "MUMA12345B", "AAACA1234F")
        home.OK_Button.PerformClick()
        Pump()
    End Sub

    ' Writes an .xls workbook with one sheet: the header row, then the rows (numbers stay numbers).
    Public Function MakeXls(file As String, sheet As String, header() As String, rows As IEnumerable(Of Object())) As String
        Dim book As New HSSFWorkbook()
        Dim s = book.CreateSheet(sheet)
        For Each values As Object() In {header.Cast(Of Object).ToArray()}.Concat(rows)
            ' PhysicalNumberOfRows counts the rows created so far, so each new row goes right
            ' after the last one.
            Dim r = s.CreateRow(s.PhysicalNumberOfRows)
            For c As Integer = 0 To values.Length - 1
                ' Strings stay text and Nothing leaves no cell. Any other value goes through CDbl,
                ' which throws if it is not numeric.
                If TypeOf values(c) Is String Then r.CreateCell(c).SetCellValue(CStr(values(c))) Else If values(c) IsNot Nothing Then r.CreateCell(c).SetCellValue(CDbl(values(c)))
            Next
        Next
        Using stream As New IO.FileStream(file, IO.FileMode.Create)
            book.Write(stream)
        End Using
        Return file
    End Function

    ' A self-signed certificate with its key, as a PFX file with password (3DES/SHA1, which Mono reads).
    Public Function MakePfx(password As String) As String
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "f16cert")
        IO.Directory.CreateDirectory(dir)
        Dim pfx As String = IO.Path.Combine(dir, "signer.pfx")
        ' Once the file exists it is returned as is, so the password of the first call stays in
        ' effect.
        If IO.File.Exists(pfx) Then Return pfx
        ' First a self-signed certificate is made with an unencrypted key, then both are packed
        ' into the password-protected PFX in the same folder.
        For Each args As String In {"req -x509 -newkey rsa:2048 -nodes -days 30 -subj /CN=Form16Signer -keyout key.pem -out cert.pem",
                                    "pkcs12 -export -inkey key.pem -in cert.pem -out signer.pfx -passout pass:" & password & " -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1"}
            Using p As Process = Process.Start(New ProcessStartInfo("openssl", args) With {.WorkingDirectory = dir, .UseShellExecute = False})
                p.WaitForExit()
            End Using
        Next
        Return pfx
    End Function

    ' A PDF of blank pages (a Form16, a TRACES statement, an attachment).
    Public Sub MakePdf(file As String, count As Integer)
        Using doc As New PdfSharp.Pdf.PdfDocument
            For i As Integer = 1 To count
                doc.AddPage()
            Next
            doc.Save(file)
        End Using
    End Sub

    ' Runs a tool and returns its output and errors.
    Public Function Run(tool As String, args As String) As String
        Using p As Process = Process.Start(New ProcessStartInfo(tool, args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            ' Standard output is read to its end before standard error, and the two are joined.
            Dim output As String = p.StandardOutput.ReadToEnd() & p.StandardError.ReadToEnd()
            p.WaitForExit()
            Return output
        End Using
    End Function

    Public Sub FillDeductor(home As FormHome, name As String, tan As String, pan As String)
        home.TxtDeductor.Text = name
        home.TxtTan.Text = tan
        home.TxtPan.Text = pan
        home.TxtAdd1.Text = "1 Main Road"
        home.TxtCity.Text = "Mumbai"
        home.cmbState.Text = "MAHARASHTRA"
        home.TxtPin.Text = "400001"
        home.TxtEmail.Text = "hr@acme.example"
        ' Setting the year to the session's year makes the new database pass Check_DB.
        home.ddAY.Text = ModuleMain.gSelectedAY
    End Sub
End Module
