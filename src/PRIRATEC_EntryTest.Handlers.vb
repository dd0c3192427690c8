' Handles events on a data-entry form that shows two address blocks, the plain controls and the
' ones ending in 2, and exchanges data with SQL Server through stored procedures. The routines
' share the form's conn field. Each opens it when it is closed and lets it close afterwards,
' sometimes by closing it directly and sometimes through a reader opened with
' CommandBehavior.CloseConnection. This lets one routine call another that also opens the
' connection. Get Address copies the previous record's address into the block picked by the
' form-type combo, and leaving a city box turns that block's fields into a premise number. The
' create button checks a requested count against a per-file maximum before asking the server to
' add duplicate image records.
Imports System.IO
Imports System.Data.SqlClient

Namespace Service_Order_DRATAVIO
Partial Public Class PRIRATEC_EntryTest
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the address of the record before the one in txt_fileid into whichever block matches
    ''' cmb_formtype. Val returns 0 for blank or non-numeric text, so the id passed on can be 0. A
    ''' returned File_id of 0 means there is no earlier record, and the routine stops before
    ''' touching the database.
    ''' </summary>
    Private Sub btn_GetAddress_Click(sender As Object, e As EventArgs) Handles btn_GetAddress.Click
        Dim File_id As Integer = getprev_fileid(Val(Me.txt_fileid.Text.Trim()))
        If (File_id = 0) Then
            MsgBox("No Previous Record available.", MsgBoxStyle.Information, "Rewind Data")
            Exit Sub
        End If
        If conn.State = ConnectionState.Closed Then conn.Open()
        Dim Qry As String
        Dim Da As SqlDataAdapter
        Dim sqlstr As DataSet

        Dim streetNo As String = String.Empty
        Dim sub1 As String = String.Empty
        Dim Prefix As String = String.Empty
        Dim Street As String = String.Empty

        Prefix = String.Empty
        Street = String.Empty

        ' Uses the form's shared cmd field, so this replaces whatever command it held before; only
        ' the first table and first row of the result are read.
        Qry = "SO_FrmDataentryPRIRATEC_Rewind"
        cmd = Nothing
        cmd = New SqlCommand(Qry, conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@fileid", File_id)
        sqlstr = New DataSet
        Da = New SqlDataAdapter(cmd)
        Da.Fill(sqlstr)
        If (sqlstr.Tables(0).Rows.Count > 0) Then
            Dim form_type As String = cmb_formtype.Text.Trim()

            ' The combo text must equal one of the two literals exactly; any other form type fills
            ' nothing, and the connection is still closed at the end.
            If (form_type.ToString = "Service Record") Then
                ' ToString turns a DBNull column into an empty string, so a null column and an
                ' empty one both end up as "". Non-empty values are trimmed, which also turns
                ' whitespace-only values into "".
                If (sqlstr.Tables(0).Rows(0).Item("add_streetno").ToString <> "") Then
                    streetNo = sqlstr.Tables(0).Rows(0).Item("add_streetno").ToString().Trim()
                Else
                    streetNo = ""
                End If

                If (sqlstr.Tables(0).Rows(0).Item("add_prefix").ToString <> "") Then
                    sub1 = sqlstr.Tables(0).Rows(0).Item("add_prefix").ToString().Trim()
                Else
                    sub1 = ""
                End If

                If (sqlstr.Tables(0).Rows(0).Item("add_prefix_2").ToString <> "") Then
                    Prefix = sqlstr.Tables(0).Rows(0).Item("add_prefix_2").ToString().Trim()
                Else
                    Prefix = ""
                End If

                If (sqlstr.Tables(0).Rows(0).Item("add_streetname").ToString <> "") Then
                    Street = sqlstr.Tables(0).Rows(0).Item("add_streetname").ToString().Trim()
                Else
                    Street = ""
                End If

                If (sqlstr.Tables(0).Rows(0).Item("add_suffix").ToString <> "") Then
                    ddl_suffix.Text = sqlstr.Tables(0).Rows(0).Item("add_suffix").ToString().Trim()
                Else
                    ddl_suffix.Text = ""
                End If

                If (sqlstr.Tables(0).Rows(0).Item("street_suffix_cd").ToString <> "") Then
                    ddl_Type.Text = sqlstr.Tables(0).Rows(0).Item("street_suffix_cd").ToString().Trim()
                Else
                    ddl_Type.Text = ""
                End If

                If (sqlstr.Tables(0).Rows(0).Item("city").ToString <> "") Then
                    ddl_CityName.Text = sqlstr.Tables(0).Rows(0).Item("city").ToString().Trim()
                Else
                    ddl_CityName.Text = ""
                End If

                ' Fill_Streetname is called with the number and both prefixes before any text box
                ' is written, and the street-name text is assigned after it. Whatever that call
                ' does to ddl_StreetName therefore happens before the record's street name is
                ' placed in the box.
                Fill_Streetname(ddl_StreetName, streetNo, sub1, Prefix)

                txt_StreetNo.Text = streetNo
                ddl_Sub1.Text = sub1
                ddl_Prefix.Text = Prefix
                ddl_StreetName.Text = Street
            End If


            ' Same column-to-control mapping as the block above, but written into the second
            ' block's controls and filled through ddl_StreetName2.
            If (form_type.ToString = "Service Record-2") Then

                If (sqlstr.Tables(0).Rows(0).Item("add_streetno").ToString <> "") Then
                    streetNo = sqlstr.Tables(0).Rows(0).Item("add_streetno").ToString().Trim()
                Else
                    streetNo = ""
                End If

                If (sqlstr.Tables(0).Rows(0).Item("add_prefix").ToString <> "") Then
                    sub1 = sqlstr.Tables(0).Rows(0).Item("add_prefix").ToString().Trim()
                Else
                    sub1 = ""
                End If

                If (sqlstr.Tables(0).Rows(0).Item("add_prefix_2").ToString <> "") Then
                    Prefix = sqlstr.Tables(0).Rows(0).Item("add_prefix_2").ToString().Trim()
                Else
                    Prefix = ""
                End If

                If (sqlstr.Tables(0).Rows(0).Item("add_streetname").ToString <> "") Then
                    Street = sqlstr.Tables(0).Rows(0).Item("add_streetname").ToString().Trim()
                Else
                    Street = ""
                End If

                If (sqlstr.Tables(0).Rows(0).Item("add_suffix").ToString <> "") Then
                    ddl_suffix2.Text = sqlstr.Tables(0).Rows(0).Item("add_suffix").ToString().Trim()
                Else
                    ddl_suffix2.Text = ""
                End If

                If (sqlstr.Tables(0).Rows(0).Item("street_suffix_cd").ToString <> "") Then
                    ddl_Type2.Text = sqlstr.Tables(0).Rows(0).Item("street_suffix_cd").ToString().Trim()
                Else
                    ddl_Type2.Text = ""
                End If

                If (sqlstr.Tables(0).Rows(0).Item("city").ToString <> "") Then
                    ddl_CityName2.Text = sqlstr.Tables(0).Rows(0).Item("city").ToString().Trim()
                Else
                    ddl_CityName2.Text = ""
                End If

                Fill_Streetname(ddl_StreetName2, streetNo, sub1, Prefix)

                txt_StreetNo2.Text = streetNo
                ddl_Sub1_2.Text = sub1
                ddl_Prefix2.Text = Prefix
                ddl_StreetName2.Text = Street

            End If
        Else
            ' Reached when the procedure returns no rows, even though getprev_fileid gave a
            ' non-zero id.
            MsgBox("No Previous Record available.", MsgBoxStyle.Information, "Get Address")
        End If

        If conn.State = ConnectionState.Open Then conn.Close()
    End Sub


    ''' <summary>
    ''' Asks the server to create a number of duplicate records for the file in txt_fileid. The
    ''' count is first checked against the maximum that get_max_duplicate_records_allowed returns
    ''' for that file. For example, with a maximum of 5, entering 3 is accepted, while 0 or 6 is
    ''' rejected before anything runs.
    ''' </summary>
    Private Sub btn_create_Click(sender As Object, e As EventArgs) Handles btn_create.Click

        Dim fileIdValue As Integer
        If Not Integer.TryParse(txt_fileid.Text.Trim(), fileIdValue) Then
            MessageBox.Show("File ID or no of duplicate Numbers should be numeric.")
            Exit Sub
        End If
        ' The maximum is looked up before txt_nos is checked. This opens and then closes conn, so
        ' the create step below has to reopen it.
        Dim max_duplicate As Integer = get_max_duplicate_records_allowed(fileIdValue)
        If txt_nos.Text <> "" Then
            Dim nosValue As Double
            ' The count is parsed as a Double, so a value such as 2.5 passes the range check. CInt
            ' later rounds it to an Integer, half to even, so 2.5 becomes 2 and 3.5 becomes 4.
            If Not Double.TryParse(txt_nos.Text.Trim(), nosValue) Then
                MessageBox.Show("File ID or no of duplicate Numbers should be numeric.")
                txt_nos.Focus()
                Exit Sub
            End If
            ' If the lookup found no row, max_duplicate is 0, and every count of 1 or more fails
            ' this test.
            If (nosValue > max_duplicate Or nosValue < 1) Then
                MessageBox.Show("Duplicate image records could not be created less than 1 or more than " & max_duplicate & " nos")
                txt_nos.Focus()
            Else
                Dim result As DialogResult = MsgBox("Are you sure, you want to create Duplicate image records?", MsgBoxStyle.OkCancel, "Data Entry")
                If result = DialogResult.Cancel Then
                    'nothing
                Else
                    Dim Fileid As Integer
                    Dim Nos As Integer

                    Try
                        Fileid = fileIdValue
                        Nos = CInt(txt_nos.Text.Trim())
                    Catch ex As Exception
                        MessageBox.Show("File ID or no of duplicate Numbers should be numeric.")
                        Exit Sub
                    End Try

                    If conn.State = ConnectionState.Closed Then conn.Open()
                    ' The Finally block closes the connection both on success and when the error
                    ' branch exits early. The success message and reset below are reached only
                    ' when ExecuteNonQuery did not throw.
                    Try
                        Dim cmd As New SqlCommand("AddDuplicateRecord", conn)
                        cmd.CommandType = CommandType.StoredProcedure
                        cmd.Parameters.Add(New SqlParameter("@file_id", Fileid))
                        cmd.Parameters.Add(New SqlParameter("@nos", Nos))
                        cmd.ExecuteNonQuery()
                    Catch ee As Exception
                        MsgBox(ee.ToString, MsgBoxStyle.Information, "Error!")
                        Exit Sub
                    Finally
                        If conn.State = ConnectionState.Open Then conn.Close()
                    End Try

                    MessageBox.Show("Duplicate image records" & txt_nos.Text.Trim & "(nos) are created.")
                    ' The integer 1 is converted implicitly to the text "1", so the next run
                    ' starts from a count of one.
                    txt_nos.Text = 1

                End If
            End If
        Else
            MessageBox.Show("Duplicate image records could not be created less than 1")
            txt_nos.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Returns the first column of the first row from the stored procedure as the per-file limit,
    ''' or 0 when there is no row. The function has no As clause, so the Integer comes back boxed as
    ''' an Object.
    ''' </summary>
    Private Function get_max_duplicate_records_allowed(file_Id As Integer)
        Dim reader As SqlDataReader
        Dim max_records As Integer = 0
        If conn.State = ConnectionState.Closed Then conn.Open()
        Dim cmd As New SqlCommand()
        cmd.CommandText = "get_max_duplicate_records_allowed"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = conn
        cmd.Parameters.AddWithValue("file_id", file_Id)

        reader = Nothing
        ' CloseConnection ties the connection to the reader, so reader.Close below also closes
        ' conn.
        reader = cmd.ExecuteReader(CommandBehavior.CloseConnection)

        If reader.Read() Then
            ' The column text is converted implicitly to Integer, so a non-numeric value raises an
            ' exception here instead of returning 0.
            max_records = reader(0).ToString()
        Else
            max_records = 0
        End If
        reader.Close()

        Return max_records
    End Function
    ''' <summary>
    ''' Rewrites a non-blank text box as a date in MM/dd/yyyy form. CDate parses the input by the
    ''' current culture's rules. Text that cannot be parsed is cleared after a message, and focus is
    ''' put back on the box so the user fixes it before moving on. Blank input is left as it is.
    ''' </summary>
    Private Sub testdate(ByVal txtbox As TextBox)

        If txtbox.Text.Trim() <> "" Then
            Try
                Dim newDate As Date = CDate(txtbox.Text.Trim())
                txtbox.Text = Format(newDate, "MM/dd/yyyy")
            Catch ex As Exception
                MsgBox("Invalid Date Format.", MsgBoxStyle.Critical, "Date Exception")
                txtbox.Text = ""
                txtbox.Focus()
            End Try
        End If
    End Sub

    Private Sub txt_SercviceDt_Leave(sender As Object, e As EventArgs) Handles txt_SercviceDt.Leave
        ' sender arrives as Object and is converted late-bound to the TextBox parameter; this
        ' works because only text boxes are wired to these handlers.
        testdate(sender)
    End Sub

    Private Sub txt_RegulatorDt_Leave(sender As Object, e As EventArgs) Handles txt_RegulatorDt.Leave
        testdate(sender)
    End Sub

    Private Sub txt_RetireDt_Leave(sender As Object, e As EventArgs) Handles txt_RetireDt.Leave
        testdate(sender)
    End Sub

    ''' <summary>
    ''' This handler is wired to both the first-block and second-block service-date boxes, so
    ''' leaving the first box runs testdate from more than one handler.
    ''' </summary>
    Private Sub txt_SercviceDt2_Leave(sender As Object, e As EventArgs) Handles txt_SercviceDt.Leave, txt_SercviceDt2.Leave
        testdate(sender)
    End Sub

    Private Sub txt_RegulatorDt2_Leave(sender As Object, e As EventArgs) Handles txt_RegulatorDt.Leave, txt_RegulatorDt2.Leave
        testdate(sender)
    End Sub

    Private Sub txt_RetireDt2_Leave(sender As Object, e As EventArgs) Handles txt_RetireDt.Leave, txt_RetireDt2.Leave
        testdate(sender)
    End Sub
    ''' <summary>
    ''' Allows only backspace (code 8) and the digits 0 to 9 (codes 48 to 57). Any other key, for
    ''' example "a" with code 97, is marked Handled so the text box ignores it.
    ''' </summary>
    Private Sub txt_SiteID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_SiteID.KeyPress

        If Asc(e.KeyChar) <> 8 Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                e.Handled = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Leaving the city box sends every address field of the first block to get_premiseno_CITY. It
    ''' then passes the returned premise number, possibly empty, to Fill_AddressDetails_premiseno.
    ''' </summary>
    Private Sub ddl_CityName_Leave(sender As Object, e As EventArgs) Handles ddl_CityName.Leave
        txt_PremiseNo.Text = get_premiseno_CITY(txt_StreetNo.Text.Trim(), ddl_Sub1.Text.Trim(), ddl_Prefix.Text.Trim(), ddl_StreetName.Text.Trim(), ddl_suffix.Text.Trim(), ddl_Type.Text.Trim(), txt_APT.Text.Trim(), txt_BLVD.Text.Trim(), txt_SUITE.Text.Trim(), txt_LOT.Text.Trim(), ddl_CityName.Text.Trim())
        Fill_AddressDetails_premiseno(txt_PremiseNo.Text)

    End Sub

    Private Sub ddl_CityName2_Leave(sender As Object, e As EventArgs) Handles ddl_CityName2.Leave
        txt_PremiseNo2.Text = get_premiseno_CITY(txt_StreetNo2.Text.Trim(), ddl_Sub1_2.Text.Trim(), ddl_Prefix2.Text.Trim(), ddl_StreetName2.Text.Trim(), ddl_suffix2.Text.Trim(), ddl_Type2.Text.Trim(), txt_APT2.Text.Trim(), txt_BLVD2.Text.Trim(), txt_SUITE2.Text.Trim(), txt_LOT2.Text.Trim(), ddl_CityName2.Text.Trim())
        Fill_AddressDetails_premiseno(txt_PremiseNo2.Text)

    End Sub
    ''' <summary>
    ''' Resolves an address to a premise number with two stored procedures that take the same eleven
    ''' parameters. The first only counts the matching rows and warns when there is more than one;
    ''' it never stops the lookup. The second supplies the value returned, which is its first
    ''' column, or "" when it gives no row or an empty value. The function has no As clause, so the
    ''' result is returned as an Object.
    ''' </summary>
    Public Function get_premiseno_CITY(ByVal STREET_NO As String, ByVal ADDR_PREFIX_1 As String, ByVal ADDR_PREFIX_2 As String, ByVal ADD_STREET_NM As String, ByVal ADDR_SUFFIX_CD As String, ByVal STR_SUFFIX_CD As String, ByVal APARTMENT_NUMBER As String, ByVal BUILDING_NUMBER As String, ByVal SUITE As String, ByVal LOT_NO As String, ByVal CITY_NAME As String)
        Dim HOUSE_NO As String = ""
        Dim ADDR_PREFIX_1A As String = ""
        Dim ADDR_PREFIX_2A As String = ""
        Dim ADD_STREET_NMA As String = ""
        Dim ADDR_SUFFIX_CDA As String = ""
        Dim STR_SUFFIX_CDA As String = ""

        Dim reader_MP As SqlDataReader
        Dim reader As SqlDataReader
        Dim premiseNo As String

        Dim apt As String = ""
        Dim bldg As String = ""
        Dim sui As String = ""
        Dim lot As String = ""
        Dim cityname As String = ""
        If (conn.State = ConnectionState.Closed) Then conn.Open()
        ' A blank street number ends the lookup at once with "", before either procedure runs.
        If (STREET_NO.Trim.Length = 0) Then premiseNo = "": Return premiseNo
        HOUSE_NO = STREET_NO
        ' Whitespace-only inputs are sent as "", while any other input is passed exactly as given;
        ' both callers already trim it.
        If (ADDR_PREFIX_1.Trim.Length = 0) Then ADDR_PREFIX_1A = "" Else ADDR_PREFIX_1A = ADDR_PREFIX_1

        If (ADDR_PREFIX_2.Trim.Length = 0) Then ADDR_PREFIX_2A = "" Else ADDR_PREFIX_2A = ADDR_PREFIX_2
        If (ADD_STREET_NM.Trim.Length = 0) Then ADD_STREET_NMA = "" Else ADD_STREET_NMA = ADD_STREET_NM
        If (ADDR_SUFFIX_CD.Trim.Length = 0) Then ADDR_SUFFIX_CDA = "" Else ADDR_SUFFIX_CDA = ADDR_SUFFIX_CD
        If (STR_SUFFIX_CD.Trim.Length = 0) Then STR_SUFFIX_CDA = "" Else STR_SUFFIX_CDA = STR_SUFFIX_CD
        If (APARTMENT_NUMBER.Trim.Length = 0) Then apt = "" Else apt = APARTMENT_NUMBER
        If (BUILDING_NUMBER.Trim.Length = 0) Then bldg = "" Else bldg = BUILDING_NUMBER

        If (SUITE.Trim.Length = 0) Then sui = "" Else sui = SUITE
        If (LOT_NO.Trim.Length = 0) Then lot = "" Else lot = LOT_NO
        If (CITY_NAME.Trim.Length = 0) Then cityname = "" Else cityname = CITY_NAME

        reader_MP = Nothing

        Try
            ' This cmd is a local typed as Object, so its members are resolved late-bound. It
            ' exists only inside the Try block.
            Dim cmd As Object = New SqlCommand("Get_multiple_premise_no", conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@HOUSE_NO", HOUSE_NO)
            cmd.Parameters.AddWithValue("@ADDR_PREFIX_1", ADDR_PREFIX_1A)
            cmd.Parameters.AddWithValue("@ADDR_PREFIX_2", ADDR_PREFIX_2A)
            cmd.Parameters.AddWithValue("@STREET_NM", ADD_STREET_NMA)
            cmd.Parameters.AddWithValue("@TOWN_NM", cityname)
            cmd.Parameters.AddWithValue("@STREET_SUFFIX_CD", STR_SUFFIX_CDA)
            cmd.Parameters.AddWithValue("@ADDR_SUFFIX_CD", ADDR_SUFFIX_CDA)
            cmd.Parameters.AddWithValue("@APARTMENT_NUMBER", apt)
            cmd.Parameters.AddWithValue("@BUILDING_NUMBER", bldg)
            cmd.Parameters.AddWithValue("@SUITE", sui)
            cmd.Parameters.AddWithValue("@LOT_NO", lot)
            reader_MP = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            Dim cnt As Integer = 0
            While reader_MP.Read()
                cnt = cnt + 1
            End While

            If cnt > 1 Then
                ' Only a warning: with two or more matches the code still goes on to the second
                ' procedure and returns whatever it yields.
                MsgBox("Multiple address, Choose correct Assetnum.", MsgBoxStyle.Information, "Address Exception")
            End If

        Catch ex As Exception
            ' Any failure in the counting step is shown to the user and then ignored, and the
            ' second lookup still runs.
            MessageBox.Show(ex.ToString)
        Finally
            ' Closing this reader also closes conn, because of CloseConnection, which is why the
            ' connection is reopened just below.
            If reader_MP IsNot Nothing Then reader_MP.Close()
        End Try

        If (conn.State = ConnectionState.Closed) Then conn.Open()
        reader = Nothing

        ' This cmd is the form's shared cmd field, the same one btn_GetAddress_Click uses, not the
        ' local from the Try block above.
        cmd = New SqlCommand("Get_premise_no_city", conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@HOUSE_NO", HOUSE_NO)
        cmd.Parameters.AddWithValue("@ADDR_PREFIX_1", ADDR_PREFIX_1A)
        cmd.Parameters.AddWithValue("@ADDR_PREFIX_2", ADDR_PREFIX_2A)

        cmd.Parameters.AddWithValue("@STREET_NM", ADD_STREET_NMA)
        cmd.Parameters.AddWithValue("@TOWN_NM", cityname)
        cmd.Parameters.AddWithValue("@STREET_SUFFIX_CD", STR_SUFFIX_CDA)
        cmd.Parameters.AddWithValue("@ADDR_SUFFIX_CD", ADDR_SUFFIX_CDA)
        cmd.Parameters.AddWithValue("@APARTMENT_NUMBER", apt)
        cmd.Parameters.AddWithValue("@BUILDING_NUMBER", bldg)
        cmd.Parameters.AddWithValue("@SUITE", sui)
        cmd.Parameters.AddWithValue("@LOT_NO", lot)
        reader = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        If reader.Read() Then
            ' A row whose first column is empty counts as a failed match and produces a warning.
            ' When the procedure returns no row at all, the result is "" and no message is shown.
            If (reader(0).ToString = "") Then
                MsgBox("Address does Not matches. Check it again.", MsgBoxStyle.Information, "Address Exception")
                premiseNo = ""
            Else
                premiseNo = reader(0).ToString()
            End If


        Else

            premiseNo = ""


        End If
        reader.Close()
        Return premiseNo
    End Function
    Private Sub txt_SiteID2_Leave(sender As Object, e As EventArgs) Handles txt_SiteID2.Leave

    End Sub

    ''' <summary>
    ''' Once the second block's site ID has been validated, focus moves to the county box, and the
    ''' trimmed ID is passed to Fill_AddressDetails_SiteID.
    ''' </summary>
    Private Sub txt_SiteID2_Validated(sender As Object, e As EventArgs) Handles txt_SiteID2.Validated
        ddl_CountyName2.Focus()
        Fill_AddressDetails_SiteID(txt_SiteID2.Text.Trim)
    End Sub
End Class
End Namespace
