''' <summary>
''' Check totals: verifies the imported data. For each F16 record, its PAN (CheckPAN) and its
''' Total_TDS against the tax deducted in its TDS_Details rows; then the totals of both tables.
''' </summary>
Public Class formCorrection
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnCheck As New Button With {.Text = "Check", .Location = New Point(20, 15), .Size = New Size(100, 28)}
    Friend WithEvents lblSummary As New Label With {.Location = New Point(130, 21), .AutoSize = True}
    Friend WithEvents dgvCheck As New DataGridView With {.Location = New Point(20, 55), .Size = New Size(900, 500), .ReadOnly = True, .AllowUserToAddRows = False, .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Right}

    Public Sub New()
        Me.Text = "Check Totals"
        Me.Controls.AddRange(New Control() {btnCheck, lblSummary, dgvCheck})
    End Sub

    Private Sub formCorrection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clicking the button on load runs the check as soon as the form opens, so the grid and
        ' summary are filled without any user action.
        btnCheck.PerformClick()
    End Sub

    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        Try
            ' Both tables are reloaded on every click so the check uses the current records. If
            ' either read fails, the message is shown and the grid keeps its earlier contents.
            Get_Data_DT("F16")
            Get_Data_DT("TDS_Details")
        Catch ex As Exception
            MsgBox("Unable to read the records. Error: " & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        Dim dtCheck As New DataTable("Check")
        dtCheck.Columns.Add("Employee_Serial_Number")
        dtCheck.Columns.Add("Employee_PAN")
        dtCheck.Columns.Add("Full_Name")
        dtCheck.Columns.Add("PAN_Check")
        dtCheck.Columns.Add("Total_TDS", GetType(Double))
        dtCheck.Columns.Add("TDS_Details_Total", GetType(Double))
        dtCheck.Columns.Add("Difference", GetType(Double))
        Dim iPANErrors As Integer = 0
        Dim iMismatch As Integer = 0
        For Each r As DataRow In DT_F16.Rows
            Dim sPANMsg As String = CheckPAN(r("Employee_PAN").ToString)
            ' An empty string from CheckPAN counts as a valid PAN. Any other text is counted as an
            ' error and shown in PAN_Check.
            If sPANMsg <> "" Then iPANErrors += 1
            ' Quotes in the serial number are doubled so that it stays a valid filter literal.
            ' When no TDS_Details row matches, Compute returns DBNull, whose text Val turns into
            ' 0, so the whole Total_TDS becomes the difference.
            Dim dDeducted As Double = Val(DT_TDS_Details.Compute("Sum(Total_Tax_Deducted)", "Employee_Serial_Number='" & Replace(r("Employee_Serial_Number").ToString, "'", "''") & "'").ToString)
            Dim dDiff As Double = Val(r("Total_TDS").ToString) - dDeducted
            ' The Doubles are compared exactly. For example, a Total_TDS of 1000 against
            ' deductions of 600 and 400 gives 0 and no mismatch, but any remainder at all counts.
            If dDiff <> 0 Then iMismatch += 1
            dtCheck.Rows.Add(r("Employee_Serial_Number"), r("Employee_PAN"), r("Full_Name"), If(sPANMsg = "", "OK", sPANMsg), Val(r("Total_TDS").ToString), dDeducted, dDiff)
        Next
        dgvCheck.DataSource = dtCheck
        lblSummary.Text = "Records: " & DT_F16.Rows.Count & "   Invalid PAN: " & iPANErrors & "   TDS mismatch: " & iMismatch & _
            "   Total TDS (Form 16): " & Fnum(Val(DT_F16.Compute("Sum(Total_TDS)", "").ToString)) & _
            "   Total Tax Deducted (TDS Details): " & Fnum(Val(DT_TDS_Details.Compute("Sum(Total_Tax_Deducted)", "").ToString))
    End Sub

End Class
