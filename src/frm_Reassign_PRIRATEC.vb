' This form moves a chosen number of cards from one user's drawer to another user. It does so
' through a chain of combo boxes: environment, office, from-user, then cabinet plus target user,
' then drawer, and last the count of cards in that drawer. Each fill method runs a stored
' procedure with the selections above it as parameters and binds the result. For a non-empty
' table, the selection-change handler of the bound box runs the next fill. All methods share one
' connection and the cmd and da fields. The first button checks the entries, calls
' SP_RA_AssignCard and rebuilds the whole chain.
Imports System.Data.SqlClient
Namespace Service_Order_DRATAVIO
Public Class frm_Reassign_PRIRATEC
    Dim da As SqlDataAdapter = Nothing
    ''' <summary>
    ''' The methods open this connection only when it is not open and close it when done. This
    ''' matters because the fills nest through the change handlers, so an inner call may close it
    ''' before the outer call's own check.
    ''' </summary>
    Dim conn As New SqlConnection(commonUser.Common.conn)
    Dim cmd As SqlCommand = Nothing
    Private Sub frm_Reassign_PRIRATEC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The environment list is bound first so that resetvalues can walk every lower level from
        ' a real selection.
        FillUserENV()
        resetvalues()
    End Sub
    ''' <summary>
    ''' Each level is filled explicitly from top to bottom, because every fill reads the
    ''' SelectedValue of the boxes above it. The target-user list comes after the from-user box,
    ''' which it depends on. The entered count is then cleared and the available count refreshed.
    ''' </summary>
    Sub resetvalues()
        Me.Cursor = Cursors.WaitCursor
        FillUserENVOff()
        FillUserENVOff_user()
        FillUserENVOff_CAB()
        FillUserENVOff_DRW()

        FillENVAssigned_to()

        txt_assignedcnt.Text = ""
        assigned()

        Me.Cursor = Cursors.Default
    End Sub
    Sub FillUserENV()
        Try
            ' The check on the state lets this run while a caller already holds the connection
            ' open.
            If conn.State <> ConnectionState.Open Then conn.Open()

            Dim i As Int32 = 0
            Dim sql As String = "SP_RA_SelectENV"

            cmd = Nothing
            cmd = New SqlCommand(sql, conn)
            cmd.CommandType = CommandType.StoredProcedure


            Dim dts As New DataSet
            da = New SqlDataAdapter(cmd)
            da.Fill(dts)

            ' Binding here can raise ddl_env's SelectedIndexChanged, which fills the offices.
            ddl_env.DataSource = dts.Tables(0)
            ddl_env.DisplayMember = "NAME"
            ddl_env.ValueMember = "ID"

        Catch ex As Exception
            ' Only this fill reports a failure. The other fills have empty catches, so on error
            ' they keep their old list and show no message.
            MsgBox(ex.Message)
        End Try
        ' The close sits outside the Try so it still runs after a failure. The state check covers
        ' an inner call that has already closed the connection.
        If conn.State = ConnectionState.Open Then conn.Close()
    End Sub
    Sub FillUserENVOff()
        Try
            If conn.State <> ConnectionState.Open Then conn.Open()

            Dim i As Int32 = 0
            Dim sql As String = "SP_RA_SelectENVOff"

            cmd = Nothing
            cmd = New SqlCommand(sql, conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@env", ddl_env.SelectedValue)

            Dim dts As New DataSet
            da = New SqlDataAdapter(cmd)
            da.Fill(dts)

            ddl_office.DataSource = dts.Tables(0)
            ddl_office.DisplayMember = "NAME"
            ddl_office.ValueMember = "ID"
            ' Under Mono an empty table raises no SelectedIndexChanged, so what its handler runs is run
            ' here; the same follows the bindings of the from-users, cabinets and drawers.
            If dts.Tables(0).Rows.Count = 0 Then FillUserENVOff_user()

        Catch ex As Exception

        End Try
        If conn.State = ConnectionState.Open Then conn.Close()
    End Sub
    Sub FillUserENVOff_user()
        Try
            If conn.State <> ConnectionState.Open Then conn.Open()

            Dim i As Int32 = 0
            Dim sql As String = "SP_RA_SelectENVOff_users"

            cmd = Nothing
            cmd = New SqlCommand(sql, conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@env", ddl_env.SelectedValue)
            cmd.Parameters.AddWithValue("@off", ddl_office.SelectedValue)

            Dim dts As New DataSet
            da = New SqlDataAdapter(cmd)
            da.Fill(dts)

            ddl_FromUser.DataSource = dts.Tables(0)
            ddl_FromUser.DisplayMember = "NAME"
            ddl_FromUser.ValueMember = "ID"
            ' With no users, no handler fires, so the two calls made by ddl_FromUser's handler are
            ' repeated here.
            If dts.Tables(0).Rows.Count = 0 Then FillUserENVOff_CAB() : FillENVAssigned_to()

        Catch ex As Exception

        End Try
        If conn.State = ConnectionState.Open Then conn.Close()
    End Sub
    Sub FillUserENVOff_CAB()
        Try
            If conn.State <> ConnectionState.Open Then conn.Open()

            Dim i As Int32 = 0
            Dim sql As String = "SP_RA_SelectENVOff_CAB"

            cmd = Nothing
            cmd = New SqlCommand(sql, conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@env", ddl_env.SelectedValue)
            cmd.Parameters.AddWithValue("@off", ddl_office.SelectedValue)
            cmd.Parameters.AddWithValue("@assigned_to", ddl_FromUser.SelectedValue)

            Dim dts As New DataSet
            da = New SqlDataAdapter(cmd)
            da.Fill(dts)

            ddl_cabinet.DataSource = dts.Tables(0)
            ddl_cabinet.DisplayMember = "NAME"
            ddl_cabinet.ValueMember = "ID"
            ' With no cabinets, the drawer list is refreshed directly so it does not keep drawers
            ' of the previous cabinet.
            If dts.Tables(0).Rows.Count = 0 Then FillUserENVOff_DRW()

        Catch ex As Exception

        End Try
        If conn.State = ConnectionState.Open Then conn.Close()
    End Sub
    Sub FillUserENVOff_DRW()
        Try
            If conn.State <> ConnectionState.Open Then conn.Open()

            Dim i As Int32 = 0
            Dim sql As String = "SP_RA_SelectENVOff_DRW"

            cmd = Nothing
            cmd = New SqlCommand(sql, conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@env", ddl_env.SelectedValue)
            cmd.Parameters.AddWithValue("@off", ddl_office.SelectedValue)
            cmd.Parameters.AddWithValue("@assigned_to", ddl_FromUser.SelectedValue)
            cmd.Parameters.AddWithValue("@cabinet", ddl_cabinet.SelectedValue)

            Dim dts As New DataSet
            da = New SqlDataAdapter(cmd)
            da.Fill(dts)

            ddl_drawer.DataSource = dts.Tables(0)
            ddl_drawer.DisplayMember = "NAME"
            ddl_drawer.ValueMember = "ID"
            ' With no drawers, the count is refreshed directly, since the drawer handler will not
            ' run.
            If dts.Tables(0).Rows.Count = 0 Then assigned()

        Catch ex As Exception

        End Try
        If conn.State = ConnectionState.Open Then conn.Close()
    End Sub
    ''' <summary>
    ''' The target users are filtered by environment and from-user only; the office is not passed.
    ''' </summary>
    Sub FillENVAssigned_to()
        Try
            If conn.State <> ConnectionState.Open Then conn.Open()

            Dim i As Int32 = 0
            Dim sql As String = "SP_RA_SelectAssignedTo"

            cmd = Nothing
            cmd = New SqlCommand(sql, conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@env", ddl_env.SelectedValue)
            cmd.Parameters.AddWithValue("@assigned_to", ddl_FromUser.SelectedValue)


            Dim dts As New DataSet
            da = New SqlDataAdapter(cmd)
            da.Fill(dts)

            ddl_AssignedTo.DataSource = dts.Tables(0)
            ddl_AssignedTo.DisplayMember = "NAME"
            ddl_AssignedTo.ValueMember = "ID"

        Catch ex As Exception

        End Try
        If conn.State = ConnectionState.Open Then conn.Close()
    End Sub

    Private Sub assigned()
        Try
            ' Unlike the fills, this checks for Closed rather than for not-Open.
            If conn.State = ConnectionState.Closed Then conn.Open()
            Dim sql As String
            Dim rdr As SqlDataReader = Nothing
            sql = "SP_RA_GetCardCount"
            cmd = New SqlCommand(sql, conn)
            cmd.CommandType = CommandType.StoredProcedure

            cmd.Parameters.AddWithValue("@env", ddl_env.SelectedValue)
            cmd.Parameters.AddWithValue("@off", ddl_office.SelectedValue)
            cmd.Parameters.AddWithValue("@assigned_to", ddl_FromUser.SelectedValue)
            cmd.Parameters.AddWithValue("@cabinet", ddl_cabinet.SelectedValue)
            cmd.Parameters.AddWithValue("@seq_no", ddl_drawer.SelectedValue)

            ' CloseConnection makes the rdr.Close below also close the shared connection.
            rdr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            If rdr.Read Then
                ' If the procedure returns no row, txt_cnt keeps its previous value.
                txt_cnt.Text = rdr.Item(0).ToString
            End If
            rdr.Close()

        Catch ex As Exception
            ' An empty txt_cnt makes the later CInt(txt_cnt.Text) in Button1_Click throw, and its
            ' outer catch shows the message.
            txt_cnt.Text = ""
        End Try

    End Sub

    Private Sub ddl_env_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_env.SelectedIndexChanged
        FillUserENVOff()
    End Sub

    Private Sub ddl_office_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_office.SelectedIndexChanged
        FillUserENVOff_user()
    End Sub

    ''' <summary>
    ''' Both the cabinets and the target users depend on the from-user, so both are refilled.
    ''' </summary>
    Private Sub ddl_FromUser_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_FromUser.SelectedIndexChanged
        FillUserENVOff_CAB()
        FillENVAssigned_to()
    End Sub

    Private Sub ddl_cabinet_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_cabinet.SelectedIndexChanged
        FillUserENVOff_DRW()
    End Sub

    Private Sub ddl_drawer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_drawer.SelectedIndexChanged
        assigned()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try

            ' Every Exit Sub below still passes through the Finally, which closes this connection.
            If conn.State = ConnectionState.Closed Then conn.Open()
            ' No drawer chosen (Nothing counts as 0) or a drawer id below 1 is refused.
            If ddl_drawer.SelectedValue <= 0 Then
                MsgBox("Select Drawer.", vbOKOnly + vbInformation, "Re-Assigning Card")
                Exit Sub
            End If
            Dim res As DialogResult
            Dim cnt As Integer = 0

            Try
                ' Under late conversion, the trimmed text becomes an Integer. For example, "7"
                ' gives 7, while "abc" or an empty box throws and is refused here.
                cnt = txt_assignedcnt.Text.Trim
            Catch ex As Exception
                MsgBox("Give correct number of cards to be reassigned.", vbOKOnly + vbInformation, "Re-Assigning Card")
                txt_assignedcnt.Focus()
                Exit Sub
            End Try

            ' The target user gets the same guard as the drawer: Nothing or an id below 1 stops
            ' the reassignment.
            If ddl_AssignedTo.SelectedValue <= 0 Then
                MsgBox("Select Assigned To User.", vbOKOnly + vbInformation, "Re-Assigning Card")
                ddl_AssignedTo.Focus()
                Exit Sub
            End If
            ' The count must lie between 1 and the available count. With txt_cnt at 10, the
            ' entries 0 and 12 are refused and 5 passes. Or does not short-circuit, so both sides
            ' are always converted.
            If (txt_assignedcnt.Text.Trim <= 0 Or CInt(txt_assignedcnt.Text.Trim) > CInt(txt_cnt.Text.Trim)) Then
                MsgBox("Give correct number of cards to be reassigned.", vbOKOnly + vbInformation, "Re-Assigning Card")
                txt_assignedcnt.Focus()
                Exit Sub
            End If


            ' MsgBox returns a MsgBoxResult that is compared with DialogResult.Cancel; Cancel has
            ' the same value in both enums.
            res = MsgBox("Are you sure, You want to re-assign cards to " + ddl_AssignedTo.Text + " ?", MsgBoxStyle.OkCancel, "Re-Assigning Data")
            If res = DialogResult.Cancel Then Exit Sub

            Dim sql As String
            sql = "SP_RA_AssignCard"
            cmd = Nothing
            cmd = New SqlCommand(sql, conn)
            cmd.CommandType = CommandType.StoredProcedure

            cmd.Parameters.AddWithValue("@env", ddl_env.SelectedValue)
            cmd.Parameters.AddWithValue("@off", ddl_office.SelectedValue)
            cmd.Parameters.AddWithValue("@assigned_to", ddl_FromUser.SelectedValue)
            cmd.Parameters.AddWithValue("@cabinet", ddl_cabinet.SelectedValue)
            cmd.Parameters.AddWithValue("@seq_no", ddl_drawer.SelectedValue)
            cmd.Parameters.AddWithValue("@assigned_user", ddl_AssignedTo.SelectedValue)

            ' The count converted above is sent. It is the same value that the range check
            ' tested.
            cmd.Parameters.AddWithValue("@asscnt", cnt)
            ' The id in commonUser.Common.uID is recorded as the one making the reassignment.
            cmd.Parameters.AddWithValue("@assignby", commonUser.Common.uID)
            cmd.ExecuteNonQuery()

            MsgBox("The cards are succesfully re-assigned.", vbOKOnly + vbInformation, "Re-Assigning Data")

            ' Reloading every list and the count makes the form show the drawer's new card total.
            resetvalues()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Clearing rebuilds every list from the current environment selection and empties the
        ' entered count.
        resetvalues()
    End Sub

End Class
End Namespace
