' Declares the designer-managed half of a Windows Forms screen: a container for disposable
' components, one field per control, dialog or grid column, a few private state fields, and an
' import of the Windows shell's ShellExecuteA function. Every control field is declared
' WithEvents, so event handlers elsewhere in the same partial class can attach to it with Handles
' clauses. Reassigning one of these fields moves those handlers from the old object to the new
' one. The layout and parent relationships among tab pages, group boxes and controls are set where
' the controls are created, not by these declarations. The SecureBlackbox import is compiled in
' only when the SBDEMO symbol is defined.
Imports System.Drawing.Text
Imports SecureBlackbox.PDF
Imports ObraLia
#If SBDEMO Then
Imports SecureBlackbox
#End If
Imports Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds components that must be disposed along with the form. It stays Nothing until something
    ''' assigns it, so any code that disposes it has to check for Nothing first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access lets any type in the same assembly read or change these controls directly, not
    ''' only the form's own code.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ddAY As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAddnewOrg As System.Windows.Forms.Button
    Friend WithEvents pb_Home_Logo As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' This field and the one named OpenFileDialog are two separate dialog instances. Inside this
    ''' class the bare name OpenFileDialog means the field and not the type, so creating a new
    ''' dialog here needs the qualified type name.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents llChooseDb As System.Windows.Forms.LinkLabel
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lbOrg As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents gb_Org As System.Windows.Forms.GroupBox
    Friend WithEvents TabControlHome As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents TxtPin As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cmbState As System.Windows.Forms.ComboBox
    Friend WithEvents TxtAdd1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtTDSRange As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtCity As System.Windows.Forms.TextBox
    Friend WithEvents TxtPan As System.Windows.Forms.TextBox
    Friend WithEvents TxtTan As System.Windows.Forms.TextBox
    Friend WithEvents TxtEmail As System.Windows.Forms.TextBox
    Friend WithEvents TxtAdd4 As System.Windows.Forms.TextBox
    Friend WithEvents TxtAdd3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtAdd2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtDeductor As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TextAck1 As System.Windows.Forms.TextBox
    Friend WithEvents TextAck2 As System.Windows.Forms.TextBox
    Friend WithEvents TextAck3 As System.Windows.Forms.TextBox
    Friend WithEvents TextAck4 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtPerson As System.Windows.Forms.TextBox
    Friend WithEvents TxtFather As System.Windows.Forms.TextBox
    Friend WithEvents TxtPersonDesig As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents btnDeleteStamp As System.Windows.Forms.Button
    Friend WithEvents pbStampImg As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents btnScanImg As System.Windows.Forms.Button
    Friend WithEvents pbScanImge As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents btnDeleteLogo As System.Windows.Forms.Button
    Friend WithEvents btnBrowseLogo As System.Windows.Forms.Button
    Friend WithEvents pbLogo As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents gbSummary As System.Windows.Forms.GroupBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblToBeGenerate As System.Windows.Forms.Label
    Friend WithEvents lblTotGenerated As System.Windows.Forms.Label
    Friend WithEvents lblTotImported As System.Windows.Forms.Label
    Friend WithEvents PanelSlice2 As System.Windows.Forms.Panel
    Friend WithEvents PanelSlice1 As System.Windows.Forms.Panel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents gvOrgDetails As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' These text-box columns are kept as fields so code can refer to a column by its field instead
    ''' of by index or name string. Being text-box columns, their cells display values as text.
    ''' </summary>
    Friend WithEvents Table As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Form16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Challan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Form12BA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Annexure As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxPie As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtImgPath As System.Windows.Forms.TextBox
    Friend WithEvents btnUpload As System.Windows.Forms.Button
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents cmbImageType As System.Windows.Forms.ComboBox
    Friend WithEvents tabregistration As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxRegistration As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonRegNow As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents llCopy As System.Windows.Forms.LinkLabel
    Friend WithEvents lblRegMsg As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtRegPin As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ButtonWinPrizes As System.Windows.Forms.Button
    Friend WithEvents ButtonReadCircular As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    ''' <summary>
    ''' These two use short type names even though the file does not import System.Windows.Forms, so
    ''' they depend on the project-level import of that namespace. Removing that import breaks them
    ''' but not the fully qualified declarations above.
    ''' </summary>
    Friend WithEvents PBMITR As PictureBox
    Friend WithEvents Label44 As Label

    ''' <summary>
    ''' A form-level field, so its value persists between method calls on the same form instance and
    ''' starts at 0.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' Starts False for each new form instance and keeps whatever value was last assigned for the
    ''' life of the form.
    ''' </summary>
    Dim IsAYChanged As Boolean
    ''' <summary>
    ''' Like the flag above, this starts False and persists across calls until reassigned.
    ''' </summary>
    Dim IsLogoRemoved As Boolean

    ''' <summary>
    ''' Declare statements are implicitly Shared, so this can be called without a form instance. The
    ''' ShellExecuteA alias binds the ANSI entry point, so the String arguments are marshalled as
    ''' ANSI text. By Win32 convention, a return value greater than 32 means success and 32 or less
    ''' is an error code. lpParameters and lpDirectory are passed by reference as Long, so callers
    ''' must supply numeric variables for them, not strings.
    ''' </summary>
    Declare Function ShellExecuteForExplore Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByRef lpParameters As Long, ByRef lpDirectory As Long, ByVal nShowCmd As Integer) As Integer

End Class
