<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formBatchFilter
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFilter = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnFilter = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.llTemplate = New System.Windows.Forms.LinkLabel()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.chkExact = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(451, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Paste the list of employees PAN or serial number that you wish to short list. One" & _
    " record per line."
        '
        'txtFilter
        '
        Me.txtFilter.Location = New System.Drawing.Point(12, 40)
        Me.txtFilter.Multiline = True
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFilter.Size = New System.Drawing.Size(458, 192)
        Me.txtFilter.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(9, 262)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(261, 29)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Hint: Short list the  PAN or Serial number in a Microsoft Excel list and paste th" & _
    "e list here. "
        '
        'btnFilter
        '
        Me.btnFilter.Location = New System.Drawing.Point(331, 268)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(67, 23)
        Me.btnFilter.TabIndex = 0
        Me.btnFilter.Text = "Filter"
        Me.btnFilter.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(403, 268)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'llTemplate
        '
        Me.llTemplate.AutoSize = True
        Me.llTemplate.Location = New System.Drawing.Point(9, 289)
        Me.llTemplate.Name = "llTemplate"
        Me.llTemplate.Size = New System.Drawing.Size(160, 13)
        Me.llTemplate.TabIndex = 10
        Me.llTemplate.TabStop = True
        Me.llTemplate.Text = "Create Microsoft Excel Template"
        '
        'chkExact
        '
        Me.chkExact.AutoSize = True
        Me.chkExact.Location = New System.Drawing.Point(12, 241)
        Me.chkExact.Name = "chkExact"
        Me.chkExact.Size = New System.Drawing.Size(90, 17)
        Me.chkExact.TabIndex = 11
        Me.chkExact.Text = "Exact Search"
        Me.chkExact.UseVisualStyleBackColor = True
        '
        'formBatchFilter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(500, 311)
        Me.Controls.Add(Me.chkExact)
        Me.Controls.Add(Me.llTemplate)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnFilter)
        Me.Controls.Add(Me.txtFilter)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formBatchFilter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Batch Filter"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFilter As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnFilter As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents llTemplate As System.Windows.Forms.LinkLabel
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents chkExact As System.Windows.Forms.CheckBox
End Class
