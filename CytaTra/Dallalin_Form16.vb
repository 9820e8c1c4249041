' Declares the state behind a partial UserControl: child controls for picking folders and
' certificates, setting PDF passwords and text blocks, and showing progress, plus per-instance
' PDF, certificate and security-handler objects from the SB libraries. Field initializers create
' those library objects before the constructor runs InitializeComponent, so they exist before any
' control does. After that, every method of the instance reads and writes the same fields, whether
' it runs on the UI thread, a Thread field or the BackgroundWorker. Dispose releases only the
' components container, then defers to the base control.
Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Threading
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Dallalin_Form16

    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control is declared WithEvents, so any handler with a Handles clause for it is
    ''' attached when a control is assigned to the field. Assigning a different control later moves
    ''' those handlers to the new one and detaches them from the old one.
    ''' </summary>
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents dgvProcess As System.Windows.Forms.DataGridView
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Like every control field here, it is Nothing until InitializeComponent assigns it, so code
    ''' that runs before the constructor finishes must not read it.
    ''' </summary>
    Friend WithEvents chkShowSignOnAllPages As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtAuthEmpCode As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxNotCreateForm16 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxPFX As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lCertPassword As System.Windows.Forms.Label
    Friend WithEvents tbCert As System.Windows.Forms.TextBox
    Friend WithEvents tbCertPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseCert As System.Windows.Forms.Button
    Friend WithEvents DGCertList As System.Windows.Forms.DataGridView
    Friend WithEvents IssuedTo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IssuedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Expiration As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rbUseSystemCert As System.Windows.Forms.RadioButton
    Friend WithEvents rbUseCertFile As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtCoveringText As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents gbSigned As System.Windows.Forms.GroupBox
    Friend WithEvents tbDestFolder As System.Windows.Forms.TextBox
    Friend WithEvents btnDestination As System.Windows.Forms.Button
    Friend WithEvents gbUnsigned As System.Windows.Forms.GroupBox
    Friend WithEvents chkDeleteUnsigned As System.Windows.Forms.CheckBox
    Friend WithEvents tbSourceFolder As System.Windows.Forms.TextBox
    Friend WithEvents btnSource As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents txtForm12BANote As System.Windows.Forms.TextBox
    Friend WithEvents chkForm12BANote As System.Windows.Forms.CheckBox
    Friend WithEvents txt12BAText1 As System.Windows.Forms.TextBox
    Friend WithEvents txtForm12BAText As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTDSPrevDecText As System.Windows.Forms.TextBox
    Friend WithEvents chkPreEmplr As System.Windows.Forms.CheckBox
    Friend WithEvents txtForm16Note As System.Windows.Forms.TextBox
    Friend WithEvents chkForm16Note As System.Windows.Forms.CheckBox
    Friend WithEvents TxtForm16Dec0 As System.Windows.Forms.Label
    Friend WithEvents TxtForm16DecHeader As System.Windows.Forms.TextBox
    Friend WithEvents TxtForm16Dec2 As System.Windows.Forms.Label
    Friend WithEvents TxtForm16Dec As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDedAmount As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowGross As System.Windows.Forms.CheckBox
    Friend WithEvents chkLogoinAll As System.Windows.Forms.CheckBox
    Friend WithEvents rbAnnxAsTable As System.Windows.Forms.RadioButton
    Friend WithEvents rbAnAnnexure As System.Windows.Forms.RadioButton
    Friend WithEvents chkHCess As System.Windows.Forms.CheckBox
    Friend WithEvents gbDeductions As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents chk80Cert As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chk80G As System.Windows.Forms.CheckBox
    Friend WithEvents chk80GG As System.Windows.Forms.CheckBox
    Friend WithEvents check17_2 As System.Windows.Forms.CheckBox
    Friend WithEvents check17_1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckDSC As System.Windows.Forms.CheckBox
    Friend WithEvents CheckS10 As System.Windows.Forms.CheckBox
    Friend WithEvents Check12BA As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvSummary As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkEnablePrint As System.Windows.Forms.CheckBox
    Friend WithEvents lblPdfName As System.Windows.Forms.Label
    Friend WithEvents cmbPdfName As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFooterName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbPwd As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxAddPassword As System.Windows.Forms.CheckBox
    Friend WithEvents cbReason As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonNext As System.Windows.Forms.Button
    Friend WithEvents ButtonBack As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    ''' <summary>
    ''' DoWork on this component runs on a thread-pool thread, so controls must not be read or
    ''' written there directly. Progress and results reach the UI through ReportProgress and
    ''' RunWorkerCompleted, which are raised on the thread that called RunWorkerAsync when that
    ''' thread is the UI thread.
    ''' </summary>
    Friend WithEvents BackgroundWorkerForm16 As System.ComponentModel.BackgroundWorker
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents openDialogCert As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txt80GSubject As System.Windows.Forms.TextBox
    Friend WithEvents txt80GBody As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxAllowMITRBranding As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSharedata As System.Windows.Forms.CheckBox
    Friend WithEvents chkTurbo As System.Windows.Forms.CheckBox
    Friend WithEvents llbWhatisTurbo As System.Windows.Forms.LinkLabel
    Friend WithEvents RadioButtonD As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonS As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbEmp1 As System.Windows.Forms.ComboBox
    Friend WithEvents chkFile1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtAFileS1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAFileF1 As System.Windows.Forms.TextBox
    Friend WithEvents btnFolderBrowse As System.Windows.Forms.Button
    Friend WithEvents txtDynaFilePath As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents gbNSDL As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbNSDLFolder As System.Windows.Forms.TextBox
    Friend WithEvents btnNSDL As System.Windows.Forms.Button
    Friend WithEvents CheckNSDLForm16 As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxForm16SEF As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents RadioButtonSignLater As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Starts at 0 for each new instance and is not reset anywhere in this class.
    ''' </summary>
    Dim groupStage As Integer = 0

    ''' <summary>
    ''' Like the other String fields declared without an initializer, it holds Nothing until some
    ''' method assigns it.
    ''' </summary>
    Dim sTotalFreespace As String

    Dim sTotalReqSpace As String
    ''' <summary>
    ''' Fields of this class are shared by every method of the instance, including code that runs on
    ''' thrBackground, thrCreateForm16 or BackgroundWorkerForm16. Whatever one thread writes here, the
    ''' others will see.
    ''' </summary>
    Dim thrBackground As Threading.Thread
    ''' <summary>
    ''' Holds Nothing until assigned, so a comparison against it must allow for Nothing as well as
    ''' for a real value.
    ''' </summary>
    Dim sWchbtnPressed As String
    Dim sUnsignedFile As String
    Dim sSignedFile As String
    Dim sEmpCode As String
    ''' <summary>
    ''' Starts at 0 on each new instance of the control. It keeps its value between method calls
    ''' until some method writes it again.
    ''' </summary>
    Dim sRptCount As Integer = 0
    ''' <summary>
    ''' Created once per control instance, when the fields are initialized and before
    ''' InitializeComponent runs, so it is never Nothing in methods of the class.
    ''' </summary>
    Dim SystemStore As SBWinCertStorage.TElWinCertStorage = New SBWinCertStorage.TElWinCertStorage
    ''' <summary>
    ''' A single document object serves the whole instance. Each method that opens a PDF through it
    ''' works on the same object as every other caller, including callers on other threads.
    ''' </summary>
    Dim Document As SBPDF.TElPDFDocument = New SBPDF.TElPDFDocument
    ''' <summary>
    ''' This handler and the objects on the following lines are built once with the control and
    ''' reused for every file the instance processes. Settings left on them by one file stay in
    ''' place for the next file unless a method resets them.
    ''' </summary>
    Dim PublicKeyHandler As New SBPDFSecurity.TElPDFPublicKeySecurityHandler
    Dim WidgetProps As New SBPDF.TElPDFSignatureWidgetProps
    Dim Background As New SBPDF.TElPDFImage
    Dim CertStorage As New SBCustomCertStorage.TElMemoryCertStorage
    Dim Passkey As New SBPDFSecurity.TElPDFPasswordSecurityHandler

    ''' <summary>
    ''' A single certificate object shared by every method of the instance. Whatever certificate one
    ''' method loads into it is the one the next reader sees.
    ''' </summary>
    Dim aCert As New SBX509.TElX509Certificate
    ''' <summary>
    ''' Holds Nothing until some method assigns a stream. Dispose below does not close it, so the
    ''' code that opens a stream here is the code that must close it.
    ''' </summary>
    Dim F As Stream
    ''' <summary>
    ''' Calls into kernel32 through Declare. The function returns non-zero on success and zero on
    ''' failure. If both size arguments are -1, Windows removes as many pages as it can from the
    ''' process working set.
    ''' </summary>
    Declare Function SetProcessWorkingSetSize Lib "kernel32.dll" (ByVal process As System.IntPtr, ByVal minimumWorkingSetSize As Integer, ByVal maximumWorkingSetSize As Integer) As Integer
    Dim dtTemp As DataTable
    ''' <summary>
    ''' An instance-level Integer. A method that uses it as a loop counter must not, in the middle
    ''' of that loop, call another method or let another thread write it, or the loop's position is
    ''' lost.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' The query text is held at instance level. Its value is whatever the last method to assign it
    ''' left there, not necessarily the query the current caller built.
    ''' </summary>
    Dim sSQL As String
    Dim dt As DataTable
    Dim sPdfPassword As String
    ''' <summary>
    ''' A Thread field holds Nothing until a method creates and starts the thread. Nothing in this
    ''' class joins it, so a caller has to check its state before it starts another thread.
    ''' </summary>
    Dim thrCreateForm16 As System.Threading.Thread

    ''' <summary>
    ''' By the time this runs, the field initializers above have already created the SB objects.
    ''' InitializeComponent must come first, because until it runs every WithEvents control field is
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when the call comes from the finalizer, and then managed objects must
        ' not be touched. components can also be Nothing when no designer component needed a
        ' container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on every call, whether disposing is True or False, so the base UserControl always
        ' gets to release its own resources and window handle.
        MyBase.Dispose(disposing)
    End Sub

End Class
