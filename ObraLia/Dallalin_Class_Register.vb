Imports Microsoft.Win32
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography

Public Class Dallalin_Class_Register
    ''' <summary>
    ''' Caches the Base64 form of the raw "cpu^bios^board" text after the first lookup, so the slow
    ''' WMI queries run once per process; an empty string means nothing has been gathered yet.
    ''' </summary>
    Private Shared fingerPrint As String = String.Empty

    ''' <summary>
    ''' Returns a 28-letter machine ID: the cached Base64 fingerprint run through GetHashofCompID,
    ''' which is recomputed on every call even when the fingerprint is cached.
    ''' </summary>
    Public Shared Function Lorrovex_GetComputerID() As String
        If String.IsNullOrEmpty(fingerPrint) Then
            Dim CPU_ID, BIOS_ID, BaseBoardID As String
            Dim CompID As String

            ' The three parts are joined with "^" so the decoded fingerprint can be split back
            ' into CPU, BIOS and board text.
            CPU_ID = cpuId()
            BIOS_ID = biosId()
            BaseBoardID = baseId()

            fingerPrint = CPU_ID & "^" & BIOS_ID & "^" & BaseBoardID

            Dim bytes(Len(fingerPrint)) As Byte
            ' ASCII encoding turns any non-ASCII character in the WMI text into "?", so such
            ' hardware strings lose detail before hashing.
            bytes = System.Text.Encoding.ASCII.GetBytes(fingerPrint)
            CompID = Convert.ToBase64String(bytes)
            fingerPrint = CompID
        End If
        Return GetHashofCompID(fingerPrint)
    End Function

    ''' <summary>
    ''' Decodes a Base64 string back into its ASCII text, such as the cached fingerprint
    ''' "cpu^bios^board"; FromBase64String throws a FormatException if the input is not valid
    ''' Base64.
    ''' </summary>
    Public Shared Function Lorrovex_InfofromComputerID(ByVal ComputerID As String) As String
        Dim base64EncodedBytes As Byte() = System.Convert.FromBase64String(ComputerID)
        Return System.Text.Encoding.ASCII.GetString(base64EncodedBytes)
    End Function

    '32 digit Hex code
    Private Shared Function GetHash(ByVal s As String) As String
        ' MD5 yields 16 bytes, which GetHexString turns into 32 digit characters plus separators.
        Dim sec As System.Security.Cryptography.MD5 = New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim enc As New System.Text.ASCIIEncoding
        Dim bt() As Byte = enc.GetBytes(s)
        Return GetHexString(sec.ComputeHash(bt))
    End Function
    ''' <summary>
    ''' Writes each byte as two characters, high nibble first, and puts a dash after every second
    ''' byte except the last, so 16 bytes give 32 characters and 7 dashes.
    ''' </summary>
    Private Shared Function GetHexString(ByVal bt As Byte()) As String
        Dim s As String = String.Empty
        Dim i As Integer
        For i = 0 To bt.Length - 1
            Dim b As Byte = bt(i)
            Dim n, n1, n2 As Integer
            n = CInt(b)
            ' n1 is the low nibble and n2 the high nibble; for byte 171 (0xAB), n2 = 10 and n1 =
            ' 11.
            n1 = n And 15
            n2 = (n >> 4) And 15
            If n2 > 9 Then
                ' Nibbles 10 to 15 become the digits "1" to "6" (10 - 10 + 1 = 1), so byte 0xAB is
                ' written "12" and the output holds only digits and dashes.
                s += CChar((n2 - 10 + Int32.Parse("1")).ToString)
            Else
                s += n2.ToString
            End If
            If n1 > 9 Then
                s += CChar((n1 - 10 + Int32.Parse("1")).ToString)
            Else
                s += n1.ToString
            End If

            ' For i = 1, 3, ... 13 the dash is added; at i = 15 the test on the last byte
            ' suppresses it.
            If (i + 1 <> bt.Length AndAlso (i + 1) Mod 2 = 0) Then s += "-"

        Next
        Return s
    End Function

    'Return a hardware identifier
    Private Shared Function identifier(ByVal wmiClass As String, ByVal wmiProperty As String, ByVal wmiMustBeTrue As String) As String
        ' Starts empty, and an empty string is the "not found" result callers test for.
        Dim result As String = ""
        Dim mc As System.Management.ManagementClass = New System.Management.ManagementClass(wmiClass)
        Dim moc As System.Management.ManagementObjectCollection = mc.GetInstances()
        ' Only instances whose flag property reads as the text "True" are considered; every
        ' instance is still enumerated after a value has been found.
        For Each mo As System.Management.ManagementObject In moc
            If mo(wmiMustBeTrue).ToString() = "True" Then
                'Only get the first one
                If result = "" Then
                    Try
                        ' A null property makes ToString throw; the empty Catch swallows it and
                        ' leaves result empty, so the next qualifying instance gets a chance.
                        result = mo(wmiProperty).ToString()
                    Catch
                    End Try
                End If
            End If
        Next
        Return result
    End Function
    ''' <summary>
    ''' Same as the overload above but without the flag filter: returns the first instance whose
    ''' property converts to a non-empty string, or "" if none does.
    ''' </summary>
    Private Shared Function identifier(ByVal wmiClass As String, ByVal wmiProperty As String) As String
        Dim result As String = ""
        Dim mc As System.Management.ManagementClass = New System.Management.ManagementClass(wmiClass)
        Dim moc As System.Management.ManagementObjectCollection = mc.GetInstances()
        For Each mo As System.Management.ManagementObject In moc
            'Only get the first one
            If result = "" Then
                Try
                    result = mo(wmiProperty).ToString()
                Catch
                End Try
            End If
        Next
        Return result
    End Function
    'Return a hardware identifier
    Public Shared Function cpuId() As String
        'Uses first CPU identifier available in order of preference
        'Don't get all identifiers, as very time consuming
        Dim retVal As String = identifier("Win32_Processor", "UniqueId")
        ' Each fallback is tried only when the previous property came back empty.
        If retVal = "" Then 'If no UniqueID, use ProcessorID
            retVal = identifier("Win32_Processor", "ProcessorId")
            If retVal = "" Then 'If no ProcessorId, use Name
                retVal = identifier("Win32_Processor", "Name")
                If retVal = "" Then 'If no Name, use Manufacturer
                    retVal = identifier("Win32_Processor", "Manufacturer")
                End If
                'Add clock speed for extra security
                retVal += identifier("Win32_Processor", "MaxClockSpeed")
            End If
        End If
        ' Removes runs of two spaces left to right: four spaces vanish entirely, while three
        ' spaces leave one, so padded WMI names become compact.
        Return Replace(retVal, "  ", "")
    End Function

    ''' <summary>
    ''' Concatenates six BIOS properties with no separators; missing ones add nothing, so the ID
    ''' depends on their order as well as their values.
    ''' </summary>
    Public Shared Function biosId() As String
        Return Replace(identifier("Win32_BIOS", "Manufacturer") _
        & identifier("Win32_BIOS", "SMBIOSBIOSVersion") _
        & identifier("Win32_BIOS", "IdentificationCode") _
        & identifier("Win32_BIOS", "SerialNumber") _
        & identifier("Win32_BIOS", "ReleaseDate") _
        & identifier("Win32_BIOS", "Version"), "  ", "")
    End Function

    ''' <summary>
    ''' Joins board model, manufacturer, name and serial in that order, with the same double-space
    ''' removal as the other hardware IDs.
    ''' </summary>
    Public Shared Function baseId() As String
        Return Replace(identifier("Win32_BaseBoard", "Model") _
        & identifier("Win32_BaseBoard", "Manufacturer") _
        & identifier("Win32_BaseBoard", "Name") _
        & identifier("Win32_BaseBoard", "SerialNumber"), "  ", "")
    End Function

    ''' <summary>
    ''' Returns True only when a stored RegKey for a listed product equals the hash built from this
    ''' machine ID, its stored PIN, the product ID and the certificate serial number; otherwise the
    ''' function's default False is returned.
    ''' </summary>
    Public Shared Function Lorrovex_Check_is_Registered(CertPath As String, AppNameInWinRegistry As String, ProductID As String, Optional ByVal DoNotCheckIfOtherProductIDsExists() As String = Nothing) As Boolean
        Dim Result As Boolean = False
        Dim i As Integer
        Dim ComputerID As String = Lorrovex_GetComputerID()

        ' The machine ID is written to the registry before any check, even when ProductID is
        ' empty.
        Lorrovex_Win_Registry_CreateValues("Dallalin Registration", "CID", ComputerID)

        ' Exit Function here returns the default value of the Boolean result, False.
        If ProductID = "" Then
            Exit Function
        Else
            Dim ProductID_arr() As String
            If DoNotCheckIfOtherProductIDsExists Is Nothing Then
                ReDim ProductID_arr(0)
                ProductID_arr(0) = ProductID
            Else
                ' The array is one longer than the extra list so ProductID sits at index 0; for
                ' ProductID "P1" and extras {"P2","P3"} it becomes {"P1","P2","P3"}.
                ReDim ProductID_arr(DoNotCheckIfOtherProductIDsExists.Length)
                ProductID_arr(0) = ProductID
                For i = 1 To ProductID_arr.Length - 1
                    ProductID_arr(i) = DoNotCheckIfOtherProductIDsExists(i - 1)
                Next
            End If
            For i = 0 To ProductID_arr.Length - 1
                ' Empty IDs are skipped by jumping to the label just before Next.
                If ProductID_arr(i).ToString = "" Then GoTo CheckIfNextProuctIDexists

                ' Both values live under the registration subkey with the product ID as a suffix,
                ' the same names Lorrovex_DoRegistration writes.
                Dim Reg_PIN As String = Lorrovex_Win_Registry_ReadValues("Dallalin Registration", "PIN-" & ProductID_arr(i))
                Dim Reg_RegKey As String = Lorrovex_Win_Registry_ReadValues("Dallalin Registration", "RegKey-" & ProductID_arr(i))


                ' In Visual Basic an empty string also equals Nothing here, so a missing or empty
                ' key sends the loop on to the next product.
                If Reg_RegKey = Nothing Then
                    GoTo CheckIfNextProuctIDexists
                End If

                ' The message to protect.
                Dim original As String = ComputerID & "^" & Reg_PIN & "^" & ProductID_arr(i)

                ' Convert the message to a byte array.
                Dim bytes As Byte() = System.Text.Encoding.ASCII.GetBytes(original)


                ' If the certificate file is absent this product is passed over, and the loop may
                ' end with the default False.
                If System.IO.File.Exists(CertPath) Then
                    Dim certificate As System.Security.Cryptography.X509Certificates.X509Certificate2
                    Dim RSAalg As Security.Cryptography.RSACryptoServiceProvider
                    Dim RSADeformatter As Security.Cryptography.RSAPKCS1SignatureDeformatter

                    certificate = New X509Certificate2(CertPath)
                    Dim hashValue As Byte()

                    Dim SHA1 As Security.Cryptography.SHA1Managed
                    SHA1 = New Security.Cryptography.SHA1Managed()
                    hashValue = SHA1.ComputeHash(bytes)


                    ' From here on any run-time error jumps to the loop label and the next product
                    ' ID is tried.
                    On Error GoTo CheckIfNextProuctIDexists
                    RSAalg = New Security.Cryptography.RSACryptoServiceProvider()
                    RSAalg.FromXmlString(certificate.PublicKey.Key.ToXmlString(False))
                    RSADeformatter = New Security.Cryptography.RSAPKCS1SignatureDeformatter(RSAalg)
                    RSADeformatter.SetHashAlgorithm("SHA1")

                    ' The first product that gets this far decides the result; later product IDs
                    ' in the list are never examined.
                    If Reg_RegKey = GetHashofCompID(original & "^" & certificate.SerialNumber.ToString) Then
                        Return True
                    Else
                        Return False
                    End If
                End If
