' Stand-in for Crystal Reports (CrystalDecisions.CrystalReports.Engine, CrystalDecisions.Shared):
' a plain report document that loads a template and keeps its connections and data.
Namespace CrystalDecisions.Shared
    Public Interface IConnectionInfo
        Property ServerName As String
        Property DatabaseName As String
        Sub SetConnection(server As String, database As String, user As String, password As String)
    End Interface
End Namespace

Namespace CrystalDecisions.CrystalReports.Engine
    Public Class ReportDocument
        Implements IDisposable

        Public Property Name As String = ""
        Public Property FilePath As String = ""

        Public Sub Load(fileName As String)
            FilePath = fileName
            Name = System.IO.Path.GetFileName(fileName)
        End Sub

        Public Sub Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class
End Namespace
