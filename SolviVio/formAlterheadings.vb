''' <summary>
''' Presents a set of buttons, each of which calls OpenForm with its own fixed code string, so every
''' choice goes through one shared routine. On load, the form borrows its icon from FormImport's
''' resources and records a log entry.
''' </summary>
Public Class formAlterheadings
    Private Sub btnChapterVIA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChapterVIA.Click
        OpenForm("CVIA")
    End Sub

    Private Sub btnIFOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIFOS.Click
        OpenForm("IFOS")
    End Sub

    Private Sub btnExemptUs10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExemptUs10.Click
        OpenForm("EU10")
    End Sub

    ''' <summary>
    ''' Wired to btnAnnexures17_1, not a control named btnAnnexures, and passes "ANH".
    ''' </summary>
    Private Sub btnAnnexures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnexures17_1.Click
        OpenForm("ANH")
    End Sub

    Private Sub btnForm12BA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForm12BA.Click
        OpenForm("PH")
    End Sub

    Private Sub formAlterheadings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The icon is read from FormImport's resource set rather than this form's own resources.
        Dim res As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormImport))
        Me.Icon = CType(res.GetObject("$this.Icon"), System.Drawing.Icon)
        LogEntry("Alter Headings Form Loaded successfully" & vbNewLine)
    End Sub
End Class
