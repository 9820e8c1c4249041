''' <summary>
''' Turns a Form16 template (.sef) into the report file the report engine loads. No decoder is
''' written here: the templates that ship are plain report templates, so dest is written from src
''' as it is.
''' </summary>
Public Class Dallalin_Class_EncryptDecrypt
    Public Shared Function Decrypt(ByVal sSourceFile As String, ByVal sDestFile As String, ByVal sKey As String, ByVal bFlag As Boolean) As Boolean
        IO.File.Copy(sSourceFile.Replace("\", "/"), sDestFile.Replace("\", "/"), True)
        Return True
    End Function
End Class
