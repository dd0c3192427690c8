' Looks up a premise number from the parts of an address typed into either of the form's two
' service record layouts, and, given a premise number, fills the related address fields, all
' through stored procedures on the shared conn connection. get_premiseno_CITY turns the address
' into a premise number and first warns when more than one premise matches.
' Fill_AddressDetails_premiseno copies one premise's site, county, township, zip and office data
' into whichever layout cmb_formtype selects. The Enter and Leave handlers on the street name and
' suffix combos refresh the street list and the street type as the user moves through the address.
' Every method reuses the cmd variable and conn; readers run with CommandBehavior.CloseConnection,
' so closing one also closes conn, and the next query has to reopen it.
Imports System.Data.SqlClient
Namespace Service_Order_DRATAVIO
Partial Public Class ViewandQA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every value this returns is a String despite the Object return type: the premise number, or
    ''' an empty string when the street number is blank, no row comes back, or the first column is
    ''' empty. Two stored procedures get the same eleven values. The first only counts matches so it
    ''' can warn about ambiguity, and the second supplies the result. Errors from the counting query
    ''' are shown and swallowed, while errors from the second query are not caught here and reach
    ''' the caller.
    ''' </summary>
    Public Function get_premiseno_CITY(ByVal STREET_NO As String, ByVal ADDR_PREFIX_1 As String, ByVal ADDR_PREFIX_2 As String, ByVal ADD_STREET_NM As String, ByVal ADDR_SUFFIX_CD As String, ByVal STR_SUFFIX_CD As String, ByVal APARTMENT_NUMBER As String, ByVal BUILDING_NUMBER As String, ByVal SUITE As String, ByVal LOT_NO As String, ByVal CITY_NAME As String) As Object
        Dim dr As SqlDataReader
        Dim HOUSE_NO As String = ""
        Dim PREFIX1 As String = ""
        Dim PREFIX2 As String = ""
        Dim STREET_NM As String = ""
        Dim apt_no As String
        Dim building_no As String
        Dim street_suffix As String
        Dim ADDR_SUFFIX_CD_ As String
        Dim suite_no As String
        Dim CITY_NM As String
        Dim dr1 As SqlDataReader
        ' ExecuteReader needs an open connection, and an earlier reader opened with
        ' CloseConnection may have left conn closed.
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        ' A blank or whitespace-only street number ends the lookup at once with an empty result,
        ' before any query runs, so no warning is shown.
        If STREET_NO.Trim.Length = 0 Then
            get_premiseno_CITY = ""
            Exit Function
        Else
            HOUSE_NO = STREET_NO
        End If
        ' Each part is normalised the same way: whitespace-only input becomes an empty string, and
        ' any other value is passed on untrimmed. For example, "  " sends "", but " N" sends " N"
        ' with its leading space.
        If ADDR_PREFIX_1.Trim.Length = 0 Then
            PREFIX1 = ""
        Else
            PREFIX1 = ADDR_PREFIX_1
        End If
        If ADDR_PREFIX_2.Trim.Length = 0 Then
            PREFIX2 = ""
        Else
            PREFIX2 = ADDR_PREFIX_2
        End If
        If ADD_STREET_NM.Trim.Length = 0 Then
            STREET_NM = ""

        Else
            STREET_NM = ADD_STREET_NM
        End If
        If ADDR_SUFFIX_CD.Trim.Length = 0 Then
            ADDR_SUFFIX_CD_ = ""
        Else
            ADDR_SUFFIX_CD_ = ADDR_SUFFIX_CD
        End If
        If STR_SUFFIX_CD.Trim.Length = 0 Then
            street_suffix = ""
        Else
            street_suffix = STR_SUFFIX_CD
        End If
        If APARTMENT_NUMBER.Trim.Length = 0 Then
            apt_no = ""
        Else
            apt_no = APARTMENT_NUMBER
        End If
        If BUILDING_NUMBER.Trim.Length = 0 Then
            building_no = ""
        Else
            building_no = BUILDING_NUMBER
        End If
        If SUITE.Trim.Length = 0 Then
            suite_no = ""
        Else
            suite_no = SUITE
        End If
        If LOT_NO.Trim.Length = 0 Then
            ' lot_no here is the LOT_NO parameter itself, because Visual Basic names are not
            ' case-sensitive, so this overwrites the argument in place; the same name is then sent
            ' as @LOT_NO in both queries.
            lot_no = ""
        Else
            lot_no = LOT_NO
        End If
        If CITY_NAME.Trim.Length = 0 Then
            CITY_NM = ""
        Else
            CITY_NM = CITY_NAME
        End If
        dr1 = Nothing
        Try

            ' This cmd is local to the Try block and typed As Object, so its members are bound
            ' late at run time; it hides the outer cmd only inside this block.
            Dim cmd As Object = New SqlClient.SqlCommand("Get_multiple_premise_no", conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@HOUSE_NO", HOUSE_NO)
            cmd.Parameters.AddWithValue("@ADDR_PREFIX_1", PREFIX1)
            cmd.Parameters.AddWithValue("@ADDR_PREFIX_2", PREFIX2)
            cmd.Parameters.AddWithValue("@STREET_NM", STREET_NM)
            cmd.Parameters.AddWithValue("@TOWN_NM", CITY_NM)
            cmd.Parameters.AddWithValue("@STREET_SUFFIX_CD", street_suffix)
            cmd.Parameters.AddWithValue("@ADDR_SUFFIX_CD", ADDR_SUFFIX_CD_)
            cmd.Parameters.AddWithValue("@APARTMENT_NUMBER", apt_no)
            cmd.Parameters.AddWithValue("@BUILDING_NUMBER", building_no)
            cmd.Parameters.AddWithValue("@SUITE", suite_no)
            cmd.Parameters.AddWithValue("@LOT_NO", lot_no)
            ' CloseConnection ties conn to this reader, so closing dr1 in the Finally block also
            ' closes conn.
            dr1 = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            ' Rows are counted only to detect ambiguity. With 2 matching premises, c ends at 2 and
            ' the warning appears, yet the method still runs the second query and returns whatever
            ' premise that query yields.
            Dim c As Integer = 0
            While (dr1.Read() = True)
                c = c + 1
            End While
            If c > 1 Then
                MsgBox("Multiple address, Choose correct Assetnum.", MsgBoxStyle.Information, "Address Exception")
            End If
        Catch ex As Exception
            ' Any failure of the counting query is shown in full and then ignored, so the lookup
            ' continues to the second query.
            MessageBox.Show(ex.ToString)
        Finally
            ' dr1 stays Nothing when ExecuteReader throws, so this check avoids calling Close on a
            ' reader that was never created.
            If dr1 IsNot Nothing Then
                dr1.Close()
            End If
        End Try

        ' Closing dr1 closed conn through CloseConnection; without reopening here, the second
        ' ExecuteReader would run on a closed connection.
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        dr = Nothing
        ' The block-local cmd is out of scope here, so this assigns the cmd that is also used by
        ' Fill_Streetprefix and Fill_AddressDetails_premiseno. The parameter list matches the
        ' first query exactly.
        cmd = New SqlClient.SqlCommand("Get_premise_no_city", conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@HOUSE_NO", HOUSE_NO)
        cmd.Parameters.AddWithValue("@ADDR_PREFIX_1", PREFIX1)
        cmd.Parameters.AddWithValue("@ADDR_PREFIX_2", PREFIX2)
        cmd.Parameters.AddWithValue("@STREET_NM", STREET_NM)
        cmd.Parameters.AddWithValue("@TOWN_NM", CITY_NM)
        cmd.Parameters.AddWithValue("@STREET_SUFFIX_CD", street_suffix)
        cmd.Parameters.AddWithValue("@ADDR_SUFFIX_CD", ADDR_SUFFIX_CD_)
        cmd.Parameters.AddWithValue("@APARTMENT_NUMBER", apt_no)
        cmd.Parameters.AddWithValue("@BUILDING_NUMBER", building_no)
        cmd.Parameters.AddWithValue("@SUITE", suite_no)
        cmd.Parameters.AddWithValue("@LOT_NO", lot_no)
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        ' Only the first column of the first row is used. A database null also gives "" from
        ' ToString, so null and empty both warn and return empty, while no row at all returns
        ' empty without a message.
        If dr.Read = True Then
            If dr.Item(0).ToString = "" Then
                MsgBox("Address does Not matches. Check it again.", MsgBoxStyle.Information, "Address Exception")
                get_premiseno_CITY = ""
            Else
                get_premiseno_CITY = dr.Item(0).ToString
            End If
        Else
            get_premiseno_CITY = ""
        End If
        ' Closing dr also closes conn through CloseConnection, which leaves conn closed for
        ' whichever method runs next.
        dr.Close()
    End Function

    ''' <summary>
    ''' Loads one premise's details with Fill_AddressDetails_PREMISE and writes row 0 of the first
    ''' table into the controls of the layout named in cmb_formtype. Any error, such as a missing
    ''' column name, is shown in a message box, and conn is closed afterwards either way.
    ''' </summary>
    Private Sub Fill_AddressDetails_premiseno(ByVal PREMISE_NO As String)
        Dim rowsaffected As Integer = 0
        Try
            Dim sSql As String = "Fill_AddressDetails_PREMISE"
            Dim dt As New DataSet
            Dim da As SqlDataAdapter
            cmd = Nothing
            cmd = New SqlClient.SqlCommand(sSql, conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@PREMISE_NO", PREMISE_NO)
            da = New SqlClient.SqlDataAdapter(cmd)
            ' SqlDataAdapter.Fill opens conn itself when it is closed and restores that state
            ' afterwards, so no explicit Open is needed before it.
            da.Fill(dt)
            If dt.Tables(0).Rows.Count > 0 Then
                ' The form type text selects which set of controls receives the data; any value
                ' other than these two exact strings leaves every control unchanged.
                If cmb_formtype.Text.Trim = "Service Record" Then
                    ' Null and empty columns both clear the control, because a database null gives
                    ' "" from ToString. Other values are trimmed before display.
                    If dt.Tables(0).Rows(0).Item("site_id").ToString <> "" Then
                        txt_SiteID.Text = dt.Tables(0).Rows(0).Item("site_id").ToString.Trim
                    Else
                        txt_SiteID.Text = ""
                    End If
                    If dt.Tables(0).Rows(0).Item("County_name").ToString <> "" Then
                        ddl_CountyName.Text = dt.Tables(0).Rows(0).Item("County_name").ToString.Trim
                    Else
                        ddl_CountyName.Text = ""
                    End If
                    If dt.Tables(0).Rows(0).Item("townshipname").ToString <> "" Then
                        ddl_TownshipName.Text = dt.Tables(0).Rows(0).Item("townshipname").ToString.Trim
                    Else
                        ddl_TownshipName.Text = ""
                    End If
                    If dt.Tables(0).Rows(0).Item("RURAL_ROUTE_NUMBER").ToString <> "" Then
                        txt_RuralRoute.Text = dt.Tables(0).Rows(0).Item("RURAL_ROUTE_NUMBER").ToString.Trim
                    Else
                        txt_RuralRoute.Text = ""
                    End If
                    If dt.Tables(0).Rows(0).Item("GRID_NUMBER").ToString <> "" Then
                        txt_GridCode.Text = dt.Tables(0).Rows(0).Item("GRID_NUMBER").ToString.Trim
                    Else
                        txt_GridCode.Text = ""
                    End If
                    If dt.Tables(0).Rows(0).Item("ZIP_CD").ToString <> "" Then
                        txt_zipcode.Text = dt.Tables(0).Rows(0).Item("ZIP_CD").ToString.Trim
                    Else
                        txt_zipcode.Text = ""
                    End If
                    If dt.Tables(0).Rows(0).Item("TAX_DISTRICT").ToString <> "" Then
                        txt_TaxDistrict.Text = dt.Tables(0).Rows(0).Item("TAX_DISTRICT").ToString.Trim
                    Else
                        txt_TaxDistrict.Text = ""
                    End If
                    If dt.Tables(0).Rows(0).Item("DEVELOPMENT").ToString <> "" Then
                        txt_Development.Text = dt.Tables(0).Rows(0).Item("DEVELOPMENT").ToString.Trim
                    Else
                        txt_Development.Text = ""
                    End If
                    If dt.Tables(0).Rows(0).Item("LOCAL_OFFICE_NO").ToString <> "" Then
                        ddl_LOA.Text = dt.Tables(0).Rows(0).Item("LOCAL_OFFICE_NO").ToString.Trim
                    Else
                        ddl_LOA.Text = ""
                    End If
                    ' Apartment, building, suite and lot are only overwritten when the row has a
                    ' value. An empty column keeps whatever the user typed, and the no-row branch
                    ' below does not clear these fields either.
                    If dt.Tables(0).Rows(0).Item("APARTMENT_NUMBER").ToString <> "" Then
                        txt_APT.Text = dt.Tables(0).Rows(0).Item("APARTMENT_NUMBER").ToString.Trim
                    End If
                    If dt.Tables(0).Rows(0).Item("BUILDING_NUMBER").ToString <> "" Then
                        txt_BLVD.Text = dt.Tables(0).Rows(0).Item("BUILDING_NUMBER").ToString.Trim
                    End If
                    If dt.Tables(0).Rows(0).Item("SUITE").ToString <> "" Then
                        txt_SUITE.Text = dt.Tables(0).Rows(0).Item("SUITE").ToString.Trim
                    End If
                    If dt.Tables(0).Rows(0).Item("LOT_NO").ToString <> "" Then
                        txt_LOT.Text = dt.Tables(0).Rows(0).Item("LOT_NO").ToString.Trim
                    End If
                ElseIf cmb_formtype.Text.Trim = "Service Record-2" Then
                    ' The second layout gets the same fields as the first, plus city, operating
                    ' area and office description.
                    If dt.Tables(0).Rows(0).Item("site_id").ToString <> "" Then
                        txt_SiteID2.Text = dt.Tables(0).Rows(0).Item("site_id").ToString.Trim
                    Else
                        txt_SiteID2.Text = ""
                    End If
                    If dt.Tables(0).Rows(0).Item("County_name").ToString <> "" Then
                        ddl_CountyName2.Text = dt.Tables(0).Rows(0).Item("County_name").ToString.Trim
                    Else
                        ddl_CountyName2.Text = ""
                    End If
                    If dt.Tables(0).Rows(0).Item("townshipname").ToString <> "" Then
                        ddl_TownshipName2.Text = dt.Tables(0).Rows(0).Item("townshipname").ToString.Trim
                    Else
                        ddl_TownshipName2.Text = ""
                    End If
                    If dt.Tables(0).Rows(0).Item("TOWN_NM").ToString <> "" Then
                        ddl_CityName2.Text = dt.Tables(0).Rows(0).Item("TOWN_NM").ToString.Trim
                    Else
                        ddl_CityName2.Text = ""
                    End If
                    If dt.Tables(0).Rows(0).Item("RURAL_ROUTE_NUMBER").ToString <> "" Then
                        txt_RuralRoute2.Text = dt.Tables(0).Rows(0).Item("RURAL_ROUTE_NUMBER").ToString.Trim
                    Else
                        txt_RuralRoute2.Text = ""
                    End If
                    If dt.Tables(0).Rows(0).Item("GRID_NUMBER").ToString <> "" Then
                        txt_GridCode2.Text = dt.Tables(0).Rows(0).Item("GRID_NUMBER").ToString.Trim
                    Else
                        txt_GridCode2.Text = ""
                    End If
                    If dt.Tables(0).Rows(0).Item("ZIP_CD").ToString <> "" Then
                        txt_zipcode2.Text = dt.Tables(0).Rows(0).Item("ZIP_CD").ToString.Trim
                    Else
                        txt_zipcode2.Text = ""
                    End If
                    If dt.Tables(0).Rows(0).Item("TAX_DISTRICT").ToString <> "" Then
                        txt_TaxDistrict2.Text = dt.Tables(0).Rows(0).Item("TAX_DISTRICT").ToString.Trim
                    Else
                        txt_TaxDistrict2.Text = ""
                    End If
                    If dt.Tables(0).Rows(0).Item("DEVELOPMENT").ToString <> "" Then
                        txt_Development2.Text = dt.Tables(0).Rows(0).Item("DEVELOPMENT").ToString.Trim
                    Else
                        txt_Development2.Text = ""
                    End If
                    If dt.Tables(0).Rows(0).Item("LOCAL_OFFICE_NO").ToString <> "" Then
                        ddl_LOA2.Text = dt.Tables(0).Rows(0).Item("LOCAL_OFFICE_NO").ToString.Trim
                    Else
                        ddl_LOA2.Text = ""
                    End If
                    ' LOCAL_OFFICE_NO feeds both ddl_LOA2 and txt_OperatingArea2, so the two show
                    ' the same value after a match.
                    If dt.Tables(0).Rows(0).Item("LOCAL_OFFICE_NO").ToString <> "" Then
                        txt_OperatingArea2.Text = dt.Tables(0).Rows(0).Item("LOCAL_OFFICE_NO").ToString.Trim
                    Else
                        txt_OperatingArea2.Text = ""
                    End If
                    If dt.Tables(0).Rows(0).Item("LOCAL_OFFICE").ToString <> "" Then
                        txt_LOCdescription2.Text = dt.Tables(0).Rows(0).Item("LOCAL_OFFICE").ToString.Trim
                    Else
                        txt_LOCdescription2.Text = ""
                    End If
                    If dt.Tables(0).Rows(0).Item("APARTMENT_NUMBER").ToString <> "" Then
                        txt_APT2.Text = dt.Tables(0).Rows(0).Item("APARTMENT_NUMBER").ToString.Trim
                    End If
                    If dt.Tables(0).Rows(0).Item("BUILDING_NUMBER").ToString <> "" Then
                        txt_BLVD2.Text = dt.Tables(0).Rows(0).Item("BUILDING_NUMBER").ToString.Trim
                    End If
                    If dt.Tables(0).Rows(0).Item("SUITE").ToString <> "" Then
                        txt_SUITE2.Text = dt.Tables(0).Rows(0).Item("SUITE").ToString.Trim
                    End If
                    If dt.Tables(0).Rows(0).Item("LOT_NO").ToString <> "" Then
                        txt_LOT2.Text = dt.Tables(0).Rows(0).Item("LOT_NO").ToString.Trim
                    End If
                End If

            Else
                ' With no matching row, the address-derived fields of the chosen layout are
                ' cleared, but apartment, building, suite and lot are kept.
                If cmb_formtype.Text.Trim = "Service Record" Then
                    txt_SiteID.Text = ""
                    ddl_CountyName.Text = ""
                    ddl_TownshipName.Text = ""
                    txt_RuralRoute.Text = ""
                    txt_GridCode.Text = ""
                    txt_zipcode.Text = ""
                    txt_TaxDistrict.Text = ""
                    txt_Development.Text = ""
                    ddl_LOA.Text = ""
                ElseIf cmb_formtype.Text.Trim = "Service Record-2" Then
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
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' conn is closed here whether the fill succeeded or failed, so later methods depend on
            ' their own closed-state checks to reopen it.
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Refreshes the street name choices each time the combo gains focus, using the street number
    ''' and both prefix boxes as typed so far.
    ''' </summary>
    Private Sub ddl_StreetName_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddl_StreetName.Enter
        Call Fill_Streetname(ddl_StreetName, txt_StreetNo.Text.Trim, ddl_Sub1.Text.Trim, ddl_Prefix.Text.Trim)
    End Sub

    Private Sub ddl_StreetName2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddl_StreetName2.Enter
        Call Fill_Streetname(ddl_StreetName2, txt_StreetNo2.Text.Trim, ddl_Sub1_2.Text.Trim, ddl_Prefix2.Text.Trim)
    End Sub

    ''' <summary>
    ''' Leaving the street name recomputes the street type into ddl_Type. ddl_Sub1 is passed as
    ''' ADDR_PREFIX_1 and ddl_Prefix as ADDR_PREFIX_2, in the same order the Enter handler uses.
    ''' </summary>
    Private Sub ddl_StreetName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddl_StreetName.Leave
        Call Fill_Streetprefix(ddl_Type, txt_StreetNo.Text.Trim, ddl_Sub1.Text.Trim, ddl_Prefix.Text.Trim, ddl_StreetName.Text.Trim, ddl_suffix.Text.Trim)
    End Sub

    ''' <summary>
    ''' Second-layout counterpart of the handler above, writing into ddl_Type2.
    ''' </summary>
    Private Sub ddl_StreetName2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddl_StreetName2.Leave
        Call Fill_Streetprefix(ddl_Type2, txt_StreetNo2.Text.Trim, ddl_Sub1_2.Text.Trim, ddl_Prefix2.Text.Trim, ddl_StreetName2.Text.Trim, ddl_suffix2.Text.Trim)
    End Sub

    ''' <summary>
    ''' Looks up a single value with Fill_Streetprefix and writes it into comboField's text. If no
    ''' row comes back, the text is left as it was. Nothing here catches errors, so a failed query
    ''' raises through the calling Leave handler.
    ''' </summary>
    Private Sub Fill_Streetprefix(ByVal comboField As ComboBox, ByVal HOUSE_NO As String, ByVal ADDR_PREFIX_1 As String, ByVal ADDR_PREFIX_2 As String, ByVal STREET_NM As String, ByVal ADDR_SUFFIX_CD As String)
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        Dim HouseNo As String = String.Empty
        Dim Prefix1 As String = String.Empty
        Dim Prefix2 As String = String.Empty
        Dim StreetNm As String = String.Empty
        Dim ADDR_SUFX_CD As String = String.Empty
        Dim sSQL As String
        Dim drTown_reader As SqlClient.SqlDataReader
        ' Uses the same normalisation as get_premiseno_CITY: whitespace-only input becomes an
        ' empty string, and anything else passes unchanged.
        If HOUSE_NO.Trim.Length = 0 Then
            HouseNo = ""
        Else
            HouseNo = HOUSE_NO
        End If
        If ADDR_PREFIX_1.Trim.Length = 0 Then
            Prefix1 = ""
        Else
            Prefix1 = ADDR_PREFIX_1
        End If
        If ADDR_PREFIX_2.Trim.Length = 0 Then
            Prefix2 = ""
        Else
            Prefix2 = ADDR_PREFIX_2
        End If
        If STREET_NM.Trim.Length = 0 Then
            StreetNm = ""
        Else
            StreetNm = STREET_NM
        End If
        If ADDR_SUFFIX_CD.Trim.Length = 0 Then
            ADDR_SUFX_CD = ""
        Else
            ADDR_SUFX_CD = ADDR_SUFFIX_CD
        End If
        sSQL = "Fill_Streetprefix"

        drTown_reader = Nothing
        cmd = New SqlClient.SqlCommand(sSQL, conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@HOUSE_NO", HouseNo)
        cmd.Parameters.AddWithValue("@ADDR_PREFIX_1", Prefix1)
        cmd.Parameters.AddWithValue("@ADDR_PREFIX_2", Prefix2)
        cmd.Parameters.AddWithValue("@STREET_NM", StreetNm)
        cmd.Parameters.AddWithValue("@ADDR_SUFFIX_CD", ADDR_SUFX_CD)
        ' With CloseConnection, closing the reader closes conn too, so the state check after it
        ' normally finds conn already closed.
        drTown_reader = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        If drTown_reader.Read = True Then
            comboField.Text = drTown_reader.Item(0).ToString
        End If
        drTown_reader.Close()
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Leaving either the street name or the suffix triggers the same lookup, so the type reflects
    ''' whichever of the two the user edited last.
    ''' </summary>
    Private Sub ddl_suffix_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddl_suffix.Leave
        Call Fill_Streetprefix(ddl_Type, txt_StreetNo.Text.Trim, ddl_Sub1.Text.Trim, ddl_Prefix.Text.Trim, ddl_StreetName.Text.Trim, ddl_suffix.Text.Trim)
    End Sub

    ''' <summary>
    ''' Second-layout counterpart, refreshing ddl_Type2 from the layout-2 address boxes.
    ''' </summary>
    Private Sub ddl_suffix2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddl_suffix2.Leave
        Call Fill_Streetprefix(ddl_Type2, txt_StreetNo2.Text.Trim, ddl_Sub1_2.Text.Trim, ddl_Prefix2.Text.Trim, ddl_StreetName2.Text.Trim, ddl_suffix2.Text.Trim)
    End Sub

End Class
End Namespace
