' Bare screen until issue 7 writes it.
Public Class FormImportFromText
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbTable As New ComboBox
    Friend WithEvents dgv1 As New DataGridView

End Class
