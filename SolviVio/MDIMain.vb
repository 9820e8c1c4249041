Imports Microsoft.Win32

Public Class MDIMain

    ' The order of the link's fields is the one DialogCheckLink labels when it decodes a link: the
    ' employee's F16 columns (the label with "_" for spaces), then the deductor's.
    Private MITRFields() As String
    ''' <summary>
    ''' Deductor table columns read from the first DT_Deductor row, in this order, to build
    ''' gDeductorString. Each value is trimmed and followed by "^".
    ''' </summary>
    Private ReadOnly DeductorFields() As String = {"NameofDeductorSellerEmployer", "PANNumberofTAN", "TANofDeductorSeller", "FlatDoorBlockNo", "NameofpremisesBuildingVillage", "RoadStreetLanePostOffice", "AreaLocalityTalukaSubdivision", "TownCityDistrict", "StateoftheDeductorEmployerSeller", "PINoftheDeductorEmployerSeller"}

    Private Sub MDIMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A private DialogCheckLink instance, not the default one the Check Link menu shows,
        ' supplies the field labels once at load and is disposed afterwards. The worker needs
        ' MITRFields filled before its first run.
        Using LinkDialog As New DialogCheckLink
            LinkDialog.LoadFields(75)
            MITRFields = LinkDialog.FieldData
        End Using
        ' Options and heading tables are read from their XML files before the Home screen opens.
        Get_Options()
        OpenForm("Home")
    End Sub

    Public Sub Clear_ItemColor()
        ' Resets every top-level menu item; Set_Selected calls this before it highlights one.
        For Each tsmItem As ToolStripItem In MenuStrip1.Items
            tsmItem.BackColor = SystemColors.Control
        Next
    End Sub

