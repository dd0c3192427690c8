' On load, the form looks up one file record by the id held in commonUser.Common.imageid and shows
' its id and description in two text boxes. It then loads that file's remarks into a grid. Both
' lookups share the form-level connection, which is opened as needed and left closed afterwards.
Imports Amazon
Imports Amazon.S3

Namespace Service_Order_DRATAVIO
Public Class frm_vwMsg
    Dim conn As New SqlClient.SqlConnection(commonUser.Common.conn)
    Dim cmd As SqlClient.SqlCommand = Nothing
    Dim im_location As String = "\\files.example\NCFiles"
    Dim im_loc As String = ""
    Private Const bucketName As String = "scan.example"
    Private Const awsKeyId As String = "YOUR_AWS_ACCESS_KEY_ID"
    Private Const awsSecretKey As String = "YOUR_AWS_SECRET_ACCESS_KEY"
    Private Shared ReadOnly s3Client As IAmazonS3
    Private Shared ReadOnly bucketRegion As RegionEndpoint = RegionEndpoint.USWest2

    Private Sub frm_vwMsg_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Call getfiledetail(commonUser.Common.imageid)

    End Sub
    Dim dr1 As SqlClient.SqlDataReader = Nothing

    Private Sub getfiledetail(ByVal file_id As Integer)
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        cmd = New SqlClient.SqlCommand("SO_QVgetfiledetail", conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@imglocation", im_location)
        cmd.Parameters.AddWithValue("@fileid", file_id)
        ' With CloseConnection, closing this reader also closes conn.
        dr1 = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        If dr1.Read Then
            Me.txt_fileid.Text = CStr(CInt(dr1(0).ToString))
            Me.txt_filedesc.Text = dr1(1).ToString
            ' The id text is converted to Integer to match FillGrid's parameter.
            Call FillGrid(dr1(0).ToString)
        End If
        dr1.Close()
    End Sub

    Private Sub FillGrid(file_id As Integer)
        Dim command1 As SqlClient.SqlCommand
        Dim sp As String
        Dim adapter As SqlClient.SqlDataAdapter
        Dim dsRemarks As DataSet
        Try
            ' Closing the reader closes conn, so conn must be reopened below before the next
            ' query.
            dr1.Close()
            If conn.State <> ConnectionState.Open Then
                conn.Open()
            End If
            sp = "Service_card_remark"
            command1 = New SqlClient.SqlCommand(sp, conn)
            command1.CommandType = CommandType.StoredProcedure
            command1.Parameters.AddWithValue("@file_id", file_id)
            dsRemarks = New DataSet
            adapter = New SqlClient.SqlDataAdapter(command1)
            adapter.Fill(dsRemarks)
            grd_vwMsg.DataSource = dsRemarks.Tables(0)
            ' The result set must have at least five columns, or these settings raise an error
            ' that the Catch shows in a message box.
            grd_vwMsg.Columns(0).Visible = False
            grd_vwMsg.Columns(1).Width = 60
            grd_vwMsg.Columns(3).Width = 60

            grd_vwMsg.Columns(2).Width = 500
            grd_vwMsg.Columns(4).Width = 100

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            ' This runs on success and on failure, so the shared connection is always left closed.
            If conn.State <> ConnectionState.Closed Then
                conn.Close()
            End If
        End Try

    End Sub


End Class
End Namespace
