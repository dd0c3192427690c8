' Drives a QA screen for service-record cards. Leaving a prefix box refills a street-name combo.
' Previous and Next ask stored procedures for the neighbouring file id and load it. Quick View and
' View Msg pass the id to a dialog through commonUser.Common.imageid. UPDATE checks the card is
' not yet submitted, validates the form, and sends one of two control sets to Update_Data. The
' methods share the class-level connection conn, and most share the command field cmd. Each opens
' conn only when it is closed, and several close it again, so callers reopen it before further
' use.
Imports System ' system root name space
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports Amazon.S3
Namespace Service_Order_DRATAVIO
Partial Public Class ViewandQA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the Fill_Streetname stored procedure with a house number and two prefixes, then binds
    ''' the returned rows to comboField, with street_nm as both display text and value. An argument
    ''' that is empty or only whitespace is sent as an empty string; any other value is sent exactly
    ''' as passed, so "12 " stays "12 ". The callers trim before calling.
    ''' </summary>
    Private Sub Fill_Streetname(ByVal comboField As ComboBox, ByVal HOUSE_NO As String, ByVal ADDR_PREFIX_1 As String, ByVal ADDR_PREFIX_2 As String)

        Dim s_v_prefix1 As String
        Dim s_v_prefix2 As String
        Dim s_v_HOUSENO As String
        If HOUSE_NO.Trim().Length = 0 Then
            s_v_HOUSENO = ""
        Else
            s_v_HOUSENO = HOUSE_NO
        End If
        If ADDR_PREFIX_1.Trim().Length = 0 Then
            s_v_prefix1 = ""
        Else
            s_v_prefix1 = ADDR_PREFIX_1
        End If
        If ADDR_PREFIX_2.Trim().Length = 0 Then
            s_v_prefix2 = ""
        Else
            s_v_prefix2 = ADDR_PREFIX_2
        End If

        Dim Proc As String = Nothing
        Proc = "Fill_Streetname"
        ' cmd is the shared class-level command field, so this call replaces whatever command
        ' another method left in it.
        cmd = Nothing
        Try
            cmd = New SqlClient.SqlCommand(Proc, conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@HOUSE_NO", s_v_HOUSENO)
            cmd.Parameters.AddWithValue("@ADDR_PREFIX_1", s_v_prefix1)
            cmd.Parameters.AddWithValue("@ADDR_PREFIX_2", s_v_prefix2)
            ' The connection is opened only if closed, but the Finally closes it whenever it is
            ' open. The connection therefore ends up closed after this call even if it was open on
            ' entry.
            If (conn.State = ConnectionState.Closed) Then conn.Open()

            Dim ds As New DataSet
            ds.Tables.Clear()

            Dim da As SqlClient.SqlDataAdapter

            da = New SqlClient.SqlDataAdapter(cmd)
            ' Fill puts the procedure's first result set into ds.Tables(0). When no street
            ' matches, the table is empty and the combo list is cleared. When the procedure
            ' returns no result set at all, Tables(0) throws and the catch reports it.
            da.Fill(ds)

            Dim typed As String = comboField.Text
            comboField.DataSource = ds.Tables(0)
            comboField.DisplayMember = "street_nm"
            comboField.ValueMember = "street_nm"
            ' Binding selects the first row by default. -1 clears that so no street is chosen
            ' until the user picks one; the street name already in the box is then put back.
            comboField.SelectedIndex = -1
            comboField.Text = typed


        Catch ex As Exception
            ' On any failure the message is shown and the combo keeps its previous list and text;
            ' the error is not rethrown.
            MessageBox.Show(ex.Message)
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try

    End Sub
    Private Sub ddl_Prefix_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_Prefix.Leave

        Fill_Streetname(ddl_StreetName, txt_StreetNo.Text.Trim(), ddl_Sub1.Text.Trim(), ddl_Prefix.Text.Trim())


    End Sub

    ''' <summary>
    ''' Same lookup for the Service Record-2 layout, filling ddl_StreetName2 from that layout's
    ''' number and prefix controls.
    ''' </summary>
    Private Sub ddl_Prefix2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_Prefix2.Leave
        Fill_Streetname(ddl_StreetName2, txt_StreetNo2.Text.Trim(), ddl_Sub1_2.Text.Trim(), ddl_Prefix2.Text.Trim())
    End Sub
    Public Function getprev_fileid(ByVal file_id As Integer, ByVal QAtype As Integer, ByVal UID As Integer)

        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        Dim userid As Integer = 1
        Dim strProcName As String = ""
        strProcName = "SP_SQ_SelectQAPREV_VQ"
        Dim returnvalue As Integer
        Dim objReader As SqlDataReader = Nothing
        cmd = New SqlCommand(strProcName, conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@fileid", file_id)

        ' With CloseConnection, closing objReader also closes conn, so the connection opened above
        ' is closed when this returns normally.
        objReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)

        If objReader.Read Then
            ' The first column of the first row is turned into text and then converted implicitly
            ' to Integer. For example, a returned 1043 becomes "1043" and then 1043.
            returnvalue = objReader(0).ToString
        Else
            returnvalue = 0
        End If
        objReader.Close()

        Return returnvalue
    End Function
    ''' <summary>
    ''' Mirror of getprev_fileid using SP_SQ_SelectQANEXT_VQ. It returns the next file id, or 0 when
    ''' no row comes back, and it also leaves conn closed through the reader's CloseConnection.
    ''' </summary>
    Public Function getnext_fileid(ByVal file_id As Integer, ByVal QAtype As Integer, ByVal UID As Integer)

        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        Dim userid As Integer = 1
        Dim strProcName As String = ""

        strProcName = "SP_SQ_SelectQANEXT_VQ"

        Dim returnvalue As Integer
        Dim objReader As SqlDataReader = Nothing
        cmd = New SqlCommand(strProcName, conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@fileid", file_id)

        objReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)

        If objReader.Read Then
            returnvalue = objReader(0).ToString
        Else
            returnvalue = 0
        End If
        objReader.Close()


        Return returnvalue
    End Function

    ''' <summary>
    ''' The trimmed id text is converted implicitly to the Integer parameter, so it must be numeric.
    ''' The procedure runs twice: once for the "&gt; 0" test and again to get the id handed to
    ''' getfiledetail.
    ''' </summary>
    Private Sub btn_prev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_prev.Click

        If txt_fileid.Text.Trim() <> "" Then
            If getprev_fileid(txt_fileid.Text.Trim(), 0, 0) > 0 Then
                getfiledetail(getprev_fileid(txt_fileid.Text.Trim(), 0, 0))
            Else
                MsgBox("No More image files available.", MsgBoxStyle.Information, "Previous Image")
            End If
        Else
            ' With no id entered, Reset and Submit are disabled, so no update can start until a
            ' file is loaded again.
            MsgBox("Please Enter File ID", MsgBoxStyle.Information, "Go")
            txt_fileid.Focus()
            btn_reset.Enabled = False
            btn_submit.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Same flow as Previous, using getnext_fileid. A result of 0 means there is no later file.
    ''' </summary>
    Private Sub btn_next_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_next.Click

        If txt_fileid.Text.Trim() <> "" Then
            If getnext_fileid(txt_fileid.Text.Trim(), 0, 0) > 0 Then
                getfiledetail(getnext_fileid(txt_fileid.Text.Trim(), 0, 0))
            Else
                MsgBox("No More image files available.", MsgBoxStyle.Information, "Next Image")
            End If
        Else
            MsgBox("Please Enter File ID", MsgBoxStyle.Information, "Go")
            txt_fileid.Focus()
            btn_reset.Enabled = False
            btn_submit.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' The file id is passed to frm_quickview through the shared commonUser.Common.imageid value
    ''' rather than a constructor argument, so it must be set before the form is created.
    ''' </summary>
    Private Sub btn_quckview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_quckview.Click

        If txt_fileid.Text.Trim() <> "" Then
            commonUser.Common.imageid = txt_fileid.Text.Trim()

            Dim frm_sq As New frm_quickview
            ' ShowDialog is modal, so this handler waits here until the quick-view form is closed.
            frm_sq.ShowDialog()
            frm_sq.BringToFront()
            frm_sq.Focus()
        Else
            MsgBox("Please Enter File ID", MsgBoxStyle.Information, "Go")
            txt_fileid.Focus()
            btn_reset.Enabled = False
            btn_submit.Enabled = False
        End If



    End Sub
    ''' <summary>
    ''' View Msg: the card's details and remarks, handed to frm_vwMsg through
    ''' commonUser.Common.imageid as Quick View does.
    ''' </summary>
    Private Sub btn_vwMsg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_vwMsg.Click
        If txt_fileid.Text.Trim() <> "" Then
            commonUser.Common.imageid = txt_fileid.Text.Trim()
            Dim frm_msg As New frm_vwMsg
            ' Modal like Quick View. Unlike the other handlers, an empty id here only prompts and
            ' leaves the Reset and Submit buttons as they were.
            frm_msg.ShowDialog()
        Else
            MsgBox("Please Enter File ID", MsgBoxStyle.Information, "Go")
            txt_fileid.Focus()
        End If
    End Sub
    ' btn_go Click event
    Private Sub btn_go_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_go.Click

        Dim filecode As Integer

        If txt_fileid.Text.Trim() <> "" Then

            ' Assigning the text to the Integer converts it implicitly, so "1043" becomes 1043 and
            ' non-numeric text throws.
            filecode = txt_fileid.Text
            getfiledetail(filecode)
        Else
            MsgBox("Please Enter File ID", MsgBoxStyle.Information, "Go")
            ' An empty id also clears the loaded card and the status, description and entered-by
            ' fields, and disables Reset and Submit.
            resetfiledata()
            txt_FileStatus.Text = ""
            txt_filedesc.Text = ""
            txt_EntryBy.Text = ""
            txt_fileid.Focus()
            btn_reset.Enabled = False
            btn_submit.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Returns True only when Get_submitted_flag yields a row whose first column is neither DBNull
    ''' nor an empty string. For example, "Y" gives True, while DBNull, "" or no row at all give
    ''' False. The result is a Boolean returned as Object.
    ''' </summary>
    Private Function get_submitted_flag(ByVal file_id As Integer)

        Dim return_value As Boolean = False
        Dim objReader As SqlDataReader = Nothing
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        ' This local cmd hides the class-level cmd field, so checking the flag leaves the shared
        ' command untouched.
        Dim cmd As New SqlCommand
        cmd.CommandText = "Get_submitted_flag"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = conn
        cmd.Parameters.AddWithValue("file_id", file_id)
        objReader = Nothing
        objReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        If objReader.Read Then
            If Not IsDBNull(objReader(0)) Then
                If objReader(0).ToString = "" Then
                    return_value = False
                Else
                    return_value = True
                End If

            Else
                return_value = False
            End If
        Else
            return_value = False
        End If
        ' The reader was opened with CloseConnection, so closing it also closes conn. The explicit
        ' check below only acts if the connection is still open.
        objReader.Close()
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
        Return return_value

    End Function
    ''btn_submit_Click
    Private Sub btn_submit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_submit.Click

        ' Acts only when the button caption is exactly "UPDATE"; any other caption does nothing
        ' beyond opening the connection. The flow is: reject submitted cards, validate the active
        ' layout, confirm, run Update_Data, call update_fileid_status, then clear the screen.
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If

        If btn_submit.Text.Trim() = "UPDATE" Then

            ' get_submitted_flag closes conn on its way out, which is why the connection is opened
            ' again just after this check.
            If get_submitted_flag(txt_fileid.Text.Trim()) = True Then
                MsgBox("Scraping Data for this service card has been submitted. i.e. with PRIRATEC now.", MsgBoxStyle.Information, "Data could not be updated any more.")
                Exit Sub
            End If
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If
            Dim str_dataEntry As String = ""

            Dim result As DialogResult
            ' For a Service Record, ServiceSketch and TypeOfService are mandatory and stop the
            ' update. Blank GridCode, MaterialType or Township only build a warning the user can
            ' accept.
            If cmb_formtype.Text.Trim() = "Service Record" Then
                If ddl_ServiceSketch.Text.Trim() = "" Then
                    MsgBox("ServiceSketch can not be left blank.", MsgBoxStyle.Information, "Data View N QA")
                    ddl_ServiceSketch.Focus()
                    Exit Sub
                End If
                If ddl_TypeService.Text.Trim() = "" Then
                    MsgBox("TypeOfService can not be left blank.", MsgBoxStyle.Information, "Data View N QA")
                    ddl_TypeService.Focus()
                    Exit Sub
                End If
                If txt_GridCode.Text.Trim() = "" Then
                    str_dataEntry = str_dataEntry + " GridCode,"
                End If
                If ddl_MaterialType.Text.Trim() = "" Then
                    str_dataEntry = str_dataEntry + " MaterialType,"
                End If
                If ddl_TownshipName.Text.Trim() = "" Then
                    str_dataEntry = str_dataEntry + " Township,"
                End If
                If str_dataEntry.Trim() <> "" Then

                    ' Example: blank GridCode and Township give " GridCode, Township,". Trim makes
                    ' it "GridCode, Township," and Remove drops the final comma, giving "GridCode,
                    ' Township".
                    str_dataEntry = str_dataEntry.Trim().Remove(str_dataEntry.Trim().Length - 1)
                    Dim result1 As DialogResult = MsgBox(str_dataEntry + " field(s) has no data. Are you sure, to continue with these blank data for the fileID?", MsgBoxStyle.OkCancel, "Data View N QA")

                    ' MsgBox returns a MsgBoxResult. The comparison with DialogResult.Cancel holds
                    ' because both enums give Cancel the value 2.
                    If result1 = DialogResult.Cancel Then
                        Exit Sub
                    End If
                End If
            ElseIf cmb_formtype.Text.Trim() = "Service Record-2" Then
                ' Service Record-2 has the same two mandatory fields but warns only about
                ' MaterialType and Township; there is no GridCode check for this layout.
                If ddl_ServiceSketch2.Text.Trim() = "" Then
                    MsgBox("ServiceSketch can not be left blank.", MsgBoxStyle.Information, "Data View N QA")
                    ddl_ServiceSketch2.Focus()
                    Exit Sub
                End If
                If ddl_TypeService2.Text.Trim() = "" Then
                    MsgBox("TypeOfService can not be left blank.", MsgBoxStyle.Information, "Data View N QA")
                    ddl_TypeService2.Focus()
                    Exit Sub
                End If

                If ddl_MaterialType2.Text.Trim() = "" Then
                    str_dataEntry = str_dataEntry + " MaterialType,"
                End If
                If ddl_TownshipName2.Text.Trim() = "" Then
                    str_dataEntry = str_dataEntry + " Township,"
                End If
                If str_dataEntry.Trim() <> "" Then

                    str_dataEntry = str_dataEntry.Trim().Remove(str_dataEntry.Trim().Length - 1)
                    Dim result1 As DialogResult = MsgBox(str_dataEntry + " field(s) has no data. Are you sure, to continue with these blank data for the fileID?", MsgBoxStyle.OkCancel, "Data View N QA")

                    If result1 = DialogResult.Cancel Then
                        Exit Sub
                    End If
                End If
            End If
            ' For a form type other than the two above, no field validation runs and only this
            ' confirmation is asked.
            result = MsgBox("Are you sure, you want to update the record?", MsgBoxStyle.OkCancel, "Data View N QA")

            If result = DialogResult.Cancel Then
                Exit Sub
            End If
            ' Another local cmd that hides the class field; the shared cmd is not changed by the
            ' update.
            Dim cmd As SqlClient.SqlCommand = Nothing
            Dim Proc As String = "Update_Data"

            Dim file_id As Integer
            Dim file_name As String = ""
            Dim file_type As String = ""
            Dim add_StreetNo As String = ""
            Dim add_prefix As String = ""
            Dim add_prefix_2 As String = ""
            Dim add_streetname As String = ""
            Dim add_suffix As String = ""
            Dim street_suffix_cd As String = ""
            Dim STREET_LOCATION_1_CD As String = ""
            Dim STREET_LOCATION_2_CD As String = ""
            Dim city As String = ""
            Dim County_Name As String = ""
            Dim Township_Name As String = ""
            Dim subdivision As String = ""
            Dim PREMISE_NO As String = ""
            Dim Site_ID As String = ""
            Dim LOA As String = ""
            Dim Linen_Number As String = ""
            Dim Material_Type As String = ""
            Dim Riser_Type As String = ""
            Dim Grid_Code As String = ""
            Dim TypeOfService As String = ""
            Dim date_installed As String = ""
            Dim Status As String = ""
            Dim Regulator_install_Dt As String = ""
            Dim DATE_ABANDON As String = ""
            Dim remark As String = ""
            Dim RuralRoute As String = ""
            Dim Development As String = ""
            Dim ServiceSketch As String = ""
            Dim TaxDistrict As String = ""
            Dim ZipCode As String = ""
            Dim EFV As String = ""
            Dim STUB As String = ""
            Dim PIPE_SIZE As String = ""
            Dim PIPE_LENGTH As String = ""
            Dim APARTMENT_NUMBER As String = ""
            Dim BUILDING_NUMBER As String = ""
            Dim SUITE As String = ""
            Dim LOT_NUMBER As String = ""
            Dim Comments As String = ""
            Dim Main_size As String = ""
            Dim Main_type As String = ""
            Dim ContentType As String = ""
            Dim GISID As String = ""
            Dim OperatingArea As String = ""
            Dim LOCDescription As String = ""

            ' The trimmed id text is converted implicitly to Integer here, before either layout
            ' branch runs.
            file_id = txt_fileid.Text.Trim()
            If cmb_formtype.Text.Trim() = "Service Record" Then

                file_id = txt_fileid.Text.Trim()
                file_name = txt_filedesc.Text
                file_type = cmb_formtype.Text
                add_StreetNo = txt_StreetNo.Text
                add_prefix = ddl_Sub1.Text
                add_prefix_2 = ddl_Prefix.Text
                add_streetname = ddl_StreetName.Text
                add_suffix = ddl_suffix.Text
                street_suffix_cd = ddl_Type.Text
                ' Both street-location codes are always sent as empty strings, whichever layout is
                ' active.
                STREET_LOCATION_1_CD = ""
                STREET_LOCATION_2_CD = ""
                city = ddl_CityName.Text
                County_Name = ddl_CountyName.Text
                Township_Name = ddl_TownshipName.Text
                subdivision = ddl_SubDiv.Text
                PREMISE_NO = txt_PremiseNo.Text
                Site_ID = txt_SiteID.Text
                LOA = ddl_LOA.Text
                Linen_Number = txt_LinenNo.Text
                Material_Type = ddl_MaterialType.Text
                Riser_Type = ddl_RiserType.Text
                Grid_Code = txt_GridCode.Text
                TypeOfService = ddl_TypeService.Text
                date_installed = txt_SercviceDt.Text

                Status = ddl_Status.Text
                Regulator_install_Dt = txt_RegulatorDt.Text

                DATE_ABANDON = txt_RetireDt.Text
                remark = txt_Remarks.Text
                RuralRoute = txt_RuralRoute.Text
                ServiceSketch = ddl_ServiceSketch.Text
                TaxDistrict = txt_TaxDistrict.Text
                ZipCode = txt_zipcode.Text
                Development = txt_Development.Text
                EFV = ddl_EFV.Text
                STUB = ddl_STUB.Text
                PIPE_SIZE = ddl_MaterialSize.Text
                PIPE_LENGTH = txt_MaterialLength.Text
                APARTMENT_NUMBER = txt_APT.Text
                BUILDING_NUMBER = txt_BLVD.Text
                SUITE = txt_SUITE.Text
                LOT_NUMBER = txt_LOT.Text
                Comments = txt_Comments.Text
                Main_size = ddl_MAIN_SIZE.Text
                Main_type = ddl_MAIN_TYPE.Text

            ElseIf cmb_formtype.Text.Trim() = "Service Record-2" Then

                file_id = Replace(txt_fileid.Text, "'", "''")
                file_name = txt_filedesc.Text

                ' A literal is used here. It equals the trimmed combo text this branch matched,
                ' whereas the first branch sends the combo text as typed.
                file_type = "Service Record-2"
                add_StreetNo = txt_StreetNo2.Text
                add_prefix = ddl_Sub1_2.Text
                add_prefix_2 = ddl_Prefix2.Text
                add_streetname = ddl_StreetName2.Text
                add_suffix = ddl_suffix2.Text
                street_suffix_cd = ddl_Type2.Text
                STREET_LOCATION_1_CD = ""
                STREET_LOCATION_2_CD = ""
                city = ddl_CityName2.Text
                County_Name = ddl_CountyName2.Text
                Township_Name = ddl_TownshipName2.Text
                subdivision = ddl_SubDiv2.Text
                PREMISE_NO = txt_PremiseNo2.Text
                Site_ID = txt_SiteID2.Text
                LOA = ddl_LOA2.Text
                Linen_Number = txt_LinenNo2.Text
                Material_Type = ddl_MaterialType2.Text
                Riser_Type = ddl_RiserType2.Text
                Grid_Code = txt_GridCode2.Text
                TypeOfService = ddl_TypeService2.Text
                date_installed = txt_SercviceDt2.Text
                Status = ddl_Status2.Text
                Regulator_install_Dt = txt_RegulatorDt2.Text
                DATE_ABANDON = txt_RetireDt2.Text
                remark = txt_Remarks2.Text
                RuralRoute = txt_RuralRoute2.Text
                ZipCode = txt_zipcode2.Text
                TaxDistrict = txt_TaxDistrict2.Text
                ' GISID, OperatingArea, LOCDescription and ContentType are filled only for Service
                ' Record-2. They stay empty for Service Record, whose parameter list does not
                ' include them.
                GISID = txt_GISID2.Text
                OperatingArea = txt_OperatingArea2.Text
                LOCDescription = txt_LOCdescription2.Text
                Comments = txt_Comments2.Text
                Development = txt_Development2.Text
                ServiceSketch = ddl_ServiceSketch2.Text
                ContentType = txt_ContentType2.Text
                EFV = ddl_EFV2.Text
                STUB = ddl_STUB2.Text
                PIPE_SIZE = ddl_MaterialSize2.Text
                PIPE_LENGTH = txt_MaterialLength2.Text
                APARTMENT_NUMBER = txt_APT2.Text
                BUILDING_NUMBER = txt_BLVD2.Text
                SUITE = txt_SUITE2.Text
                LOT_NUMBER = txt_LOT2.Text
                Main_size = ddl_MAIN_SIZE2.Text
                Main_type = ddl_MAIN_TYPE2.Text

            End If

            ' The two parameter lists differ. Service Record omits @GIS_ID, @OperatingArea,
            ' @LOC_Description and @ContentType, and Service Record-2 includes them. The same
            ' Update_Data procedure must therefore accept a call without those four. Every value
            ' except file_id is a String, so AddWithValue sends text, and dates go in as typed.
            If cmb_formtype.Text.Trim() = "Service Record" Then
                Try
                    cmd = New SqlClient.SqlCommand(Proc, conn)
                    cmd.CommandType = CommandType.StoredProcedure

                    cmd.Parameters.AddWithValue("@file_id", file_id)
                    cmd.Parameters.AddWithValue("@file_name", file_name)
                    cmd.Parameters.AddWithValue("@file_type", file_type)
                    cmd.Parameters.AddWithValue("@add_streetno", add_StreetNo)
                    cmd.Parameters.AddWithValue("@add_prefix", add_prefix)
                    cmd.Parameters.AddWithValue("@add_prefix_2", add_prefix_2)
                    cmd.Parameters.AddWithValue("@add_streetname", add_streetname)
                    cmd.Parameters.AddWithValue("@add_suffix", add_suffix)
                    cmd.Parameters.AddWithValue("@street_suffix_cd", street_suffix_cd)
                    cmd.Parameters.AddWithValue("@STREET_LOCATION_1_CD", STREET_LOCATION_1_CD)
                    cmd.Parameters.AddWithValue("@STREET_LOCATION_2_CD", STREET_LOCATION_2_CD)
                    cmd.Parameters.AddWithValue("@city", city)
                    cmd.Parameters.AddWithValue("@County_Name", County_Name)
                    cmd.Parameters.AddWithValue("@Township_Name", Township_Name)
                    cmd.Parameters.AddWithValue("@subdivision", subdivision)
                    cmd.Parameters.AddWithValue("@PREMISE_NO", PREMISE_NO)
                    cmd.Parameters.AddWithValue("@Site_ID", Site_ID)
                    cmd.Parameters.AddWithValue("@LOA", LOA)
                    cmd.Parameters.AddWithValue("@Linen_Number", Linen_Number)
                    cmd.Parameters.AddWithValue("@Material_Type", Material_Type)
                    cmd.Parameters.AddWithValue("@Riser_Type", Riser_Type)
                    cmd.Parameters.AddWithValue("@Grid_Code", Grid_Code)
                    cmd.Parameters.AddWithValue("@TypeOfService", TypeOfService)
                    cmd.Parameters.AddWithValue("@date_installed", date_installed)
                    cmd.Parameters.AddWithValue("@Status", Status)
                    cmd.Parameters.AddWithValue("@Regulator_install_Dt", Regulator_install_Dt)
                    cmd.Parameters.AddWithValue("@DATE_ABANDON", DATE_ABANDON)
                    cmd.Parameters.AddWithValue("@remark", remark)
                    cmd.Parameters.AddWithValue("@RuralRoute", RuralRoute)

                    cmd.Parameters.AddWithValue("@Development", Development)
                    cmd.Parameters.AddWithValue("@ServiceSketch", ServiceSketch)
                    cmd.Parameters.AddWithValue("@TaxDistrict", TaxDistrict)
                    cmd.Parameters.AddWithValue("@ZipCode", ZipCode)

                    cmd.Parameters.AddWithValue("@EFV", EFV)
                    cmd.Parameters.AddWithValue("@STUB", STUB)
                    cmd.Parameters.AddWithValue("@PIPE_SIZE", PIPE_SIZE)
                    cmd.Parameters.AddWithValue("@PIPE_LENGTH", PIPE_LENGTH)
                    cmd.Parameters.AddWithValue("@APARTMENT_NUMBER", APARTMENT_NUMBER)
                    cmd.Parameters.AddWithValue("@BUILDING_NUMBER", BUILDING_NUMBER)
                    cmd.Parameters.AddWithValue("@SUITE", SUITE)
                    cmd.Parameters.AddWithValue("@LOT_NUMBER", LOT_NUMBER)
                    cmd.Parameters.AddWithValue("@Comments", Comments)
                    cmd.Parameters.AddWithValue("@MAIN_SIZE", Main_size)
                    cmd.Parameters.AddWithValue("@MAIN_TYPE", Main_type)

                    ' Runs on the connection opened at the start of this handler. ExecuteNonQuery
                    ' does not close it.
                    cmd.ExecuteNonQuery()

                    ' The status is updated only after Update_Data succeeds. If either call
                    ' throws, the message is shown and the handler exits before the success
                    ' message and reset, so the entered data stays on screen for another try.
                    update_fileid_status(txt_fileid.Text.Trim())

                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                End Try
            ElseIf cmb_formtype.Text.Trim() = "Service Record-2" Then
                Try
                    cmd = New SqlClient.SqlCommand(Proc, conn)
                    cmd.CommandType = CommandType.StoredProcedure

                    cmd.Parameters.AddWithValue("@file_id", file_id)
                    cmd.Parameters.AddWithValue("@file_name", file_name)
                    cmd.Parameters.AddWithValue("@file_type", file_type)
                    cmd.Parameters.AddWithValue("@add_streetno", add_StreetNo)
                    cmd.Parameters.AddWithValue("@add_prefix", add_prefix)
                    cmd.Parameters.AddWithValue("@add_prefix_2", add_prefix_2)
                    cmd.Parameters.AddWithValue("@add_streetname", add_streetname)
                    cmd.Parameters.AddWithValue("@add_suffix", add_suffix)
                    cmd.Parameters.AddWithValue("@street_suffix_cd", street_suffix_cd)
                    cmd.Parameters.AddWithValue("@STREET_LOCATION_1_CD", STREET_LOCATION_1_CD)
                    cmd.Parameters.AddWithValue("@STREET_LOCATION_2_CD", STREET_LOCATION_2_CD)
                    cmd.Parameters.AddWithValue("@city", city)
                    cmd.Parameters.AddWithValue("@County_Name", County_Name)
                    cmd.Parameters.AddWithValue("@Township_Name", Township_Name)
                    cmd.Parameters.AddWithValue("@subdivision", subdivision)
                    cmd.Parameters.AddWithValue("@PREMISE_NO", PREMISE_NO)
                    cmd.Parameters.AddWithValue("@Site_ID", Site_ID)
                    cmd.Parameters.AddWithValue("@LOA", LOA)
                    cmd.Parameters.AddWithValue("@Linen_Number", Linen_Number)
                    cmd.Parameters.AddWithValue("@Material_Type", Material_Type)
                    cmd.Parameters.AddWithValue("@Riser_Type", Riser_Type)
                    cmd.Parameters.AddWithValue("@Grid_Code", Grid_Code)
                    cmd.Parameters.AddWithValue("@TypeOfService", TypeOfService)
                    cmd.Parameters.AddWithValue("@date_installed", date_installed)
                    cmd.Parameters.AddWithValue("@Status", Status)
                    cmd.Parameters.AddWithValue("@Regulator_install_Dt", Regulator_install_Dt)
                    cmd.Parameters.AddWithValue("@DATE_ABANDON", DATE_ABANDON)
                    cmd.Parameters.AddWithValue("@remark", remark)
                    cmd.Parameters.AddWithValue("@RuralRoute", RuralRoute)
                    cmd.Parameters.AddWithValue("@ZipCode", ZipCode)
                    cmd.Parameters.AddWithValue("@TaxDistrict", TaxDistrict)
                    cmd.Parameters.AddWithValue("@GIS_ID", GISID)
                    cmd.Parameters.AddWithValue("@OperatingArea", OperatingArea)
                    cmd.Parameters.AddWithValue("@LOC_Description", LOCDescription)
                    cmd.Parameters.AddWithValue("@Comments", Comments)

                    cmd.Parameters.AddWithValue("@Development", Development)
                    cmd.Parameters.AddWithValue("@ServiceSketch", ServiceSketch)
                    cmd.Parameters.AddWithValue("@ContentType", ContentType)

                    cmd.Parameters.AddWithValue("@EFV", EFV)
                    cmd.Parameters.AddWithValue("@STUB", STUB)
                    cmd.Parameters.AddWithValue("@PIPE_SIZE", PIPE_SIZE)
                    cmd.Parameters.AddWithValue("@PIPE_LENGTH", PIPE_LENGTH)
                    cmd.Parameters.AddWithValue("@APARTMENT_NUMBER", APARTMENT_NUMBER)
                    cmd.Parameters.AddWithValue("@BUILDING_NUMBER", BUILDING_NUMBER)
                    cmd.Parameters.AddWithValue("@SUITE", SUITE)
                    cmd.Parameters.AddWithValue("@LOT_NUMBER", LOT_NUMBER)
                    cmd.Parameters.AddWithValue("@MAIN_SIZE", Main_size)
                    cmd.Parameters.AddWithValue("@MAIN_TYPE", Main_type)


                    ' Same order for Service Record-2: save the record first, then update the
                    ' file's status.
                    cmd.ExecuteNonQuery()

                    ' A failure here also skips the success message and the screen reset.
                    update_fileid_status(txt_fileid.Text.Trim())

                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                End Try
            End If

            ' On success the id box and loaded card are cleared, so the next update needs a file
            ' to be loaded again.
            MessageBox.Show("Record Updated Successfully!!", "Scraping", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txt_fileid.Text = ""
            resetfiledata()
            ' Closed here because the update path opened conn and nothing else in this handler
            ' closes it.
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If

        End If
    End Sub
End Class
End Namespace
