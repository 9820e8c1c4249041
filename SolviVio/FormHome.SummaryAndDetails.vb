' Holds the home form's summary and organisation-details logic: switching the assessment year,
' filling the summary grid, drawing a percentage pie, and loading, clearing, validating and
' editing the deductor fields and images. AY_Changed is the main path: it pauses the background
' worker, repoints DBPath and AYear, reloads the organisation list, reselects the current
' deductor, checks registration, then restarts the worker and redraws the pie. The summary grid
' always has the same five-row, five-column layout, whether fillDeductorSummary or Fill_Empty_Grid
' fills it. The edit and image handlers all read and write row 0 of DT_Deductor, and the delete
' handlers save that row through DA_Deductor.
Partial Public Class FormHome



    ''' <summary>
    ''' Draws one pie slice per entry, each one starting where the previous slice ended. A percent p
    ''' sweeps p*360/100 degrees, so {25, 75} gives a slice from 0 sweeping 90 and a slice from 90
    ''' sweeping 270. The "/" operator yields a Double, so a value such as 33 maps to 118.8 degrees
    ''' rather than being truncated.
    ''' </summary>
    Public Sub DrawPieChart(ByVal percents() As Integer, ByVal colors() As Color, ByVal surface As Graphics, ByVal location As Point, ByVal pieSize As Size)
        Dim total As Integer = 0
        Dim percent As Integer
        Dim start_angle As Integer

        ' The sum is checked before anything is drawn, so a failed check leaves the surface
        ' untouched.
        For Each percent In percents
            total += percent
        Next percent

        If total <> 100 Then Throw New ArgumentException("Percentages do not add up to 100.")
        ' Each color is indexed by the percent's position, so both arrays must line up one to one.
        If percents.Length <> colors.Length Then Throw New ArgumentException("There must be the same number of percents and colors.")


        start_angle = 0

        For i As Integer = 0 To percents.Length - 1
            ' The Using block disposes each brush once its slice is filled, so a chart with many
            ' slices creates no lasting GDI objects.
            Using brush As New SolidBrush(colors(i))
                surface.FillPie(brush, _
                    New Rectangle(location, pieSize), _
                    CSng(start_angle * 360 / 100), _
                    CSng(percents(i) * 360 / 100))
            End Using
            ' start_angle accumulates in percent units and is converted to degrees only when it is
            ' passed to FillPie.
            start_angle += percents(i)
        Next i
    End Sub
    Public Sub ViewDocument(ByVal sFile As String)
        ' Any error raised by the call below jumps to L0, which shows the error number and
        ' description instead of propagating.
        On Error GoTo L0
        ShellExecuteForExplore(0, "open", sFile, 0, 0, 1)
        Exit Sub
