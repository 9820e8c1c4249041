''' <summary>
''' After an import: fills the derived tables of each imported employee (F16 -> Sec_80C with
''' FillDeductionDetails, Annexure -> Sec_17_1 and Sec_17_2_10 with Fill_Annx_Dtls), saves them and
''' closes.
''' </summary>
Public Class DialogFillProgress
    Inherits System.Windows.Forms.Form

    Private ReadOnly sTable As String
    Private ReadOnly ProgressBar1 As New ProgressBar With {.Dock = DockStyle.Bottom}
    Private ReadOnly lblStatus As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

    Public Sub New(ByVal TableName As String)
        sTable = TableName
        Me.Text = "Filling " & TableName & " details ..."
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.ControlBox = False
        Me.ClientSize = New Size(400, 80)
        Me.Controls.Add(lblStatus)
        Me.Controls.Add(ProgressBar1)
    End Sub

    Private Sub DialogFillProgress_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        Dim dtSource As DataTable = If(sTable = "F16", DT_F16, DT_Annexure)
        Dim sEmpCodes As List(Of String) = dtSource.Rows.Cast(Of DataRow).Select(Function(dr) dr("Employee_Serial_Number").ToString).ToList()
        ProgressBar1.Maximum = Math.Max(sEmpCodes.Count, 1)
        For i As Integer = 0 To sEmpCodes.Count - 1
            lblStatus.Text = "Employee " & sEmpCodes(i) & " (" & (i + 1) & "/" & sEmpCodes.Count & ")"
            If sTable = "F16" Then FillDeductionDetails(sEmpCodes(i)) Else Fill_Annx_Dtls(sEmpCodes(i))
            ProgressBar1.Value = i + 1
            Application.DoEvents()
        Next
        ' The dialog closes when saving fails too; the importing screen reports the error.
        Try
            If sTable = "F16" Then
                DA_Sec_80C.Update(DT_Sec_80C)
            Else
                DA_Sec_17_1.Update(DT_Sec_17_1)
                DA_Sec_17_2_10.Update(DT_Sec_17_2_10)
            End If
        Finally
            Me.Close()
        End Try
    End Sub

End Class
