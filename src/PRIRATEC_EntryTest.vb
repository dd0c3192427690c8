' Windows Forms designer half of an entry form whose fields hold address parts, comments and main
' type and size choices, each as a text box or combo box. Each form instance also builds its own
' SQL connection from Common.conn and keeps a network share path and S3 bucket settings for later
' use. The constructor only lays out the controls.
Imports System.Data.SqlClient
Imports System.Data.OleDb

Imports Amazon.S3
Imports Amazon.S3.Model
Imports Service_Order_DRATAVIO.commonUser
Namespace Service_Order_DRATAVIO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PRIRATEC_EntryTest
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' Owned components are released only on explicit disposal, not on the finalizer path,
            ' and only if the container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The fields ending in 2 repeat the unsuffixed suite, boulevard, apartment, main type and main
    ''' size fields as a second set, while txt_LOT2 has no unsuffixed partner.
    ''' </summary>
    Friend WithEvents txt_Development As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_SUITE As System.Windows.Forms.TextBox
    Friend WithEvents txt_BLVD As System.Windows.Forms.TextBox
    Friend WithEvents txt_APT As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_SUITE2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_BLVD2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_APT2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_LOT2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_Comments As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ddl_MAIN_TYPE2 As System.Windows.Forms.ComboBox
    Friend WithEvents ddl_MAIN_SIZE2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ddl_MAIN_TYPE As System.Windows.Forms.ComboBox
    Friend WithEvents ddl_MAIN_SIZE As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label

    ''' <summary>
    ''' The connection is created for each form instance when the form is constructed, but it is not
    ''' opened here.
    ''' </summary>
    Dim conn As SqlConnection = New SqlConnection(Common.conn)
    Dim cmd As SqlCommand = Nothing
    Dim im_location As String = "\\SCANHOST-SO\NCFiles"
    Const bucketName As String = "scan.records-archive.example"
    Const awsKeyId As String = "YOUR_AWS_ACCESS_KEY_ID"
    Const awsSecretKey As String = "YOUR_AWS_SECRET_ACCESS_KEY"
    ''' <summary>
    ''' Being Shared, one client serves every instance of the form, and ReadOnly limits assignment
    ''' to its declaration or a Shared constructor.
    ''' </summary>
    Private Shared ReadOnly s3Client As IAmazonS3

    ''' <summary>
    ''' InitializeComponent has to run first so that the control fields are set before anything else
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
End Namespace
