' Defines part of a Windows Forms window that disposes its component container, declares some
' labels and combo boxes, and holds per-instance SQL connection, command, file location and file
' id fields alongside a shared S3 client.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports Amazon.S3
Imports Amazon.S3.Model

Namespace Service_Order_DRATAVIO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ViewandQA
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is disposed even if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ddl_MAIN_TYPE As System.Windows.Forms.ComboBox
    Friend WithEvents ddl_MAIN_SIZE As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label

    ''' <summary>
    ''' Built once per form instance from the shared connection string; it is not opened here.
    ''' </summary>
    Dim conn As New SqlConnection(commonUser.Common.conn)
    Dim cmd As SqlCommand = Nothing
    Dim im_location As String = "\\files.example\NCFiles"
    Dim file_id As Integer
    Private Shared readonly s3Client As IAmazonS3

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
End Namespace
