Namespace Service_Order_DRATAVIO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_assign_PRIRATEC
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ddl_UserQA = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ddl_drawer = New System.Windows.Forms.ComboBox()
        Me.ddl_cabinet = New System.Windows.Forms.ComboBox()
        Me.lbl_drawer = New System.Windows.Forms.Label()
        Me.lbl_cabinet = New System.Windows.Forms.Label()
        Me.ddl_office = New System.Windows.Forms.ComboBox()
        Me.lbl_office = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ddl_UserProd = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ddl_UserQA)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ddl_drawer)
        Me.GroupBox1.Controls.Add(Me.ddl_cabinet)
        Me.GroupBox1.Controls.Add(Me.lbl_drawer)
        Me.GroupBox1.Controls.Add(Me.lbl_cabinet)
        Me.GroupBox1.Controls.Add(Me.ddl_office)
        Me.GroupBox1.Controls.Add(Me.lbl_office)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.ddl_UserProd)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(158, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(583, 348)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Assigning Data"
        '
        'ddl_UserQA
        '
        Me.ddl_UserQA.FormattingEnabled = True
        Me.ddl_UserQA.Location = New System.Drawing.Point(219, 164)
        Me.ddl_UserQA.Name = "ddl_UserQA"
        Me.ddl_UserQA.Size = New System.Drawing.Size(174, 21)
        Me.ddl_UserQA.TabIndex = 19
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(98, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "User (QA) : "
        Me.Label3.Visible = False
        '
        'ddl_drawer
        '
        Me.ddl_drawer.FormattingEnabled = True
        Me.ddl_drawer.Location = New System.Drawing.Point(405, 69)
        Me.ddl_drawer.Name = "ddl_drawer"
        Me.ddl_drawer.Size = New System.Drawing.Size(174, 21)
        Me.ddl_drawer.TabIndex = 2
        '
        'ddl_cabinet
        '
        Me.ddl_cabinet.FormattingEnabled = True
        Me.ddl_cabinet.Location = New System.Drawing.Point(211, 69)
        Me.ddl_cabinet.Name = "ddl_cabinet"
        Me.ddl_cabinet.Size = New System.Drawing.Size(174, 21)
        Me.ddl_cabinet.TabIndex = 2
        '
        'lbl_drawer
        '
        Me.lbl_drawer.AutoSize = True
        Me.lbl_drawer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_drawer.Location = New System.Drawing.Point(402, 53)
        Me.lbl_drawer.Name = "lbl_drawer"
        Me.lbl_drawer.Size = New System.Drawing.Size(59, 13)
        Me.lbl_drawer.TabIndex = 17
        Me.lbl_drawer.Text = "Drawer : "
        '
        'lbl_cabinet
        '
        Me.lbl_cabinet.AutoSize = True
        Me.lbl_cabinet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cabinet.Location = New System.Drawing.Point(216, 53)
        Me.lbl_cabinet.Name = "lbl_cabinet"
        Me.lbl_cabinet.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cabinet.TabIndex = 16
        Me.lbl_cabinet.Text = "Cabinet : "
        '
        'ddl_office
        '
        Me.ddl_office.FormattingEnabled = True
        Me.ddl_office.Location = New System.Drawing.Point(19, 69)
        Me.ddl_office.Name = "ddl_office"
        Me.ddl_office.Size = New System.Drawing.Size(174, 21)
        Me.ddl_office.TabIndex = 1
        '
        'lbl_office
        '
        Me.lbl_office.AutoSize = True
        Me.lbl_office.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_office.Location = New System.Drawing.Point(16, 53)
        Me.lbl_office.Name = "lbl_office"
        Me.lbl_office.Size = New System.Drawing.Size(53, 13)
        Me.lbl_office.TabIndex = 1
        Me.lbl_office.Text = "Office : "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(318, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Assigning for data processing for received image files. "
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(219, 209)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Reset"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(318, 209)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Assign"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ddl_UserProd
        '
        Me.ddl_UserProd.FormattingEnabled = True
        Me.ddl_UserProd.Location = New System.Drawing.Point(219, 129)
        Me.ddl_UserProd.Name = "ddl_UserProd"
        Me.ddl_UserProd.Size = New System.Drawing.Size(174, 21)
        Me.ddl_UserProd.TabIndex = 0
        Me.ddl_UserProd.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(98, 172)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select User : "
        '
        'frm_assign_PRIRATEC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1144, 461)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_assign_PRIRATEC"
        Me.Text = "frm_assign_PRIRATEC"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ddl_UserQA As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ddl_drawer As System.Windows.Forms.ComboBox
    Friend WithEvents ddl_cabinet As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_drawer As System.Windows.Forms.Label
    Friend WithEvents lbl_cabinet As System.Windows.Forms.Label
    Friend WithEvents ddl_office As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_office As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ddl_UserProd As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
