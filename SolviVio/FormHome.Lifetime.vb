' Sets up the home form's lifetime: the constructor builds its designer controls, and Dispose
' releases the component list before the base cleanup.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports SecureBlackbox.Base
Imports SecureBlackbox.PDF
Imports SecureBlackbox.PKI
Imports SecureBlackbox
Imports System.Security.Cryptography.X509Certificates


Imports Dallalin_Controls
Imports SolviVio.CEMR
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Management
Imports System.Runtime.InteropServices
Imports System.Net.Mail

Imports CytaTra
Imports SecureBlackbox.Licensing


Partial Public Class FormHome




    ''' <summary>
    ''' Typed Object, but these paths start as empty strings rather than Nothing.
    ''' </summary>
    Private sScanImgPath As Object = ""
    Private sLogoPath As Object = ""
    Private sStampImgPath As Object = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components may be Nothing, so it is checked; it is released only when disposing is True.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
