<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formPostImportCorrection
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formPostImportCorrection))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtInvalidRecords = New System.Windows.Forms.TextBox
        Me.lblInvalid = New System.Windows.Forms.Label
        Me.gbIFE = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbSheets = New System.Windows.Forms.ComboBox
        Me.txtFilePath = New System.Windows.Forms.TextBox
        Me.btnImport = New System.Windows.Forms.Button
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.llTemplate = New System.Windows.Forms.LinkLabel
        Me.dgvList = New System.Windows.Forms.DataGridView
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnCorrect = New System.Windows.Forms.Button
        Me.btnReset = New System.Windows.Forms.Button
        Me.lblTotalRecords = New System.Windows.Forms.Label
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox1.SuspendLayout()
        Me.gbIFE.SuspendLayout()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackgroundImage = CType(resources.GetObject("GroupBox1.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBox1.Controls.Add(Me.txtInvalidRecords)
        Me.GroupBox1.Controls.Add(Me.lblInvalid)
        Me.GroupBox1.Controls.Add(Me.gbIFE)
        Me.GroupBox1.Controls.Add(Me.llTemplate)
        Me.GroupBox1.Controls.Add(Me.dgvList)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.btnCorrect)
        Me.GroupBox1.Controls.Add(Me.btnReset)
        Me.GroupBox1.Controls.Add(Me.lblTotalRecords)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1082, 703)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "              Post import Correction"
        '
        'txtInvalidRecords
        '
        Me.txtInvalidRecords.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtInvalidRecords.Location = New System.Drawing.Point(691, 95)
        Me.txtInvalidRecords.Multiline = True
        Me.txtInvalidRecords.Name = "txtInvalidRecords"
        Me.txtInvalidRecords.ReadOnly = True
        Me.txtInvalidRecords.Size = New System.Drawing.Size(127, 368)
        Me.txtInvalidRecords.TabIndex = 21
        Me.txtInvalidRecords.Visible = False
        '
        'lblInvalid
        '
        Me.lblInvalid.AutoSize = True
        Me.lblInvalid.Location = New System.Drawing.Point(688, 76)
        Me.lblInvalid.Name = "lblInvalid"
        Me.lblInvalid.Size = New System.Drawing.Size(81, 13)
        Me.lblInvalid.TabIndex = 20
        Me.lblInvalid.Text = "Invalid Records"
        Me.lblInvalid.Visible = False
        '
        'gbIFE
        '
        Me.gbIFE.Controls.Add(Me.Label5)
        Me.gbIFE.Controls.Add(Me.Label1)
        Me.gbIFE.Controls.Add(Me.cmbSheets)
        Me.gbIFE.Controls.Add(Me.txtFilePath)
        Me.gbIFE.Controls.Add(Me.btnImport)
        Me.gbIFE.Controls.Add(Me.btnBrowse)
        Me.gbIFE.Location = New System.Drawing.Point(18, 76)
        Me.gbIFE.Name = "gbIFE"
        Me.gbIFE.Size = New System.Drawing.Size(664, 141)
        Me.gbIFE.TabIndex = 19
        Me.gbIFE.TabStop = False
        Me.gbIFE.Text = "Choose MS Excel Template"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(22, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Choose Sheet"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Choose File"
        '
        'cmbSheets
        '
        Me.cmbSheets.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSheets.FormattingEnabled = True
        Me.cmbSheets.Location = New System.Drawing.Point(110, 65)
        Me.cmbSheets.Name = "cmbSheets"
        Me.cmbSheets.Size = New System.Drawing.Size(130, 21)
        Me.cmbSheets.TabIndex = 19
        '
        'txtFilePath
        '
        Me.txtFilePath.Location = New System.Drawing.Point(110, 35)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.ReadOnly = True
        Me.txtFilePath.Size = New System.Drawing.Size(369, 20)
        Me.txtFilePath.TabIndex = 16
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(25, 101)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(78, 23)
        Me.btnImport.TabIndex = 18
        Me.btnImport.Text = "Show Data"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(485, 33)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowse.TabIndex = 17
        Me.btnBrowse.Text = "Browse..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'llTemplate
        '
        Me.llTemplate.AutoSize = True
        Me.llTemplate.Location = New System.Drawing.Point(386, 49)
        Me.llTemplate.Name = "llTemplate"
        Me.llTemplate.Size = New System.Drawing.Size(228, 13)
        Me.llTemplate.TabIndex = 13
        Me.llTemplate.TabStop = True
        Me.llTemplate.Text = "Click Here To Create Microsoft Excel Template"
        '
        'dgvList
        '
        Me.dgvList.AllowUserToAddRows = False
        Me.dgvList.AllowUserToDeleteRows = False
        Me.dgvList.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvList.BackgroundColor = System.Drawing.Color.White
        Me.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvList.Location = New System.Drawing.Point(18, 237)
        Me.dgvList.Name = "dgvList"
        Me.dgvList.ReadOnly = True
        Me.dgvList.Size = New System.Drawing.Size(664, 226)
        Me.dgvList.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(368, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Prepare the data in Microsoft Excel and Paste the records on below text box."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(52, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(552, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "This module will help you to update Incorrect / PAN not available status and emai" & _
            "l address of particular employee(s)."
        '
        'btnCorrect
        '
        Me.btnCorrect.Location = New System.Drawing.Point(470, 483)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.Size = New System.Drawing.Size(124, 23)
        Me.btnCorrect.TabIndex = 4
        Me.btnCorrect.Text = "Correct Record"
        Me.btnCorrect.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(607, 483)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(75, 23)
        Me.btnReset.TabIndex = 3
        Me.btnReset.Text = "Clear Grid"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'lblTotalRecords
        '
        Me.lblTotalRecords.AutoSize = True
        Me.lblTotalRecords.Location = New System.Drawing.Point(15, 488)
        Me.lblTotalRecords.Name = "lblTotalRecords"
        Me.lblTotalRecords.Size = New System.Drawing.Size(80, 13)
        Me.lblTotalRecords.TabIndex = 2
        Me.lblTotalRecords.Text = "Total Record(s)"
        '
        'SaveFileDialog
        '
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'formPostImportCorrection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1106, 727)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formPostImportCorrection"
        Me.Text = "Post Import Correction"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbIFE.ResumeLayout(False)
        Me.gbIFE.PerformLayout()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents lblTotalRecords As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dgvList As System.Windows.Forms.DataGridView
    Friend WithEvents llTemplate As System.Windows.Forms.LinkLabel
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents gbIFE As System.Windows.Forms.GroupBox
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblInvalid As System.Windows.Forms.Label
    Friend WithEvents txtInvalidRecords As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbSheets As System.Windows.Forms.ComboBox
End Class
