' Saves or updates one service-record data-entry form on the button click, and resets it on the
' reset click. The text of btn_submit acts as the mode switch. In "SUBMIT" mode the handler
' validates fields, asks for confirmation and saves through add_data, then marks the file id with
' update_fileid_status and loads the next file. In "UPDATE" mode it first refuses files that
' get_submitted_flag reports as submitted, then validates the same way. It reads values from one
' of two control sets chosen by cmb_formtype, can compare them through get_critical_mismatch, and
' runs the "Update_Data" stored procedure. Both modes share the form-level conn, which is opened
' on demand and closed at the end of a completed pass.
Imports System.Data.SqlClient
Imports Amazon.S3
Imports Amazon.S3.Model
Namespace Service_Order_DRATAVIO
Partial Public Class PRIRATEC_EntryTest
    Inherits System.Windows.Forms.Form

#Region "Submit and Reset Button"

    ''' <summary>
    ''' Handles both saving a new entry and updating an existing one, depending on the caption of
    ''' this same button. A failed required-field check or a Cancel answer leaves the sub early,
    ''' before anything is written.
    ''' </summary>
    Private Sub btn_submit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_submit.Click

        ' "SUBMIT" is the normal entry mode. The caption changes to "UPDATE" further down once no
        ' next file id is left, and from then on clicks take the update branch.
        If btn_submit.Text.Trim = "SUBMIT" Then
            ' Any exception raised in the submit path, including one from opening the connection,
            ' is caught below and shown as a message box.
            Try
                ' conn is shared by the form's helpers, so it is opened only when closed, to avoid
                ' opening an already open connection.
                If conn.State = ConnectionState.Closed Then
                    conn.Open()
                End If
                Dim result As DialogResult
                ' Collects the names of optional-but-expected fields that are empty. Each name is
                ' appended as " Name," so the list can be shown in one warning.
                Dim blank_fields = ""

                'Message box confirmation on Data's forms field
                If cmb_formtype.Text = "Service Record" Then
                    ' ServiceSketch is mandatory. The empty Then part means only the Else does
                    ' work: a blank value shows a message, moves focus to the control and stops
                    ' the save.
                    If Not ddl_ServiceSketch.Text.Trim = "" Then
                    Else
                        MsgBox("ServiceSketch can not be left blank.", MsgBoxStyle.Information, "Data Entry")
                        ddl_ServiceSketch.Focus()
                        Exit Sub
                    End If

                    ' TypeOfService is mandatory in the same way as ServiceSketch.
                    If Not ddl_TypeService.Text.Trim = "" Then
                    Else
                        MsgBox("TypeOfService can not be left blank.", MsgBoxStyle.Information, "Data Entry")
                        ddl_TypeService.Focus()
                        Exit Sub
                    End If

                    ' GridCode, MaterialType and Township are soft checks. Blanks do not block the
                    ' save; they are only gathered for one confirmation prompt.
                    If txt_GridCode.Text.Trim = "" Then
                        blank_fields &= " GridCode,"
                    End If

                    If ddl_MaterialType.Text.Trim = "" Then
                        blank_fields &= " MaterialType,"
                    End If

                    If ddl_TownshipName.Text.Trim = "" Then
                        blank_fields &= " Township,"
                    End If

                    If Not blank_fields.Trim = "" Then
                        ' Strips the trailing comma. For example, blank GridCode and Township give
                        ' " GridCode, Township,", which Trim turns into "GridCode, Township,", and
                        ' Remove of the last character leaves "GridCode, Township".
                        blank_fields = blank_fields.Trim.Remove(blank_fields.Trim.Length - 1)
                        ' OK accepts the blanks and continues, while Cancel abandons the save so
                        ' the user can fill them in.
                        result = MsgBox(blank_fields & " field(s) has no data. Are you sure, to continue with these blank data for the fileID?", MsgBoxStyle.OkCancel, "Data Entry")
                        If result = DialogResult.Cancel Then
                            Exit Sub
                        End If
                    End If

                ElseIf cmb_formtype.Text.Trim = "Service Record-2" Then
                    ' The "Service Record-2" layout uses its own set of controls with a "2"
                    ' suffix. Its required fields are the same two, but it has no GridCode soft
                    ' check.
                    If Not ddl_ServiceSketch2.Text.Trim = "" Then
                    Else
                        MsgBox("ServiceSketch can not be left blank.", MsgBoxStyle.Information, "Data Entry")
                        ddl_ServiceSketch2.Focus()
                        Exit Sub
                    End If

                    If Not ddl_TypeService2.Text.Trim = "" Then
                    Else
                        MsgBox("TypeOfService can not be left blank.", MsgBoxStyle.Information, "Data Entry")
                        ddl_TypeService2.Focus()
                        Exit Sub
                    End If

                    ' Only MaterialType and Township are soft-checked for this layout.
                    If ddl_MaterialType2.Text.Trim = "" Then
                        blank_fields &= " MaterialType,"
                    End If

                    If ddl_TownshipName2.Text.Trim = "" Then
                        blank_fields &= " Township,"
                    End If

                    If Not blank_fields.Trim = "" Then
                        ' Same comma trimming as the first layout. A lone blank Township gives "
                        ' Township," and then "Township".
                        blank_fields = blank_fields.Trim.Remove(blank_fields.Trim.Length - 1)
                        result = MsgBox(blank_fields & " field(s) has no data. Are you sure, to continue with these blank data for the fileID?", MsgBoxStyle.OkCancel, "Data Entry")
                        If result = DialogResult.Cancel Then
                            Exit Sub
                        End If
                    End If

                End If

                ' This final confirmation is shown for every form type, after the field-specific
                ' checks.
                result = MsgBox("Are you sure, you want to store the record?", MsgBoxStyle.OkCancel, "Data Entry")
                If result = DialogResult.Cancel Then
                    Exit Sub
                End If

                'Add data in SQL table
                Dim add_flag = add_data()
                ' add_data reports success as a Boolean. On False the sub stops here, so the file
                ' id status is not changed and the form stays on the current file.
                If add_flag = False Then
                    Exit Sub
                End If

                'Update the fileid table
                update_fileid_status(txt_fileid.Text.Trim)


                'Load data in form for the next fileID

                If getnext_fileid(txt_fileid.Text.Trim) > 0 Then
                    ' getnext_fileid is called once for the test and again for the value. A result
                    ' above zero is treated as a valid next file id whose details are loaded into
                    ' the form.
                    getfiledetail(getnext_fileid(txt_fileid.Text.Trim))
                Else
                    MsgBox("No More image files available.", MsgBoxStyle.Information, "Next Image")
                    ' With no next file left, the caption switches to "UPDATE", so the next click
                    ' on this button edits the current file instead of inserting.
                    btn_submit.Text = "UPDATE"
                End If


                ' Closes the shared connection only after a submit pass that reached this point.
                If conn.State = ConnectionState.Open Then conn.Close()

            Catch ex As Exception
                ' Shows only the exception text; the form keeps its current values.
                MsgBox(ex.Message)
            End Try
        ElseIf btn_submit.Text.Trim = "UPDATE" Then
            ' A file already marked as submitted by get_submitted_flag cannot be edited. The
            ' message explains why, and nothing further runs.
            If get_submitted_flag(txt_fileid.Text.Trim) = True Then
                MsgBox("Scraping Data for this service card has been submitted. i.e. with PRIRATEC now.", MsgBoxStyle.Information, "Data could not be updated any more")
            Else
                ' The update path has no surrounding Try here, so an error opening the connection
                ' is not caught by this handler.
                If conn.State = ConnectionState.Closed Then
                    conn.Open()
                End If

                Dim result As DialogResult
                ' Same blank-field list as the submit path, kept in a separately named variable
                ' for the update branch.
                Dim blank_fields_ = ""

                'Message box confirmation on Data's forms field
                If cmb_formtype.Text = "Service Record" Then
                    ' The required and soft checks repeat the submit path exactly, so an update
                    ' must meet the same field rules as a new entry.
                    If Not ddl_ServiceSketch.Text.Trim = "" Then
                    Else
                        MsgBox("ServiceSketch can not be left blank.", MsgBoxStyle.Information, "Data Entry")
                        ddl_ServiceSketch.Focus()
                        Exit Sub
                    End If

                    If Not ddl_TypeService.Text.Trim = "" Then
                    Else
                        MsgBox("TypeOfService can not be left blank.", MsgBoxStyle.Information, "Data Entry")
                        ddl_TypeService.Focus()
                        Exit Sub
                    End If

                    If txt_GridCode.Text.Trim = "" Then
                        blank_fields_ &= " GridCode,"
                    End If

                    If ddl_MaterialType.Text.Trim = "" Then
                        blank_fields_ &= " MaterialType,"
                    End If

                    If ddl_TownshipName.Text.Trim = "" Then
                        blank_fields_ &= " Township,"
                    End If

                    If Not blank_fields_.Trim = "" Then
                        ' Trims the trailing comma as in the submit path. A blank MaterialType
                        ' alone becomes "MaterialType".
                        blank_fields_ = blank_fields_.Trim.Remove(blank_fields_.Trim.Length - 1)
                        result = MsgBox(blank_fields_ & " field(s) has no data. Are you sure, to continue with these blank data for the fileID?", MsgBoxStyle.OkCancel, "Data Entry")
                        If result = DialogResult.Cancel Then
                            Exit Sub
                        End If
                    End If

                ElseIf cmb_formtype.Text.Trim = "Service Record-2" Then
                    ' Second-layout checks for update, mirroring the submit path's "Service
                    ' Record-2" rules.
                    If Not ddl_ServiceSketch2.Text.Trim = "" Then
                    Else
                        MsgBox("ServiceSketch can not be left blank.", MsgBoxStyle.Information, "Data Entry")
                        ddl_ServiceSketch2.Focus()
                        Exit Sub
                    End If

                    If Not ddl_TypeService2.Text.Trim = "" Then
                    Else
                        MsgBox("TypeOfService can not be left blank.", MsgBoxStyle.Information, "Data Entry")
                        ddl_TypeService2.Focus()
                        Exit Sub
                    End If

                    If ddl_MaterialType2.Text.Trim = "" Then
                        blank_fields_ &= " MaterialType,"
                    End If

                    If ddl_TownshipName2.Text.Trim = "" Then
                        blank_fields_ &= " Township,"
                    End If

                    If Not blank_fields_.Trim = "" Then
                        blank_fields_ = blank_fields_.Trim.Remove(blank_fields_.Trim.Length - 1)
                        result = MsgBox(blank_fields_ & " field(s) has no data. Are you sure, to continue with these blank data for the fileID?", MsgBoxStyle.OkCancel, "Data Entry")
                        If result = DialogResult.Cancel Then
                            Exit Sub
                        End If
                    End If

                End If

                ' A separate confirmation worded for updating. Cancel leaves the record untouched.
                result = MsgBox("Are you sure, you want to update the record?", MsgBoxStyle.OkCancel, "Data Entry")
                If result = DialogResult.Cancel Then
                    Exit Sub
                End If

                ' All values start as empty strings. Fields that the chosen layout does not fill
                ' are therefore sent to the stored procedure as empty strings, for example GISID,
                ' OperatingArea, LocDesc and ContentType for "Service Record".
                Dim applicant = ""
                Dim FILE_DESC = ""
                Dim FILE_TYPE = ""
                Dim streetno = ""
                Dim adsub1 = ""
                Dim adprefix = ""
                Dim adstreetname = ""
                Dim adsuffix = ""
                Dim StreetSuffixCD = ""
                Dim StreetLocCD1 = ""
                Dim StreetLoccCD2 = ""
                Dim city = ""
                Dim County = ""
                Dim township = ""
                Dim subdivision = ""
                Dim premiseno = ""
                Dim siteid = ""
                Dim loa = ""
                Dim linen = ""
                Dim mattype = ""
                Dim ridertype = ""
                Dim gridcode = ""
                Dim typeservice = ""
                Dim install_Date = ""
                Dim RegulatorDt = ""
                Dim RetireDt = ""
                Dim remarks = ""
                Dim development = ""
                Dim ruralroute = ""
                Dim servicesketch = ""
                Dim GISID = ""
                Dim taxdistrict = ""
                Dim LocDesc = ""
                Dim ContentType = ""
                Dim zipcode = ""
                Dim OperatingArea = ""
                Dim comment = ""
                Dim statuss = ""
                Dim EFV = ""
                Dim STUB = ""
                Dim MATERIAL_LENGTH = ""
                Dim MATERIAL_SIZE = ""
                Dim MAIN_DIST = ""
                Dim STREET_LOCATION_1 = ""
                Dim STREET_LOCATION_2 = ""
                Dim LOT = ""
                Dim MAIN_SIZE = ""
                Dim MAIN_TYPE = ""
                ' Holds the result of get_critical_mismatch. An empty string means no critical
                ' difference was reported.
                Dim Critical_Mismatch As String
                Dim TableName As String
                Dim fileid As Integer

                ' Despite its name, this holds the stored procedure name that the SqlCommand below
                ' executes.
                TableName = "Update_Data"
                ' fileid is an Integer, so the trimmed text box value is converted implicitly by
                ' Visual Basic.
                fileid = txt_fileid.Text.Trim
                If cmb_formtype.Text.Trim = "Service Record" Then
                    fileid = txt_fileid.Text.Trim
                    FILE_DESC = txt_filedesc.Text
                    ' FILE_TYPE takes the combo text as typed for the first layout, while the
                    ' second layout below uses a fixed literal.
                    FILE_TYPE = cmb_formtype.Text
                    streetno = txt_StreetNo.Text
                    adsub1 = ddl_Sub1.Text
                    adprefix = ddl_Prefix.Text
                    adstreetname = ddl_StreetName.Text
                    adsuffix = ddl_suffix.Text
                    StreetSuffixCD = ddl_Type.Text
                    ' StreetLocCD1 and STREET_LOCATION_1 are both read from txt_APT, and
                    ' StreetLoccCD2 and LOT both from txt_LOT. The same entries therefore reach
                    ' two procedure parameters each.
                    StreetLocCD1 = txt_APT.Text
                    StreetLoccCD2 = txt_LOT.Text
                    city = ddl_CityName.Text
                    County = ddl_CountyName.Text
                    township = ddl_TownshipName.Text
                    subdivision = ddl_SubDiv.Text
                    premiseno = txt_PremiseNo.Text
                    siteid = txt_SiteID.Text
                    loa = ddl_LOA.Text
                    linen = txt_LinenNo.Text
                    mattype = ddl_MaterialType.Text
                    ridertype = ddl_RiserType.Text
                    gridcode = txt_GridCode.Text
                    typeservice = ddl_TypeService.Text
                    ' The date fields are passed on as raw text; any conversion is left to the
                    ' stored procedure.
                    install_Date = txt_SercviceDt.Text

                    statuss = ddl_Status.Text

                    RegulatorDt = txt_RegulatorDt.Text

                    RetireDt = txt_RetireDt.Text

                    remarks = txt_Remarks11.Text
                    development = txt_Development.Text
                    ruralroute = txt_RuralRoute.Text
                    servicesketch = ddl_ServiceSketch.Text

                    taxdistrict = txt_TaxDistrict.Text
                    zipcode = txt_zipcode.Text
                    EFV = ddl_EFV.Text
                    STUB = ddl_STUB.Text
                    MATERIAL_SIZE = ddl_MaterialSize.Text
                    MATERIAL_LENGTH = txt_MaterialLength.Text
                    STREET_LOCATION_1 = txt_APT.Text
                    STREET_LOCATION_2 = txt_BLVD.Text
                    ' The SUITE text box feeds MAIN_DIST, which is sent as the @SUITE parameter.
                    MAIN_DIST = txt_SUITE.Text
                    LOT = txt_LOT.Text
                    comment = txt_Comments.Text
                    MAIN_SIZE = ddl_MAIN_SIZE.Text
                    MAIN_TYPE = ddl_MAIN_TYPE.Text

                ElseIf cmb_formtype.Text.Trim = "Service Record-2" Then
                    ' The quote-doubled text is assigned to the Integer fileid, so it is converted
                    ' the same way as above.
                    fileid = Replace(txt_fileid.Text, "'", "''")
                    FILE_DESC = txt_filedesc.Text
                    ' The second layout always records its type as the literal "Service Record-2".
                    FILE_TYPE = "Service Record-2"
                    streetno = txt_StreetNo2.Text
                    adsub1 = ddl_Sub1_2.Text
                    adprefix = ddl_Prefix2.Text
                    adstreetname = ddl_StreetName2.Text
                    adsuffix = ddl_suffix2.Text
                    StreetSuffixCD = ddl_Type2.Text
                    StreetLocCD1 = txt_APT2.Text
                    StreetLoccCD2 = txt_LOT2.Text
                    city = ddl_CityName2.Text
                    County = ddl_CountyName2.Text
                    township = ddl_TownshipName2.Text
                    subdivision = ddl_SubDiv2.Text
                    premiseno = txt_PremiseNo2.Text
                    siteid = txt_SiteID2.Text
                    loa = ddl_LOA2.Text
                    linen = txt_LinenNo2.Text
                    mattype = ddl_MaterialType2.Text
                    ridertype = ddl_RiserType2.Text
                    gridcode = txt_GridCode2.Text
                    typeservice = ddl_TypeService2.Text
                    install_Date = txt_SercviceDt2.Text

                    statuss = ddl_Status2.Text

                    RegulatorDt = txt_RegulatorDt2.Text

                    RetireDt = txt_RetireDt2.Text

                    remarks = txt_Remarks2.Text
                    ruralroute = txt_RuralRoute2.Text
                    zipcode = txt_zipcode2.Text
                    taxdistrict = txt_TaxDistrict2.Text
                    ' GISID, OperatingArea, LocDesc and ContentType are read only for this layout.
                    ' Only this layout's procedure call sends them.
                    GISID = txt_GISID2.Text
                    OperatingArea = txt_OperatingArea2.Text
                    LocDesc = txt_LOCdescription2.Text
                    comment = txt_Comments2.Text
                    development = txt_Development2.Text
                    servicesketch = ddl_ServiceSketch2.Text
                    ContentType = txt_ContentType2.Text
                    EFV = ddl_EFV2.Text
                    STUB = ddl_STUB2.Text
                    MATERIAL_SIZE = ddl_MaterialSize2.Text
                    MATERIAL_LENGTH = txt_MaterialLength2.Text
                    STREET_LOCATION_1 = txt_APT2.Text
                    STREET_LOCATION_2 = txt_BLVD2.Text
                    MAIN_DIST = txt_SUITE2.Text
                    LOT = txt_LOT2.Text
                    MAIN_SIZE = ddl_MAIN_SIZE2.Text
                    MAIN_TYPE = ddl_MAIN_TYPE2.Text
                End If
                Critical_Mismatch = ""
                ' The critical-field comparison runs only when the shared environment setting
                ' equals "Prod - I". In any other environment it is skipped and Critical_Mismatch
                ' stays empty.
                If commonUser.Common.env = "Prod - I" Then
                    ' Passes only the address, location, material and service fields that this
                    ' check covers. Remarks, dates, status and similar fields are not compared.
                    Critical_Mismatch = get_critical_mismatch(fileid, FILE_TYPE, streetno, adsub1, adprefix, adstreetname, adsuffix, StreetSuffixCD, STREET_LOCATION_1, STREET_LOCATION_2, MAIN_DIST, LOT, city, County, township, mattype, typeservice, premiseno, zipcode, OperatingArea, ruralroute, servicesketch, taxdistrict, MAIN_TYPE, MATERIAL_SIZE, MAIN_SIZE)

                    If Not Critical_Mismatch = "" Then
                        ' A mismatch only warns: OK carries on with the update, and Cancel returns
                        ' so the user can re-check the entries.
                        Dim ch As DialogResult = MsgBox("One or more critical field entry mismatch with PROD - 2 value. Click OK to continue or Cancel to re-check.", MsgBoxStyle.OkCancel, "Data Entry")
                        If ch = DialogResult.Cancel Then
                            Exit Sub
                        End If
                    End If
                Else
                    Critical_Mismatch = ""

                End If

                ' The procedure call is built separately for each layout. The second layout adds
                ' @GIS_ID, @OperatingArea, @LOC_Description and @ContentType. With
                ' CommandType.StoredProcedure, parameters bind by name, so their order does not
                ' matter.
                If cmb_formtype.Text.Trim = "Service Record" Then
                    Try
                        ' Runs on the shared form connection rather than a new one, so it sees the
                        ' same open state managed above.
                        Dim cmd As SqlCommand = New SqlCommand(TableName, conn)
                        cmd.CommandType = CommandType.StoredProcedure
                        If conn.State = ConnectionState.Closed Then
                            conn.Open()
                        End If
                        ' AddWithValue infers the SQL type from the .NET value: fileid goes as an
                        ' integer and every other field as a string.
                        cmd.Parameters.AddWithValue("@file_id", fileid)
                        cmd.Parameters.AddWithValue("@file_name", FILE_DESC)
                        cmd.Parameters.AddWithValue("@file_type", FILE_TYPE)
                        cmd.Parameters.AddWithValue("@add_streetno", streetno)
                        ' @add_prefix receives the Sub1 entry, while the Prefix entry goes to
                        ' @add_prefix_2.
                        cmd.Parameters.AddWithValue("@add_prefix", adsub1)
                        cmd.Parameters.AddWithValue("@add_prefix_2", adprefix)
                        cmd.Parameters.AddWithValue("@add_streetname", adstreetname)
                        cmd.Parameters.AddWithValue("@add_suffix", adsuffix)
                        cmd.Parameters.AddWithValue("@street_suffix_cd", StreetSuffixCD)
                        cmd.Parameters.AddWithValue("@STREET_LOCATION_1_CD", StreetLocCD1)
                        cmd.Parameters.AddWithValue("@STREET_LOCATION_2_CD", StreetLoccCD2)
                        cmd.Parameters.AddWithValue("@city", city)
                        cmd.Parameters.AddWithValue("@County_Name", County)
                        cmd.Parameters.AddWithValue("@Township_Name", township)
                        cmd.Parameters.AddWithValue("@subdivision", subdivision)
                        cmd.Parameters.AddWithValue("@PREMISE_NO", premiseno)
                        cmd.Parameters.AddWithValue("@Site_ID", siteid)
                        cmd.Parameters.AddWithValue("@LOA", loa)
                        cmd.Parameters.AddWithValue("@Linen_Number", linen)
                        cmd.Parameters.AddWithValue("@Material_Type", mattype)
                        cmd.Parameters.AddWithValue("@Riser_Type", ridertype)
                        cmd.Parameters.AddWithValue("@Grid_Code", gridcode)
                        cmd.Parameters.AddWithValue("@TypeOfService", typeservice)
                        cmd.Parameters.AddWithValue("@date_installed", install_Date)
                        cmd.Parameters.AddWithValue("@Status", statuss)
                        cmd.Parameters.AddWithValue("@Regulator_install_Dt", RegulatorDt)
                        cmd.Parameters.AddWithValue("@DATE_ABANDON", RetireDt)
                        cmd.Parameters.AddWithValue("@remark", remarks)
                        cmd.Parameters.AddWithValue("@RuralRoute", ruralroute)
                        cmd.Parameters.AddWithValue("@ServiceSketch", servicesketch)
                        cmd.Parameters.AddWithValue("@TaxDistrict", taxdistrict)
                        cmd.Parameters.AddWithValue("@ZipCode", zipcode)
                        cmd.Parameters.AddWithValue("@Development", development)
                        cmd.Parameters.AddWithValue("@EFV", EFV)
                        cmd.Parameters.AddWithValue("@STUB", STUB)
                        cmd.Parameters.AddWithValue("@PIPE_SIZE", MATERIAL_SIZE)
                        cmd.Parameters.AddWithValue("@PIPE_LENGTH", MATERIAL_LENGTH)
                        cmd.Parameters.AddWithValue("@APARTMENT_NUMBER", STREET_LOCATION_1)
                        cmd.Parameters.AddWithValue("@BUILDING_NUMBER", STREET_LOCATION_2)
                        cmd.Parameters.AddWithValue("@SUITE", MAIN_DIST)
                        cmd.Parameters.AddWithValue("@LOT_NUMBER", LOT)
                        cmd.Parameters.AddWithValue("@Comments", comment)
                        cmd.Parameters.AddWithValue("@MAIN_SIZE", MAIN_SIZE)
                        cmd.Parameters.AddWithValue("@MAIN_TYPE", MAIN_TYPE)


                        ' Executes the update. Any SQL error jumps to the Catch, so the status
                        ' update and next-file loading are skipped.
                        cmd.ExecuteNonQuery()

                        ' After a successful update the file id status is set and the form moves
                        ' on, just as after a submit.
                        update_fileid_status(txt_fileid.Text.Trim)
                        'load data in form of the next fileID
                        If getnext_fileid(txt_fileid.Text.Trim) > 0 Then
                            getfiledetail(getnext_fileid(txt_fileid.Text.Trim))
                        Else
                            MsgBox("No More image files available.", MsgBoxStyle.Information, "Next Image")
                            ' Keeps the form in update mode when nothing is left to load.
                            btn_submit.Text = "UPDATE"
                        End If


                    Catch ex As Exception
                        ' Reports the failure; the entered values remain on screen for another
                        ' attempt.
                        MsgBox(ex.Message)
                    End Try
                ElseIf cmb_formtype.Text.Trim = "Service Record-2" Then
                    Try
                        ' Same procedure and shared connection as the first layout, with the
                        ' larger parameter set.
                        Dim cmd As SqlCommand = New SqlCommand(TableName, conn)
                        cmd.CommandType = CommandType.StoredProcedure
                        If conn.State = ConnectionState.Closed Then
                            conn.Open()
                        End If
                        cmd.Parameters.AddWithValue("@file_id", fileid)
                        cmd.Parameters.AddWithValue("@file_name", FILE_DESC)
                        cmd.Parameters.AddWithValue("@file_type", FILE_TYPE)
                        cmd.Parameters.AddWithValue("@add_streetno", streetno)
                        cmd.Parameters.AddWithValue("@add_prefix", adsub1)
                        cmd.Parameters.AddWithValue("@add_prefix_2", adprefix)
                        cmd.Parameters.AddWithValue("@add_streetname", adstreetname)
                        cmd.Parameters.AddWithValue("@add_suffix", adsuffix)
                        cmd.Parameters.AddWithValue("@street_suffix_cd", StreetSuffixCD)
                        cmd.Parameters.AddWithValue("@STREET_LOCATION_1_CD", StreetLocCD1)
                        cmd.Parameters.AddWithValue("@STREET_LOCATION_2_CD", StreetLoccCD2)
                        cmd.Parameters.AddWithValue("@city", city)
                        cmd.Parameters.AddWithValue("@County_Name", County)
                        cmd.Parameters.AddWithValue("@Township_Name", township)
                        cmd.Parameters.AddWithValue("@subdivision", subdivision)
                        cmd.Parameters.AddWithValue("@PREMISE_NO", premiseno)
                        cmd.Parameters.AddWithValue("@Site_ID", siteid)
                        cmd.Parameters.AddWithValue("@LOA", loa)
                        cmd.Parameters.AddWithValue("@Linen_Number", linen)
                        cmd.Parameters.AddWithValue("@Material_Type", mattype)
                        cmd.Parameters.AddWithValue("@Riser_Type", ridertype)
                        cmd.Parameters.AddWithValue("@Grid_Code", gridcode)
                        cmd.Parameters.AddWithValue("@TypeOfService", typeservice)
                        cmd.Parameters.AddWithValue("@date_installed", install_Date)
                        cmd.Parameters.AddWithValue("@Status", statuss)
                        cmd.Parameters.AddWithValue("@Regulator_install_Dt", RegulatorDt)
                        cmd.Parameters.AddWithValue("@DATE_ABANDON", RetireDt)
                        cmd.Parameters.AddWithValue("@remark", remarks)
                        cmd.Parameters.AddWithValue("@RuralRoute", ruralroute)
                        cmd.Parameters.AddWithValue("@ZipCode", zipcode)
                        cmd.Parameters.AddWithValue("@TaxDistrict", taxdistrict)
                        ' These four parameters exist only in this branch, matching the fields
                        ' this layout reads.
                        cmd.Parameters.AddWithValue("@GIS_ID", GISID)
                        cmd.Parameters.AddWithValue("@OperatingArea", OperatingArea)
                        cmd.Parameters.AddWithValue("@LOC_Description", LocDesc)
                        cmd.Parameters.AddWithValue("@Comments", comment)
                        cmd.Parameters.AddWithValue("@Development", development)
                        cmd.Parameters.AddWithValue("@ServiceSketch", servicesketch)
                        cmd.Parameters.AddWithValue("@ContentType", ContentType)
                        cmd.Parameters.AddWithValue("@EFV", EFV)
                        cmd.Parameters.AddWithValue("@STUB", STUB)
                        cmd.Parameters.AddWithValue("@PIPE_SIZE", MATERIAL_SIZE)
                        cmd.Parameters.AddWithValue("@PIPE_LENGTH", MATERIAL_LENGTH)
                        cmd.Parameters.AddWithValue("@APARTMENT_NUMBER", STREET_LOCATION_1)
                        cmd.Parameters.AddWithValue("@BUILDING_NUMBER", STREET_LOCATION_2)
                        cmd.Parameters.AddWithValue("@SUITE", MAIN_DIST)
                        cmd.Parameters.AddWithValue("@LOT_NUMBER", LOT)
                        cmd.Parameters.AddWithValue("@MAIN_SIZE", MAIN_SIZE)
                        cmd.Parameters.AddWithValue("@MAIN_TYPE", MAIN_TYPE)

                        ' On success the following lines update the status and load the next file;
                        ' on failure the Catch shows the error.
                        cmd.ExecuteNonQuery()

                        ' Marks the current file id only after the update succeeded.
                        update_fileid_status(txt_fileid.Text.Trim)

                        'load data in form of the next fileID
                        If getnext_fileid(txt_fileid.Text.Trim) > 0 Then
                            getfiledetail(getnext_fileid(txt_fileid.Text.Trim))
                        Else
                            MsgBox("No More image files available.", MsgBoxStyle.Information, "Next Image")
                            btn_submit.Text = "UPDATE"
                        End If


                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                End If
                ' Closes the shared connection after an update pass that got past the
                ' confirmations.
                If conn.State = ConnectionState.Open Then conn.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then restores the form according to the current button mode.
    ''' </summary>
    Private Sub btn_reset_Click(sender As System.Object, e As System.EventArgs) Handles btn_reset.Click
        'Message box confirmation on Data's forms field
        Dim result As DialogResult = MsgBox("Are you sure to reset the record?", MsgBoxStyle.OkCancel, "Data Entry")
        If result = DialogResult.Cancel Then
            Exit Sub
        End If
        ' In entry mode the fields are cleared with resetfiledata. In update mode the current file
        ' id is handed to getfiledata instead. Any other caption leaves the form as it is.
        If btn_submit.Text.Trim = "SUBMIT" Then
            resetfiledata()
        ElseIf btn_submit.Text.Trim = "UPDATE" Then
            getfiledata(txt_fileid.Text.Trim)
        End If

    End Sub

#End Region
End Class
End Namespace
