Imports Microsoft.Win32
Imports ObraLia
Imports Xunit

Public Class RegistrationTests
    ''' <summary>
    ''' This path points at no file, so every licence check in this class runs without a
    ''' certificate.
    ''' </summary>
    Private Const Cert As String = "/nonexistent/DallalinFileSecure.cer"

    <Fact>
    Public Sub ComputerIdIsStableAndNotEmpty()
        Dim first As String = Dallalin_Class_Register.Lorrovex_GetComputerID()
        Assert.False(String.IsNullOrEmpty(first))
        ' A second call must return the same ID, so the ID cannot depend on anything that changes
        ' between calls.
        Assert.Equal(first, Dallalin_Class_Register.Lorrovex_GetComputerID())
    End Sub

    <Fact>
    Public Sub LicenceCheckRefusesWithoutStoredRegistration()
        ' No PIN or key is stored for product "TEST-NONE", so the check has nothing to accept.
        Assert.False(Dallalin_Class_Register.Lorrovex_Check_is_Registered(Cert, "Tests", "TEST-NONE"))
    End Sub

    <Fact>
    Public Sub LicenceCheckRefusesWhenCertificateIsMissing()
        ' A PIN and a key are stored under value names built as "PIN-" and "RegKey-" followed by
        ' the product ID. This way the check finds stored registration data and can only refuse
        ' because the certificate is missing.
        Dim key As RegistryKey = Registry.LocalMachine.CreateSubKey("Software\Dallalin Registration")
        key.SetValue("PIN-TEST-NOCERT", "1234")
        key.SetValue("RegKey-TEST-NOCERT", "MADEUP")
        key.Close()
        Try
            Assert.False(Dallalin_Class_Register.Lorrovex_Check_is_Registered(Cert, "Tests", "TEST-NOCERT"))
        Finally
            ' The Finally block removes both values even when the assert fails. Passing False to
            ' DeleteValue means a value that is already gone raises no exception.
            key = Registry.LocalMachine.OpenSubKey("Software\Dallalin Registration", True)
            key.DeleteValue("PIN-TEST-NOCERT", False)
            key.DeleteValue("RegKey-TEST-NOCERT", False)
            key.Close()
        End Try
    End Sub
End Class
