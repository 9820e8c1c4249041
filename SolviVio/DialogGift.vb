''' <summary>
''' Win Prizes: the gift options of GiftOptions.xml (DT_Gift_Dtls, read by Get_Options).
''' </summary>
Public Class DialogGift
    Inherits System.Windows.Forms.Form

    Friend WithEvents dgvGifts As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}

    Public Sub New()
        Me.Text = "Win Prizes"
        Me.ClientSize = New Size(500, 250)
        Me.Controls.Add(dgvGifts)
    End Sub

    Private Sub DialogGift_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Get_Options()
        dgvGifts.DataSource = DT_Gift_Dtls
    End Sub

End Class
