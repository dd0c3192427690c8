Namespace Service_Order_DRATAVIO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_quickview
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txt_fileid = New System.Windows.Forms.TextBox()
        Me.txt_filedesc = New System.Windows.Forms.TextBox()
        Me.wbr_awsfiles = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        Me.txt_fileid.Location = New System.Drawing.Point(12, 12)
        Me.txt_fileid.Name = "txt_fileid"
        Me.txt_fileid.ReadOnly = True
        Me.txt_fileid.Size = New System.Drawing.Size(116, 20)
        Me.txt_filedesc.Location = New System.Drawing.Point(140, 12)
        Me.txt_filedesc.Name = "txt_filedesc"
        Me.txt_filedesc.ReadOnly = True
        Me.txt_filedesc.Size = New System.Drawing.Size(656, 20)
        Me.wbr_awsfiles.Location = New System.Drawing.Point(12, 40)
        Me.wbr_awsfiles.Name = "wbr_awsfiles"
        Me.wbr_awsfiles.Size = New System.Drawing.Size(1049, 640)
        Me.ClientSize = New System.Drawing.Size(1073, 692)
        Me.Controls.Add(Me.wbr_awsfiles)
        Me.Controls.Add(Me.txt_filedesc)
        Me.Controls.Add(Me.txt_fileid)
        Me.Name = "frm_quickview"
        Me.Text = "Quick View"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents txt_fileid As System.Windows.Forms.TextBox
    Friend WithEvents txt_filedesc As System.Windows.Forms.TextBox
    Friend WithEvents wbr_awsfiles As System.Windows.Forms.WebBrowser
End Class
End Namespace
