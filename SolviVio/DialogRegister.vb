''' <summary>
''' When the dialog loads, it reuses FormImport's window icon and gives the Dallalin_Registration1
''' control a product ID and a certificate path.
''' </summary>
Public Class DialogRegister

    Private Sub DialogRegister_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The ResourceManager reads FormImport's resources, not this dialog's, so the icon comes
        ' from FormImport.
        Dim resources As New System.Resources.ResourceManager(GetType(FormImport))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)

        Me.Dallalin_Registration1.DallalinProductID = gDallalinProductID
        ' The certificate is looked up in the application's own directory under a fixed file name.
        Me.Dallalin_Registration1.Dallalin_CertificatePath = My.Application.Info.DirectoryPath + "\DallalinFileSecure.cer"
    End Sub

    Private Sub Dallalin_Registration1_Load(sender As System.Object, e As System.EventArgs) Handles Dallalin_Registration1.Load

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

    End Sub
End Class
