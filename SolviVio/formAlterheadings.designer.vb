<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formAlterheadings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formAlterheadings))
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnForm12BA = New System.Windows.Forms.Button
        Me.btnAnnexures17_1 = New System.Windows.Forms.Button
        Me.btnExemptUs10 = New System.Windows.Forms.Button
        Me.btnIFOS = New System.Windows.Forms.Button
        Me.btnChapterVIA = New System.Windows.Forms.Button
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(23, 175)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(227, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Form16 and Income from other sources"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(23, 268)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(255, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Annexure Heading Exempt u/s 10 and 17(2)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(23, 354)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(148, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Annexure headings 17(1)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(23, 448)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(166, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Perquisites headings (12BA)"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackgroundImage = CType(resources.GetObject("GroupBox1.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBox1.Controls.Add(Me.btnForm12BA)
        Me.GroupBox1.Controls.Add(Me.btnAnnexures17_1)
        Me.GroupBox1.Controls.Add(Me.btnExemptUs10)
        Me.GroupBox1.Controls.Add(Me.btnIFOS)
        Me.GroupBox1.Controls.Add(Me.btnChapterVIA)
        Me.GroupBox1.Controls.Add(Me.Panel6)
        Me.GroupBox1.Controls.Add(Me.Panel4)
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(918, 562)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "              Alter heading"
        '
        'btnForm12BA
        '
        Me.btnForm12BA.Location = New System.Drawing.Point(522, 478)
        Me.btnForm12BA.Name = "btnForm12BA"
        Me.btnForm12BA.Size = New System.Drawing.Size(130, 30)
        Me.btnForm12BA.TabIndex = 33
        Me.btnForm12BA.Text = "Click here"
        Me.btnForm12BA.UseVisualStyleBackColor = True
        '
        'btnAnnexures17_1
        '
        Me.btnAnnexures17_1.Location = New System.Drawing.Point(522, 380)
        Me.btnAnnexures17_1.Name = "btnAnnexures17_1"
        Me.btnAnnexures17_1.Size = New System.Drawing.Size(130, 30)
        Me.btnAnnexures17_1.TabIndex = 32
        Me.btnAnnexures17_1.Text = "Click here"
        Me.btnAnnexures17_1.UseVisualStyleBackColor = True
        '
        'btnExemptUs10
        '
        Me.btnExemptUs10.Location = New System.Drawing.Point(522, 292)
        Me.btnExemptUs10.Name = "btnExemptUs10"
        Me.btnExemptUs10.Size = New System.Drawing.Size(130, 30)
        Me.btnExemptUs10.TabIndex = 31
        Me.btnExemptUs10.Text = "Click here"
        Me.btnExemptUs10.UseVisualStyleBackColor = True
        '
        'btnIFOS
        '
        Me.btnIFOS.Location = New System.Drawing.Point(522, 214)
        Me.btnIFOS.Name = "btnIFOS"
        Me.btnIFOS.Size = New System.Drawing.Size(130, 30)
        Me.btnIFOS.TabIndex = 30
        Me.btnIFOS.Text = "Click here"
        Me.btnIFOS.UseVisualStyleBackColor = True
        '
        'btnChapterVIA
        '
        Me.btnChapterVIA.Location = New System.Drawing.Point(522, 111)
        Me.btnChapterVIA.Name = "btnChapterVIA"
        Me.btnChapterVIA.Size = New System.Drawing.Size(130, 30)
        Me.btnChapterVIA.TabIndex = 29
        Me.btnChapterVIA.Text = "Click here"
        Me.btnChapterVIA.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel6.Location = New System.Drawing.Point(27, 81)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(619, 1)
        Me.Panel6.TabIndex = 28
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel4.Location = New System.Drawing.Point(26, 442)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(575, 1)
        Me.Panel4.TabIndex = 26
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel3.Location = New System.Drawing.Point(27, 348)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(621, 1)
        Me.Panel3.TabIndex = 25
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel2.Location = New System.Drawing.Point(27, 262)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(623, 1)
        Me.Panel2.TabIndex = 24
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.Location = New System.Drawing.Point(26, 167)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(619, 1)
        Me.Panel1.TabIndex = 23
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(23, 501)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(386, 34)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "You can rename Accommodation as Company leased Accommodation Value, Cars/Others au" & _
            "tomotive to Perq on Buy Back of Car Value"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(23, 410)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(198, 35)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "You can rename head1 as Basic Salary, Head2 as HRA received."
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(23, 318)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(238, 31)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "You can rename head1 as HRA exempted, Head2 as Conveyance Exempted."
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(23, 228)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(336, 39)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "You can rename Heading1 as Income/Loss from house property, Heading2 as Capital ga" & _
            "in income etc."
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(23, 147)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(232, 13)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "You can rename Life Insurance Premium to LIC."
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(50, 31)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(529, 32)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "This module will help you to design your Form16 as per your requirements. You can" & _
            " design Chapter VIA, Income from other sources, Exempt u/s 10, Annexure, Perquis" & _
            "ites (Form12BA) heading details."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Chapter VIA"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(23, 471)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(307, 30)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "This module will help you to redefine the particulars of 12BA. For example : "
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(23, 377)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(372, 26)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "This module will help you to redefine the heading of various income heads. For ex" & _
            "ample: "
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(23, 289)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(386, 26)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "This module will help you to redefine the heading of various exemptions u/s 10. F" & _
            "or example: "
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(23, 195)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(497, 33)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Income from Other Sources: This module will help you to redefine the headings of " & _
            "other source income. For example: "
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(23, 116)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(426, 30)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "This module will help you to redefine the heading of various heads under Chapter " & _
            "VIA. For example:"
        '
        'formAlterheadings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(942, 586)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formAlterheadings"
        Me.Text = "Alter Headings"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnForm12BA As System.Windows.Forms.Button
    Friend WithEvents btnAnnexures17_1 As System.Windows.Forms.Button
    Friend WithEvents btnExemptUs10 As System.Windows.Forms.Button
    Friend WithEvents btnIFOS As System.Windows.Forms.Button
    Friend WithEvents btnChapterVIA As System.Windows.Forms.Button
End Class
