<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.HomeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FromTextFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FromFVUToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FromExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerifyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateForm16ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DistributeForm16ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProtectDeductorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemovePasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckLinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveRegistrationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutForm16ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelTitle = New System.Windows.Forms.Panel()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.LabelOrgName = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.BackgroundWorkermitrlink = New System.ComponentModel.BackgroundWorker()
        Me.TimerMITRLink = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.PanelTitle.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HomeToolStripMenuItem, Me.ImportToolStripMenuItem, Me.VerifyToolStripMenuItem, Me.CreateForm16ToolStripMenuItem, Me.DistributeForm16ToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.TabIndex = 0
        Me.HomeToolStripMenuItem.Name = "HomeToolStripMenuItem"
        Me.HomeToolStripMenuItem.Text = "&Home"
        Me.ImportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FromTextFileToolStripMenuItem, Me.FromFVUToolStripMenuItem, Me.FromExcelToolStripMenuItem})
        Me.ImportToolStripMenuItem.Name = "ImportToolStripMenuItem"
        Me.ImportToolStripMenuItem.Text = "&Import"
        Me.FromTextFileToolStripMenuItem.Name = "FromTextFileToolStripMenuItem"
        Me.FromTextFileToolStripMenuItem.Text = "From &text file"
        Me.FromFVUToolStripMenuItem.Name = "FromFVUToolStripMenuItem"
        Me.FromFVUToolStripMenuItem.Text = "From NSDL &FVU"
        Me.FromExcelToolStripMenuItem.Name = "FromExcelToolStripMenuItem"
        Me.FromExcelToolStripMenuItem.Text = "From MS &Excel"
        Me.VerifyToolStripMenuItem.Name = "VerifyToolStripMenuItem"
        Me.VerifyToolStripMenuItem.Text = "&Verify"
        Me.CreateForm16ToolStripMenuItem.Name = "CreateForm16ToolStripMenuItem"
        Me.CreateForm16ToolStripMenuItem.Text = "&Create Form16"
        Me.DistributeForm16ToolStripMenuItem.Name = "DistributeForm16ToolStripMenuItem"
        Me.DistributeForm16ToolStripMenuItem.Text = "&Distribute Form16"
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProtectDeductorToolStripMenuItem, Me.RemovePasswordToolStripMenuItem, Me.CheckLinkToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        Me.ProtectDeductorToolStripMenuItem.Name = "ProtectDeductorToolStripMenuItem"
        Me.ProtectDeductorToolStripMenuItem.Text = "Set Password"
        Me.RemovePasswordToolStripMenuItem.Name = "RemovePasswordToolStripMenuItem"
        Me.RemovePasswordToolStripMenuItem.Text = "Remove Password"
        Me.RemovePasswordToolStripMenuItem.Visible = False
        Me.CheckLinkToolStripMenuItem.Name = "CheckLinkToolStripMenuItem"
        Me.CheckLinkToolStripMenuItem.Text = "Check Link (Decryptor)"
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RegisterToolStripMenuItem, Me.RemoveRegistrationToolStripMenuItem, Me.AboutForm16ToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Text = "Hel&p"
        Me.RegisterToolStripMenuItem.Name = "RegisterToolStripMenuItem"
        Me.RegisterToolStripMenuItem.Text = "&Register"
        Me.RemoveRegistrationToolStripMenuItem.Name = "RemoveRegistrationToolStripMenuItem"
        Me.RemoveRegistrationToolStripMenuItem.Text = "Remove Registration"
        Me.RemoveRegistrationToolStripMenuItem.Visible = False
        Me.AboutForm16ToolStripMenuItem.Name = "AboutForm16ToolStripMenuItem"
        Me.AboutForm16ToolStripMenuItem.Text = "About Form16"
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'PanelTitle
        '
        Me.PanelTitle.Controls.Add(Me.LabelTitle)
        Me.PanelTitle.Controls.Add(Me.LabelOrgName)
        Me.PanelTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTitle.Name = "PanelTitle"
        Me.PanelTitle.Size = New System.Drawing.Size(1000, 40)
        Me.LabelOrgName.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelOrgName.AutoSize = True
        Me.LabelOrgName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelOrgName.Name = "LabelOrgName"
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Name = "LabelTitle"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripProgressBar1})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Text = "Ready"
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Visible = False
        '
        'BackgroundWorkermitrlink
        '
        Me.BackgroundWorkermitrlink.WorkerSupportsCancellation = True
        '
        'TimerMITRLink
        '
        Me.TimerMITRLink.Enabled = True
        Me.TimerMITRLink.Interval = 60000
        '
        'MDIMain
        '
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.PanelTitle)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MDIMain"
        Me.Text = "Form16"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.PanelTitle.ResumeLayout(False)
        Me.PanelTitle.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents HomeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FromTextFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FromFVUToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FromExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerifyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateForm16ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DistributeForm16ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProtectDeductorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemovePasswordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckLinkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegisterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveRegistrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutForm16ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelTitle As System.Windows.Forms.Panel
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents LabelOrgName As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents BackgroundWorkermitrlink As System.ComponentModel.BackgroundWorker
    Friend WithEvents TimerMITRLink As System.Windows.Forms.Timer
End Class
