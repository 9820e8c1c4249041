Namespace Global.Dallalin_Controls

    ''' <summary>
    ''' Registration panel: shows the computer ID the user sends to the vendor, takes the PIN and
    ''' the registration key, and registers through ObraLia.Dallalin_Class_Register.
    ''' </summary>
    Public Class Dallalin_Registration
        Inherits System.Windows.Forms.UserControl

        ''' <summary>
        ''' The host sets both properties, and they are passed unchanged to Lorrovex_DoRegistration
        ''' when Register is clicked.
        ''' </summary>
        Public Property DallalinProductID As String
        Public Property Dallalin_CertificatePath As String

        Friend WithEvents txtComputerID As New TextBox
        Friend WithEvents txtPIN As New TextBox
        Friend WithEvents txtRegKey As New TextBox
        Friend WithEvents btnRegister As New Button

        Public Sub New()
            ' Each caption sits 20 pixels above its box, with rows 60 pixels apart: labels at y
            ' 15, 75 and 135, boxes at 35, 95 and 155. The button follows at 200.
            Dim Captions() As String = {"Computer ID (send it to the vendor):", "PIN:", "Registration Key:"}
            Dim Boxes() As TextBox = {txtComputerID, txtPIN, txtRegKey}
            For i As Integer = 0 To 2
                Me.Controls.Add(New Label With {.Text = Captions(i), .Location = New Point(10, 15 + i * 60), .AutoSize = True})
                Boxes(i).Location = New Point(10, 35 + i * 60)
                Boxes(i).Width = 500
                Me.Controls.Add(Boxes(i))
            Next
            ' The box is read-only because Load fills it from Lorrovex_GetComputerID for the user
            ' to copy.
            txtComputerID.ReadOnly = True
            btnRegister.Text = "Register"
            btnRegister.Location = New Point(10, 200)
            Me.Controls.Add(btnRegister)
        End Sub

        Private Sub Dallalin_Registration_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            txtComputerID.Text = ObraLia.Dallalin_Class_Register.Lorrovex_GetComputerID()
        End Sub

        Private Sub btnRegister_Click(sender As Object, e As EventArgs) Handles btnRegister.Click
            ' PIN and key are trimmed before the call, and Application.ProductName supplies the
            ' host application's product name.
            ObraLia.Dallalin_Class_Register.Lorrovex_DoRegistration(Trim(txtPIN.Text), Trim(txtRegKey.Text), Dallalin_CertificatePath, Application.ProductName, DallalinProductID)
        End Sub
    End Class

End Namespace
