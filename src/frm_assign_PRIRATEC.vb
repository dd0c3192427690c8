' A form that assigns a storage drawer to a production user and a QA user through SQL Server
' stored procedures. On load it fills the two user lists and the office list. Choosing an office
' loads its cabinets, and choosing a cabinet loads its drawers, because each list's
' SelectedIndexChanged handler refills the next list. Button1 sends the chosen drawer and users to
' the update procedure and then reloads the offices, which starts the chain again. All methods
' share one connection. Each method opens it if needed and closes it when done, so a call nested
' through a binding event can leave it closed for its caller.
Imports System.Data.SqlClient

Namespace Service_Order_DRATAVIO
Public Class frm_assign_PRIRATEC
    ''' <summary>
    ''' Shared by every fill and by Button1, so each method replaces the command and adapter before
    ''' using them.
    ''' </summary>
    Dim da As SqlDataAdapter = Nothing
    Dim conn As New SqlConnection(commonUser.common.conn)
    Dim cmd As SqlCommand = Nothing

    Private Sub frm_assign_PRIRATEC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillUserProd()
        FillUserQA()
        FillOffice()
    End Sub

    Sub FillUserProd()
        Try
            ' The connection is opened only when it is not already open, because a method can run
            ' while a caller holds it open.
            If conn.State <> ConnectionState.Open Then
                conn.Open()
            End If

            Dim strQuery As String = "SO_SelectUser_Assign"
            cmd = Nothing
            cmd = New SqlCommand(strQuery, conn)
            cmd.CommandType = CommandType.StoredProcedure
            ' The same procedure serves both user lists. The @Type value selects which users come
            ' back: "DEP" here and "QDEP" in FillUserQA.
            cmd.Parameters.AddWithValue("@Type", "DEP")
            Dim ds As DataSet = New DataSet()
            da = New SqlDataAdapter(cmd)
            da.Fill(ds)
            ddl_UserProd.DataSource = ds.Tables(0)
            ddl_UserProd.DisplayMember = "USER_NAME"
            ddl_UserProd.ValueMember = "id"

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' The connection is closed here even when a caller opened it, so any caller that still
        ' needs it must reopen it.
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
    End Sub

    Sub FillUserQA()
        Try
            If conn.State <> ConnectionState.Open Then
                conn.Open()
            End If

            Dim strQuery As String = "SO_SelectUser_Assign"
            cmd = Nothing
            cmd = New SqlCommand(strQuery, conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@Type", "QDEP")
            Dim ds As DataSet = New DataSet()
            da = New SqlDataAdapter(cmd)
            da.Fill(ds)
            ddl_UserQA.DataSource = ds.Tables(0)
            ddl_UserQA.DisplayMember = "USER_NAME"
            ddl_UserQA.ValueMember = "id"

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
    End Sub

    Sub FillOffice()
        Try
            If conn.State <> ConnectionState.Open Then
                conn.Open()
            End If

            Dim strQuery As String = "GetOffices_Assign"
            cmd = Nothing
            cmd = New SqlCommand(strQuery, conn)
            cmd.CommandType = CommandType.StoredProcedure
            Dim ds As DataSet = New DataSet()
            da = New SqlDataAdapter(cmd)
            da.Fill(ds)
            ' DisplayMember and ValueMember are set before DataSource, so a SelectedIndexChanged
            ' raised by binding already sees the ID column as SelectedValue. Otherwise
            ' SelectedValue would be a row object, Convert.ToInt16 in FillCabinet would throw, and
            ' the cabinets would be loaded for office -1.
            ddl_office.DisplayMember = "Name"
            ddl_office.ValueMember = "ID"
            ddl_office.DataSource = ds.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
    End Sub

    Sub FillCabinet()
        Try
            If conn.State <> ConnectionState.Open Then
                conn.Open()
            End If
            ' The variable is an Object so it can hold either the Int16 result or the Integer
            ' fallback of -1.
            Dim officeid As Object = 0
            Try
                ' Convert.ToInt16 gives 0 when nothing is selected. It throws when SelectedValue
                ' exceeds 32767, and only a throw yields -1.
                officeid = Convert.ToInt16(ddl_office.SelectedValue)
            Catch ex As Exception
                officeid = -1
            End Try
            Dim strQuery As String = "GetCabinets_Assign"
            cmd = Nothing
            cmd = New SqlCommand(strQuery, conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@OfficeId", officeid)
            Dim ds As DataSet = New DataSet()
            da = New SqlDataAdapter(cmd)
            da.Fill(ds)
            ddl_cabinet.DisplayMember = "Name"
            ddl_cabinet.ValueMember = "ID"
            ' Binding can trigger FillDrawer, which closes the shared connection. An empty table
            ' raises no SelectedIndexChanged under Mono, so the drawers are refilled here.
            ddl_cabinet.DataSource = ds.Tables(0)
            ' This call reopens the connection itself, so it works even after a binding-triggered
            ' FillDrawer has closed it.
            If ds.Tables(0).Rows.Count = 0 Then FillDrawer()

        Catch ex As Exception
        End Try

        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
    End Sub


    Sub FillDrawer()
        Try
            If conn.State <> ConnectionState.Open Then
                conn.Open()
            End If
            Dim officeid As Object = 0
            Try
                officeid = Convert.ToInt16(ddl_office.SelectedValue)
            Catch ex As Exception
                officeid = -1
            End Try
            ' The cabinet ID is read the same way as the office ID. A value that cannot be
            ' converted is sent as -1.
            Dim cabinetId As Object = 0
            Try
                cabinetId = Convert.ToInt16(ddl_cabinet.SelectedValue)
            Catch ex As Exception
                cabinetId = -1
            End Try
            Dim strQuery As String = "GetDrawer_Assign"
            cmd = Nothing
            cmd = New SqlCommand(strQuery, conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@OfficeId", officeid)
            cmd.Parameters.AddWithValue("@Cabinetid", cabinetId)
            Dim ds As DataSet = New DataSet()
            da = New SqlDataAdapter(cmd)
            da.Fill(ds)
            ddl_drawer.DataSource = ds.Tables(0)
            ddl_drawer.DisplayMember = "Name"
            ddl_drawer.ValueMember = "ID"

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Only the displayed text is cleared. The bound data sources and their rows stay in place.
    ''' </summary>
    Private Sub reset_form()
        ddl_office.Text = ""
        ddl_office.Focus()
        ddl_cabinet.Text = ""
        ddl_drawer.Text = ""
        ddl_UserProd.Text = ""
        ddl_UserQA.Text = ""
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        reset_form()
    End Sub

    Private Sub ddl_office_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_office.SelectedIndexChanged
        FillCabinet()
    End Sub

    Private Sub ddl_cabinet_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_cabinet.SelectedIndexChanged
        FillDrawer()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If
            ' A drawer ID of zero or below stops the assignment before the confirmation prompt.
            If (ddl_drawer.SelectedValue <= 0) Then
                MsgBox("Select Drawer.", MsgBoxStyle.Information, "Assigning Data")
                Exit Sub
            End If
            Dim userresponse As DialogResult = MsgBox("Are you sure, You want to assign data to " & ddl_UserProd.Text & " ?", MsgBoxStyle.OkCancel, "Assigning Data")
            ' When the user cancels, nothing is written to the database. The connection stays open
            ' until a later method closes it.
            If userresponse = DialogResult.Cancel Then
                Exit Sub
            End If
            Dim strQuery As String = "SO_UpdatetblParent_Assign"
            cmd = Nothing
            cmd = New SqlCommand(strQuery, conn)
            cmd.CommandType = CommandType.StoredProcedure
            ' All three IDs are sent as trimmed strings rather than numbers.
            cmd.Parameters.AddWithValue("@drawerid", ddl_drawer.SelectedValue.ToString().Trim())
            cmd.Parameters.AddWithValue("@UserProd", ddl_UserProd.SelectedValue.ToString().Trim())
            cmd.Parameters.AddWithValue("@UserQA", ddl_UserQA.SelectedValue.ToString().Trim())
            cmd.ExecuteNonQuery()
            MsgBox("The data is succesfully assigned.", MsgBoxStyle.Information, "Assigning Data")
            ' Rebinding the offices can cascade into FillCabinet and FillDrawer, and FillOffice
            ' closes the connection. Because of that, the check below usually finds it already
            ' closed.
            FillOffice()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
    End Sub


End Class
End Namespace
