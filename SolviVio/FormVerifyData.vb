''' <summary>
''' Verify hub: Browse, Alter headings, Post import correction and Check totals.
''' </summary>
Public Class FormVerifyData
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Verify"
        Dim Captions() As String = {"Browse", "Alter headings", "Post import correction", "Check totals"}
        ' Each tag is the OpenForm key for the caption at the same index, so "Check totals" opens
        ' the "Correction" screen.
        Dim Tags() As String = {"Browse", "AH", "PIC", "Correction"}
        For i As Integer = 0 To Captions.Length - 1
            ' Buttons stack 50 pixels apart from y=30, so the fourth (i=3) sits at y=180.
            Dim btn As New Button With {.Text = Captions(i), .Tag = Tags(i), .Location = New Point(30, 30 + i * 50), .Size = New Size(220, 35)}
            AddHandler btn.Click, Sub(sender As Object, e As EventArgs) OpenForm(CType(sender, Button).Tag.ToString)
            Me.Controls.Add(btn)
        Next
    End Sub

End Class
