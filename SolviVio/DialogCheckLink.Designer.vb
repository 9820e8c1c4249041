<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogCheckLink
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
        Me.txtLink = New System.Windows.Forms.TextBox()
        Me.btnDecode = New System.Windows.Forms.Button()
        Me.dgvFields = New System.Windows.Forms.DataGridView()
        CType(Me.dgvFields, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtLink
        '
        Me.txtLink.Location = New System.Drawing.Point(13, 25)
        Me.txtLink.Name = "txtLink"
        Me.txtLink.Size = New System.Drawing.Size(562, 20)
        Me.txtLink.TabIndex = 1
        '
        'btnDecode
        '
        Me.btnDecode.Location = New System.Drawing.Point(500, 47)
        Me.btnDecode.Name = "btnDecode"
        Me.btnDecode.Size = New System.Drawing.Size(75, 23)
        Me.btnDecode.TabIndex = 2
        Me.btnDecode.Text = "Decrypt"
        Me.btnDecode.UseVisualStyleBackColor = True
        '
        'dgvFields
        '
        Me.dgvFields.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFields.Location = New System.Drawing.Point(13, 74)
        Me.dgvFields.Name = "dgvFields"
        Me.dgvFields.Size = New System.Drawing.Size(562, 414)
        Me.dgvFields.TabIndex = 3
        '
        'DialogCheckLink
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(590, 535)
        Me.Controls.Add(Me.dgvFields)
        Me.Controls.Add(Me.btnDecode)
        Me.Controls.Add(Me.txtLink)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogCheckLink"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Check Link (LinkDialog)"
        CType(Me.dgvFields, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtLink As System.Windows.Forms.TextBox
    Friend WithEvents btnDecode As System.Windows.Forms.Button
    Friend WithEvents dgvFields As System.Windows.Forms.DataGridView

End Class
