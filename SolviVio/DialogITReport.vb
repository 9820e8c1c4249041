' Binds the globally held selected records to the grid when the dialog loads, after resetting the
' shared progress counter; OK hands that grid to ExportGridToExcel, and Cancel only closes the
' form.
Imports System.Resources
Imports System.ComponentModel.Design.Serialization

Public Class DialogITReport

#Region "ClickEvents"

    Private Sub DialogITReport_Load( _
       ByVal sender As Object, _
       ByVal e As System.EventArgs) Handles MyBase.Load

        ' System.Resources.ResourceManager creates the Form's icon
        Dim resources As New _
           System.Resources.ResourceManager(GetType(FormImport))

        ' The icon is read from FormImport's resource set under the "$this.Icon" key, not from
        ' this dialog's own resources.
        Me.Icon = _
           DirectCast(resources.GetObject("$this.Icon"), _
                      System.Drawing.Icon)

        gProgressCounter = 0

        btnOk.Focus()

        dgDtls.DataSource = gSelectedRecs


    End Sub
    Private Sub btnOk_Click(sender As Object, e As System.EventArgs) Handles btnOk.Click

        ExportGridToExcel(dgDtls)

    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

#End Region

End Class
