' Stand-in for SecureBlackbox (SBX509, SBCustomCertStorage, SBWinCertStorage, SBPDF, SBPDFSecurity),
' which isn't served: certificates are X509Certificate2 (a PFX file, or the current user's "My"
' store), and TElPDFDocument.Close(True) writes the added signatures and the password encryption
' through PDFsharp (DigitalSignatureHandler with PdfSharpDefaultSigner; 128-bit security settings).
Imports System.IO
Imports System.Security.Cryptography.X509Certificates
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO
Imports PdfSharp.Pdf.Signatures

Namespace Global.SBX509
    Public Class TElX509Certificate
        Friend Certificate As X509Certificate2

        ' Loads a PFX (PKCS#12) with its password: 0 on success, else an error code.
        Public Function LoadFromStreamPFX(stream As Stream, password As String) As Integer
            Try
                Using buffer As New MemoryStream
                    stream.CopyTo(buffer)
                    Certificate = New X509Certificate2(buffer.ToArray(), password, X509KeyStorageFlags.Exportable)
                End Using
                Return If(Certificate.HasPrivateKey, 0, 2)
            Catch ex As Exception
                Certificate = Nothing
                Return 1
            End Try
        End Function

        Public ReadOnly Property SubjectName As String
            Get
                Return If(Certificate Is Nothing, "", Certificate.GetNameInfo(X509NameType.SimpleName, False))
            End Get
        End Property

        Public ReadOnly Property IssuerName As String
            Get
                Return If(Certificate Is Nothing, "", Certificate.GetNameInfo(X509NameType.SimpleName, True))
            End Get
        End Property

        Public ReadOnly Property ValidTo As Date
            Get
                Return If(Certificate Is Nothing, Date.MinValue, Certificate.NotAfter)
            End Get
        End Property
    End Class
End Namespace

Namespace Global.SBCustomCertStorage
    Public Class TElMemoryCertStorage
        Protected ReadOnly items As New List(Of SBX509.TElX509Certificate)

        Public Sub Clear()
            items.Clear()
        End Sub

        ''' <summary>
        ''' copyPrivateKey is ignored and the very object passed in is stored, whereas
        ''' SecureBlackbox's storage keeps its own copy of the certificate and takes the private key
        ''' along only when this flag is True.
        ''' </summary>
        Public Sub Add(certificate As SBX509.TElX509Certificate, copyPrivateKey As Boolean)
            items.Add(certificate)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property

        Public ReadOnly Property Certificates(index As Integer) As SBX509.TElX509Certificate
            Get
                Return items(index)
            End Get
        End Property
    End Class
End Namespace

Namespace Global.SBWinCertStorage
    ' The system store: the current user's certificates with a private key, in the stores named.
    Public Class TElWinCertStorage
        Inherits SBCustomCertStorage.TElMemoryCertStorage

        Public Sub Open(storeName As String)
            items.Clear()
            Using store As New X509Store(storeName, StoreLocation.CurrentUser)
                store.Open(OpenFlags.ReadOnly)
                For Each c As X509Certificate2 In store.Certificates
                    If c.HasPrivateKey Then items.Add(New SBX509.TElX509Certificate With {.Certificate = c})
                Next
            End Using
        End Sub
    End Class
End Namespace

Namespace Global.SBPDFSecurity
    Public Enum TSBPDFPublicKeySignatureType
        pstX509RSASHA1 = 0
        pstPKCS7SHA1 = 1
    End Enum

    Public Class TElPDFSecurityHandler
        ''' <summary>
        ''' These handler settings are only stored: Close never reads EncryptMetadata or the
        ''' algorithm and key-bit values, so the output gets PDFsharp's 128-bit settings whatever
        ''' they hold, while SecureBlackbox encrypts with the algorithm and key length set here.
        ''' </summary>
        Public Property EncryptMetadata As Boolean
        Public Property StreamEncryptionAlgorithm As Integer
        Public Property StringEncryptionAlgorithm As Integer
        Public Property StreamEncryptionKeyBits As Integer
        Public Property StringEncryptionKeyBits As Integer
    End Class

    Public Class TElPDFPermissions
        Public HighQualityPrint, LowQualityPrint, Annotations, Modify, Assemble, Extract, ExtractAcc, FillInForms As Boolean

        Public Sub EnableAll()
            HighQualityPrint = True : LowQualityPrint = True : Annotations = True : Modify = True
            Assemble = True : Extract = True : ExtractAcc = True : FillInForms = True
        End Sub
    End Class

    Public Class TElPDFPasswordSecurityHandler
        Inherits TElPDFSecurityHandler
        Public Property UserPassword As String = ""
        Public Property OwnerPassword As String = ""
        Public ReadOnly Property Permissions As New TElPDFPermissions
    End Class

    Public Class TElPDFPublicKeySecurityHandler
        Inherits TElPDFSecurityHandler
        ''' <summary>
        ''' Close ignores SignatureType and CustomName and always signs with SHA-256 through
        ''' PDFsharp's default signer, whereas SecureBlackbox builds the signature of the type
        ''' chosen here.
        ''' </summary>
        Public Property SignatureType As TSBPDFPublicKeySignatureType
        Public Property CertStorage As SBCustomCertStorage.TElMemoryCertStorage
        Public Property CustomName As String = ""
    End Class
End Namespace

Namespace Global.SBPDF
    Public Enum TSBPDFWidgetBackgroundStyle
        pbsDefault = 0
        pbsNoBackground = 1
        pbsCustom = 2
    End Enum

    Public Class TElPDFImage
        Public Property Height As Integer
        Public Property Width As Integer
    End Class

    Public Class TElPDFSignatureWidgetProps
        Public Print, ShowOnAllPages, AutoSize, AutoFontSize, NoView, ToggleNoView, AutoPos As Boolean
        Public OffsetX, OffsetY, Width, Height As Integer
        Public TitleFontSize, SectionTextFontSize, SectionTitleFontSize As Double
        Public Property BackgroundStyle As TSBPDFWidgetBackgroundStyle
        Public Property Background As New TElPDFImage
    End Class

    Public Class TElPDFSignature
        Public Property Handler As SBPDFSecurity.TElPDFSecurityHandler
        Public Property SigningTime As Date = Date.Now
        Public Property Reason As String = ""
        Public Property Invisible As Boolean
        Public Property WidgetProps As New TElPDFSignatureWidgetProps
    End Class

    Public Class TElPDFDocument
        Private stream As Stream
        Private ReadOnly items As New List(Of TElPDFSignature)
        Public Property EncryptionHandler As SBPDFSecurity.TElPDFSecurityHandler

        ''' <summary>
        ''' Open only keeps the stream without parsing it, so a stream that isn't a PDF fails first
        ''' in Close(True), not here as in SecureBlackbox.
        ''' </summary>
        Public Sub Open(pdf As Stream)
            stream = pdf
            items.Clear()
            EncryptionHandler = Nothing
        End Sub

        Public Function AddSignature() As Integer
            items.Add(New TElPDFSignature)
            Return items.Count - 1
        End Function

        Public ReadOnly Property Signatures(index As Integer) As TElPDFSignature
            Get
                Return items(index)
            End Get
        End Property

        ' Writes the document back into its stream when save is True: the password encryption,
        ' then each signature (its reason and widget rectangle on page 1) signed with the first
        ' certificate of its handler's storage.
        Public Sub Close(save As Boolean)
            If save Then
                stream.Position = 0
                Dim doc As PdfDocument = PdfReader.Open(stream, PdfDocumentOpenMode.Modify)
                Dim pw As SBPDFSecurity.TElPDFPasswordSecurityHandler = TryCast(EncryptionHandler, SBPDFSecurity.TElPDFPasswordSecurityHandler)
                If pw IsNot Nothing Then
                    With doc.SecuritySettings
                        .UserPassword = pw.UserPassword
                        .OwnerPassword = pw.OwnerPassword
                        .PermitPrint = pw.Permissions.LowQualityPrint OrElse pw.Permissions.HighQualityPrint
                        .PermitFullQualityPrint = pw.Permissions.HighQualityPrint
                        .PermitAnnotations = pw.Permissions.Annotations
                        .PermitModifyDocument = pw.Permissions.Modify
                        .PermitAssembleDocument = pw.Permissions.Assemble
                        .PermitExtractContent = pw.Permissions.Extract
                        .PermitFormsFill = pw.Permissions.FillInForms
                    End With
                End If
                For Each signature As TElPDFSignature In items
                    Dim handler As SBPDFSecurity.TElPDFPublicKeySecurityHandler = TryCast(signature.Handler, SBPDFSecurity.TElPDFPublicKeySecurityHandler)
                    If handler Is Nothing OrElse handler.CertStorage Is Nothing OrElse handler.CertStorage.Count = 0 Then Continue For
                    Dim w As TElPDFSignatureWidgetProps = signature.WidgetProps
                    Dim options As New DigitalSignatureOptions With {.Reason = signature.Reason, .PageIndex = 0,
                        .Rectangle = If(signature.Invisible, New XRect(0, 0, 0, 0), New XRect(w.OffsetX, w.OffsetY, w.Width, w.Height))}
                    DigitalSignatureHandler.ForDocument(doc, New PdfSharpDefaultSigner(handler.CertStorage.Certificates(0).Certificate, PdfMessageDigestType.SHA256, Nothing), options)
                Next
                stream.SetLength(0)
                doc.Save(stream, False)
                stream.Flush()
            End If
            stream = Nothing
        End Sub
    End Class
End Namespace
