Imports SolviVio
Imports Xunit

Public Class RegistrationScreenTests
    <Fact>
    Public Sub RegisteringWithMadeUpKeyIsRefused()
        ' The handler for DialogRegister is registered before the click on ButtonRegNow that opens
        ' the dialog, so the panel is filled in and submitted while the dialog is showing.
        Dim home As FormHome = Program.Start()
        Dim shownId As String = Nothing
        Program.WhenShown(Of DialogRegister)(
            Sub(dlg)
                Dim panel = dlg.Dallalin_Registration1
                ' The computer ID the screen shows is captured so that it can be compared with the
                ' one the register class computes.
                shownId = panel.txtComputerID.Text
                panel.txtPIN.Text = "202041963108"
                panel.txtRegKey.Text = "MADE-UP-KEY"
                panel.btnRegister.PerformClick()
                dlg.Close()
            End Sub)
        home.TabControlHome.SelectedIndex = 0
        home.ButtonRegNow.PerformClick()
        ' Program.Pump lets the queued UI work finish, so the dialog's handler and its messages
        ' are done before anything is asserted.
        Program.Pump()
        Assert.Equal(ObraLia.Dallalin_Class_Register.Lorrovex_GetComputerID(), shownId)
        Assert.Contains(Program.Messages, Function(m) m.Contains("Certificate File missing"))
        ' The check uses the application's own certificate path and product ID, so the refused key
        ' must leave the software unregistered.
        Assert.False(ObraLia.Dallalin_Class_Register.Lorrovex_Check_is_Registered(My.Application.Info.DirectoryPath & "/DallalinFileSecure.cer", "SolviVio", ModuleMain.gDallalinProductID))
        ' While the software is unregistered, the prizes button may only show the message; it must
        ' not open DialogGift.
        home.ButtonWinPrizes.PerformClick()
        Program.Pump()
        Assert.Contains("The software has not registered. Please register the software first.", Program.Messages)
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(f) TypeOf f Is DialogGift)
    End Sub
End Class
