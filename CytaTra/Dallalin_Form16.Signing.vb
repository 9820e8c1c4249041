' Produces a signed and optionally password-protected copy of a PDF. SignPDF copies the input to
' the output path and opens the copy in the shared Document through the shared stream F. It then
' calls AddSignature, which builds a visible signature widget and loads the shared CertStorage and
' PublicKeyHandler with the certificate from Cert(). Encryption is added through
' SetEncryptionHandler only when a password is given. Both steps must run before
' Document.Close(True) saves the file.
Imports System.Data.SqlClient
Imports System.IO
Imports System.IO.File
Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports PDFNetCNET

Imports SBPDF
Imports SBPDFSecurity
Imports SBCustomCertStorage
Imports SBX509

Imports System.Net.Mail
Imports System.Runtime.InteropServices.Marshal
Imports ClassLibrary1
Imports Outlook = Microsoft.Office.Interop.Outlook


Partial Public Class Dallalin_Form16

#Region "variables"
#End Region

#Region "Main functions"

    ''' <summary>
    ''' Errors are shown in a message box and not rethrown, so SignPDF still closes the document and
    ''' returns True after a failure here.
    ''' </summary>
    Public Sub AddSignature(ByVal Document As SBPDF.TElPDFDocument)
        Try


            Dim ind As Integer = Document.AddSignature()
            Dim Signature As TElPDFSignature = Document.Signatures(ind)
            Signature.Handler = PublicKeyHandler

            ' The signing time comes from this file only when it exists and its text parses as a
            ' date. Otherwise, whether the file is missing or unparsable, the current local time
            ' is used.
            If IO.File.Exists("C:\f16dt.txt") Then


                If IsDate(IO.File.ReadAllText("C:\f16dt.txt")) Then
                    Signature.SigningTime = CDate(IO.File.ReadAllText("C:\f16dt.txt"))

                Else
                    Signature.SigningTime = Date.Now
                End If
            Else
                Signature.SigningTime = Date.Now
            End If
            Signature.Reason = cbReason.Text
            Signature.Invisible = False
            Signature.WidgetProps.Print = True
            If chkShowSignOnAllPages.Checked Then
                Signature.WidgetProps.ShowOnAllPages = True
            Else
                Signature.WidgetProps.ShowOnAllPages = False
            End If

            Signature.WidgetProps.AutoSize = False
            Signature.WidgetProps.AutoFontSize = False
            Signature.WidgetProps.NoView = False
            Signature.WidgetProps.ToggleNoView = True
            Signature.WidgetProps.AutoPos = False

            ' AutoPos and AutoSize are off, so the widget sits at exactly 338,159 and is 200 wide
            ' by 45 high on the page.
            Signature.WidgetProps.OffsetX = 338
            Signature.WidgetProps.OffsetY = 159
            Signature.WidgetProps.Width = 200
            Signature.WidgetProps.Height = 45
            Signature.WidgetProps.TitleFontSize = 8
            Signature.WidgetProps.SectionTextFontSize = 5
            Signature.WidgetProps.SectionTitleFontSize = 5


            Signature.WidgetProps.BackgroundStyle = TSBPDFWidgetBackgroundStyle.pbsCustom
            Signature.WidgetProps.Background.Height = 32
            Signature.WidgetProps.Background.Width = 140


            ' CertStorage is a shared field, so clearing it first means repeated signings hold
            ' only the certificate from the current Cert() call.
            CertStorage.Clear()
            PublicKeyHandler.SignatureType = TSBPDFPublicKeySignatureType.pstPKCS7SHA1

            CertStorage.Add(Cert(), True)
            PublicKeyHandler.CertStorage = CertStorage
            PublicKeyHandler.CustomName = "Adobe.PPKMS"

        Catch ex As Exception
            MsgBox("Error while adding signature. Desc:" & ex.Message)
        End Try
    End Sub

    Public Sub SetEncryptionHandler(ByVal Document1 As SBPDF.TElPDFDocument, ByVal password As String)
        Try

            'create the new encryption handler
            Dim pwhandler As New TElPDFPasswordSecurityHandler
            Dim h As TElPDFSecurityHandler = pwhandler
            ' The handler is attached before it is configured. Because h and pwhandler are the
            ' same object, the settings made below still take effect.
            Document1.EncryptionHandler = h

            h.EncryptMetadata = True

            Dim alg As Integer = 28673

            Dim KeySize As Integer = 128

            'algorithms for the stream and string encryption
            h.StreamEncryptionAlgorithm = alg
            ' Streams and strings use the same algorithm, and 128 gives them the same key size.
            h.StringEncryptionAlgorithm = alg
            'Key sizes
            h.StreamEncryptionKeyBits = KeySize
            h.StringEncryptionKeyBits = KeySize

            'Passwords
            pwhandler.UserPassword = Trim(password)


            pwhandler.OwnerPassword = "<owner-password>"


            'Permissions
            pwhandler.Permissions.EnableAll()
            'disable some permissions
            If chkEnablePrint.Checked = False Then
                pwhandler.Permissions.HighQualityPrint = False
                pwhandler.Permissions.LowQualityPrint = False
            End If
            pwhandler.Permissions.Annotations = False
            pwhandler.Permissions.Modify = False
            pwhandler.Permissions.Assemble = False
            pwhandler.Permissions.Extract = True
            pwhandler.Permissions.ExtractAcc = True
            pwhandler.Permissions.FillInForms = False

        Catch ex As Exception
        End Try


    End Sub
    ''' <summary>
    ''' The signing certificate: the one chosen in DGCertList (system store), or the PFX file in tbCert
    ''' opened with tbCertPassword. Nothing when it can't be loaded.
    ''' </summary>
    Public Function Cert() As SBX509.TElX509Certificate
        ' Any exception, such as a missing or locked PFX file, gives Nothing instead of an error.
        Try
            If rbUseSystemCert.Checked Then
                If DGCertList.CurrentRow Is Nothing Then Return Nothing
                ' The grid row index is used directly as the index into SystemStore.Certificates,
                ' so the grid rows must be listed in the same order as the store.
                aCert = SystemStore.Certificates(DGCertList.CurrentRow.Index)
            Else
                F = New FileStream(tbCert.Text, FileMode.Open, FileAccess.Read)
                Try
                    ' A non-zero result from LoadFromStreamPFX means the load failed. The Finally
                    ' block still closes the stream on that early Return.
                    If aCert.LoadFromStreamPFX(F, tbCertPassword.Text) <> 0 Then Return Nothing
                Finally
                    F.Close()
                End Try
            End If
            Return aCert
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Writes sOutFile from sInFile, signed with Cert() and, when sPassword isn't empty, protected by it.
    ''' </summary>
    Public Function SignPDF(ByVal sInFile As String, ByVal sOutFile As String, ByVal sPassword As String) As Boolean
        Try
            ' The copy overwrites any existing output, and signing works on the copy, so sInFile
            ' itself is never opened for writing.
            IO.File.Copy(sInFile, sOutFile, True)
            F = New FileStream(sOutFile, FileMode.Open, FileAccess.ReadWrite)
            Try
                Document.Open(F)
                AddSignature(Document)
                If sPassword <> "" Then SetEncryptionHandler(Document, sPassword)
                ' Close(True) writes the signature and, when a password was set, the encryption
                ' into the file, so both must be set up before this call.
                Document.Close(True)
            Finally
                ' The stream is released even when opening or saving throws, so the output file is
                ' not left locked.
                F.Close()
            End Try
            Return True
        Catch ex As Exception
            MsgBox("Error while signing '" & sInFile & "'. Error: " & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
#End Region


End Class
