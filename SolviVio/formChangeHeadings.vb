Imports System.Text.RegularExpressions

''' <summary>
''' Alters the headings of one group (index): 0 deductions under Chapter VI-A (CVIA1-30), 1 income
''' from other sources (the deductor's [Alter Headings] table, which GetOptions reads), 2 exemptions
''' u/s 10 (Expt10Sec17_2_1-12), 3 section 17(1) in the annexure (Sec17_1_1-150), 4 perquisites
''' (the Form 12BA columns). Groups 0, 2, 3 and 4 are kept in Alter_Headings.xml. Each row shows the
''' heading's default (Table_Column) and its custom text; Save writes the custom texts.
''' </summary>
Public Class formChangeHeadings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' sPrefix is read only in the Case Else branch, which handles groups 0, 2 and 3.
    ''' </summary>
    Private ReadOnly iIndex As Integer
    Private ReadOnly sPrefix() As String = {"CVIA", "", "Expt10Sec17_2_", "Sec17_1_"}
    Friend WithEvents btnSave As New Button With {.Text = "Save", .Location = New Point(20, 15), .Size = New Size(100, 28)}
    Friend WithEvents dgvHeadings As New DataGridView With {.Location = New Point(20, 55), .Size = New Size(700, 500), .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom}
    Friend dtHeadings As New DataTable("Headings")

    Public Sub New(ByVal index As Integer)
        iIndex = index
        Me.Text = "Alter Headings"
        Me.Controls.AddRange(New Control() {btnSave, dgvHeadings})
    End Sub

    Private Sub formChangeHeadings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Table_Column is read-only so that Save can use it to match each edited row back to its
        ' stored heading.
        dtHeadings.Columns.Add("Table_Column").ReadOnly = True
        dtHeadings.Columns.Add("Custom_Heading")
        Select Case iIndex
            Case 1
                For Each r As DataRow In GetData("Select [Table Column],[Custom Heading] From [Alter Headings] Where [Which Table]='F16'").Rows
                    dtHeadings.Rows.Add(r("Table Column"), r("Custom Heading"))
                Next
            Case 4
                ' DT_12BA must already be filled before this form loads.
                For Each col As DataColumn In DT_12BA.Columns
                    If col.ColumnName = "Employee_Serial_Number" Then Continue For
                    Dim r() As DataRow = DT_AH_Options.Select("Table_Column='" & col.ColumnName & "'")
                    ' A column with no saved option shows its own name as its custom heading.
                    dtHeadings.Rows.Add(col.ColumnName, If(r.Length > 0, r(0)("Custom_Heading"), col.ColumnName))
                Next
            Case Else
                For Each r As DataRow In DT_AH_Options.Rows
                    ' With prefix CVIA the pattern is ^CVIA\d+$. It matches CVIA12 but not CVIA or
                    ' CVIA12a.
                    If Regex.IsMatch(r("Table_Column").ToString, "^" & sPrefix(iIndex) & "\d+$") Then dtHeadings.Rows.Add(r("Table_Column"), r("Custom_Heading"))
                Next
        End Select
        ' AcceptChanges marks the loaded rows Unchanged, so Save's Modified test sees only the
        ' user's edits.
        dtHeadings.AcceptChanges()
        dgvHeadings.DataSource = dtHeadings
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' These two calls push a cell that is still being edited into its row. Without them, the
        ' last value typed would stay Unchanged and be skipped.
        dgvHeadings.EndEdit()
        BindingContext(dtHeadings).EndCurrentEdit()
        For Each r As DataRow In dtHeadings.Rows
            If r.RowState <> DataRowState.Modified Then Continue For
            If iIndex = 1 Then
                ' Group 1 writes each edit straight to the database. The parameters are
                ' positional: the heading comes first, then the column.
                ExecuteSQLWithParams("Update [Alter Headings] Set [Custom Heading]=? Where [Which Table]='F16' And [Table Column]=?", r("Custom_Heading"), r("Table_Column"))
                Continue For
            End If
            Dim ah() As DataRow = DT_AH_Options.Select("Table_Column='" & r("Table_Column").ToString & "'")
            ' The other groups change the in-memory options table. Each edit updates the matching
            ' row, or adds a row if none exists.
            If ah.Length > 0 Then ah(0)("Custom_Heading") = r("Custom_Heading") Else DT_AH_Options.Rows.Add(r("Table_Column"), r("Custom_Heading"))
        Next
        ' The XML file is written once, after all edits have been applied.
        If iIndex <> 1 Then Save_Options(DT_AH_Options, gAlterHeadingsXMLPath)
        If iIndex = 4 Then ExecuteSQL("Update Options Set Is12BAHeadsChanged=1")
        ' Accepting again stops a second click from rewriting rows that have already been saved.
        dtHeadings.AcceptChanges()
        MsgBox("Headings saved.", MsgBoxStyle.Information)
    End Sub

End Class
