' Handles the home form's buttons and links for creating, saving and maintaining a deductor record
' stored in its own Access database. For a new deductor the OK button copies a template database
' into a per-year data folder, reads it through Get_Entire_Data, copies the form fields into the
' first row of DT_Deductor, and pushes them back through DA_Deductor with a hand-built update
' command. The image buttons share the same DT_Deductor row and adapter: they write or clear the
' logo, seal and signature blobs. ModuleMain flags such as isEditMode, IsCancelled and
' DeductorName carry state between these handlers and the rest of the program.
Imports System.IO
Imports System.Data.OleDb
Imports System.Net.Sockets
Imports System.Net.NetworkInformation
Imports System.Management

Partial Public Class FormHome


    Private Sub OK_Button_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' The database this save copied from the template, removed again if the save fails.
        Dim sNewDB As String = ""

        Try
            ' The whole save needs Validate_Data to pass. A blank deductor name skips the save but
            ' still runs the display refresh further down.
            If Validate_Data() = True Then
                If Not TxtDeductor.Text = "" Then

                    ' The trimmed, upper-cased name becomes the database file name. For example, "
                    ' abc ltd " turns into "ABC LTD" and the file "ABC LTD.mdb".
                    ModuleMain.DeductorName = Trim(UCase(TxtDeductor.Text))

                    ' Save the DB File 
                    If ModuleMain.isEditMode = False Then
                        ' Only a new deductor (not edit mode) reaches this check. If a file with
                        ' that name already exists, the user must pick another name instead of
                        ' overwriting it.
                        If System.IO.File.Exists(ModuleMain.DBPath & Trim(ModuleMain.DeductorName) & ".mdb") Then
                            ' Mid takes the four characters starting at position 4 of the
                            ' assessment-year text and uses them as a subfolder under data.
                            DBPath = My.Application.Info.DirectoryPath & "\data\" & Mid(ddAY.Text, 4, 4) & "\"
                            If MsgBox("The database with the name '" & ModuleMain.DeductorName & "' already exists. Please give other name to save database.", MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                                SaveFileDialog1.Title = "Give a new name to store database"
                                SaveFileDialog1.FileName = ModuleMain.DeductorName & ".mdb"
                                SaveFileDialog1.Filter = "Microsoft Access Database (*.mdb) |*.mdb;"

                                ' The new deductor is saved under the name given; no name, no save.
                                If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                                    ' Only the file name chosen in the dialog is kept. The copy
                                    ' still goes into DBPath, whatever folder the user browsed to.
                                    ModuleMain.DeductorName = Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                                    ' CopyFile without overwrite throws if the target exists.
                                    ' sNewDB is set only after a successful copy, so the Catch
                                    ' block deletes only a file this click created.
                                    My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\data\format\F16C.mdb", DBPath & ModuleMain.DeductorName & ".mdb")
                                    sNewDB = DBPath & ModuleMain.DeductorName & ".mdb"
                                Else
                                    Exit Sub
                                End If

                            Else
                                Exit Sub
                            End If
                        Else
                            ' The name is free, so the template is copied straight under that
                            ' name.
                            My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\data\format\F16C.mdb", DBPath & DeductorName & ".mdb")
                            sNewDB = DBPath & DeductorName & ".mdb"
                        End If
                    End If

                    ' FileDataPath, and the connection string built from it, point at the
                    ' deductor's database. Get_Entire_Data runs after the connection string is
                    ' set.
                    ModuleMain.FileNameStr = ModuleMain.DeductorName
                    ModuleMain.FileDataPath = ModuleMain.DBPath & Trim(ModuleMain.FileNameStr) & ".mdb"

                    sConStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FileDataPath & ";Persist Security Info=False;Jet OLEDB:Database Password='" & sPWd & "'"

                    ' Get entire data
                    Get_Entire_Data()

                    ' An empty table gets a blank row so the Rows(0) assignments below have a
                    ' target.
                    If ModuleMain.DT_Deductor.Rows.Count = 0 Then ModuleMain.DT_Deductor.Rows.Add()

                    ModuleMain.DT_Deductor.Rows(0)("TANofDeductorSeller") = TxtTan.Text
                    ModuleMain.DT_Deductor.Rows(0)("PANNumberofTAN") = TxtPan.Text
                    ModuleMain.DT_Deductor.Rows(0)("NameofDeductorSellerEmployer") = TxtDeductor.Text
                    ModuleMain.DT_Deductor.Rows(0)("FlatDoorBlockNo") = TxtAdd1.Text
                    ModuleMain.DT_Deductor.Rows(0)("NameofpremisesBuildingVillage") = TxtAdd2.Text
                    ModuleMain.DT_Deductor.Rows(0)("RoadStreetLanePostOffice") = TxtAdd3.Text
                    ModuleMain.DT_Deductor.Rows(0)("AreaLocalityTalukaSubdivision") = TxtAdd4.Text
                    ModuleMain.DT_Deductor.Rows(0)("TownCityDistrict") = TxtCity.Text
                    ModuleMain.DT_Deductor.Rows(0)("StateoftheDeductorEmployerSeller") = cmbState.Text
                    ModuleMain.DT_Deductor.Rows(0)("PINoftheDeductorEmployerSeller") = TxtPin.Text
                    ModuleMain.DT_Deductor.Rows(0)("EmailoftheDeductorEmployerSeller") = TxtEmail.Text
                    ModuleMain.DT_Deductor.Rows(0)("ResponsibleNameofthePerson") = TxtPerson.Text
                    ModuleMain.DT_Deductor.Rows(0)("ResponsibleDesignationofthePerson") = TxtPersonDesig.Text
                    ModuleMain.DT_Deductor.Rows(0)("ResponsibleFather") = TxtFather.Text
                    ModuleMain.DT_Deductor.Rows(0)("TDSAssessmentRange") = TxtTDSRange.Text
                    ModuleMain.DT_Deductor.Rows(0)("Ack1") = TextAck1.Text
                    ModuleMain.DT_Deductor.Rows(0)("Ack2") = TextAck2.Text
                    ModuleMain.DT_Deductor.Rows(0)("Ack3") = TextAck3.Text
                    ModuleMain.DT_Deductor.Rows(0)("Ack4") = TextAck4.Text
                    ' AssessmentYear is set in the row but is not among the columns of the update
                    ' statement below.
                    ModuleMain.DT_Deductor.Rows(0)("AssessmentYear") = ddAY.Text
                    ModuleMain.DT_Deductor.Rows(0)("SignImagePath") = sScanImgPath
                    ModuleMain.gSelectedAY = ddAY.Text

                    ' OleDb binds the ? placeholders by position, not by name. The AddWithValue
                    ' calls must stay in the same order as the columns in the SET list. The
                    ' statement has no WHERE clause, so it applies to every row of the deductor
                    ' table.
                    Dim cmdUpdateDeductor As New OleDbCommand("update deductor set SignImagePath=?, TANofDeductorSeller=?, PANNumberofTAN=?, NameofDeductorSellerEmployer=?,  FlatDoorBlockNo=?, NameofpremisesBuildingVillage=?, RoadStreetLanePostOffice=?, AreaLocalityTalukaSubdivision=?, TownCityDistrict=?, StateoftheDeductorEmployerSeller=?, PINoftheDeductorEmployerSeller=?, EmailoftheDeductorEmployerSeller=?,  ResponsibleNameofthePerson=?, ResponsibleDesignationofthePerson=?, ResponsibleFather=?, TDSAssessmentRange=?, Ack1=?, Ack2=?, Ack3=?, Ack4=?", DA_Deductor.SelectCommand.Connection)
                    ' Appending "" turns a Nothing path into an empty string before it is bound.
                    cmdUpdateDeductor.Parameters.AddWithValue("@SignImagePath", sScanImgPath & "")
                    cmdUpdateDeductor.Parameters.AddWithValue("@TANofDeductorSeller", TxtTan.Text)
                    cmdUpdateDeductor.Parameters.AddWithValue("@PANNumberofTAN", TxtPan.Text)
                    cmdUpdateDeductor.Parameters.AddWithValue("@NameofDeductorSellerEmployer", TxtDeductor.Text)
                    cmdUpdateDeductor.Parameters.AddWithValue("@FlatDoorBlockNo", " " & TxtAdd1.Text)
                    cmdUpdateDeductor.Parameters.AddWithValue("@NameofpremisesBuildingVillage", TxtAdd2.Text)
                    cmdUpdateDeductor.Parameters.AddWithValue("@RoadStreetLanePostOffice", TxtAdd3.Text)
                    cmdUpdateDeductor.Parameters.AddWithValue("@AreaLocalityTalukaSubdivision", TxtAdd4.Text)
                    cmdUpdateDeductor.Parameters.AddWithValue("@TownCityDistrict", TxtCity.Text)
                    cmdUpdateDeductor.Parameters.AddWithValue("@StateoftheDeductorEmployerSeller", cmbState.Text)
                    cmdUpdateDeductor.Parameters.AddWithValue("@PINoftheDeductorEmployerSeller", TxtPin.Text)
                    cmdUpdateDeductor.Parameters.AddWithValue("@EmailoftheDeductorEmployerSeller", TxtEmail.Text)
                    cmdUpdateDeductor.Parameters.AddWithValue("@ResponsibleNameofthePerson", TxtPerson.Text & " ")
                    cmdUpdateDeductor.Parameters.AddWithValue("@ResponsibleDesignationofthePerson", TxtPersonDesig.Text)
                    cmdUpdateDeductor.Parameters.AddWithValue("@ResponsibleFather", TxtFather.Text)
                    cmdUpdateDeductor.Parameters.AddWithValue("@TDSAssessmentRange", TxtTDSRange.Text)
                    cmdUpdateDeductor.Parameters.AddWithValue("@Ack1", TextAck1.Text)
                    cmdUpdateDeductor.Parameters.AddWithValue("@Ack2", TextAck2.Text)
                    cmdUpdateDeductor.Parameters.AddWithValue("@Ack3", TextAck3.Text)
                    cmdUpdateDeductor.Parameters.AddWithValue("@Ack4", TextAck4.Text)
                    ' The adapter's update command is replaced here. Later DA_Deductor.Update
                    ' calls in this form, such as those from the delete buttons, go through it
                    ' too.
                    DA_Deductor.UpdateCommand = cmdUpdateDeductor
                    DA_Deductor.Update(DT_Deductor)
                    ' AcceptChanges marks the row unchanged, so the next adapter Update only sends
                    ' edits made after this save.
                    DT_Deductor.AcceptChanges()

                    ' Each image is written only when a path for it is held. This runs after the
                    ' row update, against the same database.
                    If sLogoPath <> "" Then WriteBlobToAccess(sLogoPath, "Logo")
                    If sScanImgPath <> "" Then WriteBlobToAccess(sScanImgPath, "SignImage")
                    If sStampImgPath <> "" Then WriteBlobToAccess(sStampImgPath, "StampImg")

                    ' Clearing isEditMode and IsCancelled marks the save as finished and not
                    ' abandoned.
                    isEditMode = False
                    IsCancelled = False
                End If

                ' This block runs whenever validation passed, whether or not the save above ran.
                DisplayImageAtPanel(pb_Home_Logo, "Logo")
                ModuleMain.gSelectedAY = ddAY.Text
                ModuleMain.DeductorName = Trim(UCase(TxtDeductor.Text))

                MDIMain.ToolStripStatusLabel1.Text = "Loading deductor(s) ..."
                MDIMain.ToolStripProgressBar1.Style = ProgressBarStyle.Marquee
                MDIMain.ToolStripProgressBar1.Visible = True
                MDIMain.ToolStripStatusLabel1.Visible = True


                MDIMain.ToolStripStatusLabel1.Text = "Ready"
                MDIMain.ToolStripProgressBar1.Visible = False

                ' The chosen year is passed on to AY_Changed, and the first tab is shown.
                AY_Changed(ddAY.Text)
                TabControlHome.SelectedIndex = 0
            Else
                ' Failed validation flags the action as cancelled and shows the third tab. Exit
                ' Sub skips setting isEditMode, so the next click still follows the new-deductor
                ' path.
                ModuleMain.IsCancelled = True
                TabControlHome.SelectedIndex = 2
                Exit Sub
            End If

            ' From now on this form is in edit mode. Later OK clicks skip the template copy and
            ' only update the existing database.
            ModuleMain.isEditMode = True

            ' DoEvents lets queued window messages, such as repaints, be handled before the
            ' handler returns.
            Windows.Forms.Application.DoEvents()

        Catch ex As Exception
            ' After any failure the message is shown. Only a database copied during this click is
            ' removed; one that existed before is left alone.
            MsgBox(ex.Message)
            If sNewDB <> "" Then
                File.Delete(sNewDB)
            End If
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        FillPie()
    End Sub

    ''' <summary>
    ''' The chosen path is only stored in txtImgPath. Cancelling clears it, which makes btnUpload do
    ''' nothing because of its empty-path check.
    ''' </summary>
    Private Sub btnBrowseLogo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseLogo.Click
        OpenFileDialog.Title = "Select The MS Excel File To Be Import"
        OpenFileDialog.Filter = "Image Files (*.jpg);(*.jpeg);(*.bmp) |*.jpg;*.jpeg;*.bmp"
        OpenFileDialog.FileName = ""
        If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtImgPath.Text = OpenFileDialog.FileName
        Else
            txtImgPath.Text = ""
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The image type text decides which blob column WriteBlobToAccess fills. Any text other than
    ''' the three listed cases does nothing. The preview is refreshed only when the write returns
    ''' True.
    ''' </summary>
    Private Sub btnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpload.Click
        If Not txtImgPath.Text = "" Then
            Select Case cmbImageType.Text
                Case "Company Logo"
                    If WriteBlobToAccess(txtImgPath.Text, "Logo") = True Then
                        Browse_Image("Logo")
                        ' The home logo box also loads the picture straight from the chosen file.
                        pb_Home_Logo.ImageLocation = txtImgPath.Text
                    End If
                Case "Company Seal"
                    If WriteBlobToAccess(txtImgPath.Text, "StampImg") = True Then
                        Browse_Image("Stamp")
                    End If
                Case "Scanned Signature"
                    If WriteBlobToAccess(txtImgPath.Text, "SignImage") = True Then
                        Browse_Image("ScanSign")

                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' This sets the Logo column of the first row to null and saves it through the adapter. With no
    ''' row loaded, Rows(0) throws, and the error is shown as a message.
    ''' </summary>
    Private Sub btnDeleteLogo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteLogo.Click
        Try
            ModuleMain.DT_Deductor.Rows(0)("Logo") = DBNull.Value
            pbLogo.Visible = False
            pb_Home_Logo.Image = Nothing
            ModuleMain.DA_Deductor.Update(DT_Deductor)

            Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            MsgBox("Unable to delete Logo. Error: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub btnScanImg_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScanImg.Click
        Try
            ' The stored image and its path are both cleared. sScanImgPath is emptied too, so a
            ' later OK save does not write the signature back.
            ModuleMain.DT_Deductor.Rows(0)("SignImage") = DBNull.Value
            ModuleMain.DT_Deductor.Rows(0)("SignImagePath") = DBNull.Value
            sScanImgPath = ""
            pbScanImge.Visible = False
            ModuleMain.DA_Deductor.Update(DT_Deductor)

            Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            MsgBox("Unable to delete scanned signature. Error: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub btnDeleteStamp_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteStamp.Click
        Try
            ' Only the seal blob is cleared; the preview box is hidden before the adapter saves.
            ModuleMain.DT_Deductor.Rows(0)("StampImg") = DBNull.Value
            pbStampImg.Visible = False
            ModuleMain.DA_Deductor.Update(DT_Deductor)

            Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            MsgBox("Unable to delete company seal. Error: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub llCopy_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llCopy.LinkClicked
        ' The PIN is trimmed before it goes to the clipboard.
        Clipboard.SetText(Trim(txtRegPin.Text))
        MsgBox("PIN has been copied to your clipboard", MsgBoxStyle.Information)
    End Sub

    Private Sub ButtonReadCircular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReadCircular.Click
        Try
            ' Process.Start opens the PDF with whatever program the system links to that file
            ' type. A missing file and a failure to start both show the same message.
            If System.IO.File.Exists(ModuleMain.sTemplatePath & "Form16_Circular.pdf") Then
                System.Diagnostics.Process.Start(ModuleMain.sTemplatePath & "Form16_Circular.pdf")
            Else
                MsgBox("The circular has been deleted/removed.", MsgBoxStyle.Critical)
            End If

        Catch ex As Exception
            MsgBox("The circular has been deleted/removed.", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub ButtonRegNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRegNow.Click
        DialogRegister.ShowDialog()
    End Sub

    Private Sub ButtonWinPrizes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonWinPrizes.Click
        ' The gift dialog opens only when gIsRegister is True. Otherwise the user is told to
        ' register first.
        If ModuleMain.gIsRegister = True Then
            DialogGift.ShowDialog()
        Else
            MsgBox("The software has not registered. Please register the software first.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub FormHome_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
 
End Class
