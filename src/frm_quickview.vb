Imports Amazon
Imports Amazon.S3
Imports Amazon.S3.Model

Namespace Service_Order_DRATAVIO
''' <summary>
''' Quick View: the card of commonUser.Common.imageid, its id, its description and its image, the
''' locally signed S3 link of the description navigated in the browser.
''' </summary>
Public Class frm_quickview
    ''' <summary>
    ''' The connection string comes from commonUser.Common.conn, and the connection is kept as a
    ''' field so that getfiledetail can reopen it whenever it finds it closed.
    ''' </summary>
    Dim conn As New SqlClient.SqlConnection(commonUser.Common.conn)
    Dim cmd As SqlClient.SqlCommand = Nothing
    Dim im_location As String = "\\files.example\NCFiles"
    Private Const bucketName As String = "scan.example"
    Private Const awsKeyId As String = "YOUR_AWS_ACCESS_KEY_ID"
    Private Const awsSecretKey As String = "YOUR_AWS_SECRET_ACCESS_KEY"
    Private Shared ReadOnly bucketRegion As RegionEndpoint = RegionEndpoint.USWest2

    Private Sub frm_quickview_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call getfiledetail(commonUser.Common.imageid)
    End Sub

    ''' <summary>
    ''' The stored procedure gets the image share path and the card id, and only its first row is
    ''' read: column 0 is the id and column 1 is the description.
    ''' </summary>
    Private Sub getfiledetail(ByVal file_id As Integer)
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        cmd = New SqlClient.SqlCommand("SO_QVgetfiledetail", conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@imglocation", im_location)
        cmd.Parameters.AddWithValue("@fileid", file_id)
        ' Because of CloseConnection, closing dr1 also closes conn, so the State check before the
        ' next call reopens it.
        Dim dr1 As SqlClient.SqlDataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        If dr1.Read Then
            ' Column 0 goes through CInt before CStr, so a value such as "0042" shows as "42", and
            ' a non-numeric value throws here.
            Me.txt_fileid.Text = CStr(CInt(dr1(0).ToString))
            Me.txt_filedesc.Text = dr1(1).ToString
            Using s3Client As New AmazonS3Client(awsKeyId, awsSecretKey, bucketRegion)
                ' The description just put in the text box is used as the S3 object key, and the
                ' presigned link expires 15 minutes after UtcNow. If no row is read, the browser
                ' is never navigated.
                wbr_awsfiles.Navigate(s3Client.GetPreSignedURL(New GetPreSignedUrlRequest With {.BucketName = bucketName, .Key = txt_filedesc.Text, .Expires = DateTime.UtcNow.AddMinutes(15)}))
            End Using
        End If
        dr1.Close()
    End Sub
End Class
End Namespace
