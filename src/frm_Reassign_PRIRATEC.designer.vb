Namespace Service_Order_DRATAVIO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Reassign_PRIRATEC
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
        Me.txt_assignedcnt = New System.Windows.Forms.TextBox()
        Me.txt_cnt = New System.Windows.Forms.TextBox()
        Me.ddl_env = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ddl_AssignedTo = New System.Windows.Forms.ComboBox()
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
        Me.ddl_FromUser = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txt_assignedcnt)
        Me.GroupBox1.Controls.Add(Me.txt_cnt)
        Me.GroupBox1.Controls.Add(Me.ddl_env)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ddl_AssignedTo)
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
        Me.GroupBox1.Controls.Add(Me.ddl_FromUser)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(258, 88)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(583, 348)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Re-assigning Data"
        '
        'txt_assignedcnt
        '
        Me.txt_assignedcnt.Location = New System.Drawing.Point(402, 245)
        Me.txt_assignedcnt.Name = "txt_assignedcnt"
        Me.txt_assignedcnt.Size = New System.Drawing.Size(100, 20)
        Me.txt_assignedcnt.TabIndex = 6
        '
        'txt_cnt
        '
        Me.txt_cnt.Location = New System.Drawing.Point(402, 203)
        Me.txt_cnt.Name = "txt_cnt"
        Me.txt_cnt.ReadOnly = True
        Me.txt_cnt.Size = New System.Drawing.Size(100, 20)
        Me.txt_cnt.TabIndex = 22
        '
        'ddl_env
        '
        Me.ddl_env.FormattingEnabled = True
        Me.ddl_env.Location = New System.Drawing.Point(79, 77)
        Me.ddl_env.Name = "ddl_env"
        Me.ddl_env.Size = New System.Drawing.Size(108, 21)
        Me.ddl_env.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(76, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Environment : "
        '
        'ddl_AssignedTo
        '
        Me.ddl_AssignedTo.FormattingEnabled = True
        Me.ddl_AssignedTo.Location = New System.Drawing.Point(205, 245)
        Me.ddl_AssignedTo.Name = "ddl_AssignedTo"
        Me.ddl_AssignedTo.Size = New System.Drawing.Size(174, 21)
        Me.ddl_AssignedTo.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(127, 123)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "From User : "
        '
        'ddl_drawer
        '
        Me.ddl_drawer.FormattingEnabled = True
        Me.ddl_drawer.Location = New System.Drawing.Point(205, 203)
        Me.ddl_drawer.Name = "ddl_drawer"
        Me.ddl_drawer.Size = New System.Drawing.Size(174, 21)
        Me.ddl_drawer.TabIndex = 4
        '
        'ddl_cabinet
        '
        Me.ddl_cabinet.FormattingEnabled = True
        Me.ddl_cabinet.Location = New System.Drawing.Point(205, 161)
        Me.ddl_cabinet.Name = "ddl_cabinet"
        Me.ddl_cabinet.Size = New System.Drawing.Size(174, 21)
        Me.ddl_cabinet.TabIndex = 3
        '
        'lbl_drawer
        '
        Me.lbl_drawer.AutoSize = True
        Me.lbl_drawer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_drawer.Location = New System.Drawing.Point(144, 207)
        Me.lbl_drawer.Name = "lbl_drawer"
        Me.lbl_drawer.Size = New System.Drawing.Size(59, 13)
        Me.lbl_drawer.TabIndex = 17
        Me.lbl_drawer.Text = "Drawer : "
        '
        'lbl_cabinet
        '
        Me.lbl_cabinet.AutoSize = True
        Me.lbl_cabinet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cabinet.Location = New System.Drawing.Point(141, 165)
        Me.lbl_cabinet.Name = "lbl_cabinet"
        Me.lbl_cabinet.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cabinet.TabIndex = 16
        Me.lbl_cabinet.Text = "Cabinet : "
        '
        'ddl_office
        '
        Me.ddl_office.FormattingEnabled = True
        Me.ddl_office.Location = New System.Drawing.Point(205, 77)
        Me.ddl_office.Name = "ddl_office"
        Me.ddl_office.Size = New System.Drawing.Size(174, 21)
        Me.ddl_office.TabIndex = 1
        '
        'lbl_office
        '
        Me.lbl_office.AutoSize = True
        Me.lbl_office.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_office.Location = New System.Drawing.Point(202, 61)
        Me.lbl_office.Name = "lbl_office"
        Me.lbl_office.Size = New System.Drawing.Size(53, 13)
        Me.lbl_office.TabIndex = 1
        Me.lbl_office.Text = "Office : "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(76, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(238, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Chose Environment for re-assigning files."
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(316, 300)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "Reset"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(415, 300)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Assign"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ddl_FromUser
        '
        Me.ddl_FromUser.FormattingEnabled = True
        Me.ddl_FromUser.Location = New System.Drawing.Point(205, 119)
        Me.ddl_FromUser.Name = "ddl_FromUser"
        Me.ddl_FromUser.Size = New System.Drawing.Size(174, 21)
        Me.ddl_FromUser.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(102, 249)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Reassign User : "
        '
        'frm_Reassign_PRIRATEC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1098, 524)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_Reassign_PRIRATEC"
        Me.Text = "Reassign Cards"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ddl_AssignedTo As System.Windows.Forms.ComboBox
    Friend WithEvents ddl_drawer As System.Windows.Forms.ComboBox
    Friend WithEvents ddl_cabinet As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_drawer As System.Windows.Forms.Label
    Friend WithEvents lbl_cabinet As System.Windows.Forms.Label
    Friend WithEvents ddl_office As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_office As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ddl_FromUser As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_assignedcnt As System.Windows.Forms.TextBox
    Friend WithEvents txt_cnt As System.Windows.Forms.TextBox
    Friend WithEvents ddl_env As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
End Namespace
