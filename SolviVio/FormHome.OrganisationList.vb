' Runs the home tab of FormHome: picking the database folder, the assessment year and an
' organisation, and drawing a pie of generated versus pending forms. Selecting an organisation
' stops the background worker and loads that organisation through a modal FormLoading dialog. It
' then updates the MDIMain title label, restarts the worker and redraws the pie. Changing the
' year, including when FormHome_Shown fills the year list, can select the first organisation,
' which runs that same path. State is shared through ModuleMain fields such as DeductorName,
' gSelectedAY, gOtherProcess and gLoginAbort, and the pie reads the DT_F16 table.
Imports SecureBlackbox.PKI
Imports SecureBlackbox

Imports Microsoft.Win32
Imports System.Management
Imports System.IO
Imports System.Security.Cryptography

Imports ObraLia

Imports System.Drawing
Imports System.Windows.Forms
Imports System.IO.Compression
Imports Microsoft.VisualBasic
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports SolviVio.ModuleMain


Partial Public Class FormHome



    Private Sub FormHome_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The icon is fetched from the form's own resource set under the designer key on every
        ' activation.
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormHome))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    End Sub

    Private Sub btnAddnewOrg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddnewOrg.Click
        ' Clearing edit mode and the deductor fields before moving to the third tab (index 2)
        ' makes that tab start a new entry instead of editing the current one.
        ModuleMain.isEditMode = False
        Clear_Deductor()
        TabControlHome.SelectedIndex = 2
    End Sub

    Private Sub lbOrg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ModuleMain.StopBackgroundWorkermitrlink()
        ModuleMain.gOtherProcess = True


        Try
            Dim f1 As FormLoading = New FormLoading(lbOrg.SelectedItem.ToString)
            f1.ShowDialog()
            f1.Dispose()
        Catch ex As Exception
            MsgBox("Unable to process deductor details. Error: " & ex.ToString, MsgBoxStyle.Critical)
        End Try

        If lbOrg.Items.Count > 0 Then
            MDIMain.LabelOrgName.Text = ModuleMain.DeductorName & "  [" & ModuleMain.gSelectedAY & "] | "
        End If

        ModuleMain.gOtherProcess = False
        If gLoginAbort = False Then
            ModuleMain.StartBackgroundWorkermitrlink()

        End If
        FillPie()

    End Sub

    Private Sub gvOrgDetails_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvOrgDetails.CellContentClick
        ' Only column 1 of rows 3 and 4 reacts; the cell's value, converted to a string, is passed
        ' to ViewDocument.
        If (e.RowIndex = 3 Or e.RowIndex = 4) And e.ColumnIndex = 1 Then
            ViewDocument(CStr(gvOrgDetails.Rows(e.RowIndex).Cells(e.ColumnIndex).Value))
        End If
    End Sub

    Private Sub llChooseDb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llChooseDb.LinkClicked
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The trailing backslash lets later code append file names directly to DBPath, and
            ' loadorg is called only after the new path is in place.
            ModuleMain.DBPath = FolderBrowserDialog1.SelectedPath & "\"
            ModuleMain.loadorg()
        End If
    End Sub

    Private Sub ddAY_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddAY.SelectedIndexChanged
        AY_Changed(ddAY.Text)

        ' After AY_Changed, an empty DeductorName with organisations listed means none is loaded,
        ' so the first is selected; that raises lbOrg.SelectedIndexChanged and loads it.
        If ModuleMain.DeductorName = "" And lbOrg.Items.Count > 0 Then
            lbOrg.SelectedIndex = 0
        End If
    End Sub


    Private Sub lblReg_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        DialogRegister.ShowDialog()
    End Sub

    Private Sub FormHome_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ModuleMain.gProgressCounter = 0
        ' The list is filled only while empty, so showing the form again keeps the current year.
        ' Setting Text or SelectedIndex below raises ddAY_SelectedIndexChanged; with no saved
        ' year, index 1 (the second entry of gAYFY) is picked, so gAYFY needs at least two
        ' entries.
        If ddAY.Items.Count = 0 Then
            For i = 0 To ModuleMain.gAYFY.Length - 1
                ddAY.Items.Add(ModuleMain.gAYFY(i))
            Next i

            If ModuleMain.gSelectedAY <> "" Then
                ddAY.Text = ModuleMain.gSelectedAY
            Else
                ddAY.SelectedIndex = 1
            End If
        End If

        ' The pie's labels and panel are shown only when at least one organisation is listed.
        If lbOrg.Items.Count > 0 Then
            Label28.Visible = True
            Label29.Visible = True
            Label5.Visible = True
            Panel2.Visible = True
            Label30.Visible = True
            Label31.Visible = True
            Label32.Visible = True
            Panel2.Visible = True
        Else
            Label28.Visible = False
            Label29.Visible = False
            Label5.Visible = False
            Panel2.Visible = False
            Label30.Visible = False
            Label31.Visible = False
            Label32.Visible = False
            Panel2.Visible = False
        End If

        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        SetPasswordMenu()

        FillPie()

        MDIMain.ToolStripStatusLabel1.Text = "Ready"
        MDIMain.ToolStripProgressBar1.Visible = False

    End Sub

    ' Tools > Set / Change / Remove Password follow the selected organisation's ".Sef" file.
    Private Sub SetPasswordMenu()
        Try
            ' The path is a plain concatenation of gAdminPwdfile, the organisation name and
            ' ".Sef". With no organisation selected, SelectedItem.ToString throws and the empty
            ' Catch leaves the menu as it was.
            If File.Exists(ModuleMain.gAdminPwdfile & lbOrg.SelectedItem.ToString & ".Sef") = False Then
                MDIMain.ProtectDeductorToolStripMenuItem.Text = "Set Password"
                MDIMain.RemovePasswordToolStripMenuItem.Visible = False
            Else
                MDIMain.ProtectDeductorToolStripMenuItem.Text = "Change Password"
                MDIMain.RemovePasswordToolStripMenuItem.Visible = True

            End If
            Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lbOrg_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbOrg.SelectedIndexChanged
        ' The background worker is stopped and gOtherProcess set before the modal loading dialog
        ' runs. The worker restarts, and the password menu follows the pick, only if gLoginAbort is False.
        ModuleMain.StopBackgroundWorkermitrlink()
        ModuleMain.gOtherProcess = True


        Try
            ' If nothing is selected, SelectedItem.ToString throws; the Catch shows the error and
            ' the handler carries on with the rest of its steps.
            Dim f1 As FormLoading = New FormLoading(lbOrg.SelectedItem.ToString)
            f1.ShowDialog()
            f1.Dispose()
        Catch ex As Exception
            MsgBox("Unable to process deductor details. Error: " & ex.ToString, MsgBoxStyle.Critical)
        End Try

        ' For example, DeductorName "ABC" and year "X" give the title "ABC  [X] | ".
        If lbOrg.Items.Count > 0 Then
            MDIMain.LabelOrgName.Text = ModuleMain.DeductorName & "  [" & ModuleMain.gSelectedAY & "] | "
        End If

        ModuleMain.gOtherProcess = False
        If gLoginAbort = False Then
            ModuleMain.StartBackgroundWorkermitrlink()

        End If

        FillPie()
        ' The password menu is refreshed only when login was not aborted, while Edit_Org runs in
        ' either case.
        If gLoginAbort = False Then SetPasswordMenu()
        Edit_Org()

    End Sub


    Private Sub PBMITR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBMITR.Click
        ' Process.Start with a web address opens it in the system's default browser.
        Process.Start("http://returns-portal.example")
    End Sub


    ''' <summary>
    ''' Draws pie, fills labels at home page
    ''' </summary>
    ''' <remarks></remarks>
    Sub FillPie()
        Dim totForms As Double = 0.0
        Dim totGenerated As Double = 0.0

        Try
            System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
            ' Labels are reset to 0 first, so with no organisations the early exit leaves zeros
            ' and draws no new pie.
            lblTotImported.Text = "0"
            lblTotGenerated.Text = "0"
            lblToBeGenerate.Text = "0"
            If lbOrg.Items.Count = 0 Then
                Exit Sub
            End If
            If DT_F16.Columns.Count > 0 Then
                ' Compute counts rows whose Form16_Created is non-empty; the column check keeps
                ' Compute from being run against a table with no columns.
                totGenerated = DT_F16.Compute("COUNT(Form16_Created)", "Form16_Created <> ''")
            Else
                totGenerated = 0
            End If
            totForms = DT_F16.Rows.Count
            ' lblTotImported gets the rows not yet generated, lblTotGenerated the generated count
            ' and lblToBeGenerate the total row count.
            lblTotImported.Text = totForms - totGenerated
            lblTotGenerated.Text = totGenerated
            lblToBeGenerate.Text = totForms

            PanelSlice1.BackColor = Slice1Color
            PanelSlice2.BackColor = Slice2Color

            Dim to_be_gen As Double = totForms - totGenerated

            Dim Percentages(1) As Integer


            If totForms > 0 Then
                ' Slice 0 is the share still to generate and slice 1 the rest; storing into
                ' Integer rounds again to whole numbers. E.g. 3 rows with 1 generated: 66.67
                ' becomes 67 and 33.33 becomes 33.
                Percentages(0) = Math.Round(to_be_gen * 100 / totForms, 2)
                Percentages(1) = Math.Round(100.0 - to_be_gen * 100 / totForms, 2)
            Else
                ' With no rows the whole pie takes the first colour.
                Percentages(0) = 100
                Percentages(1) = 0
            End If

            Dim slices() As Color = {Slice1Color, Slice2Color}
            ' Drawing goes straight onto the PictureBox surface through CreateGraphics, inside a
            ' 150 by 150 box offset 10 pixels from its corner; gr is disposed once DrawPieChart
            ' returns.
            Dim gr As Graphics = PictureBoxPie.CreateGraphics()
            Dim origin As New Point(10, 10)
            Dim bounds As New Size(150, 150)

            DrawPieChart(Percentages, slices, gr, origin, bounds)
            gr.Dispose()
            My.Application.DoEvents()

        Catch ex As Exception
            ' Any failure is only logged, leaving the labels at whatever was set before it.
            ModuleMain.LogEntry("Exception at filling pie. Error:" & ex.Message)
        End Try

    End Sub

End Class