CheckIfNextProuctIDexists:
            Next
        End If

    End Function

    ''' <summary>
    ''' Older check that verifies the stored RegKey as an RSA PKCS#1 SHA-1 signature, made over
    ''' "computerID^PIN^productID", against the certificate's public key.
    ''' </summary>
    Private Shared Function Lorrovex_Check_is_Registered_Old(CertPath As String, AppNameInWinRegistry As String, ProductID As String, Optional ByVal DoNotCheckIfOtherProductIDsExists() As String = Nothing) As Boolean
        Dim Result As Boolean = False
        Dim i As Integer
        Dim ComputerID As String = Lorrovex_GetComputerID()

        Lorrovex_Win_Registry_CreateValues("Dallalin Registration", "CID", ComputerID)

        If ProductID = "" Then
            Exit Function
        Else
            Dim ProductID_arr() As String
            If DoNotCheckIfOtherProductIDsExists Is Nothing Then
                ReDim ProductID_arr(0)
                ProductID_arr(0) = ProductID
            Else
                ReDim ProductID_arr(DoNotCheckIfOtherProductIDsExists.Length)
                ProductID_arr(0) = ProductID
                For i = 1 To ProductID_arr.Length - 1
                    ProductID_arr(i) = DoNotCheckIfOtherProductIDsExists(i - 1)
                Next
            End If
            For i = 0 To ProductID_arr.Length - 1
                If ProductID_arr(i).ToString = "" Then GoTo CheckIfNextProuctIDexists

                Dim Reg_PIN As String = Lorrovex_Win_Registry_ReadValues("Dallalin Registration", "PIN-" & ProductID_arr(i))
                Dim Reg_RegKey As String = Lorrovex_Win_Registry_ReadValues("Dallalin Registration", "RegKey-" & ProductID_arr(i))


                If Reg_RegKey = Nothing Then
                    GoTo CheckIfNextProuctIDexists
                End If

                ' The message to protect.
                Dim original As String = ComputerID & "^" & Reg_PIN & "^" & ProductID_arr(i)

                ' Convert the message to a byte array.
                Dim bytes As Byte() = System.Text.Encoding.ASCII.GetBytes(original)


                ' Unlike the newer check, a missing certificate returns False at once instead of
                ' trying the next product.
                If System.IO.File.Exists(CertPath) Then
                    Dim certificate As System.Security.Cryptography.X509Certificates.X509Certificate2
                    Dim RSAalg As Security.Cryptography.RSACryptoServiceProvider
                    Dim RSADeformatter As Security.Cryptography.RSAPKCS1SignatureDeformatter

                    certificate = New X509Certificate2(CertPath)
                    Dim hashValue As Byte()

                    Dim SHA1 As Security.Cryptography.SHA1Managed
                    SHA1 = New Security.Cryptography.SHA1Managed()
                    hashValue = SHA1.ComputeHash(bytes)


                    On Error GoTo CheckIfNextProuctIDexists
                    RSAalg = New Security.Cryptography.RSACryptoServiceProvider()
                    RSAalg.FromXmlString(certificate.PublicKey.Key.ToXmlString(False))
                    RSADeformatter = New Security.Cryptography.RSAPKCS1SignatureDeformatter(RSAalg)
                    RSADeformatter.SetHashAlgorithm("SHA1")

                    ' The stored RegKey must be the Base64 text of the signature bytes; invalid
                    ' Base64 raises an error that the On Error above routes to the next product.
                    Dim bytes1() As Byte = Convert.FromBase64String(Reg_RegKey)
                    If RSADeformatter.VerifySignature(hashValue, bytes1) Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return Result
                End If
