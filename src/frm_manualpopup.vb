Imports System.Data.SqlClient
Imports System.Data
Namespace Service_Order_DRATAVIO
Public Class frm_manualpopup
    Dim conn As New SqlConnection(commonUser.Common.conn)
    Dim cmd As SqlCommand = Nothing
    ' The QA screen is C#, out of this project's reach: the open one is reached late-bound.
    Private ReadOnly Property frm_QAnVerify As Object
        Get
            Return Application.OpenForms("frm_QAnVerify")
        End Get
    End Property
    Private Sub frm_manualpopup_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btn_add_Click(sender As Object, e As EventArgs) Handles btn_add.Click
        Dim fileids As String = txt_fileid.Text
        ' Each line break becomes a comma and the carriage return is then dropped, so "101\r\n202"
        ' becomes "101,202"; a trailing newline leaves a trailing comma.
        Dim SQLstr As String = fileids.Replace(vbLf, ",")
        Dim file_id_list As String = SQLstr.Replace(vbCr, "").Replace(" ", " ")
        Dim dbstring As String
        Dim dsfile As DataSet
        Dim da0 As SqlDataAdapter
        Dim dbstring0 As String
        Dim dsfile0 As DataSet
        Dim da As SqlDataAdapter


        If conn.State = ConnectionState.Closed Then conn.Open()
        dbstring = "User_manualQA"
        cmd = Nothing
        cmd = New SqlCommand(dbstring, conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@file_id_LIST", file_id_list)
        cmd.Parameters.AddWithValue("@uid", commonUser.Common.uID)

        dsfile = New DataSet
        da0 = New SqlDataAdapter(cmd)
        da0.Fill(dsfile)


        ' Runs after the queueing call on the same connection, so the files just queued can be
        ' returned.
        dbstring0 = "getmanualFileid"
        cmd = Nothing
        cmd = New SqlCommand(dbstring0, conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@uid", commonUser.Common.uID)
        dsfile0 = New DataSet
        da = New SqlDataAdapter(cmd)
        da.Fill(dsfile0)
        ' With no row, the verify screen keeps its current file id; with the verify screen closed,
        ' the ids stay queued for it.
        If dsfile0.Tables(0).Rows.Count > 0 AndAlso frm_QAnVerify IsNot Nothing Then
            frm_QAnVerify.txt_fileid.Text = dsfile0.Tables(0).Rows(0).Item("file_id").ToString.Trim
        End If

        Try
            ' Loads the card just written into the verify screen's box.
            If frm_QAnVerify.txt_fileid.Text <> "" Then
                frm_QAnVerify.getfiledetail(CInt(frm_QAnVerify.txt_fileid.Text))
            End If
        Catch ex As Exception

        End Try
        Me.Close()
    End Sub

    Private Sub txt_fileid_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_fileid.KeyPress
        ' Only backspace (8), Enter (13), which puts the next id on its own line, and digits
        ' (48-57) are accepted as typed keys.
        If Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 13 Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                e.Handled = True
            End If
        End If
    End Sub
End Class
End Namespace
