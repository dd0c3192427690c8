Namespace Service_Order_DRATAVIO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Get_premisePRIRATEC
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.gdv_overall = New System.Windows.Forms.DataGridView()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btn_Search = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_1_add4_1 = New System.Windows.Forms.ComboBox()
        Me.cmb_1_add2_1 = New System.Windows.Forms.ComboBox()
        Me.cmb_1_add2 = New System.Windows.Forms.ComboBox()
        Me.cmb_1_add4 = New System.Windows.Forms.ComboBox()
        Me.cmb_1_add3 = New System.Windows.Forms.ComboBox()
        Me.txt_1_add1 = New System.Windows.Forms.TextBox()
        Me.Label209 = New System.Windows.Forms.Label()
        Me.cmb_1_city = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.gdv_overall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.gdv_overall)
        Me.GroupBox1.Location = New System.Drawing.Point(56, 97)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(928, 370)
        Me.GroupBox1.TabIndex = 212
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Address Listing :"
        '
        'gdv_overall
        '
        Me.gdv_overall.AllowUserToAddRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Lavender
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gdv_overall.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gdv_overall.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gdv_overall.Location = New System.Drawing.Point(6, 17)
        Me.gdv_overall.Name = "gdv_overall"
        Me.gdv_overall.ReadOnly = True
        Me.gdv_overall.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gdv_overall.Size = New System.Drawing.Size(910, 350)
        Me.gdv_overall.TabIndex = 3
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btn_Search)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.cmb_1_add4_1)
        Me.GroupBox4.Controls.Add(Me.cmb_1_add2_1)
        Me.GroupBox4.Controls.Add(Me.cmb_1_add2)
        Me.GroupBox4.Controls.Add(Me.cmb_1_add4)
        Me.GroupBox4.Controls.Add(Me.cmb_1_add3)
        Me.GroupBox4.Controls.Add(Me.txt_1_add1)
        Me.GroupBox4.Controls.Add(Me.Label209)
        Me.GroupBox4.Controls.Add(Me.cmb_1_city)
        Me.GroupBox4.Location = New System.Drawing.Point(56, 19)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(928, 72)
        Me.GroupBox4.TabIndex = 213
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Address Search :"
        '
        'btn_Search
        '
        Me.btn_Search.Location = New System.Drawing.Point(694, 33)
        Me.btn_Search.Name = "btn_Search"
        Me.btn_Search.Size = New System.Drawing.Size(75, 23)
        Me.btn_Search.TabIndex = 209
        Me.btn_Search.Text = "Search"
        Me.btn_Search.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(473, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 14)
        Me.Label6.TabIndex = 208
        Me.Label6.Text = "Street"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(570, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 14)
        Me.Label5.TabIndex = 207
        Me.Label5.Text = "Suffix"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(621, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 14)
        Me.Label4.TabIndex = 206
        Me.Label4.Text = "Type"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(369, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 14)
        Me.Label3.TabIndex = 205
        Me.Label3.Text = "Prefix 2"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(318, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 14)
        Me.Label2.TabIndex = 204
        Me.Label2.Text = "Prefix 1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(260, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 14)
        Me.Label1.TabIndex = 203
        Me.Label1.Text = "House no"
        '
        'cmb_1_add4_1
        '
        Me.cmb_1_add4_1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmb_1_add4_1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmb_1_add4_1.FormattingEnabled = True
        Me.cmb_1_add4_1.Location = New System.Drawing.Point(568, 33)
        Me.cmb_1_add4_1.Name = "cmb_1_add4_1"
        Me.cmb_1_add4_1.Size = New System.Drawing.Size(50, 21)
        Me.cmb_1_add4_1.Sorted = True
        Me.cmb_1_add4_1.TabIndex = 201
        '
        'cmb_1_add2_1
        '
        Me.cmb_1_add2_1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmb_1_add2_1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmb_1_add2_1.FormattingEnabled = True
        Me.cmb_1_add2_1.Location = New System.Drawing.Point(368, 33)
        Me.cmb_1_add2_1.Name = "cmb_1_add2_1"
        Me.cmb_1_add2_1.Size = New System.Drawing.Size(50, 21)
        Me.cmb_1_add2_1.TabIndex = 199
        '
        'cmb_1_add2
        '
        Me.cmb_1_add2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmb_1_add2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmb_1_add2.FormattingEnabled = True
        Me.cmb_1_add2.Location = New System.Drawing.Point(317, 33)
        Me.cmb_1_add2.Name = "cmb_1_add2"
        Me.cmb_1_add2.Size = New System.Drawing.Size(50, 21)
        Me.cmb_1_add2.TabIndex = 198
        '
        'cmb_1_add4
        '
        Me.cmb_1_add4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmb_1_add4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmb_1_add4.FormattingEnabled = True
        Me.cmb_1_add4.Location = New System.Drawing.Point(619, 33)
        Me.cmb_1_add4.Name = "cmb_1_add4"
        Me.cmb_1_add4.Size = New System.Drawing.Size(50, 21)
        Me.cmb_1_add4.Sorted = True
        Me.cmb_1_add4.TabIndex = 202
        '
        'cmb_1_add3
        '
        Me.cmb_1_add3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmb_1_add3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmb_1_add3.FormattingEnabled = True
        Me.cmb_1_add3.Location = New System.Drawing.Point(419, 33)
        Me.cmb_1_add3.Name = "cmb_1_add3"
        Me.cmb_1_add3.Size = New System.Drawing.Size(148, 21)
        Me.cmb_1_add3.Sorted = True
        Me.cmb_1_add3.TabIndex = 200
        '
        'txt_1_add1
        '
        Me.txt_1_add1.Location = New System.Drawing.Point(262, 33)
        Me.txt_1_add1.Name = "txt_1_add1"
        Me.txt_1_add1.Size = New System.Drawing.Size(54, 20)
        Me.txt_1_add1.TabIndex = 197
        '
        'Label209
        '
        Me.Label209.AutoSize = True
        Me.Label209.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label209.Location = New System.Drawing.Point(165, 16)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(28, 14)
        Me.Label209.TabIndex = 192
        Me.Label209.Text = "City"
        '
        'cmb_1_city
        '
        Me.cmb_1_city.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmb_1_city.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmb_1_city.FormattingEnabled = True
        Me.cmb_1_city.Location = New System.Drawing.Point(106, 32)
        Me.cmb_1_city.Name = "cmb_1_city"
        Me.cmb_1_city.Size = New System.Drawing.Size(148, 21)
        Me.cmb_1_city.TabIndex = 191
        '
        'Get_premisePRIRATEC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1074, 479)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "Get_premisePRIRATEC"
        Me.Text = "Get_premisePRIRATEC"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.gdv_overall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents gdv_overall As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Search As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmb_1_add4_1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_1_add2_1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_1_add2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_1_add4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_1_add3 As System.Windows.Forms.ComboBox
    Friend WithEvents txt_1_add1 As System.Windows.Forms.TextBox
    Friend WithEvents Label209 As System.Windows.Forms.Label
    Friend WithEvents cmb_1_city As System.Windows.Forms.ComboBox
End Class
End Namespace