CheckIfNextProuctIDexists:
            Next
        End If

    End Function
    ''' <summary>
    ''' Validates a user-entered PIN and RegKey with the same hash rule as
    ''' Lorrovex_Check_is_Registered, then on success stores them under the product's value names
    ''' and restarts the application.
    ''' </summary>
    Public Shared Function Lorrovex_DoRegistration(PIN As String, RegKey As String, certPath As String, AppNameInWinRegistry As String, ProductID As String) As Boolean
        Dim Result As Boolean = False
        Dim ComputerID As String = Lorrovex_GetComputerID()
        ' The message to protect.
        Dim original As String = ComputerID & "^" & PIN & "^" & ProductID

        ' Convert the message to a byte array.
        Dim bytes As Byte() = System.Text.Encoding.ASCII.GetBytes(original)


        ' Without the certificate file no key can be checked, so the user is told and False is
        ' returned.
        If System.IO.File.Exists(certPath) Then
            Dim certificate As System.Security.Cryptography.X509Certificates.X509Certificate2
            Dim RSAalg As Security.Cryptography.RSACryptoServiceProvider
            Dim RSADeformatter As Security.Cryptography.RSAPKCS1SignatureDeformatter

            certificate = New X509Certificate2(certPath)
            Dim hashValue As Byte()

            Dim SHA1 As Security.Cryptography.SHA1Managed
            SHA1 = New Security.Cryptography.SHA1Managed()
            hashValue = SHA1.ComputeHash(bytes)


            ' Any later run-time error, such as an unreadable certificate key or bad Base64, jumps
            ' to errH, which shows the error text and returns False.
            On Error GoTo errH
            RSAalg = New Security.Cryptography.RSACryptoServiceProvider()
            RSAalg.FromXmlString(certificate.PublicKey.Key.ToXmlString(False))
            RSADeformatter = New Security.Cryptography.RSAPKCS1SignatureDeformatter(RSAalg)
            RSADeformatter.SetHashAlgorithm("SHA1")

            ' RegKey must decode as Base64 or control jumps to errH; a 28-letter key from
            ' GetHashofCompID decodes, because A to Z are Base64 characters and 28 is a multiple
            ' of 4.
            Dim bytes1() As Byte = Convert.FromBase64String(RegKey)
            ' The expected key is the hash of "computerID^PIN^productID^certificateSerial", which
            ' binds the key to this machine, PIN, product and certificate.
            If RegKey = GetHashofCompID(original & "^" & certificate.SerialNumber.ToString) Then
                Result = True
            Else
                Result = False
            End If
        Else
            MsgBox("Dallalin Registration Certificate File missing!" & vbCrLf & "Please re-run the setup files.", vbCritical, AppNameInWinRegistry)
            Return Result
        End If

        ' These writes give Lorrovex_Check_is_Registered the PIN and RegKey it reads on later
        ' runs.
        If Result Then
            Lorrovex_Win_Registry_CreateValues("Dallalin Registration", "CID", ComputerID)
            Lorrovex_Win_Registry_CreateValues("Dallalin Registration", "ProductName-" & ProductID, AppNameInWinRegistry)
            Lorrovex_Win_Registry_CreateValues("Dallalin Registration", "PIN-" & ProductID, PIN)
            Lorrovex_Win_Registry_CreateValues("Dallalin Registration", "RegKey-" & ProductID, RegKey)
            MsgBox("Registration Successful.The application will now restart.", vbInformation, AppNameInWinRegistry)
            ' Restart exits the current instance and starts a new one, so the Return that follows
            ' only hands True to the caller during shutdown.
            System.Windows.Forms.Application.Restart()
        Else
            Result = False
            MsgBox("Please check Registration Details.", vbCritical, AppNameInWinRegistry)
            Return Result
        End If

        Return Result
' Reached only through the On Error jump; normal paths return before this label.
errH:
        Result = False
        MsgBox("Error Registering Software: " & Err.Description, MsgBoxStyle.OkOnly, AppNameInWinRegistry)
        Return Result
    End Function

    ''' <summary>
    ''' Older registration path that accepts the RegKey only as a valid RSA signature and asks the
    ''' user to restart rather than restarting itself.
    ''' </summary>
    Private Shared Function Lorrovex_DoRegistration_Old(PIN As String, RegKey As String, certPath As String, AppNameInWinRegistry As String, ProductID As String) As Boolean
        Dim Result As Boolean = False
        Dim ComputerID As String = Lorrovex_GetComputerID()
        ' The message to protect.
        Dim original As String = ComputerID & "^" & PIN & "^" & ProductID

        ' Convert the message to a byte array.
        Dim bytes As Byte() = System.Text.Encoding.ASCII.GetBytes(original)


        If System.IO.File.Exists(certPath) Then
            Dim certificate As System.Security.Cryptography.X509Certificates.X509Certificate2
            Dim RSAalg As Security.Cryptography.RSACryptoServiceProvider
            Dim RSADeformatter As Security.Cryptography.RSAPKCS1SignatureDeformatter

            certificate = New X509Certificate2(certPath)
            Dim hashValue As Byte()

            Dim SHA1 As Security.Cryptography.SHA1Managed
            SHA1 = New Security.Cryptography.SHA1Managed()
            hashValue = SHA1.ComputeHash(bytes)


            On Error GoTo errH
            RSAalg = New Security.Cryptography.RSACryptoServiceProvider()
            RSAalg.FromXmlString(certificate.PublicKey.Key.ToXmlString(False))
            RSADeformatter = New Security.Cryptography.RSAPKCS1SignatureDeformatter(RSAalg)
            RSADeformatter.SetHashAlgorithm("SHA1")

            Dim bytes1() As Byte = Convert.FromBase64String(RegKey)
            ' VerifySignature compares the SHA-1 hash of the message with the signature decrypted
            ' by the certificate's public key.
            If RSADeformatter.VerifySignature(hashValue, bytes1) Then
                Result = True
            Else
                Result = False
            End If
        Else
            MsgBox("Dallalin Registration Certificate File missing!" & vbCrLf & "Please re-run the setup files.", vbCritical, AppNameInWinRegistry)
            Return Result
        End If

        If Result Then
            Lorrovex_Win_Registry_CreateValues("Dallalin Registration", "CID", ComputerID)
            Lorrovex_Win_Registry_CreateValues("Dallalin Registration", "ProductName-" & ProductID, AppNameInWinRegistry)
            Lorrovex_Win_Registry_CreateValues("Dallalin Registration", "PIN-" & ProductID, PIN)
            Lorrovex_Win_Registry_CreateValues("Dallalin Registration", "RegKey-" & ProductID, RegKey)
            MsgBox("Registration Successful. Please restart the application.", vbInformation, AppNameInWinRegistry)
        Else
            Result = False
            MsgBox("Please check Registration Details.", vbCritical, AppNameInWinRegistry)
            Return Result
        End If

        Return Result
errH:
        Result = False
        MsgBox("Error Registering Software: " & Err.Description, MsgBoxStyle.OkOnly, AppNameInWinRegistry)
        Return Result
    End Function

    ''' <summary>
    ''' Opens HKEY_LOCAL_MACHINE\SOFTWARE for writing, which normally needs administrator rights;
    ''' without them OpenSubKey throws instead of returning a key.
    ''' </summary>
    Private Shared Sub Lorrovex_Win_Registry_CreateSubKey(ByVal SubKeyName As String)
        Dim key As RegistryKey
        ' Uses Shared method to access key in Local Machine hive,  
        ' Setting True parameter allows write access
        key = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        ' CreateSubKey opens the key if it already exists, so repeated calls are harmless.
        key.CreateSubKey(SubKeyName)
        key.Close()
    End Sub

    ''' <summary>
    ''' Ensures the subkey exists first so the OpenSubKey below does not return Nothing, then writes
    ''' StringData as a string value.
    ''' </summary>
    Private Shared Sub Lorrovex_Win_Registry_CreateValues(ByVal SubKeyName As String, ByVal StringName As String, ByVal StringData As String)
        Lorrovex_Win_Registry_CreateSubKey(SubKeyName)
        Dim key As RegistryKey
        key = Registry.LocalMachine.OpenSubKey("Software\" & SubKeyName, True)
        key.SetValue(StringName, StringData)
        key.Close()
    End Sub

    Private Shared Function Lorrovex_Win_Registry_ReadValues(ByVal SubKeyName As String, ByVal StringName As String) As String
        Dim Result As String

        ' Creating the subkey first means a fresh machine reads Nothing for each value rather than
        ' failing on a missing key.
        Lorrovex_Win_Registry_CreateSubKey(SubKeyName)
        Dim key As RegistryKey
        key = Registry.LocalMachine.OpenSubKey("Software\" & SubKeyName, True)
        ' GetValue returns Nothing for an absent value name, and CStr keeps it as Nothing, which
        ' callers test for.
        Result = CStr(key.GetValue(StringName))
        key.Close()
        Return Result
    End Function
    Private Shared Sub Lorrovex_Win_Registry_DeleteSubKey(ByVal SubKeyName As String)
        Dim key As RegistryKey
        ' Uses Shared method to access key in Local Machine hive,  
        ' Setting True parameter allows write access
        key = Registry.LocalMachine.OpenSubKey("Software", True)
        ' Passing True makes DeleteSubKey throw if the subkey is missing, and it also fails if the
        ' subkey has child keys.
        key.DeleteSubKey(SubKeyName, True)
        key.Close()
    End Sub

    ''' <summary>
    ''' Hashes the ASCII bytes with SHA-1 (20 bytes), Base64-encodes them into 28 characters ending
    ''' in one "=", then maps every non-letter to a letter and upper-cases the result.
    ''' </summary>
    Private Shared Function GetHashofCompID(ByVal CompID As String) As String

        Dim result As String = ""
        ' Convert the message to a byte array.
        Dim bytes As Byte() = System.Text.Encoding.ASCII.GetBytes(CompID)

        'Create Signature
        Dim byteConverter As New System.Text.UnicodeEncoding
        Dim RSA_SecuredSignature As New System.Security.Cryptography.SHA1CryptoServiceProvider
        Dim hashValue_CompID As Byte() = RSA_SecuredSignature.ComputeHash(bytes)

        result = Convert.ToBase64String(hashValue_CompID)
        ' Digits 1 to 9 and 0 become A to J, and "+", "=", "/" become K, L, M, so the key holds
        ' only A to Z; several source characters share a letter, so the hash bytes can't be
        ' recovered from it.
        result = Replace(result, "1", "A")
        result = Replace(result, "2", "B")
        result = Replace(result, "3", "C")
        result = Replace(result, "4", "D")
        result = Replace(result, "5", "E")
        result = Replace(result, "6", "F")
        result = Replace(result, "7", "G")
        result = Replace(result, "8", "H")
        result = Replace(result, "9", "I")
        result = Replace(result, "0", "J")
        result = Replace(result, "+", "K")
        result = Replace(result, "=", "L")
        result = Replace(result, "/", "M")

        ' Upper-casing merges "a" with "A" and so on, so comparisons with entered keys are
        ' effectively case-blind only if users type uppercase.
        Return UCase(result)
    End Function
    ''' <summary>
    ''' Returns the running assembly's version from My.Application.Info as text.
    ''' </summary>
    Public Shared Function GetVersion() As String
        Return My.Application.Info.Version.ToString
    End Function

End Class