#Region "Menu"
    Private Sub HomeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HomeToolStripMenuItem.Click
        OpenForm("Home")
    End Sub

    Private Sub FromTextFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromTextFileToolStripMenuItem.Click
        OpenForm("IFT")
    End Sub

    Private Sub FromFVUToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromFVUToolStripMenuItem.Click
        OpenForm("IFF")
    End Sub

    Private Sub FromExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromExcelToolStripMenuItem.Click
        OpenForm("IFE")
    End Sub

    Private Sub verifyToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerifyToolStripMenuItem.Click
        OpenForm("Verify")
    End Sub

    Private Sub CreateForm16ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateForm16ToolStripMenuItem.Click
        OpenForm("CreateForm16")
    End Sub

    Private Sub DistributeForm16ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DistributeForm16ToolStripMenuItem.Click
        OpenForm("DF16Email")
    End Sub

    Private Sub AboutForm16ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutForm16ToolStripMenuItem.Click
        OpenForm("AboutForm16")
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        DialogAbout.ShowDialog()
    End Sub

    Private Sub RegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterToolStripMenuItem.Click
        DialogRegister.ShowDialog()
    End Sub

    Private Sub RemoveRegistrationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveRegistrationToolStripMenuItem.Click
        If MsgBox("Remove the registration of this software from this computer?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        ' The key is opened writable. If it is missing, nothing is deleted and Home is still
        ' reopened.
        Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Dallalin Registration", True)
        If key IsNot Nothing Then
            ' Passing False skips a value that is already absent instead of throwing.
            key.DeleteValue("PIN-" & gDallalinProductID, False)
            key.DeleteValue("RegKey-" & gDallalinProductID, False)
            key.DeleteValue("ProductName-" & gDallalinProductID, False)
            key.Close()
        End If
        OpenForm("Home")
    End Sub

    Private Sub CheckLinkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckLinkToolStripMenuItem.Click
        DialogCheckLink.ShowDialog()
    End Sub
#End Region

#Region "myITreturn links"
    Private Sub BackgroundWorkermitrlink_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkermitrlink.DoWork
        Dim dtF16 As DataTable = DT_F16
        ' Without a deductor row there is nothing to build the deductor part from, so the run ends
        ' without touching any link.
        If DT_Deductor.Rows.Count = 0 Then Exit Sub
        ' Rebuilt from scratch on each run and then shared by every CreatemyITreturnLink call of
        ' that run.
        gDeductorString = ""
        For Each sCol As String In DeductorFields
            gDeductorString &= Trim(DT_Deductor.Rows(0)(sCol).ToString) & "^"
        Next
        ' Employee fields are the labels before "Name of Deductor". Example: labels {"Employee
        ' Name","PAN","Name of Deductor",...} give index 2, so columns Employee_Name and PAN are
        ' read. A missing label gives -1 and an empty employee part.
        Dim DeductorFieldIndex As Integer = Array.IndexOf(MITRFields, "Name of Deductor")
        Dim RowCount As Int64 = 0
        For Each drF16 As DataRow In dtF16.Select()
            ' Cancellation is checked once per row, so StopBackgroundWorkermitrlink takes effect
            ' at the next row.
            If BackgroundWorkermitrlink.CancellationPending Then
                e.Cancel = True
                Exit Sub
            End If
            ' Counts every row, skipped ones included, so it is the row's position in the
            ' selection and goes into the link.
            RowCount += 1
            ' Rows whose stored link already holds the link's host name (compared
            ' case-insensitively) are left alone, so each timer run fills only rows still without
            ' one.
            If InStr(drF16("mITrString").ToString, "myITreturn.com", CompareMethod.Text) > 0 Then Continue For
            Dim MITRPart As String = ""
            For i As Integer = 0 To DeductorFieldIndex - 1
                Dim sCol As String = Replace(MITRFields(i), " ", "_")
                ' A label with no matching column still adds "^", so every later field keeps its
                ' position.
                MITRPart &= If(dtF16.Columns.Contains(sCol), Trim(drF16(sCol).ToString), "") & "^"
            Next
            CreatemyITreturnLink(drF16("Employee_Serial_Number").ToString, MITRPart, RowCount)
        Next
    End Sub

    Private Sub TimerMITRLink_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerMITRLink.Tick
        ' Runs only once an organisation file is chosen. StartBackgroundWorkermitrlink further
        ' refuses while gOtherProcess is True or the worker is busy.
        If FileNameStr <> "" Then StartBackgroundWorkermitrlink()
    End Sub
#End Region

#Region "Deductor password"
    Private Sub ProtectDeductorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProtectDeductorToolStripMenuItem.Click
        If DeductorName = "" Then Exit Sub
        Dim sNewPwd As String = InputBox("New password for " & DeductorName & ":", ProtectDeductorToolStripMenuItem.Text)
        ' Cancel on the input box also returns "", which ends the handler with nothing changed.
        If sNewPwd = "" Then Exit Sub
        ' AndAlso writes the password file only after the database password has changed. Once the
        ' file exists, DeductorChanged shows the login dialog for this organisation.
        If SetDeductorPassword(sNewPwd) AndAlso WritePassInProperty(sNewPwd) Then
            ProtectDeductorToolStripMenuItem.Text = "Change Password"
            RemovePasswordToolStripMenuItem.Visible = True
            MsgBox("Password saved.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub RemovePasswordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemovePasswordToolStripMenuItem.Click
        If DeductorName = "" Then Exit Sub
        ' "admin" is the password DeductorChanged and Check_DB assume when no password file
        ' exists. Resetting to it and then deleting the file keeps the database openable without a
        ' login.
        If SetDeductorPassword("admin") Then
            My.Computer.FileSystem.DeleteFile(gAdminPwdfile & DeductorName & ".Sef")
            ProtectDeductorToolStripMenuItem.Text = "Set Password"
            RemovePasswordToolStripMenuItem.Visible = False
            MsgBox("Password removed.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Function SetDeductorPassword(ByVal sNewPwd As String) As Boolean
        ' sPWd is the database's current password and changes only after ChangeDatabasePassword
        ' succeeds.
        If Not ChangeDatabasePassword(sNewPwd, sPWd) Then Return False
        sPWd = sNewPwd
        ' Rebuilt because GetData, ExecuteSQL and the parameter versions open their connections
        ' from sConStr, which carries the password.
        sConStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FileDataPath & ";Persist Security Info=False;Jet OLEDB:Database Password='" & sPWd & "'"
        Return True
    End Function
#End Region

End Class
