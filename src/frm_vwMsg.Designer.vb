Namespace Service_Order_DRATAVIO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_vwMsg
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
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txt_filedesc = New System.Windows.Forms.TextBox()
        Me.txt_fileid = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.grd_vwMsg = New System.Windows.Forms.DataGridView()
        Me.GroupBox4.SuspendLayout()
        CType(Me.grd_vwMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txt_filedesc)
        Me.GroupBox4.Controls.Add(Me.txt_fileid)
        Me.GroupBox4.Controls.Add(Me.Label36)
        Me.GroupBox4.Controls.Add(Me.Label35)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1049, 40)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Image File Details :"
        '
        'txt_filedesc
        '
        Me.txt_filedesc.Location = New System.Drawing.Point(387, 13)
        Me.txt_filedesc.Name = "txt_filedesc"
        Me.txt_filedesc.ReadOnly = True
        Me.txt_filedesc.Size = New System.Drawing.Size(656, 20)
        Me.txt_filedesc.TabIndex = 1
        '
        'txt_fileid
        '
        Me.txt_fileid.Location = New System.Drawing.Point(156, 13)
        Me.txt_fileid.Name = "txt_fileid"
        Me.txt_fileid.ReadOnly = True
        Me.txt_fileid.Size = New System.Drawing.Size(116, 20)
        Me.txt_fileid.TabIndex = 0
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(278, 17)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(103, 13)
        Me.Label36.TabIndex = 186
        Me.Label36.Text = "File Description :"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(89, 17)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(52, 13)
        Me.Label35.TabIndex = 185
        Me.Label35.Text = "File ID :"
        '
        'grd_vwMsg
        '
        Me.grd_vwMsg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd_vwMsg.Location = New System.Drawing.Point(12, 58)
        Me.grd_vwMsg.Name = "grd_vwMsg"
        Me.grd_vwMsg.Size = New System.Drawing.Size(1049, 412)
        Me.grd_vwMsg.TabIndex = 8
        '
        'frm_vwMsg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1073, 493)
        Me.Controls.Add(Me.grd_vwMsg)
        Me.Controls.Add(Me.GroupBox4)
        Me.Name = "frm_vwMsg"
        Me.Text = "View Message"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.grd_vwMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_filedesc As System.Windows.Forms.TextBox
    Friend WithEvents txt_fileid As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents grd_vwMsg As System.Windows.Forms.DataGridView
End Class
End Namespace
