' Fills the address boxes of a service order form from stored procedures and chains lookups as the
' user moves through the street fields. The form has two sets of address controls: plain names for
' the "Service Record" form type and names ending in 2 for "Service Record-2". A lookup by site ID
' or premise number copies the first returned row into one set of boxes. Leaving or entering
' street boxes sets off a cascade: the prefixes reload the street name list, the street name or
' suffix picks the street type, and the type yields a premise number. Every method shares the
' form-level cmd and conn and closes conn before it returns.
Imports System.Data.SqlClient

Namespace Service_Order_DRATAVIO
Partial Public Class PRIRATEC_EntryTest
    Inherits System.Windows.Forms.Form

#Region "Address FIll Functions"

    ''' <summary>
    ''' Looks up an address by site ID and writes the first returned row into the second set of
    ''' address controls only, whatever form type is selected. With no rows it blanks those
    ''' controls. With more than one row it also asks the user to pick the right one in a dialog.
    ''' </summary>
    Private Sub Fill_AddressDetails_SiteID(ByVal SITE_ID As String)

        ' Goes to 1 when any row comes back and to 2 when more than one does, so the test further
        ' down is true exactly when the result has several rows. For example, 3 rows give 1 and
        ' then 2, so the message is shown.
        Dim Count As Integer = 0

        ' If phone number has no data we leave it empty("") else we assign value to PHONE_NUMBER parameter

        Dim PHONE_NUMBER As String

        ' An ID of only spaces, such as "   ", is sent as "". Any other value is sent as given,
        ' untrimmed.
        If SITE_ID.Trim().Length = 0 Then
            PHONE_NUMBER = ""
        Else
            PHONE_NUMBER = SITE_ID

        End If

        Try

            Dim cmdtext As String
            cmdtext = "Fill_AddressDetails"
            ' cmd is a form-level field that the other fill methods here also replace, so its
            ' parameters must not be relied on after this call.
            cmd = Nothing
            cmd = New SqlCommand(cmdtext, conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@SITE_ID", PHONE_NUMBER)
            Dim da As SqlDataAdapter
            Dim ds As DataSet
            ds = New DataSet
            da = New SqlDataAdapter(cmd)
            ' The connection is not opened here. SqlDataAdapter.Fill opens a closed connection
            ' itself and closes it again afterwards.
            da.Fill(ds)

            ' If the procedure returns no result set at all, Tables(0) throws, and the Catch below
            ' shows that error to the user.
            If ds.Tables(0).Rows.Count > 0 Then
                Count += 1
                ' A DBNull column gives "" from ToString, so null and empty columns both land in
                ' the Else branch. A value of only spaces passes this test but is trimmed to "".
                If ds.Tables(0).Rows(0)("HOUSE_NO").ToString <> "" Then
                    txt_StreetNo2.Text = ds.Tables(0).Rows(0)("HOUSE_NO").ToString().Trim()
                Else

                    txt_StreetNo2.Text = ""
                End If

                If ds.Tables(0).Rows(0)("ADDR_PREFIX_1").ToString <> "" Then
                    ddl_Sub1_2.Text = ds.Tables(0).Rows(0)("ADDR_PREFIX_1").ToString().Trim()
                Else

                    ddl_Sub1_2.Text = ""
                End If

                If ds.Tables(0).Rows(0)("ADDR_PREFIX_2").ToString <> "" Then
                    ddl_Prefix2.Text = ds.Tables(0).Rows(0)("ADDR_PREFIX_2").ToString().Trim()
                Else

                    ddl_Prefix2.Text = ""
                End If

                If ds.Tables(0).Rows(0)("STREET_NM").ToString <> "" Then
                    ddl_StreetName2.Text = ds.Tables(0).Rows(0)("STREET_NM").ToString().Trim()
                Else

                    ddl_StreetName2.Text = ""
                End If

                If ds.Tables(0).Rows(0)("ADDR_SUFFIX_CD").ToString <> "" Then
                    ddl_suffix2.Text = ds.Tables(0).Rows(0)("ADDR_SUFFIX_CD").ToString().Trim()
                Else

                    ddl_suffix2.Text = ""
                End If

                If ds.Tables(0).Rows(0)("STREET_SUFFIX_CD").ToString <> "" Then
                    ddl_Type2.Text = ds.Tables(0).Rows(0)("STREET_SUFFIX_CD").ToString().Trim()
                Else

                    ddl_Type2.Text = ""
                End If

                If ds.Tables(0).Rows(0)("APARTMENT_NUMBER").ToString <> "" Then
                    txt_APT2.Text = ds.Tables(0).Rows(0)("APARTMENT_NUMBER").ToString().Trim()
                Else

                    txt_APT2.Text = ""
                End If

                If ds.Tables(0).Rows(0)("BUILDING_NUMBER").ToString <> "" Then
                    txt_BLVD2.Text = ds.Tables(0).Rows(0)("BUILDING_NUMBER").ToString().Trim()
                Else
                    txt_BLVD2.Text = ""
                End If

                If ds.Tables(0).Rows(0)("SUITE").ToString <> "" Then
                    txt_SUITE2.Text = ds.Tables(0).Rows(0)("SUITE").ToString().Trim()
                Else
                    txt_SUITE2.Text = ""
                End If

                If ds.Tables(0).Rows(0)("LOT_NO").ToString <> "" Then
                    txt_LOT2.Text = ds.Tables(0).Rows(0)("LOT_NO").ToString().Trim()
                Else

                    txt_LOT2.Text = ""
                End If


                If ds.Tables(0).Rows(0)("County_name").ToString <> "" Then
                    ddl_CountyName2.Text = ds.Tables(0).Rows(0)("County_name").ToString().Trim()
                Else

                    ddl_CountyName2.Text = ""
                End If


                If ds.Tables(0).Rows(0)("TownshipName").ToString <> "" Then
                    ddl_TownshipName2.Text = ds.Tables(0).Rows(0)("TownshipName").ToString().Trim()
                Else

                    ddl_TownshipName2.Text = ""
                End If

                If ds.Tables(0).Rows(0)("TOWN_NM").ToString <> "" Then
                    ddl_CityName2.Text = ds.Tables(0).Rows(0)("TOWN_NM").ToString().Trim()
                Else

                    ddl_CityName2.Text = ""
                End If

                If ds.Tables(0).Rows(0)("PREMISE_NO").ToString <> "" Then
                    txt_PremiseNo2.Text = ds.Tables(0).Rows(0)("PREMISE_NO").ToString().Trim()
                Else

                    txt_PremiseNo2.Text = ""
                End If


                If ds.Tables(0).Rows(0)("RURAL_ROUTE_NUMBER").ToString <> "" Then
                    txt_RuralRoute2.Text = ds.Tables(0).Rows(0)("RURAL_ROUTE_NUMBER").ToString().Trim()
                Else

                    txt_RuralRoute2.Text = ""
                End If

                If ds.Tables(0).Rows(0)("GRID_NUMBER").ToString <> "" Then
                    txt_GridCode2.Text = ds.Tables(0).Rows(0)("GRID_NUMBER").ToString().Trim()
                Else

                    txt_GridCode2.Text = ""
                End If

                If ds.Tables(0).Rows(0)("ZIP_CD").ToString <> "" Then
                    txt_zipcode2.Text = ds.Tables(0).Rows(0)("ZIP_CD").ToString().Trim()
                Else

                    txt_zipcode2.Text = ""
                End If
                If ds.Tables(0).Rows(0)("TAX_DISTRICT").ToString <> "" Then
                    txt_TaxDistrict2.Text = ds.Tables(0).Rows(0)("TAX_DISTRICT").ToString().Trim()
                Else

                    txt_TaxDistrict2.Text = ""
                End If

                If ds.Tables(0).Rows(0)("DEVELOPMENT").ToString <> "" Then
                    txt_Development2.Text = ds.Tables(0).Rows(0)("DEVELOPMENT").ToString().Trim()
                Else

                    txt_Development2.Text = ""
                End If
                ' The same LOCAL_OFFICE_NO column feeds both the LOA combo and the operating-area
                ' box below.
                If ds.Tables(0).Rows(0)("LOCAL_OFFICE_NO").ToString <> "" Then
                    ddl_LOA2.Text = ds.Tables(0).Rows(0)("LOCAL_OFFICE_NO").ToString().Trim()
                Else

                    ddl_LOA2.Text = ""
                End If
                If ds.Tables(0).Rows(0)("LOCAL_OFFICE_NO").ToString <> "" Then
                    txt_OperatingArea2.Text = ds.Tables(0).Rows(0)("LOCAL_OFFICE_NO").ToString().Trim()
                Else

                    txt_OperatingArea2.Text = ""
                End If

                If ds.Tables(0).Rows(0)("LOCAL_OFFICE").ToString <> "" Then
                    txt_LOCdescription2.Text = ds.Tables(0).Rows(0)("LOCAL_OFFICE").ToString().Trim()
                Else

                    txt_LOCdescription2.Text = ""
                End If

                ' By this point the boxes already hold the first row, so the dialog below is
                ' seeded with those street values.
                If ds.Tables(0).Rows.Count > 1 Then
                    Count += 1
                    If Count > 1 Then

                        MsgBox("Multiple address found, Choose correct Assetnum using Get Assetnum.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Address Details")

                    End If


                    ' Builds the dialog from the street number, both prefixes, street name,
                    ' suffix, type and city now shown in the second set of boxes.
                    Dim loadadd As New Get_premisePRIRATEC(txt_StreetNo2.Text, ddl_Sub1_2.Text, ddl_Prefix2.Text, ddl_StreetName2.Text, ddl_suffix2.Text, ddl_Type2.Text, ddl_CityName2.Text)
                    loadadd.ShowDialog()
                    loadadd.BringToFront()
                    loadadd.Focus()


                End If
            Else
                ' On an empty result every box the found branch writes is cleared, so no data from
                ' an earlier lookup is left behind.
                txt_StreetNo2.Text = ""
                ddl_Sub1_2.Text = ""
                ddl_Prefix2.Text = ""
                ddl_StreetName2.Text = ""
                ddl_suffix2.Text = ""
                ddl_Type2.Text = ""
                txt_APT2.Text = ""
                txt_BLVD2.Text = ""
                ddl_CountyName2.Text = ""
                ddl_TownshipName2.Text = ""
                ddl_CityName2.Text = ""
                txt_PremiseNo2.Text = ""
                ddl_LOA2.Text = ""
                txt_RuralRoute2.Text = ""
                txt_GridCode2.Text = ""
                txt_zipcode2.Text = ""
                txt_TaxDistrict2.Text = ""
                txt_Development2.Text = ""
                txt_SUITE2.Text = ""
                txt_LOT2.Text = ""

                txt_OperatingArea2.Text = ""

                txt_LOCdescription2.Text = ""
            End If


        Catch ex As Exception
            ' Any failure, including a missing column name in the result, is reported to the user
            ' and not rethrown. Boxes written before the failure keep their new values.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            ' Closes the shared connection only if it is open, so the next method starts from a
            ' closed state.
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If

        End Try
    End Sub


    ''' <summary>
    ''' Looks up an address by premise number and fills either the first or the second control set,
    ''' chosen by the form type combo. Any other form type text makes the call a no-op on the
    ''' controls. The two branches differ: only the second fills the city, operating area and local
    ''' office description.
    ''' </summary>
    Private Sub Fill_AddressDetails_premiseno(ByVal PREMISE_NO As String)

        Dim Count As Integer = 0

        Try

            Dim cmdtext As String
            cmdtext = "Fill_AddressDetails_PREMISE"
            cmd = Nothing
            cmd = New SqlCommand(cmdtext, conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@PREMISE_NO", PREMISE_NO)
            Dim da As SqlDataAdapter
            Dim ds As DataSet
            ds = New DataSet
            da = New SqlDataAdapter(cmd)
            da.Fill(ds)

            ' An empty result clears only the site, county, township, route, grid, zip, tax,
            ' development and LOA boxes (plus the operating-area boxes for the second type).
            ' Apartment, building, suite and lot are not touched.
            If ds.Tables(0).Rows.Count > 0 Then
                ' The comparison is exact after trimming, so "service record" in other casing
                ' matches neither branch.
                If cmb_formtype.Text.Trim() = "Service Record" Then
                    If ds.Tables(0).Rows(0)("site_id").ToString <> "" Then
                        txt_SiteID.Text = ds.Tables(0).Rows(0)("site_id").ToString().Trim()
                    Else

                        txt_SiteID.Text = ""
                    End If


                    If ds.Tables(0).Rows(0)("County_name").ToString <> "" Then
                        ddl_CountyName.Text = ds.Tables(0).Rows(0)("County_name").ToString().Trim()
                    Else

                        ddl_CountyName.Text = ""
                    End If


                    If ds.Tables(0).Rows(0)("townshipname").ToString <> "" Then
                        ddl_TownshipName.Text = ds.Tables(0).Rows(0)("townshipname").ToString().Trim()
                    Else

                        ddl_TownshipName.Text = ""
                    End If

                    If ds.Tables(0).Rows(0)("RURAL_ROUTE_NUMBER").ToString <> "" Then
                        txt_RuralRoute.Text = ds.Tables(0).Rows(0)("RURAL_ROUTE_NUMBER").ToString().Trim()
                    Else

                        txt_RuralRoute.Text = ""
                    End If


                    If ds.Tables(0).Rows(0)("GRID_NUMBER").ToString <> "" Then
                        txt_GridCode.Text = ds.Tables(0).Rows(0)("GRID_NUMBER").ToString().Trim()
                    Else

                        txt_GridCode.Text = ""
                    End If

                    If ds.Tables(0).Rows(0)("ZIP_CD").ToString <> "" Then
                        txt_zipcode.Text = ds.Tables(0).Rows(0)("ZIP_CD").ToString().Trim()
                    Else

                        txt_zipcode.Text = ""
                    End If

                    If ds.Tables(0).Rows(0)("TAX_DISTRICT").ToString <> "" Then
                        txt_TaxDistrict.Text = ds.Tables(0).Rows(0)("TAX_DISTRICT").ToString().Trim()
                    Else

                        txt_TaxDistrict.Text = ""
                    End If

                    If ds.Tables(0).Rows(0)("DEVELOPMENT").ToString <> "" Then
                        txt_Development.Text = ds.Tables(0).Rows(0)("DEVELOPMENT").ToString().Trim()
                    Else

                        txt_Development.Text = ""
                    End If

                    If ds.Tables(0).Rows(0)("LOCAL_OFFICE_NO").ToString <> "" Then
                        ddl_LOA.Text = ds.Tables(0).Rows(0)("LOCAL_OFFICE_NO").ToString().Trim()
                    Else

                        ddl_LOA.Text = ""
                    End If
                    ' Apartment, building, suite and lot are written only when the row has a
                    ' value. Otherwise whatever the user already typed is kept, unlike the fields
                    ' above, which are blanked.
                    If ds.Tables(0).Rows(0)("APARTMENT_NUMBER").ToString <> "" Then
                        txt_APT.Text = ds.Tables(0).Rows(0)("APARTMENT_NUMBER").ToString().Trim()
                    End If

                    If ds.Tables(0).Rows(0)("BUILDING_NUMBER").ToString <> "" Then
                        txt_BLVD.Text = ds.Tables(0).Rows(0)("BUILDING_NUMBER").ToString().Trim()
                    End If
                    If ds.Tables(0).Rows(0)("SUITE").ToString <> "" Then
                        txt_SUITE.Text = ds.Tables(0).Rows(0)("SUITE").ToString().Trim()
                    End If
                    If ds.Tables(0).Rows(0)("LOT_NO").ToString <> "" Then
                        txt_LOT.Text = ds.Tables(0).Rows(0)("LOT_NO").ToString().Trim()
                    End If
                ElseIf cmb_formtype.Text.Trim() = "Service Record-2" Then

                    ' The second form type writes the controls ending in 2, and it sets the city
                    ' as well, which the first branch does not.
                    If ds.Tables(0).Rows(0)("site_id").ToString <> "" Then
                        txt_SiteID2.Text = ds.Tables(0).Rows(0)("site_id").ToString().Trim()
                    Else

                        txt_SiteID2.Text = ""
                    End If
                    If ds.Tables(0).Rows(0)("County_name").ToString <> "" Then
                        ddl_CountyName2.Text = ds.Tables(0).Rows(0)("County_name").ToString().Trim()
                    Else

                        ddl_CountyName2.Text = ""
                    End If
                    If ds.Tables(0).Rows(0)("townshipname").ToString <> "" Then
                        ddl_TownshipName2.Text = ds.Tables(0).Rows(0)("townshipname").ToString().Trim()
                    Else

                        ddl_TownshipName2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0)("TOWN_NM").ToString <> "" Then
                        ddl_CityName2.Text = ds.Tables(0).Rows(0)("TOWN_NM").ToString().Trim()
                    Else

                        ddl_CityName2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0)("RURAL_ROUTE_NUMBER").ToString <> "" Then
                        txt_RuralRoute2.Text = ds.Tables(0).Rows(0)("RURAL_ROUTE_NUMBER").ToString().Trim()
                    Else

                        txt_RuralRoute2.Text = ""
                    End If
                    If ds.Tables(0).Rows(0)("GRID_NUMBER").ToString <> "" Then
                        txt_GridCode2.Text = ds.Tables(0).Rows(0)("GRID_NUMBER").ToString().Trim()
                    Else

                        txt_GridCode2.Text = ""
                    End If
                    If ds.Tables(0).Rows(0)("ZIP_CD").ToString <> "" Then
                        txt_zipcode2.Text = ds.Tables(0).Rows(0)("ZIP_CD").ToString().Trim()
                    Else

                        txt_zipcode2.Text = ""
                    End If
                    If ds.Tables(0).Rows(0)("TAX_DISTRICT").ToString <> "" Then
                        txt_TaxDistrict2.Text = ds.Tables(0).Rows(0)("TAX_DISTRICT").ToString().Trim()
                    Else

                        txt_TaxDistrict2.Text = ""
                    End If
                    If ds.Tables(0).Rows(0)("DEVELOPMENT").ToString <> "" Then
                        txt_Development2.Text = ds.Tables(0).Rows(0)("DEVELOPMENT").ToString().Trim()
                    Else

                        txt_Development2.Text = ""
                    End If
                    If ds.Tables(0).Rows(0)("LOCAL_OFFICE_NO").ToString <> "" Then
                        ddl_LOA2.Text = ds.Tables(0).Rows(0)("LOCAL_OFFICE_NO").ToString().Trim()
                    Else

                        ddl_LOA2.Text = ""
                    End If
                    ' As in the site lookup, LOCAL_OFFICE_NO is copied to both the LOA combo and
                    ' the operating-area box.
                    If ds.Tables(0).Rows(0)("LOCAL_OFFICE_NO").ToString <> "" Then
                        txt_OperatingArea2.Text = ds.Tables(0).Rows(0)("LOCAL_OFFICE_NO").ToString().Trim()
                    Else
                        txt_OperatingArea2.Text = ""
                    End If
                    If ds.Tables(0).Rows(0)("LOCAL_OFFICE").ToString <> "" Then
                        txt_LOCdescription2.Text = ds.Tables(0).Rows(0)("LOCAL_OFFICE").ToString().Trim()
                    Else

                        txt_LOCdescription2.Text = ""
                    End If
                    ' Same rule as in the first branch: an empty value leaves the user's
                    ' apartment, building, suite and lot entries in place.
                    If ds.Tables(0).Rows(0)("APARTMENT_NUMBER").ToString <> "" Then
                        txt_APT2.Text = ds.Tables(0).Rows(0)("APARTMENT_NUMBER").ToString().Trim()
                    End If
                    If ds.Tables(0).Rows(0)("BUILDING_NUMBER").ToString <> "" Then
                        txt_BLVD2.Text = ds.Tables(0).Rows(0)("BUILDING_NUMBER").ToString().Trim()
                    End If
                    If ds.Tables(0).Rows(0)("SUITE").ToString <> "" Then
                        txt_SUITE2.Text = ds.Tables(0).Rows(0)("SUITE").ToString().Trim()
                    End If
                    If ds.Tables(0).Rows(0)("LOT_NO").ToString <> "" Then
                        txt_LOT2.Text = ds.Tables(0).Rows(0)("LOT_NO").ToString().Trim()
                    End If
                End If
            Else
                ' Each form type clears only its own control set, so switching types does not wipe
                ' the other set.
                If cmb_formtype.Text.Trim() = "Service Record" Then
                    txt_SiteID.Text = ""
                    ddl_CountyName.Text = ""
                    ddl_TownshipName.Text = ""
                    txt_RuralRoute.Text = ""
                    txt_GridCode.Text = ""
                    txt_zipcode.Text = ""
                    txt_TaxDistrict.Text = ""
                    txt_Development.Text = ""
                    ddl_LOA.Text = ""
                ElseIf cmb_formtype.Text.Trim() = "Service Record-2" Then
                    txt_SiteID2.Text = ""
                    ddl_CountyName2.Text = ""
                    ddl_TownshipName2.Text = ""
                    txt_RuralRoute2.Text = ""
                    txt_GridCode2.Text = ""
                    txt_zipcode2.Text = ""
                    txt_TaxDistrict2.Text = ""
                    txt_Development2.Text = ""
                    ddl_LOA2.Text = ""

                    txt_OperatingArea2.Text = ""

                    txt_LOCdescription2.Text = ""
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
    ''' Reloads the street name choices once the second prefix is filled, using the street number
    ''' and both prefixes of the first control set.
    ''' </summary>
    Private Sub ddl_Prefix_Leave(sender As Object, e As EventArgs) Handles ddl_Prefix.Leave
        Fill_Streetname(ddl_StreetName, txt_StreetNo.Text.Trim(), ddl_Sub1.Text.Trim(), ddl_Prefix.Text.Trim())


    End Sub

    Private Sub ddl_Prefix2_Leave(sender As Object, e As EventArgs) Handles ddl_Prefix2.Leave
        Fill_Streetname(ddl_StreetName2, txt_StreetNo2.Text.Trim(), ddl_Sub1_2.Text.Trim(), ddl_Prefix2.Text.Trim())


    End Sub


    ''' <summary>
    ''' Entering the street name box reloads its list as well, so the list matches any number or
    ''' prefix changed without passing through the prefix box.
    ''' </summary>
    Private Sub ddl_StreetName_Enter(sender As Object, e As EventArgs) Handles ddl_StreetName.Enter
        Fill_Streetname(ddl_StreetName, txt_StreetNo.Text.Trim(), ddl_Sub1.Text.Trim(), ddl_Prefix.Text.Trim())


    End Sub
    Private Sub ddl_StreetName2_Enter(sender As Object, e As EventArgs) Handles ddl_StreetName2.Enter
        Fill_Streetname(ddl_StreetName2, txt_StreetNo2.Text.Trim(), ddl_Sub1_2.Text.Trim(), ddl_Prefix2.Text.Trim())


    End Sub
    ''' <summary>
    ''' Binds the given combo to the street names that the stored procedure returns for a house
    ''' number and two prefixes. The handlers call it with the controls of either set.
    ''' </summary>
    Private Sub Fill_Streetname(ByVal comboField As ComboBox, ByVal HOUSE_NO As String, ByVal ADDR_PREFIX_1 As String, ADDR_PREFIX_2 As String)


        Dim PARAM1, PARAM2, PARAM4 As String


        ' Blank or space-only inputs are sent as "". Others are sent unchanged; the callers have
        ' already trimmed them.
        If HOUSE_NO.Trim().Length = 0 Then
            PARAM4 = ""
        Else
            PARAM4 = HOUSE_NO
        End If
        If ADDR_PREFIX_1.Trim().Length = 0 Then
            PARAM1 = ""
        Else
            PARAM1 = ADDR_PREFIX_1
        End If
        If ADDR_PREFIX_2.Trim().Length = 0 Then
            PARAM2 = ""
        Else
            PARAM2 = ADDR_PREFIX_2
        End If
        Dim cmdtext As String

        cmdtext = Nothing
        cmdtext = "Fill_Streetname"
        cmd = Nothing

        Try

            cmd = New SqlCommand(cmdtext, conn)

            cmd.CommandType = CommandType.StoredProcedure

            cmd.Parameters.AddWithValue("@HOUSE_NO", PARAM4)
            cmd.Parameters.AddWithValue("@ADDR_PREFIX_1", PARAM1)
            cmd.Parameters.AddWithValue("@ADDR_PREFIX_2", PARAM2)


            ' Opened here explicitly, and closed again in the Finally block whatever happens.
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If

            Dim da As SqlDataAdapter
            Dim ds As DataSet
            ds = New DataSet
            ds.Tables.Clear()
            da = New SqlDataAdapter(cmd)

            da.Fill(ds)
            ' Read before binding, because setting DataSource replaces the box text with the first
            ' street name.
            Dim typed As String = comboField.Text
            comboField.DataSource = ds.Tables(0)
            ' The result set must have a street_nm column. Without it the binding fails, and the
            ' Catch below reports the error.
            comboField.DisplayMember = "street_nm"
            comboField.ValueMember = "street_nm"
            ' Binding a data source selects the first item; resetting the index keeps any street
            ' name from being picked for the user, and the street name already in the box is put
            ' back, so entering the box does not wipe it.
            comboField.SelectedIndex = -1
            comboField.Text = typed


        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If

        End Try
    End Sub

    Private Sub ddl_StreetName_Leave(sender As Object, e As EventArgs) Handles ddl_StreetName.Leave
        Fill_Streetprefix(ddl_Type, txt_StreetNo.Text.Trim, ddl_Sub1.Text.Trim, ddl_Prefix.Text.Trim, ddl_StreetName.Text.Trim, ddl_suffix.Text.Trim)

    End Sub
    Private Sub ddl_StreetName2_Leave(sender As Object, e As EventArgs) Handles ddl_StreetName2.Leave
        Fill_Streetprefix(ddl_Type2, txt_StreetNo2.Text.Trim, ddl_Sub1_2.Text.Trim, ddl_Prefix2.Text.Trim, ddl_StreetName2.Text.Trim, ddl_suffix2.Text.Trim)

    End Sub

    ''' <summary>
    ''' Reads one street type for the address parts typed so far and puts it into the given combo.
    ''' Leaving the street name box or the suffix box of either set calls it.
    ''' </summary>
    Private Sub Fill_Streetprefix(ByVal comboField As ComboBox, ByVal HOUSE_NO As String, ByVal ADDR_PREFIX_1 As String, ADDR_PREFIX_2 As String, STREET_NM As String, ADDR_SUFFIX_CD As String)


        ' There is no Try block in this method, so a database error propagates as an exception to
        ' the Leave handler that called it.
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        Dim PARAM1, PARAM2, PARAM3, PARAM5, PARAM6 As String


        PARAM1 = String.Empty
        PARAM2 = String.Empty
        PARAM3 = String.Empty
        PARAM5 = String.Empty
        PARAM6 = String.Empty
        ' Each blank or space-only part is sent as "", the same rule as in Fill_Streetname.
        If HOUSE_NO.Trim().Length = 0 Then
            PARAM1 = ""
        Else
            PARAM1 = HOUSE_NO
        End If

        If ADDR_PREFIX_1.Trim().Length = 0 Then
            PARAM2 = ""
        Else
            PARAM2 = ADDR_PREFIX_1
        End If

        If ADDR_PREFIX_2.Trim().Length = 0 Then
            PARAM3 = ""
        Else
            PARAM3 = ADDR_PREFIX_2
        End If
        If STREET_NM.Trim().Length = 0 Then
            PARAM5 = ""
        Else
            PARAM5 = STREET_NM
        End If
        If ADDR_SUFFIX_CD.Trim().Length = 0 Then
            PARAM6 = ""
        Else
            PARAM6 = ADDR_SUFFIX_CD
        End If
        Dim cmdtext As String

        cmdtext = "Fill_Streetprefix"
        Dim dr As SqlDataReader = Nothing
        cmd = New SqlCommand(cmdtext, conn)

        cmd.CommandType = CommandType.StoredProcedure

        cmd.Parameters.AddWithValue("@HOUSE_NO", PARAM1)
        cmd.Parameters.AddWithValue("@ADDR_PREFIX_1", PARAM2)
        cmd.Parameters.AddWithValue("@ADDR_PREFIX_2", PARAM3)
        cmd.Parameters.AddWithValue("@STREET_NM", PARAM5)
        cmd.Parameters.AddWithValue("@ADDR_SUFFIX_CD", PARAM6)

        ' With CloseConnection, closing the reader also closes conn. The state check below
        ' therefore normally finds it already closed.
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        ' Only the first column of the first row is used. With no rows, the type combo keeps its
        ' current text.
        If dr.Read() = True Then

            comboField.Text = dr(0).ToString

        End If
        dr.Close()
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If

    End Sub

    ''' <summary>
    ''' Changing the suffix recomputes the street type, just as leaving the street name box does.
    ''' </summary>
    Private Sub ddl_suffix_Leave(sender As Object, e As EventArgs) Handles ddl_suffix.Leave
        Fill_Streetprefix(ddl_Type, txt_StreetNo.Text.Trim, ddl_Sub1.Text.Trim, ddl_Prefix.Text.Trim, ddl_StreetName.Text.Trim, ddl_suffix.Text.Trim)


    End Sub
    Private Sub ddl_suffix2_Leave(sender As Object, e As EventArgs) Handles ddl_suffix2.Leave

        Fill_Streetprefix(ddl_Type2, txt_StreetNo2.Text.Trim, ddl_Sub1_2.Text.Trim, ddl_Prefix2.Text.Trim, ddl_StreetName2.Text.Trim, ddl_suffix2.Text.Trim)


    End Sub

    ''' <summary>
    ''' The ten trimmed address parts of the first set go to get_premiseno, and its result replaces
    ''' the premise number box.
    ''' </summary>
    Private Sub ddl_Type_Leave(sender As Object, e As EventArgs) Handles ddl_Type.Leave
        txt_PremiseNo.Text = get_premiseno(txt_StreetNo.Text.Trim(), ddl_Sub1.Text.Trim(), ddl_Prefix.Text.Trim(), ddl_StreetName.Text.Trim(), ddl_Type.Text.Trim(), ddl_suffix.Text.Trim(), txt_APT.Text.Trim(), txt_BLVD.Text.Trim(), txt_SUITE.Text.Trim(), txt_LOT.Text.Trim())
    End Sub

#End Region

End Class
End Namespace
