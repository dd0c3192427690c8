' Fills and checks the address fields of a QA form, records a file's QA result, and resets or
' reloads the record being edited. The text of cmb_formtype picks which set of address controls is
' used: "Service Record" or "Service Record-2". Address values go from those controls into stored
' procedures through the form-level conn and cmd, and the results are written back into the same
' controls. A site ID lookup fills the second control set from the first matching row and opens a
' picker form when several rows match. A premise number lookup returns a number only when exactly
' one address matches; otherwise it refills the city list so the user can choose a city.
Imports System.Data.SqlClient

Namespace Service_Order_DRATAVIO
Partial Public Class ViewandQA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Records the QA result for one file: the trimmed remark, the current user's ID and the file
    ''' ID. This method does not open conn, so the caller must open it before calling. Any exception
    ''' is caught and its message is shown to the user.
    ''' </summary>
    Private Sub update_fileid_status(ByVal file_id As String)
        Try
            Dim cmd As SqlCommand
            ' The command runs on the form-level conn as it stands, so a closed connection ends up
            ' in the Catch below and is reported as a message instead of being thrown.
            cmd = New SqlCommand("SO_FrmQaUpdatefileid", conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@lastremark", txt_passcomment.Text.Trim)
            cmd.Parameters.AddWithValue("@qaverfiedby", commonUser.Common.uID)
            cmd.Parameters.AddWithValue("@fileid", file_id)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btn_reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_reset.Click
        Dim dia As DialogResult
        dia = MsgBox("Are you sure to reset the record?", MsgBoxStyle.OkCancel, "Data Entry")

        ' MsgBox returns a MsgBoxResult, and here it is compared with the DialogResult value for
        ' Cancel; any other answer goes on to the reset.
        If dia = Windows.Forms.DialogResult.Cancel Then
            Return
        Else
            ' The submit button's caption sets the mode. "SUBMIT" clears the form as a new entry,
            ' and "UPDATE" reloads the saved data for the current file ID, dropping unsaved edits.
            ' Any other caption does nothing.
            If btn_submit.Text.Trim = "SUBMIT" Then
                resetfiledata()
            ElseIf btn_submit.Text.Trim = "UPDATE" Then
                getfiledata(txt_fileid.Text.Trim)
            End If

        End If

    End Sub

    Private Sub btn_premiselookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_premiselookup.Click
        Dim street_no As String = ""
        Dim sub1 As String = ""
        Dim prefix As String = ""
        Dim street As String = ""
        Dim suffix2 As String = ""
        Dim type As String = ""
        Dim city As String = ""

        ' Copies the address parts from whichever control set matches the form type. If the form
        ' type matches neither text, every part stays an empty string and the lookup form still
        ' opens, with blank values.
        If cmb_formtype.Text.Trim = "Service Record" Then
            street_no = txt_StreetNo.Text
            sub1 = ddl_Sub1.Text
            prefix = ddl_Prefix.Text
            street = ddl_StreetName.Text
            suffix2 = ddl_suffix.Text
            type = ddl_Type.Text
            city = ddl_CityName.Text
        ElseIf cmb_formtype.Text.Trim = "Service Record-2" Then
            street_no = txt_StreetNo2.Text
            sub1 = ddl_Sub1_2.Text
            prefix = ddl_Prefix2.Text
            street = ddl_StreetName2.Text
            suffix2 = ddl_suffix2.Text
            type = ddl_Type2.Text
            city = ddl_CityName2.Text
        End If

        Dim a As New ViewandGet_premise_PRIRATEC(street_no, sub1, prefix, street, suffix2, type, city)          'call the form 
        ' ShowDialog is modal, so the lines after it run only after the lookup form has closed.
        a.ShowDialog()                                                              'open the form
        a.BringToFront()
        a.Focus()
        ' When the lookup form closes, focus moves to the county box of the same control set that
        ' supplied the address.
        If cmb_formtype.Text.Trim = "Service Record" Then
            ddl_CountyName.Focus()
        ElseIf cmb_formtype.Text.Trim = "Service Record-2" Then
            ddl_CountyName2.Focus()
        End If
    End Sub

    Private Sub txt_SiteID2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_SiteID2.Leave

    End Sub

    Private Sub txt_SiteID2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_SiteID2.Validated
        ' Focus moves to the county box before the site lookup runs, and the lookup then
        ' overwrites that box along with the other Service Record-2 fields.
        ddl_CountyName2.Focus()
        Fill_AddressDetails_SiteID(txt_SiteID2.Text.Trim)
    End Sub

    ''' <summary>
    ''' Looks up an address by site ID and copies the first returned row into the Service Record-2
    ''' controls only, whatever form type is selected.
    ''' </summary>
    Private Sub Fill_AddressDetails_SiteID(ByVal SITE_ID As String)

        Dim cnt As Integer = 0
        Dim SITE_ID1 As String            'Site_ID of premise no from PRIRATEC
        ' A blank or whitespace-only site ID is sent as an empty string. A non-blank ID is sent as
        ' passed, without extra trimming here; the Validated handler trims it before the call.
        If SITE_ID.Trim.Length = 0 Then
            SITE_ID1 = ""
        Else
            SITE_ID1 = SITE_ID
        End If

        Try

            ' Opens conn only if it is closed, but the Finally block closes it whenever it is
            ' open. A caller that had the connection open will find it closed afterwards.
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If
            Dim storedprocedure As String
            storedprocedure = "Fill_AddressDetails"         ''calling the stored procedure
            ' cmd is the form-level command field, not a local variable, so this replaces whatever
            ' command other methods left in it.
            cmd = Nothing
            cmd = New SqlCommand(storedprocedure, conn)
            cmd.CommandType = CommandType.StoredProcedure

            cmd.Parameters.AddWithValue("@SITE_ID", SITE_ID1)
            Dim da As SqlDataAdapter
            Dim dset As New DataSet
            da = New SqlDataAdapter(cmd)
            da.Fill(dset)
            ' With no rows, nothing is changed and no message is shown, so the controls keep their
            ' earlier values.
            If dset.Tables(0).Rows.Count > 0 Then
                cnt = cnt + 1
                ' Each column is handled the same way. A null or empty value clears the control,
                ' because DBNull.ToString returns an empty string. Any other value is trimmed
                ' before it is shown, so "  12 " becomes "12".
                If dset.Tables(0).Rows(0).Item("HOUSE_NO").ToString = "" Then
                    txt_StreetNo2.Text = ""
                Else
                    txt_StreetNo2.Text = dset.Tables(0).Rows(0).Item("HOUSE_NO").ToString.Trim
                End If
                If dset.Tables(0).Rows(0).Item("ADDR_PREFIX_1").ToString = "" Then
                    ddl_Sub1_2.Text = ""
                Else
                    ddl_Sub1_2.Text = dset.Tables(0).Rows(0).Item("ADDR_PREFIX_1").ToString.Trim
                End If
                If dset.Tables(0).Rows(0).Item("ADDR_PREFIX_2").ToString = "" Then
                    ddl_Prefix2.Text = ""
                Else
                    ddl_Prefix2.Text = dset.Tables(0).Rows(0).Item("ADDR_PREFIX_2").ToString.Trim
                End If
                If dset.Tables(0).Rows(0).Item("STREET_NM").ToString = "" Then
                    ddl_StreetName2.Text = ""
                Else
                    ddl_StreetName2.Text = dset.Tables(0).Rows(0).Item("STREET_NM").ToString.Trim
                End If
                If dset.Tables(0).Rows(0).Item("ADDR_SUFFIX_CD").ToString = "" Then
                    ddl_suffix2.Text = ""
                Else
                    ddl_suffix2.Text = dset.Tables(0).Rows(0).Item("ADDR_SUFFIX_CD").ToString.Trim
                End If
                If dset.Tables(0).Rows(0).Item("STREET_SUFFIX_CD").ToString = "" Then
                    ddl_Type2.Text = ""
                Else
                    ddl_Type2.Text = dset.Tables(0).Rows(0).Item("STREET_SUFFIX_CD").ToString.Trim
                End If
                If dset.Tables(0).Rows(0).Item("APARTMENT_NUMBER").ToString = "" Then
                    txt_APT2.Text = ""
                Else
                    txt_APT2.Text = dset.Tables(0).Rows(0).Item("APARTMENT_NUMBER").ToString.Trim
                End If
                If dset.Tables(0).Rows(0).Item("BUILDING_NUMBER").ToString = "" Then
                    txt_BLVD2.Text = ""
                Else
                    txt_BLVD2.Text = dset.Tables(0).Rows(0).Item("BUILDING_NUMBER").ToString.Trim
                End If
                If dset.Tables(0).Rows(0).Item("SUITE").ToString = "" Then
                    txt_SUITE2.Text = ""
                Else
                    txt_SUITE2.Text = dset.Tables(0).Rows(0).Item("SUITE").ToString.Trim
                End If
                If dset.Tables(0).Rows(0).Item("LOT_NO").ToString = "" Then
                    txt_LOT2.Text = ""
                Else
                    txt_LOT2.Text = dset.Tables(0).Rows(0).Item("LOT_NO").ToString.Trim
                End If
                If dset.Tables(0).Rows(0).Item("County_name").ToString = "" Then
                    ddl_CountyName2.Text = ""
                Else
                    ddl_CountyName2.Text = dset.Tables(0).Rows(0).Item("County_name").ToString.Trim
                End If
                If dset.Tables(0).Rows(0).Item("TownshipName").ToString = "" Then
                    ddl_TownshipName2.Text = ""
                Else
                    ddl_TownshipName2.Text = dset.Tables(0).Rows(0).Item("TownshipName").ToString.Trim
                End If
                If dset.Tables(0).Rows(0).Item("TOWN_NM").ToString = "" Then
                    ddl_CityName2.Text = ""
                Else
                    ddl_CityName2.Text = dset.Tables(0).Rows(0).Item("TOWN_NM").ToString.Trim
                End If
                If dset.Tables(0).Rows(0).Item("PREMISE_NO").ToString = "" Then
                    txt_PremiseNo2.Text = ""
                Else
                    txt_PremiseNo2.Text = dset.Tables(0).Rows(0).Item("PREMISE_NO").ToString.Trim
                End If
                If dset.Tables(0).Rows(0).Item("RURAL_ROUTE_NUMBER").ToString = "" Then
                    txt_RuralRoute2.Text = ""
                Else
                    txt_RuralRoute2.Text = dset.Tables(0).Rows(0).Item("RURAL_ROUTE_NUMBER").ToString.Trim
                End If
                If dset.Tables(0).Rows(0).Item("GRID_NUMBER").ToString = "" Then
                    txt_GridCode2.Text = ""
                Else
                    txt_GridCode2.Text = dset.Tables(0).Rows(0).Item("GRID_NUMBER").ToString.Trim
                End If
                If dset.Tables(0).Rows(0).Item("ZIP_CD").ToString = "" Then
                    txt_zipcode2.Text = ""
                Else
                    txt_zipcode2.Text = dset.Tables(0).Rows(0).Item("ZIP_CD").ToString.Trim
                End If
                If dset.Tables(0).Rows(0).Item("TAX_DISTRICT").ToString = "" Then
                    txt_TaxDistrict2.Text = ""
                Else
                    txt_TaxDistrict2.Text = dset.Tables(0).Rows(0).Item("TAX_DISTRICT").ToString.Trim
                End If
                If dset.Tables(0).Rows(0).Item("DEVELOPMENT").ToString = "" Then
                    txt_Development2.Text = ""
                Else
                    txt_Development2.Text = dset.Tables(0).Rows(0).Item("DEVELOPMENT").ToString.Trim
                End If

                ' LOCAL_OFFICE_NO feeds both the local office box and the operating area box, so
                ' they always show the same value after a match.
                If dset.Tables(0).Rows(0).Item("LOCAL_OFFICE_NO").ToString = "" Then
                    ddl_LOA2.Text = ""
                Else
                    ddl_LOA2.Text = dset.Tables(0).Rows(0).Item("LOCAL_OFFICE_NO").ToString.Trim

                End If
                If dset.Tables(0).Rows(0).Item("LOCAL_OFFICE_NO").ToString = "" Then
                    txt_OperatingArea2.Text = ""
                Else
                    txt_OperatingArea2.Text = dset.Tables(0).Rows(0).Item("LOCAL_OFFICE_NO").ToString.Trim
                End If
                If dset.Tables(0).Rows(0).Item("LOCAL_OFFICE").ToString = "" Then
                    txt_LOCdescription2.Text = ""
                Else
                    txt_LOCdescription2.Text = dset.Tables(0).Rows(0).Item("LOCAL_OFFICE").ToString.Trim
                End If
                ' cnt is already 1 at this point, so a second row raises it to 2 and the message
                ' is always shown. The picker is then seeded with the first row's values, which
                ' are already in the controls.
                If dset.Tables(0).Rows.Count > 1 Then
                    cnt = cnt + 1
                    If cnt > 1 Then
                        MsgBox("Multiple address found, Choose correct Assetnum using Get Assetnum.", MsgBoxStyle.Information, "Address Details")
                    End If
                    Dim sr As New S_Get_premise_PRIRATEC(txt_StreetNo2.Text, ddl_Sub1_2.Text, ddl_Prefix2.Text, ddl_StreetName2.Text, ddl_suffix2.Text, ddl_Type2.Text, ddl_CityName2.Text)         'call the form 
                    sr.ShowDialog()                                                     'open the form
                    sr.BringToFront()
                    sr.Focus()
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Finds the premise number for an address. It returns it only when exactly one row matches; in
    ''' all other cases it returns an empty string. On a single match it also sets the city box for
    ''' the current form type from the second column of the row.
    ''' </summary>
    Function get_premiseno(ByVal HOUSE_NO As String, ByVal ADDR_PREFIX_1 As String, ByVal ADDR_PREFIX_2 As String, ByVal STREET_NM As String, ByVal STREET_SUFFIX_CD As String, ByVal ADDR_SUFFIX_CD As String, ByVal APARTMENT_NUMBER As String, ByVal BUILDING_NUMBER As String, ByVal SUITE As String, ByVal LOT_NO As String)
        Dim ret As String = ""
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If

        Dim HOUSE_NO1 As String            ''house number from house details form 
        Dim STREET_NM1 As String           ''street name of house from house details form 
        Dim ADDR_PREFIX_11 As String                       ''get the 1st prefix of house from house details form 
        Dim ADDR_PREFIX_21 As String                       ''get the 2nd prefix of house from house details form 
        Dim ADDR_SUFFIX_CD1 As String                       ''get the  suffix code of house from house details form 
        Dim APARTMENT_NUMBER1 As String
        Dim BUILDING_NUMBER1 As String
        APARTMENT_NUMBER1 = ""
        BUILDING_NUMBER1 = ""
        Dim STREET_SUFFIX_CD1 As String                       ''get the  street suffix code of house from house details form 
        Dim SUITE1 As String
        Dim LOT_NO1 As String
        SUITE1 = ""
        LOT_NO1 = ""


        ' A blank house number stops the lookup before any query runs. The user sees the mismatch
        ' message and gets an empty result.
        If HOUSE_NO.Trim.Length = 0 Then                                                     '''condition to check the street number
            MsgBox("Address does not matches. Check it again.", MsgBoxStyle.Information, "Address Exception")
            ret = ""
            Return ret
        Else
            HOUSE_NO1 = HOUSE_NO

        End If
        ' Each of the following parts becomes an empty string when it is blank or only whitespace.
        ' Otherwise it is passed unchanged and untrimmed, so "A" stays "A" and "  " becomes "".
        If ADDR_PREFIX_1.Trim.Length = 0 Then                                              '''condition to check the 1st prefic code and set to null if no 1st prefix code
            ADDR_PREFIX_11 = ""
        Else
            ADDR_PREFIX_11 = ADDR_PREFIX_1
        End If

        If ADDR_PREFIX_2.Trim.Length = 0 Then
            ADDR_PREFIX_21 = ""
        Else
            ADDR_PREFIX_21 = ADDR_PREFIX_2
        End If
        If STREET_NM.Trim.Length = 0 Then                                                    '''condition to check the street code and set to null if no street code
            STREET_NM1 = ""
        Else
            STREET_NM1 = STREET_NM
        End If
        If STREET_SUFFIX_CD.Trim.Length = 0 Then
            STREET_SUFFIX_CD1 = ""
        Else
            STREET_SUFFIX_CD1 = STREET_SUFFIX_CD
        End If
        If ADDR_SUFFIX_CD.Trim.Length = 0 Then                                               '''condition to check the suffix code and set to null if no suffix code 
            ADDR_SUFFIX_CD1 = ""
        Else
            ADDR_SUFFIX_CD1 = ADDR_SUFFIX_CD
        End If

        If APARTMENT_NUMBER.Trim.Length = 0 Then                                            '''condition to check the apartment number and set to null if no apartment number
            APARTMENT_NUMBER1 = ""
        Else
            APARTMENT_NUMBER1 = APARTMENT_NUMBER

        End If
        If BUILDING_NUMBER.Trim.Length = 0 Then
            BUILDING_NUMBER1 = ""
        Else
            BUILDING_NUMBER1 = BUILDING_NUMBER

        End If
        If SUITE.Trim.Length = 0 Then
            SUITE1 = ""
        Else
            SUITE1 = SUITE

        End If
        If LOT_NO.Trim.Length = 0 Then
            LOT_NO1 = ""
        Else
            LOT_NO1 = LOT_NO

        End If
        Dim dr As SqlDataReader

        '*** If there is no city name in the selected address then weh have to choose the city by filter the citynames of particular address.
        '*** some time same address and premise no may exist in different cities. so we have to filter the city based on zipcode from selected address and changes to respective city.
        Dim storedproc As String
        ' This procedure name is used only when more than one address matches, to refill the city
        ' list.
        storedproc = "SO_FrmQagettownname"

        cmd = New SqlCommand("Get_premise_no", conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@HOUSE_NO", HOUSE_NO1)
        cmd.Parameters.AddWithValue("@ADDR_PREFIX_1", ADDR_PREFIX_11)
        cmd.Parameters.AddWithValue("@ADDR_PREFIX_2", ADDR_PREFIX_21)
        cmd.Parameters.AddWithValue("@STREET_NM", STREET_NM1)
        cmd.Parameters.AddWithValue("@STREET_SUFFIX_CD", STREET_SUFFIX_CD1)
        cmd.Parameters.AddWithValue("@ADDR_SUFFIX_CD", ADDR_SUFFIX_CD1)
        cmd.Parameters.AddWithValue("@APARTMENT_NUMBER", APARTMENT_NUMBER1)
        cmd.Parameters.AddWithValue("@BUILDING_NUMBER", BUILDING_NUMBER1)
        cmd.Parameters.AddWithValue("@SUITE", SUITE1)
        cmd.Parameters.AddWithValue("@LOT_NO", LOT_NO1)
        ' CommandBehavior.CloseConnection means that closing this reader also closes conn, so the
        ' connection opened above is released with the reader.
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)                         '''open the reader
        Dim cnt As Integer = 0
        If dr.HasRows Then
            ' Reads at most two rows. The first row gives the premise number (column 0) and the
            ' city. The second row only proves that the address is ambiguous, so reading stops
            ' there.
            While dr.Read()
                If cnt = 0 Then
                    ret = dr(0).ToString
                    set_city(dr(1).ToString)
                End If
                cnt = cnt + 1
                If cnt = 2 Then
                    Exit While
                End If
            End While
            ' With two matches, the premise number from the first row is thrown away and the
            ' result becomes empty. The city set from that first row stays in the box until
            ' filter_cities refills the list.
            If cnt > 1 Then
                ret = ""
                MsgBox("Multiple Address, Choose correct city .", MsgBoxStyle.Information, "Address Exception")
                ' The city list is refilled for the user to choose from.
                dr.Close()
                filter_cities(storedproc)

            End If
        Else
            ' With no match, the full city list is loaded through a different procedure than in
            ' the ambiguous case, and then the user is told that the address does not match.
            ret = ""
            dr.Close()
            filter_cities("SO_frmQaGetcombovalue")
            MsgBox("Address does not matches. Check it again.", MsgBoxStyle.Information, "Address Exception")
        End If

        dr.Close()  ''close reader
        Return ret
    End Function

    ''' <summary>
    ''' Writes the city only into the box of the control set chosen by the form type. If the form
    ''' type matches neither text, the city is ignored.
    ''' </summary>
    Private Sub set_city(ByVal city As String)

        If cmb_formtype.Text.Trim = "Service Record" Then
            ddl_CityName.Text = city
        ElseIf cmb_formtype.Text.Trim = "Service Record-2" Then
            ddl_CityName2.Text = city
        End If
    End Sub

    ''' <summary>
    ''' Passes the city box of the current form type, together with the given procedure name, to
    ''' Fill_ComboFields. If the form type matches neither text, nothing is refilled.
    ''' </summary>
    Private Sub filter_cities(ByVal sqls As String)
        If cmb_formtype.Text.Trim = "Service Record" Then
            Fill_ComboFields(ddl_CityName, sqls)
        ElseIf cmb_formtype.Text.Trim = "Service Record-2" Then
            Fill_ComboFields(ddl_CityName2, sqls)
        End If
    End Sub

    Private Sub ddl_CityName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_CityName.Leave

        ' The premise number is written to the text box first because the next call reads it back
        ' from there. The city box's own value is part of the lookup, so a match depends on the
        ' city the user leaves in the box.
        txt_PremiseNo.Text = get_premiseno_CITY(txt_StreetNo.Text.Trim, ddl_Sub1.Text.Trim, ddl_Prefix.Text.Trim, ddl_StreetName.Text.Trim, ddl_suffix.Text.Trim, ddl_Type.Text.Trim, txt_APT.Text.Trim, txt_BLVD.Text.Trim, txt_SUITE.Text.Trim, txt_LOT.Text.Trim, ddl_CityName.Text.Trim)
        Fill_AddressDetails_premiseno(txt_PremiseNo.Text)
    End Sub

    Private Sub ddl_CityName2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddl_CityName2.Leave

        ' This is the same pattern as the Service Record handler, using the Service Record-2
        ' controls. The result goes into txt_PremiseNo2 before the address details are filled from
        ' it.
        txt_PremiseNo2.Text = get_premiseno_CITY(txt_StreetNo2.Text.Trim, ddl_Sub1_2.Text.Trim, ddl_Prefix2.Text.Trim, ddl_StreetName2.Text.Trim, ddl_suffix2.Text.Trim, ddl_Type2.Text.Trim, txt_APT2.Text.Trim, txt_BLVD2.Text.Trim, txt_SUITE2.Text.Trim, txt_LOT2.Text.Trim, ddl_CityName2.Text.Trim)
        Fill_AddressDetails_premiseno(txt_PremiseNo2.Text)
    End Sub

End Class
End Namespace
