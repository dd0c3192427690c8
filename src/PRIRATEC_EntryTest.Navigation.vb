' Supports a data-entry form that resolves a typed address to a premise number, looks up an
' operating-area description, loads the details of a file and moves between the files assigned to
' the current user. The database methods share the form-level conn and cmd. Each one opens conn if
' it is closed and runs a stored procedure through ExecuteReader(CommandBehavior.CloseConnection),
' so closing the reader also closes the connection. Each navigation button first asks a
' get*_fileid function for a target id, where 0 means none, and then passes a positive id to
' getfiledetail. The text of cmb_formtype decides which panel and which city combo are used.
Imports System.Data.SqlClient

Namespace Service_Order_DRATAVIO
Partial Public Class PRIRATEC_EntryTest
    Inherits System.Windows.Forms.Form

#Region "Combobox-Validate Leave"


    ''' <summary>
    ''' Recomputes the premise number each time the user leaves the street-type combo, using the
    ''' second address set. Whatever get_premiseno returns, including an empty string on a failed
    ''' match, overwrites txt_PremiseNo2.
    ''' </summary>
    Private Sub ddl_Type2_Leave(sender As System.Object, e As System.EventArgs) Handles ddl_Type2.Leave
        txt_PremiseNo2.Text = get_premiseno(txt_StreetNo2.Text.Trim, ddl_Sub1_2.Text.Trim, ddl_Prefix2.Text.Trim, ddl_StreetName2.Text.Trim, ddl_Type2.Text.Trim, ddl_suffix2.Text.Trim, txt_APT2.Text.Trim, txt_BLVD2.Text.Trim, txt_SUITE2.Text.Trim, txt_LOT2.Text.Trim)
    End Sub
    ''' <summary>
    ''' Sends the address parts to Get_premise_no. Exactly one matching row gives its first column
    ''' as the premise number and sets the city from its second column. No rows, or two or more
    ''' rows, return "" and refill the city combo so the user can pick a city and try again.
    ''' </summary>
    Public Function get_premiseno(ByVal HOUSE_NO As String, ByVal ADDR_PREFIX_1 As String, ByVal ADDR_PREFIX_2 As String, ByVal STREET_NM As String, ByVal STREET_SUFFIX_CD As String, ByVal ADDR_SUFFIX_CD As String, ByVal APARTMENT_NUMBER As String, ByVal BUILDING_NUMBER As String, ByVal SUITE As String, ByVal LOT_NO As String)
        Dim pre1, pre2, suffix, apt, bn, suit, lotno, city_name As String
        Dim c As Integer
        Dim dr As SqlDataReader = Nothing
        Dim house, btl, lotname As String
        Dim street, type As String
        Dim premise_no As String = ""
        ' The connection is left open here on purpose, because the reader below is opened with
        ' CloseConnection and closing it releases the connection.
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If

        ' The house number is the one required part. A blank value closes the connection and
        ' returns "" before any query runs.
        If HOUSE_NO.Trim.Length = 0 Then
            MsgBox("Address does not matches. Check it again.", MsgBoxStyle.Information, "Address Exception")
            premise_no = ""
            conn.Close()
            Return premise_no
        End If
        house = HOUSE_NO
        apt = ""
        bn = ""
        suit = ""
        lotno = ""
        ' Each optional part that is blank or whitespace-only is sent as "". Any other value is
        ' passed as given, so "  " becomes "" but " A" keeps its space (the Leave handler trims
        ' before calling).
        If ADDR_PREFIX_1.Trim.Length = 0 Then
            pre1 = ""
        Else
            pre1 = ADDR_PREFIX_1
        End If
        If ADDR_PREFIX_2.Trim.Length = 0 Then
            pre2 = ""
        Else
            pre2 = ADDR_PREFIX_2
        End If
        If STREET_NM.Trim.Length = 0 Then
            street = ""
        Else
            street = STREET_NM
        End If
        If STREET_SUFFIX_CD.Trim.Length = 0 Then
            type = ""
        Else
            type = STREET_SUFFIX_CD
        End If
        If ADDR_SUFFIX_CD.Trim.Length = 0 Then
            suffix = ""
        Else
            suffix = ADDR_SUFFIX_CD
        End If
        If APARTMENT_NUMBER.Trim.Length = 0 Then
            apt = ""
        Else
            apt = APARTMENT_NUMBER
        End If
        If BUILDING_NUMBER.Trim.Length = 0 Then
            bn = ""
        Else
            bn = BUILDING_NUMBER
        End If
        If SUITE.Trim.Length = 0 Then
            suit = ""
        Else
            suit = SUITE
        End If
        If LOT_NO.Trim.Length = 0 Then
            lotno = ""
        Else
            lotno = LOT_NO
        End If
        dr = Nothing
        ' This procedure name is used only to refill the city list when the address matches more
        ' than one row.
        Dim storedproc = "SO_FrmQagettownname"
        cmd = New SqlCommand("Get_premise_no", conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@HOUSE_NO", house)
        cmd.Parameters.AddWithValue("@ADDR_PREFIX_1", pre1)
        cmd.Parameters.AddWithValue("@ADDR_PREFIX_2", pre2)
        cmd.Parameters.AddWithValue("@STREET_NM", street)
        cmd.Parameters.AddWithValue("@STREET_SUFFIX_CD", type)
        cmd.Parameters.AddWithValue("@ADDR_SUFFIX_CD", suffix)
        cmd.Parameters.AddWithValue("@APARTMENT_NUMBER", apt)
        cmd.Parameters.AddWithValue("@BUILDING_NUMBER", bn)
        cmd.Parameters.AddWithValue("@SUITE", suit)
        cmd.Parameters.AddWithValue("@LOT_NO", lotno)


        ' Because of CloseConnection, every dr.Close below also closes conn.
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        ' c counts the rows read so far. Only the difference between one row and more than one
        ' matters.
        c = 0
        If dr.HasRows Then

            ' The first row fills premise_no and the city. The loop stops once c reaches 2, so
            ' three matching rows give c = 2 and take the multiple-match branch without reading
            ' the third row.
            Do While dr.Read
                If c = 0 Then
                    premise_no = dr.Item(0).ToString
                    set_city(dr.Item(1).ToString)
                End If
                c = c + 1
                If c = 2 Then
                    Exit Do
                End If
            Loop
            ' With two or more matching rows the premise number is cleared and the city list is
            ' refilled for the user to choose from.
            If c > 1 Then
                premise_no = ""
                MsgBox("Multiple Address, Choose correct city .", MsgBoxStyle.Information, "Address Exception")
                ' The reader is closed first so the connection is not held by an open reader while
                ' the city combo is refilled.
                dr.Close()
                filter_cities(storedproc)
            End If

        Else

            ' No row matched, so the city combo is reloaded with the general list from
            ' SO_frmQaGetcombovalue.
            premise_no = ""
            dr.Close()
            filter_cities("SO_frmQaGetcombovalue")
            MsgBox("Address does not matches. Check it again.", MsgBoxStyle.Information, "Address Exception")


        End If
        ' This closes the reader on the single-match path, where it is still open. On the other
        ' paths it was already closed, and closing it again has no effect.
        dr.Close()

        Return premise_no
    End Function

    ''' <summary>
    ''' Writes the city into the combo for the selected form type. Any other cmb_formtype text
    ''' leaves both combos unchanged.
    ''' </summary>
    Private Sub set_city(ByVal city As String)
        If cmb_formtype.Text.Trim = "Service Record" Then
            ddl_CityName.Text = city
        ElseIf cmb_formtype.Text.Trim = "Service Record-2" Then
            ddl_CityName2.Text = city
        End If

    End Sub
    ''' <summary>
    ''' Reloads the city combo of the selected form type from the given stored procedure through
    ''' Fill_ComboFields. An unrecognised form type reloads nothing.
    ''' </summary>
    Private Sub filter_cities(ByVal sqls As String)
        If cmb_formtype.Text.Trim = "Service Record" Then
            Fill_ComboFields(ddl_CityName, sqls)
        ElseIf cmb_formtype.Text.Trim = "Service Record-2" Then
            Fill_ComboFields(ddl_CityName2, sqls)

        End If

    End Sub


    ''' <summary>
    ''' Lets through only backspace (code 8) and the digits 0–9 (codes 48–57). For example '7' (55)
    ''' is accepted, while 'a' (97) is marked Handled and so is discarded.
    ''' </summary>
    Private Sub txt_PSID2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        If Asc(e.KeyChar) <> 8 Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                e.Handled = True
            End If
        End If


    End Sub

    ''' <summary>
    ''' Applies the same digits-and-backspace filter to txt_nos.
    ''' </summary>
    Private Sub txt_nos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_nos.KeyPress
        If Asc(e.KeyChar) <> 8 Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                e.Handled = True
            End If
        End If


    End Sub

#End Region
#Region "Combobox-:Validate Leave"
    'Code for "Leave" event on combobox, textbox and autofill of txtbox
    Private Sub ddl_LOA2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_LOA2.Leave
        ' Looks up the description for the LOA code in the combo. A match fills the description
        ' and copies the code into the operating-area box, and no match clears both. An error is
        ' shown in a message box, and Finally always closes the reader.
        Dim dr As SqlDataReader = Nothing
        Try

            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If
            cmd = New SqlCommand("Get_LOA_Desc", conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@LOA", ddl_LOA2.Text)
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            If dr.Read Then

                txt_LOCdescription2.Text = dr("LOC_DESC").ToString
                txt_OperatingArea2.Text = ddl_LOA2.Text
            Else
                txt_LOCdescription2.Text = ""
                txt_OperatingArea2.Text = ""
            End If


            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            If dr IsNot Nothing Then
                dr.Close()
            End If
        End Try
    End Sub
#End Region
#Region "Get the file details from file table"
    ''' <summary>
    ''' Loads one file into the form. An id of 0 means no file is assigned, so the fields are
    ''' cleared and the method returns. Otherwise the file row fills the id, description, status and
    ''' last remark and opens its image, and then getfiledata runs and the panel for the form type
    ''' is shown.
    ''' </summary>
    Private Sub getfiledetail(ByVal file_id As Integer)

        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        Try
            If file_id = 0 Then
                MessageBox.Show("No file assigned to you, Contact system admin !!! ")
                txt_fileid.Text = ""
                txt_filedesc.Text = ""
                conn.Close()
                Exit Sub
            End If
        Catch
        End Try

        Dim dr As SqlDataReader = Nothing

        ' The query is limited by image location, file id and the current user, so a file assigned
        ' to another user returns no row and leaves the fields as they were.
        cmd = New SqlCommand("SO_FrmDataentry_getfiledetails", conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@imglocation", im_location)
        cmd.Parameters.AddWithValue("@fileid", file_id)
        cmd.Parameters.AddWithValue("@assignedto", commonUser.Common.uID)

        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        If dr.Read() Then

            ' Column 0 passes through CInt before it becomes text, so a non-numeric value throws
            ' here.
            txt_fileid.Text = CInt(dr(0).ToString)
            txt_filedesc.Text = dr(1).ToString
            txt_FileStatus.Text = dr("fstatus").ToString
            txt_passcomment.Text = dr("last_remark").ToString
            ' The browser is pointed at a pre-signed URL built from the second column, the same
            ' value shown as the description.
            wbr_awsfiles.Navigate(GeneratePreSignedURL(dr.Item(1).ToString))
        End If

        dr.Close()
        ' getfiledata runs even when no detail row was read, as long as the id was non-zero.
        getfiledata(file_id)
        ' Only one of the two panels is visible at a time, chosen by the form type. Any other form
        ' type leaves the panels as they were.
        If cmb_formtype.Text.Trim = "Service Record" Then
            Panel_ServiceRecord.Visible = True
            Panel_ServiceRecord2.Visible = False
        ElseIf cmb_formtype.Text.Trim = "Service Record-2" Then

            Panel_ServiceRecord.Visible = False
            Panel_ServiceRecord2.Visible = True

        End If
        txt_StreetNo.Focus()
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
    End Sub
#End Region
#Region "Min Fileid along with navigate files Button Code"
    ''' <summary>
    ''' Returns the file id from the first row for the current user, converted from text to Integer.
    ''' If there is no row, or the id is 0, it falls back to getminfile_processed, so 0 comes back
    ''' only when both procedures give nothing.
    ''' </summary>
    Public Function getminfile_notprocessed()
        Dim file_id As Integer

        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        Dim dr As SqlDataReader = Nothing

        cmd = New SqlCommand("SO_FrmDataentryMinfile_Notprocessed", conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@assignedto", commonUser.Common.uID)
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        If dr.Read() Then

            file_id = dr(0).ToString

        Else
            file_id = 0
        End If

        dr.Close()
        ' No row, or a returned id of 0, falls back to processed files once the reader is closed.
        If file_id = 0 Then
            file_id = getminfile_processed()
        End If
        Return file_id
    End Function
    ''' <summary>
    ''' Returns the first-column id of the first row for the current user, or 0 when the procedure
    ''' returns no rows.
    ''' </summary>
    Public Function getminfile_processed()
        Dim file_id As Integer

        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        Dim dr As SqlDataReader = Nothing

        cmd = New SqlCommand("SO_FrmDataentryMinfile_Processed", conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@assignedto", commonUser.Common.uID)
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        If dr.Read() Then

            file_id = dr(0).ToString

        Else
            file_id = 0
        End If

        dr.Close()

        Return file_id
    End Function
    ''' <summary>
    ''' Asks for confirmation, and Cancel stops here. getfirst_fileid is called twice, once to test
    ''' for a positive id and once to load it, so each click makes two round trips. Val on empty
    ''' text gives 0 as the current id.
    ''' </summary>
    Private Sub btn_first_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_first.Click
        Dim dlgresult As DialogResult = MsgBox("Are you sure, you want to go to first record?", MsgBoxStyle.OkCancel, "Data Entry")
        If dlgresult = DialogResult.Cancel Then
            Exit Sub
        End If


        If getfirst_fileid(Val(txt_fileid.Text.Trim)) > 0 Then
            getfiledetail(getfirst_fileid(Val(txt_fileid.Text.Trim)))
        Else
            ' When no file is found, the submit button is relabelled UPDATE.
            MsgBox("No More image files available.", MsgBoxStyle.Information, "First Image")
            btn_submit.Text = "UPDATE"

        End If
    End Sub

    ''' <summary>
    ''' Moves back one file without asking for confirmation. It uses the same test-then-load
    ''' pattern, and a result of 0 gives a message and the UPDATE label.
    ''' </summary>
    Private Sub btn_prev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_prev.Click
        If getprev_fileid(Val(txt_fileid.Text.Trim)) > 0 Then
            getfiledetail(getprev_fileid(Val(txt_fileid.Text.Trim)))
        Else
            MsgBox("No More image files available.", MsgBoxStyle.Information, "Previous Image")
            btn_submit.Text = "UPDATE"

        End If
    End Sub

    ''' <summary>
    ''' The current id is handed to the quick-view form through the shared commonUser.Common.imageid
    ''' before the modal dialog opens.
    ''' </summary>
    Private Sub btn_quckview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_quckview.Click
        commonUser.Common.imageid = txt_fileid.Text.Trim
        Dim obj As frm_quickview = New frm_quickview
        obj.ShowDialog()
        obj.BringToFront()
        obj.Focus()
    End Sub

    ''' <summary>
    ''' Moves to the next file without asking for confirmation. It uses the same two-call pattern as
    ''' the other navigation buttons.
    ''' </summary>
    Private Sub btn_next_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_next.Click
        If getnext_fileid(Val(txt_fileid.Text.Trim)) > 0 Then
            getfiledetail(getnext_fileid(Val(txt_fileid.Text.Trim)))
        Else
            MsgBox("No More image files available.", MsgBoxStyle.Information, "Next Image")
            btn_submit.Text = "UPDATE"
        End If

    End Sub

    ''' <summary>
    ''' Asks for confirmation and then jumps to the id returned by getlast_fileid. A result of 0
    ''' shows a message instead.
    ''' </summary>
    Private Sub btn_last_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_last.Click
        Dim dlgresult As DialogResult = MsgBox("Are you sure, you want to go to last record?", MsgBoxStyle.OkCancel, "Data Entry")
        If dlgresult = DialogResult.Cancel Then
            Exit Sub
        End If
        If getlast_fileid(Val(txt_fileid.Text.Trim)) > 0 Then
            getfiledetail(getlast_fileid(Val(txt_fileid.Text.Trim)))
        Else
            MsgBox("No More image files available.", MsgBoxStyle.Information, "Last Image")
            btn_submit.Text = "UPDATE"

        End If
    End Sub
    ''' <summary>
    ''' Loads the next assigned file through the unprocessed-then-processed chain. Any exception
    ''' from the lookup or the load ends the click with nothing shown.
    ''' </summary>
    Private Sub btn_NextAssign_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_NextAssign.Click
        Try
            getfiledetail(getminfile_notprocessed())

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Sends the current id and user and returns the first column of the first row, or 0 when there
    ''' is no row. The first and last lookups follow the same pattern.
    ''' </summary>
    Public Function getnext_fileid(ByVal file_id As Integer)
        Dim fd As Integer
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        Dim dr As SqlDataReader = Nothing

        cmd = New SqlCommand("SO_FrmDataentry_NextFileid", conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@fileid", file_id)
        cmd.Parameters.AddWithValue("@assignedto", commonUser.Common.uID)
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        If dr.Read() Then

            fd = dr(0).ToString

        Else
            fd = 0
        End If

        dr.Close()

        Return fd
    End Function
    ''' <summary>
    ''' Returns the id the First procedure gives for the current file and user, or 0 when there is
    ''' no row.
    ''' </summary>
    Public Function getfirst_fileid(ByVal file_id As Integer)
        Dim fd As Integer
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        Dim dr As SqlDataReader = Nothing

        cmd = New SqlCommand("SO_FrmDataentry_FirstFileid", conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@fileid", file_id)
        cmd.Parameters.AddWithValue("@assignedto", commonUser.Common.uID)
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        If dr.Read() Then

            fd = dr(0).ToString

        Else
            fd = 0
        End If

        dr.Close()

        Return fd
    End Function
    ''' <summary>
    ''' Returns the id the Last procedure gives for the current file and user, or 0 when there is no
    ''' row.
    ''' </summary>
    Public Function getlast_fileid(ByVal file_id As Integer)
        Dim fd As Integer
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        Dim dr As SqlDataReader = Nothing

        cmd = New SqlCommand("SO_FrmDataentry_LastFileid", conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@fileid", file_id)
        cmd.Parameters.AddWithValue("@assignedto", commonUser.Common.uID)
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        If dr.Read() Then

            fd = dr(0).ToString

        Else
            fd = 0
        End If

        dr.Close()

        Return fd
    End Function
    ''' <summary>
    ''' Works like the other lookups but inside a Try. On an error it shows the message and returns
    ''' fd's default of 0, which the caller reads as "no more files", and Finally always closes the
    ''' reader.
    ''' </summary>
    Public Function getprev_fileid(ByVal file_id As Integer)
        Dim fd As Integer
        Dim dr As SqlDataReader = Nothing

        Try
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If
            cmd = New SqlCommand("SO_FrmDataentry_PrevFileid", conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@fileid", file_id)
            cmd.Parameters.AddWithValue("@assignedto", commonUser.Common.uID)
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            If dr.Read() Then

                fd = dr(0).ToString

            Else
                fd = 0
            End If


            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            If dr IsNot Nothing Then
                dr.Close()
            End If
        End Try
        Return fd
    End Function

#End Region
End Class
End Namespace
