Imports SolviVio
Imports Xunit

Public Class StartTests
    <Fact>
    Public Sub MainWindowOpensHomeWithYearsAndRegistration()
        Dim main As MDIMain = SolviVio.My.MyProject.Forms.MDIMain
        ' An earlier test may have left the main window open on another screen.
        If main.Visible Then main.HomeToolStripMenuItem.PerformClick() Else main.Show()
        ' Twenty DoEvents passes give the window time to show and load its home child before
        ' either is inspected.
        For i As Integer = 1 To 20
            Application.DoEvents()
        Next
        Dim home As FormHome = SolviVio.My.MyProject.Forms.FormHome
        Assert.Contains(home, main.MdiChildren)
        Assert.True(home.ddAY.Items.Count > 0)
        ' The year drop-down must show the year held in the global selection.
        Assert.Equal(ModuleMain.gSelectedAY, home.ddAY.Text)
        Assert.True(home.GroupBoxRegistration.Visible)
        ' A visible registration box and a hidden remove-registration item together describe an
        ' unregistered install.
        Assert.False(main.RemoveRegistrationToolStripMenuItem.Available)
        main.Close()
    End Sub
End Class