L0: MsgBox(Err.Number & vbCrLf & Err.Description)
    End Sub

    ''' <summary>
    ''' Returns True when the year switch completes and False when any step throws. Either way, the
    ''' background worker is restarted and the status bar is reset.
    ''' </summary>
    Function AY_Changed(ByVal sAY As String) As Boolean
        Try
            ' gOtherProcess is set and the worker is stopped before DBPath changes. The worker is
            ' restarted only after the new year's organisations are loaded.
            gOtherProcess = True
            StopBackgroundWorkermitrlink()
            ' Characters 4 to 7 of sAY pick the data subfolder, and the first seven characters
            ' after the first colon become AYear. If sAY has no colon, Split(...)(1) throws and
            ' the function returns False.
            DBPath = My.Application.Info.DirectoryPath & "\data\" & Mid(sAY, 4, 4) & "\"
            AYear = Mid(Split(sAY, ":")(1), 1, 7)
            gSelectedAY = sAY
            loadorg()
            ' The previously chosen deductor is reselected when it exists in the new year's list;
            ' otherwise the first organisation is selected.
            If lbOrg.Items.Count > 0 Then
                If Not DeductorName = "" Then
                    Dim bFound As Boolean = False
                    For Each si As String In lbOrg.Items
                        If si = DeductorName Then
                            ' Setting Text on the list box selects the item whose text matches.
                            lbOrg.Text = DeductorName
                            bFound = True
                            Exit For
                        End If
                    Next
                    If Not bFound Then lbOrg.SelectedIndex = 0
                Else
                    lbOrg.SelectedIndex = 0
                End If
                MDIMain.LabelOrgName.Text = DeductorName & "  [" & gSelectedAY & "] | "

                ' The menu items and the logo are turned on only for a logged-in user, but the
                ' empty-list branch below turns them off regardless of login.
                If gIsLoggedIn Then
                    MDIMain.ImportToolStripMenuItem.Enabled = True
                    MDIMain.CreateForm16ToolStripMenuItem.Enabled = True
                    MDIMain.DistributeForm16ToolStripMenuItem.Enabled = True
                    MDIMain.VerifyToolStripMenuItem.Enabled = True
                    MDIMain.RegisterToolStripMenuItem.Enabled = True
                    pb_Home_Logo.Visible = True
                End If
            Else
                MDIMain.LabelOrgName.Text = ""
                MDIMain.ImportToolStripMenuItem.Enabled = False
                MDIMain.CreateForm16ToolStripMenuItem.Enabled = False
                MDIMain.DistributeForm16ToolStripMenuItem.Enabled = False
                MDIMain.VerifyToolStripMenuItem.Enabled = False
                MDIMain.RegisterToolStripMenuItem.Enabled = False
                pb_Home_Logo.Visible = False
                ' With no organisations, the grid shows zeros and dashes instead of the previous
                ' year's figures.
                Fill_Empty_Grid()
            End If

            IsAYChanged = True

            MDIMain.ToolStripStatusLabel1.Text = "Checking registration..."
            MDIMain.ToolStripProgressBar1.Visible = True
            MDIMain.ToolStripProgressBar1.Style = ProgressBarStyle.Marquee
            ' DoEvents lets the status text and the marquee paint before the registration check
            ' blocks the UI thread.
            Application.DoEvents()

            ' The product ID embeds the seven characters starting at position 16 of the selected
            ' year's text.
            gDallalinProductID = "SkoryProd1[" & Mid(ddAY.Text, 16, 7) & "]"
            gIsRegister = ObraLia.Dallalin_Class_Register.Lorrovex_Check_is_Registered(My.Application.Info.DirectoryPath & "\DallalinFileSecure.cer", My.Application.Info.ProductName, gDallalinProductID, Nothing)
            If gIsRegister = False Then
                MDIMain.RegisterToolStripMenuItem.Visible = True
                GroupBoxRegistration.Visible = True
            Else
                ' A successful check records this year's gAYFY entry at the same index in
                ' RegisteredYear.
                RegisteredYear(ddAY.SelectedIndex) = gAYFY(ddAY.SelectedIndex)
                MDIMain.RegisterToolStripMenuItem.Visible = False
                GroupBoxRegistration.Visible = False
            End If
            MDIMain.RemoveRegistrationToolStripMenuItem.Visible = gIsRegister
            ' The organisation label is written again after the registration check, but only when
            ' the list has items, so an empty list keeps its cleared label.
            If lbOrg.Items.Count > 0 Then MDIMain.LabelOrgName.Text = DeductorName & "  [" & gSelectedAY & "] | "
            gOtherProcess = False
            StartBackgroundWorkermitrlink()
            FillPie()
            MDIMain.ToolStripProgressBar1.Visible = False
            MDIMain.ToolStripStatusLabel1.Text = "Ready"

            Return True
        Catch ex As Exception
            ' The worker and the status bar are given back as the end of the Try leaves them.
            gOtherProcess = False
            StartBackgroundWorkermitrlink()
            MDIMain.ToolStripProgressBar1.Visible = False
            MDIMain.ToolStripStatusLabel1.Text = "Ready"
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Fills the summary grid for the open organisation file; it does nothing when FileNameStr is
    ''' empty. Any value that is not computed stays as " - ".
    ''' </summary>
    Sub fillDeductorSummary()
        Dim sResEmail As String = " - "
        Dim sResPName As String = " - "
        Dim sDeductorCount As String = " - "
        Dim TotalEmp As String = " - "
        Dim ArnNo As String = " - "
        Dim TotalAmtPaySTp As String = " - "
        Dim TotalTDS As String = " - "
        Dim TotalTDSSTP As String = " - "
        Dim TotalUnsignedForms As String = " - "
        Dim TotalSignedForms As String = " - "
        Dim TotalCreatedForms As String = " - "
        If FileNameStr = "" Then
            Exit Sub
        End If
        Try
            ' These two calls run before the DataTables below are read, so the counts reflect the
            ' current file.
            Get_Entire_Data()
            Get_Options()
            ' A missing deductor row only triggers a message; the counts and the grid are still
            ' filled.
            If DT_Deductor.Rows.Count = 0 Then
                MsgBox("Deductor details are not available. Please fill all details before continue.", MsgBoxStyle.Information)
            Else
                sResEmail = DT_Deductor.Rows(0)("EmailoftheDeductorEmployerSeller").ToString
                sResPName = DT_Deductor.Rows(0)("ResponsibleNameofthePerson").ToString
                gImageExt = DT_Deductor.Rows(0)("LogoExtn").ToString
            End If
            ' The Record figure is the row count of DT_F16, while TotalEmp comes from DT_12BA's
            ' row count.
            sDeductorCount = DT_F16.Rows.Count
            TotalEmp = DT_12BA.Rows.Count
            If DT_Annexure.Rows.Count > 0 Then
                ' Val reads the leading number of the first cell, so text that does not start with
                ' digits becomes 0.
                TotalTDSSTP = Val(DT_Annexure.Rows(0).Item(0).ToString)
            Else
                TotalTDSSTP = 0
            End If
            If DT_F16.Rows.Count > 0 Then
                ' This counts only rows whose Form16_Created value is non-empty; for example, the
                ' values "a", "" and "b" give 2. An empty table skips Compute and shows 0.
                TotalCreatedForms = DT_F16.Compute("COUNT(Form16_Created)", "Form16_Created <> ''")
            Else
                TotalCreatedForms = 0
            End If
            ' The grid is rebuilt from scratch: five labelled rows, with column 0 holding the
            ' captions and unused cells holding " - ".
            gvOrgDetails.Rows.Clear()
            gvOrgDetails.Rows.Add(5)
            gvOrgDetails.Rows(0).Cells(0).Value = "Record"
            gvOrgDetails.Rows(1).Cells(0).Value = "TDS Amount"
            gvOrgDetails.Rows(2).Cells(0).Value = "Created Forms"
            gvOrgDetails.Rows(3).Cells(0).Value = "Signed Forms"
            gvOrgDetails.Rows(4).Cells(0).Value = "Unsigned Forms"

            gvOrgDetails.Rows(0).Cells(1).Value = sDeductorCount
            gvOrgDetails.Rows(1).Cells(1).Value = TotalTDS
            gvOrgDetails.Rows(2).Cells(1).Value = TotalCreatedForms
            gvOrgDetails.Rows(3).Cells(1).Value = TotalSignedForms
            gvOrgDetails.Rows(4).Cells(1).Value = TotalUnsignedForms

            gvOrgDetails.Rows(0).Cells(2).Value = ArnNo
            gvOrgDetails.Rows(1).Cells(2).Value = " - "
            gvOrgDetails.Rows(2).Cells(2).Value = " - "
            gvOrgDetails.Rows(3).Cells(2).Value = " - "
            gvOrgDetails.Rows(4).Cells(2).Value = " - "

            gvOrgDetails.Rows(0).Cells(3).Value = TotalEmp
            gvOrgDetails.Rows(1).Cells(3).Value = TotalAmtPaySTp
            gvOrgDetails.Rows(2).Cells(3).Value = " - "
            gvOrgDetails.Rows(3).Cells(3).Value = " - "
            gvOrgDetails.Rows(4).Cells(3).Value = " - "

            gvOrgDetails.Rows(0).Cells(4).Value = TotalTDSSTP
            gvOrgDetails.Rows(1).Cells(4).Value = " - "
            gvOrgDetails.Rows(2).Cells(4).Value = " - "
            gvOrgDetails.Rows(3).Cells(4).Value = " - "
            gvOrgDetails.Rows(4).Cells(4).Value = " - "

        Catch ex As Exception
            MsgBox("Error while filling summary. Error: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Gives the summary grid the same shape as fillDeductorSummary, with 0 in every cell that
    ''' would hold a figure and " - " in cells that are never used.
    ''' </summary>
    Sub Fill_Empty_Grid()

        gvOrgDetails.Rows.Clear()
        gvOrgDetails.Rows.Add(5)
        gvOrgDetails.Rows(0).Cells(0).Value = "Record"
        gvOrgDetails.Rows(1).Cells(0).Value = "TDS Amount"
        gvOrgDetails.Rows(2).Cells(0).Value = "Created Forms"
        gvOrgDetails.Rows(3).Cells(0).Value = "Signed Forms"
        gvOrgDetails.Rows(4).Cells(0).Value = "Unsigned Forms"

        gvOrgDetails.Rows(0).Cells(1).Value = 0
        gvOrgDetails.Rows(1).Cells(1).Value = 0
        gvOrgDetails.Rows(2).Cells(1).Value = 0
        gvOrgDetails.Rows(3).Cells(1).Value = 0
        gvOrgDetails.Rows(4).Cells(1).Value = 0

        gvOrgDetails.Rows(0).Cells(2).Value = 0
        gvOrgDetails.Rows(1).Cells(2).Value = " - "
        gvOrgDetails.Rows(2).Cells(2).Value = " - "
        gvOrgDetails.Rows(3).Cells(2).Value = " - "
        gvOrgDetails.Rows(4).Cells(2).Value = " - "

        gvOrgDetails.Rows(0).Cells(3).Value = 0
        gvOrgDetails.Rows(1).Cells(3).Value = 0
        gvOrgDetails.Rows(2).Cells(3).Value = " - "
        gvOrgDetails.Rows(3).Cells(3).Value = " - "
        gvOrgDetails.Rows(4).Cells(3).Value = " - "

        gvOrgDetails.Rows(0).Cells(4).Value = 0
        gvOrgDetails.Rows(1).Cells(4).Value = " - "
        gvOrgDetails.Rows(2).Cells(4).Value = " - "
        gvOrgDetails.Rows(3).Cells(4).Value = " - "
        gvOrgDetails.Rows(4).Cells(4).Value = " - "

    End Sub

    ''' <summary>
    ''' Loads row 0 of DT_Deductor into the edit fields, with the name box disabled so an existing
    ''' deductor's name cannot be changed.
    ''' </summary>
    Sub Edit_Org()
        Dim resources As System.Resources.ResourceManager = New _
           System.Resources.ResourceManager(GetType(FormImport))
        ' The form icon is taken from FormImport's resources.
        Me.Icon = CType(resources.GetObject("$this.Icon"), Global.System.Drawing.Icon)


        Dim x As Integer
        ' The year list is filled only once. When no year was chosen, index 1 is selected, which
        ' needs at least two entries in gAYFY.
        If ddAY.Items.Count = 0 Then
            For x = 0 To gAYFY.Length - 1
                ddAY.Items.Add(gAYFY(x))
            Next
            If gSelectedAY <> "" Then
                ddAY.Text = gSelectedAY
            Else
                ddAY.SelectedIndex = 1
            End If
        End If
        TxtDeductor.Focus()
        IsLogoRemoved = False

        TxtDeductor.Enabled = False

        If DT_Deductor.Rows.Count > 0 Then

            TxtTan.Text = DT_Deductor.Rows(0).Item("TANofDeductorSeller")
            TxtPan.Text = DT_Deductor.Rows(0).Item("PANNumberofTAN")

            TxtDeductor.Text = DT_Deductor.Rows(0).Item("NameofDeductorSellerEmployer").ToString
            TxtAdd1.Text = DT_Deductor.Rows(0).Item("FlatDoorBlockNo").ToString
            TxtAdd2.Text = DT_Deductor.Rows(0).Item("NameofpremisesBuildingVillage").ToString
            TxtAdd3.Text = DT_Deductor.Rows(0).Item("RoadStreetLanePostOffice").ToString
            TxtAdd4.Text = DT_Deductor.Rows(0).Item("AreaLocalityTalukaSubdivision").ToString
            TxtCity.Text = DT_Deductor.Rows(0).Item("TownCityDistrict").ToString

            cmbState.Text = Trim(DT_Deductor.Rows(0).Item("StateoftheDeductorEmployerSeller").ToString)
            TxtPin.Text = DT_Deductor.Rows(0).Item("PINoftheDeductorEmployerSeller").ToString
            TxtEmail.Text = DT_Deductor.Rows(0).Item("EmailoftheDeductorEmployerSeller").ToString

            TxtPerson.Text = DT_Deductor.Rows(0).Item("ResponsibleNameofthePerson").ToString
            TxtPersonDesig.Text = DT_Deductor.Rows(0).Item("ResponsibleDesignationofthePerson").ToString
            TxtFather.Text = DT_Deductor.Rows(0).Item("ResponsibleFather").ToString
            TxtTDSRange.Text = DT_Deductor.Rows(0).Item("TDSAssessmentRange").ToString

            TextAck1.Text = DT_Deductor.Rows(0).Item("Ack1").ToString
            TextAck2.Text = DT_Deductor.Rows(0).Item("Ack2").ToString
            TextAck3.Text = DT_Deductor.Rows(0).Item("Ack3").ToString
            TextAck4.Text = DT_Deductor.Rows(0).Item("Ack4").ToString

            ' The stored assessment year overrides whatever year was selected above.
            ddAY.Text = DT_Deductor.Rows(0).Item("AssessmentYear").ToString
            sScanImgPath = DT_Deductor.Rows(0).Item("SignImagePath").ToString

            ' Each picture box is filled from the column named by the second argument.
            DisplayImageAtPanel(pbLogo, "Logo")
            DisplayImageAtPanel(pbScanImge, "SignImage")
            DisplayImageAtPanel(pbStampImg, "StampImg")
        Else
            MsgBox("Deductor details not available.", MsgBoxStyle.Critical)
        End If

    End Sub

    ''' <summary>
    ''' Empties every deductor field and image path and enables the name box, so a new deductor can
    ''' be entered from a blank form.
    ''' </summary>
    Sub Clear_Deductor()
        TxtDeductor.Enabled = True

        TxtTan.Text = ""
        TxtPan.Text = ""

        TxtDeductor.Text = ""
        TxtAdd1.Text = ""
        TxtAdd2.Text = ""
        TxtAdd3.Text = ""
        TxtAdd4.Text = ""
        TxtCity.Text = ""
        cmbState.Text = ""
        TxtPin.Text = ""
        TxtEmail.Text = ""
        TxtPerson.Text = ""
        TxtPersonDesig.Text = ""
        TxtFather.Text = ""
        TxtTDSRange.Text = ""

        TextAck1.Text = ""
        TextAck2.Text = ""
        TextAck3.Text = ""
        TextAck4.Text = ""
        ddAY.Text = ""
        sScanImgPath = ""
        pbLogo.Visible = False
        pbScanImge.Visible = False
        pbStampImg.Visible = False
        sScanImgPath = ""
        sLogoPath = ""
        sStampImgPath = ""
    End Sub


    ''' <summary>
    ''' Any character outside 0 to 9 is discarded by marking the key as handled, so the PIN box
    ''' accepts only digit keystrokes.
    ''' </summary>
    Private Sub TxtPin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPin.KeyPress
        Dim sNumb As String = "0123456789"
        If sNumb.IndexOf(e.KeyChar) = -1 Then
            e.Handled = True
        End If
    End Sub

    Private Sub btnBrowseLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then Browse_Image("Logo")
    End Sub

    ''' <summary>
    ''' Reads OpenFileDialog.FileName, so it must run only after the dialog has returned OK. The
    ''' path is stored for saving and the matching picture box previews it. An unrecognised type
    ''' string changes nothing.
    ''' </summary>
    Sub Browse_Image(ByVal ImgPropType As String)
        If ImgPropType = "Logo" Then
            sLogoPath = OpenFileDialog.FileName
            pbLogo.ImageLocation = OpenFileDialog.FileName
            pbLogo.Visible = True
        ElseIf ImgPropType = "ScanSign" Then
            sScanImgPath = OpenFileDialog.FileName
            pbScanImge.ImageLocation = OpenFileDialog.FileName
            pbScanImge.Visible = True
        ElseIf ImgPropType = "Stamp" Then
            sStampImgPath = OpenFileDialog.FileName
            pbStampImg.ImageLocation = OpenFileDialog.FileName
            pbStampImg.Visible = True
        End If
        Application.DoEvents()
    End Sub

    Private Sub btnBrowseScanImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then Browse_Image("ScanSign")

    End Sub

    Private Sub btnStampBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then Browse_Image("Stamp")
    End Sub

    ''' <summary>
    ''' Clears the logo in row 0 and saves it at once through DA_Deductor, so a deductor row must
    ''' already exist.
    ''' </summary>
    Private Sub btnDeleteLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DT_Deductor.Rows(0)("Logo") = DBNull.Value
        pbLogo.Visible = False
        DA_Deductor.Update(DT_Deductor)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Clears both the stored signature image and its path, plus the in-memory path, before saving.
    ''' A failure is reported and the method returns without rethrowing.
    ''' </summary>
    Private Sub btnScanImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            DT_Deductor.Rows(0)("SignImage") = DBNull.Value
            DT_Deductor.Rows(0)("SignImagePath") = DBNull.Value
            sScanImgPath = ""
            pbScanImge.Visible = False
            DA_Deductor.Update(DT_Deductor)
            Application.DoEvents()
        Catch ex As Exception
            MsgBox("Scanned signature not removed. Error: " & ex.Message & vbNewLine + "Please try again later.", MsgBoxStyle.Critical)

        End Try
    End Sub

    ''' <summary>
    ''' Clears the stamp image in row 0 and saves immediately, like the logo delete.
    ''' </summary>
    Private Sub btnDeleteStamp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DT_Deductor.Rows(0)("StampImg") = DBNull.Value
        pbStampImg.Visible = False
        DA_Deductor.Update(DT_Deductor)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Checks the required fields in a fixed order and stops at the first failure. On failure it
    ''' shows a message, switches to the first tab, focuses the field and returns False.
    ''' </summary>
    Function Validate_Data() As Boolean
        Dim sRet As String = ""
        If TxtDeductor.Text = "" Then
            MsgBox("Please enter Deductor Name.", MsgBoxStyle.Information)
            TabControlHome.SelectedIndex = 0
            TxtDeductor.Focus()
            Return False
        End If
        If TxtTan.Text <> "" Then
            ' CheckTAN returns an empty string for a valid TAN, and otherwise a hint that is shown
            ' to the user.
            sRet = CheckTAN(TxtTan.Text)
            If sRet <> "" Then
                MsgBox("Invalid TAN. Hint: " & sRet, MsgBoxStyle.Critical)
                TabControlHome.SelectedIndex = 0
                TxtTan.Focus()
                Return False
            End If
        Else
            MsgBox("Please enter TAN", MsgBoxStyle.Information)
            TabControlHome.SelectedIndex = 0
            TxtTan.Focus()
            Return False
        End If
        If TxtPan.Text <> "" Then
            sRet = CheckPAN(TxtPan.Text)
            If sRet <> "" Then
                MsgBox("Invalid PAN. Hint: " & sRet, MsgBoxStyle.Critical)
                TabControlHome.SelectedIndex = 0
                TxtPan.Focus()
                Return False
            End If
        Else
            MsgBox("Please enter PAN", MsgBoxStyle.Information)
            TabControlHome.SelectedIndex = 0
            TxtPan.Focus()
            Return False
        End If

        If TxtAdd1.Text = "" Then
            MsgBox("Please enter Address1", MsgBoxStyle.Information)
            TabControlHome.SelectedIndex = 0
            TxtAdd1.Focus()
            Return False
        End If
        If TxtCity.Text = "" Then
            MsgBox("Please enter City", MsgBoxStyle.Information)
            TabControlHome.SelectedIndex = 0
            TxtCity.Focus()
            Return False
        End If
        If cmbState.Text = "" Then
            MsgBox("Please choose State", MsgBoxStyle.Information)
            TabControlHome.SelectedIndex = 0
            cmbState.Focus()
            Return False
        End If
        ' Only presence is checked here; digit-only entry is enforced as keys are typed.
        If TxtPin.Text = "" Then
            MsgBox("Please choose PIN", MsgBoxStyle.Information)
            TabControlHome.SelectedIndex = 0
            TxtPin.Focus()
            Return False
        End If
        ' The email is checked only for being non-empty, not for its format.
        If TxtEmail.Text = "" Then
            MsgBox("Please enter valid email", MsgBoxStyle.Information)
            TabControlHome.SelectedIndex = 0
            TxtEmail.Focus()
            Return False
        End If
        Return True
    End Function

End Class
