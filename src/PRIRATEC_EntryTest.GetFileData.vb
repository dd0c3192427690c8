' Loads one record by its numeric id through a stored procedure and copies the first row of the
' result into the data entry form's controls. The method opens the shared connection if it is
' closed and fills a DataSet from the procedure. It then clears the form with resetfiledata and
' sets the submit button to SUBMIT or UPDATE, depending on whether a row came back. The trimmed
' file_type column decides which of two parallel control sets gets filled: the plain-named
' controls for "Service Record" and the controls ending in 2 for "Service Record-2". On a normal
' return the connection is closed, whether or not it was open when the method was entered.
Imports System.Data.SqlClient

Namespace Service_Order_DRATAVIO
Partial Public Class PRIRATEC_EntryTest
    Inherits System.Windows.Forms.Form

    Private Sub getfiledata(ByVal file_id As Integer)

        ' Only a connection in the Closed state is opened here. An already open connection is used
        ' as it is and is still closed at the end of the method.
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        Dim sqlquery As String

        ' With the command type set below, this text is treated as the name of a stored procedure
        ' rather than as a SQL statement.
        sqlquery = "SO_FrmDataentry_getfiledata"
        ' The form-level cmd field is replaced on every call, so after this method it refers to
        ' the command for the most recently loaded id.
        cmd = Nothing
        cmd = New SqlCommand(sqlquery, conn)
        cmd.CommandType = Data.CommandType.StoredProcedure
        ' The id is passed as a typed parameter whose type is inferred from the Integer argument,
        ' so it is never spliced into command text.
        cmd.Parameters.AddWithValue("@fileid", file_id)
        Dim dt As DataSet
        dt = New DataSet()
        ' The adapter runs the procedure and adds one DataTable per result set returned. Only
        ' Tables(0) is read below.
        Dim dscmd As New SqlDataAdapter(cmd)
        ' Fill leaves an already open connection open, which is why the method closes it
        ' explicitly at the end.
        dscmd.Fill(dt)
        ' The reset runs after the query and before any assignment. Without it, controls that the
        ' current record never touches, such as the second set's GIS_ID box when a first-set
        ' record loads, would keep values from the previously shown file.
        Call resetfiledata()
        ' SUBMIT is the default for an id with no stored row, meaning the form will create a new
        ' record.
        btn_submit.Text = "SUBMIT"
        ' Any returned row marks an existing record, so the button switches to UPDATE. Only
        ' Rows(0) is read; any further rows are ignored.
        If dt.Tables(0).Rows.Count <> 0 Then

            btn_submit.Text = "UPDATE"

            If dt.Tables(0).Rows.Count > 0 Then
                ' The value is trimmed before matching, so a padded value such as "Service Record"
                ' followed by trailing spaces still picks the first branch. A value that matches
                ' neither string, including an empty one from a null cell, fills no controls. The
                ' button then still reads UPDATE, and the controls keep whatever resetfiledata
                ' left in them.
                Dim file_type = dt.Tables(0).Rows(0)("file_type").ToString.Trim
                If file_type = "Service Record" Then
                    ' The status text is compared exactly, without trimming and with case: "C"
                    ' greys the button text, while "c" or "C " leaves it in the normal colour.
                    ' Only the colour changes here; nothing in this method disables the button.
                    If dt.Tables(0).Rows(0)("status").ToString = "C" Then
                        btn_submit.ForeColor = SystemColors.GrayText
                    Else
                        btn_submit.ForeColor = SystemColors.ControlText
                    End If

                    ' Every text field below follows the same rule. A null cell's ToString gives
                    ' "", so null and empty values both fall to the Else branch and clear the
                    ' control. A non-empty value is trimmed first, so "  12A " shows as "12A". A
                    ' value made only of spaces passes the test but trims to "", which looks the
                    ' same on screen.
                    If dt.Tables(0).Rows(0)("file_type").ToString <> "" Then

                        ' The combo receives the file type read from the row, so it matches the
                        ' branch that was chosen.
                        cmb_formtype.Text = dt.Tables(0).Rows(0)("file_type").ToString.Trim

                    Else
                        cmb_formtype.Text = ""
                    End If

                    ' The street number fills txt_StreetNo. The next fields fill the remaining
                    ' address parts of the first control set.
                    If dt.Tables(0).Rows(0)("add_streetno").ToString <> "" Then

                        txt_StreetNo.Text = dt.Tables(0).Rows(0)("add_streetno").ToString.Trim

                    Else
                        txt_StreetNo.Text = ""
                    End If


                    ' Column names and control names do not line up one to one: add_prefix goes to
                    ' ddl_Sub1 and add_prefix_2 goes to ddl_Prefix. Keep this mapping when
                    ' editing, because the save side presumably reads the same controls.
                    If dt.Tables(0).Rows(0)("add_prefix").ToString <> "" Then

                        ddl_Sub1.Text = dt.Tables(0).Rows(0)("add_prefix").ToString.Trim

                    Else
                        ddl_Sub1.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("add_prefix_2").ToString <> "" Then

                        ddl_Prefix.Text = dt.Tables(0).Rows(0)("add_prefix_2").ToString.Trim

                    Else
                        ddl_Prefix.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("add_streetname").ToString <> "" Then

                        ddl_StreetName.Text = dt.Tables(0).Rows(0)("add_streetname").ToString.Trim

                    Else
                        ddl_StreetName.Text = ""
                    End If

                    ' add_suffix fills ddl_suffix, while street_suffix_cd below fills ddl_Type.
                    ' These are two separate columns that are easy to swap.
                    If dt.Tables(0).Rows(0)("add_suffix").ToString <> "" Then

                        ddl_suffix.Text = dt.Tables(0).Rows(0)("add_suffix").ToString.Trim

                    Else
                        ddl_suffix.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("street_suffix_cd").ToString <> "" Then

                        ddl_Type.Text = dt.Tables(0).Rows(0)("street_suffix_cd").ToString.Trim

                    Else
                        ddl_Type.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("city").ToString <> "" Then

                        ddl_CityName.Text = dt.Tables(0).Rows(0)("city").ToString.Trim

                    Else
                        ddl_CityName.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("County_Name").ToString <> "" Then

                        ddl_CountyName.Text = dt.Tables(0).Rows(0)("County_Name").ToString.Trim

                    Else
                        ddl_CountyName.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("Township_Name").ToString <> "" Then

                        ddl_TownshipName.Text = dt.Tables(0).Rows(0)("Township_Name").ToString.Trim

                    Else
                        ddl_TownshipName.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("subdivision").ToString <> "" Then

                        ddl_SubDiv.Text = dt.Tables(0).Rows(0)("subdivision").ToString.Trim

                    Else
                        ddl_SubDiv.Text = ""
                    End If

                    ' Identifier fields follow: premise number, site id, LOA and linen number,
                    ' each cleared when the cell is null or empty.
                    If dt.Tables(0).Rows(0)("PREMISE_NO").ToString <> "" Then

                        txt_PremiseNo.Text = dt.Tables(0).Rows(0)("PREMISE_NO").ToString.Trim

                    Else
                        txt_PremiseNo.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("Site_ID").ToString <> "" Then

                        txt_SiteID.Text = dt.Tables(0).Rows(0)("Site_ID").ToString.Trim

                    Else
                        txt_SiteID.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("LOA").ToString <> "" Then

                        ddl_LOA.Text = dt.Tables(0).Rows(0)("LOA").ToString.Trim

                    Else
                        ddl_LOA.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("Linen_Number").ToString <> "" Then

                        txt_LinenNo.Text = dt.Tables(0).Rows(0)("Linen_Number").ToString.Trim

                    Else
                        txt_LinenNo.Text = ""
                    End If

                    ' Material and riser type fill combo-style controls through their Text
                    ' property, using the same trim-or-clear rule.
                    If dt.Tables(0).Rows(0)("Material_Type").ToString <> "" Then

                        ddl_MaterialType.Text = dt.Tables(0).Rows(0)("Material_Type").ToString.Trim

                    Else
                        ddl_MaterialType.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("Riser_Type").ToString <> "" Then

                        ddl_RiserType.Text = dt.Tables(0).Rows(0)("Riser_Type").ToString.Trim

                    Else
                        ddl_RiserType.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("Grid_Code").ToString <> "" Then

                        txt_GridCode.Text = dt.Tables(0).Rows(0)("Grid_Code").ToString.Trim

                    Else
                        txt_GridCode.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("TypeOfService").ToString <> "" Then

                        ddl_TypeService.Text = dt.Tables(0).Rows(0)("TypeOfService").ToString.Trim

                    Else
                        ddl_TypeService.Text = ""
                    End If

                    ' Date cells use a different rule. The cell's text is compared with the
                    ' sentinel date literal, and a match leaves the box blank instead of showing
                    ' that placeholder date. The two sides of the Or are identical, so the test
                    ' amounts to one comparison.
                    If dt.Tables(0).Rows(0)("date_installed").ToString = #1/1/1900# Or dt.Tables(0).Rows(0)("date_installed").ToString = #1/1/1900# Then

                        txt_SercviceDt.Text = ""

                    Else
                        ' Format receives the raw cell value, not its string, and writes it as a
                        ' two-digit month, a two-digit day and a four-digit year separated by
                        ' slashes.
                        txt_SercviceDt.Text = Format(dt.Tables(0).Rows(0)("date_installed"), "MM/dd/yyyy").ToString

                    End If

                    ' This reads the same column as the colour test above, since DataRow lookup by
                    ' name ignores case when only one column matches. Here the value is trimmed,
                    ' but in the colour test it is not.
                    If dt.Tables(0).Rows(0)("Status").ToString <> "" Then

                        ddl_Status.Text = dt.Tables(0).Rows(0)("Status").ToString.Trim

                    Else
                        ddl_Status.Text = ""
                    End If

                    ' The regulator install date uses the same sentinel-or-format rule as the
                    ' install date.
                    If dt.Tables(0).Rows(0)("Regulator_install_Dt").ToString = #1/1/1900# Or dt.Tables(0).Rows(0)("Regulator_install_Dt").ToString = #1/1/1900# Then

                        txt_RegulatorDt.Text = ""

                    Else
                        txt_RegulatorDt.Text = Format(dt.Tables(0).Rows(0)("Regulator_install_Dt"), "MM/dd/yyyy").ToString

                    End If

                    ' The abandon date fills the retire date box, using the same
                    ' sentinel-or-format rule.
                    If dt.Tables(0).Rows(0)("DATE_ABANDON").ToString = #1/1/1900# Or dt.Tables(0).Rows(0)("DATE_ABANDON").ToString = #1/1/1900# Then

                        txt_RetireDt.Text = ""

                    Else
                        txt_RetireDt.Text = Format(dt.Tables(0).Rows(0)("DATE_ABANDON"), "MM/dd/yyyy").ToString

                    End If

                    If dt.Tables(0).Rows(0)("remark").ToString <> "" Then

                        ' In this set the remark goes to txt_Remarks11; in the second set it goes
                        ' to txt_Remarks2.
                        txt_Remarks11.Text = dt.Tables(0).Rows(0)("remark").ToString.Trim

                    Else
                        txt_Remarks11.Text = ""
                    End If

                    ' Development, rural route, service sketch, tax district and zip code are
                    ' plain text copies under the trim-or-clear rule.
                    If dt.Tables(0).Rows(0)("development").ToString <> "" Then

                        txt_Development.Text = dt.Tables(0).Rows(0)("development").ToString.Trim

                    Else
                        txt_Development.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("RuralRoute").ToString <> "" Then

                        txt_RuralRoute.Text = dt.Tables(0).Rows(0)("RuralRoute").ToString.Trim

                    Else
                        txt_RuralRoute.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("ServiceSketch").ToString <> "" Then

                        ddl_ServiceSketch.Text = dt.Tables(0).Rows(0)("ServiceSketch").ToString.Trim

                    Else
                        ddl_ServiceSketch.Text = ""
                    End If


                    If dt.Tables(0).Rows(0)("TaxDistrict").ToString <> "" Then

                        txt_TaxDistrict.Text = dt.Tables(0).Rows(0)("TaxDistrict").ToString.Trim

                    Else
                        txt_TaxDistrict.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("ZipCode").ToString <> "" Then

                        txt_zipcode.Text = dt.Tables(0).Rows(0)("ZipCode").ToString.Trim

                    Else
                        txt_zipcode.Text = ""
                    End If

                    ' EFV and STUB fill combo-style controls.
                    If dt.Tables(0).Rows(0)("EFV").ToString <> "" Then

                        ddl_EFV.Text = dt.Tables(0).Rows(0)("EFV").ToString.Trim

                    Else
                        ddl_EFV.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("STUB").ToString <> "" Then

                        ddl_STUB.Text = dt.Tables(0).Rows(0)("STUB").ToString.Trim

                    Else
                        ddl_STUB.Text = ""
                    End If

                    ' The pipe columns fill the controls named for material: PIPE_SIZE goes to
                    ' ddl_MaterialSize and PIPE_LENGTH goes to txt_MaterialLength.
                    If dt.Tables(0).Rows(0)("PIPE_SIZE").ToString <> "" Then

                        ddl_MaterialSize.Text = dt.Tables(0).Rows(0)("PIPE_SIZE").ToString.Trim

                    Else
                        ddl_MaterialSize.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("PIPE_LENGTH").ToString <> "" Then

                        txt_MaterialLength.Text = dt.Tables(0).Rows(0)("PIPE_LENGTH").ToString.Trim

                    Else
                        txt_MaterialLength.Text = ""
                    End If

                    ' The unit-level address parts follow. BUILDING_NUMBER is written to txt_BLVD,
                    ' not to a control named for a building.
                    If dt.Tables(0).Rows(0)("APARTMENT_NUMBER").ToString <> "" Then

                        txt_APT.Text = dt.Tables(0).Rows(0)("APARTMENT_NUMBER").ToString.Trim

                    Else
                        txt_APT.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("BUILDING_NUMBER").ToString <> "" Then

                        txt_BLVD.Text = dt.Tables(0).Rows(0)("BUILDING_NUMBER").ToString.Trim

                    Else
                        txt_BLVD.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("SUITE").ToString <> "" Then

                        txt_SUITE.Text = dt.Tables(0).Rows(0)("SUITE").ToString.Trim

                    Else
                        txt_SUITE.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("LOT_NUMBER").ToString <> "" Then

                        txt_LOT.Text = dt.Tables(0).Rows(0)("LOT_NUMBER").ToString.Trim

                    Else
                        txt_LOT.Text = ""
                    End If

                    ' Comments and the two main-line columns end the first set. Every column named
                    ' in this branch must exist in the result, because indexing a DataRow by a
                    ' missing column name throws.
                    If dt.Tables(0).Rows(0)("Comments").ToString <> "" Then

                        txt_Comments.Text = dt.Tables(0).Rows(0)("Comments").ToString.Trim

                    Else
                        txt_Comments.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("MAIN_SIZE").ToString <> "" Then

                        ddl_MAIN_SIZE.Text = dt.Tables(0).Rows(0)("MAIN_SIZE").ToString.Trim

                    Else
                        ddl_MAIN_SIZE.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("MAIN_TYPE").ToString <> "" Then

                        ddl_MAIN_TYPE.Text = dt.Tables(0).Rows(0)("MAIN_TYPE").ToString.Trim

                    Else
                        ddl_MAIN_TYPE.Text = ""
                    End If

                ElseIf file_type = "Service Record-2" Then


                    ' The second branch applies the same colour rule, then fills the controls
                    ' whose names end in 2 (ddl_Sub1_2 for add_prefix). These are separate
                    ' controls, so a "Service Record-2" load never writes to the first set.
                    If dt.Tables(0).Rows(0)("status").ToString = "C" Then
                        btn_submit.ForeColor = SystemColors.GrayText
                    Else
                        btn_submit.ForeColor = SystemColors.ControlText
                    End If

                    ' The combo again shows the file type, matching the chosen branch.
                    If dt.Tables(0).Rows(0)("file_type").ToString <> "" Then

                        cmb_formtype.Text = dt.Tables(0).Rows(0)("file_type").ToString.Trim

                    Else
                        cmb_formtype.Text = ""
                    End If

                    ' From here on, each column maps to the control of the same role as in the
                    ' first branch, with the names ending in 2.
                    If dt.Tables(0).Rows(0)("add_streetno").ToString <> "" Then

                        txt_StreetNo2.Text = dt.Tables(0).Rows(0)("add_streetno").ToString.Trim

                    Else
                        txt_StreetNo2.Text = ""
                    End If


                    If dt.Tables(0).Rows(0)("add_prefix").ToString <> "" Then

                        ddl_Sub1_2.Text = dt.Tables(0).Rows(0)("add_prefix").ToString.Trim

                    Else
                        ddl_Sub1_2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("add_prefix_2").ToString <> "" Then

                        ddl_Prefix2.Text = dt.Tables(0).Rows(0)("add_prefix_2").ToString.Trim

                    Else
                        ddl_Prefix2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("add_streetname").ToString <> "" Then

                        ddl_StreetName2.Text = dt.Tables(0).Rows(0)("add_streetname").ToString.Trim

                    Else
                        ddl_StreetName2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("add_suffix").ToString <> "" Then

                        ddl_suffix2.Text = dt.Tables(0).Rows(0)("add_suffix").ToString.Trim

                    Else
                        ddl_suffix2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("street_suffix_cd").ToString <> "" Then

                        ddl_Type2.Text = dt.Tables(0).Rows(0)("street_suffix_cd").ToString.Trim

                    Else
                        ddl_Type2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("city").ToString <> "" Then

                        ddl_CityName2.Text = dt.Tables(0).Rows(0)("city").ToString.Trim

                    Else
                        ddl_CityName2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("County_Name").ToString <> "" Then

                        ddl_CountyName2.Text = dt.Tables(0).Rows(0)("County_Name").ToString.Trim

                    Else
                        ddl_CountyName2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("Township_Name").ToString <> "" Then

                        ddl_TownshipName2.Text = dt.Tables(0).Rows(0)("Township_Name").ToString.Trim

                    Else
                        ddl_TownshipName2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("subdivision").ToString <> "" Then

                        ddl_SubDiv2.Text = dt.Tables(0).Rows(0)("subdivision").ToString.Trim

                    Else
                        ddl_SubDiv2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("PREMISE_NO").ToString <> "" Then

                        txt_PremiseNo2.Text = dt.Tables(0).Rows(0)("PREMISE_NO").ToString.Trim

                    Else
                        txt_PremiseNo2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("Site_ID").ToString <> "" Then

                        txt_SiteID2.Text = dt.Tables(0).Rows(0)("Site_ID").ToString.Trim

                    Else
                        txt_SiteID2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("LOA").ToString <> "" Then

                        ddl_LOA2.Text = dt.Tables(0).Rows(0)("LOA").ToString.Trim

                    Else
                        ddl_LOA2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("Linen_Number").ToString <> "" Then

                        txt_LinenNo2.Text = dt.Tables(0).Rows(0)("Linen_Number").ToString.Trim

                    Else
                        txt_LinenNo2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("Material_Type").ToString <> "" Then

                        ddl_MaterialType2.Text = dt.Tables(0).Rows(0)("Material_Type").ToString.Trim

                    Else
                        ddl_MaterialType2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("Riser_Type").ToString <> "" Then

                        ddl_RiserType2.Text = dt.Tables(0).Rows(0)("Riser_Type").ToString.Trim

                    Else
                        ddl_RiserType2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("Grid_Code").ToString <> "" Then

                        txt_GridCode2.Text = dt.Tables(0).Rows(0)("Grid_Code").ToString.Trim

                    Else
                        txt_GridCode2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("TypeOfService").ToString <> "" Then

                        ddl_TypeService2.Text = dt.Tables(0).Rows(0)("TypeOfService").ToString.Trim

                    Else
                        ddl_TypeService2.Text = ""
                    End If

                    ' The install date uses the same sentinel-or-format rule as in the first
                    ' branch, applied to the second set's box.
                    If dt.Tables(0).Rows(0)("date_installed").ToString = #1/1/1900# Or dt.Tables(0).Rows(0)("date_installed").ToString = #1/1/1900# Then

                        txt_SercviceDt2.Text = ""

                    Else
                        txt_SercviceDt2.Text = Format(dt.Tables(0).Rows(0)("date_installed"), "MM/dd/yyyy").ToString

                    End If

                    If dt.Tables(0).Rows(0)("Status").ToString <> "" Then

                        ddl_Status2.Text = dt.Tables(0).Rows(0)("Status").ToString.Trim

                    Else
                        ddl_Status2.Text = ""
                    End If

                    ' The regulator date in the second set uses the sentinel-or-format rule.
                    If dt.Tables(0).Rows(0)("Regulator_install_Dt").ToString = #1/1/1900# Or dt.Tables(0).Rows(0)("Regulator_install_Dt").ToString = #1/1/1900# Then

                        txt_RegulatorDt2.Text = ""

                    Else
                        txt_RegulatorDt2.Text = Format(dt.Tables(0).Rows(0)("Regulator_install_Dt"), "MM/dd/yyyy").ToString

                    End If

                    ' The abandon date in the second set fills txt_RetireDt2, using the same rule.
                    If dt.Tables(0).Rows(0)("DATE_ABANDON").ToString = #1/1/1900# Or dt.Tables(0).Rows(0)("DATE_ABANDON").ToString = #1/1/1900# Then

                        txt_RetireDt2.Text = ""

                    Else
                        txt_RetireDt2.Text = Format(dt.Tables(0).Rows(0)("DATE_ABANDON"), "MM/dd/yyyy").ToString

                    End If

                    ' The remark goes to txt_Remarks2 in this set.
                    If dt.Tables(0).Rows(0)("remark").ToString <> "" Then

                        txt_Remarks2.Text = dt.Tables(0).Rows(0)("remark").ToString.Trim

                    Else
                        txt_Remarks2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("RuralRoute").ToString <> "" Then

                        txt_RuralRoute2.Text = dt.Tables(0).Rows(0)("RuralRoute").ToString.Trim

                    Else
                        txt_RuralRoute2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("ZipCode").ToString <> "" Then

                        txt_zipcode2.Text = dt.Tables(0).Rows(0)("ZipCode").ToString.Trim

                    Else
                        txt_zipcode2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("TaxDistrict").ToString <> "" Then

                        txt_TaxDistrict2.Text = dt.Tables(0).Rows(0)("TaxDistrict").ToString.Trim

                    Else
                        txt_TaxDistrict2.Text = ""
                    End If

                    ' GIS_ID, OperatingArea, LOC_Description and ContentType are read only in this
                    ' branch. The procedure's row must carry them whenever the file type is
                    ' "Service Record-2", or the indexer throws.
                    If dt.Tables(0).Rows(0)("GIS_ID").ToString <> "" Then

                        txt_GISID2.Text = dt.Tables(0).Rows(0)("GIS_ID").ToString.Trim

                    Else
                        txt_GISID2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("OperatingArea").ToString <> "" Then

                        txt_OperatingArea2.Text = dt.Tables(0).Rows(0)("OperatingArea").ToString.Trim

                    Else
                        txt_OperatingArea2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("LOC_Description").ToString <> "" Then

                        txt_LOCdescription2.Text = dt.Tables(0).Rows(0)("LOC_Description").ToString.Trim

                    Else
                        txt_LOCdescription2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("Comments").ToString <> "" Then

                        txt_Comments2.Text = dt.Tables(0).Rows(0)("Comments").ToString.Trim

                    Else
                        txt_Comments2.Text = ""
                    End If

                    ' The column is written "Development" here and "development" in the first
                    ' branch. Both resolve to the same column because name lookup ignores case
                    ' when the match is unique.
                    If dt.Tables(0).Rows(0)("Development").ToString <> "" Then

                        txt_Development2.Text = dt.Tables(0).Rows(0)("Development").ToString.Trim

                    Else
                        txt_Development2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("ServiceSketch").ToString <> "" Then

                        ddl_ServiceSketch2.Text = dt.Tables(0).Rows(0)("ServiceSketch").ToString.Trim

                    Else
                        ddl_ServiceSketch2.Text = ""
                    End If

                    ' ContentType is a plain text copy under the trim-or-clear rule.
                    If dt.Tables(0).Rows(0)("ContentType").ToString <> "" Then

                        txt_ContentType2.Text = dt.Tables(0).Rows(0)("ContentType").ToString.Trim

                    Else
                        txt_ContentType2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("EFV").ToString <> "" Then

                        ddl_EFV2.Text = dt.Tables(0).Rows(0)("EFV").ToString.Trim

                    Else
                        ddl_EFV2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("STUB").ToString <> "" Then

                        ddl_STUB2.Text = dt.Tables(0).Rows(0)("STUB").ToString.Trim

                    Else
                        ddl_STUB2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("PIPE_SIZE").ToString <> "" Then

                        ddl_MaterialSize2.Text = dt.Tables(0).Rows(0)("PIPE_SIZE").ToString.Trim

                    Else
                        ddl_MaterialSize2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("PIPE_LENGTH").ToString <> "" Then

                        txt_MaterialLength2.Text = dt.Tables(0).Rows(0)("PIPE_LENGTH").ToString.Trim

                    Else
                        txt_MaterialLength2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("APARTMENT_NUMBER").ToString <> "" Then

                        txt_APT2.Text = dt.Tables(0).Rows(0)("APARTMENT_NUMBER").ToString.Trim

                    Else
                        txt_APT2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("BUILDING_NUMBER").ToString <> "" Then

                        txt_BLVD2.Text = dt.Tables(0).Rows(0)("BUILDING_NUMBER").ToString.Trim

                    Else
                        txt_BLVD2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("SUITE").ToString <> "" Then

                        txt_SUITE2.Text = dt.Tables(0).Rows(0)("SUITE").ToString.Trim

                    Else
                        txt_SUITE2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("LOT_NUMBER").ToString <> "" Then

                        txt_LOT2.Text = dt.Tables(0).Rows(0)("LOT_NUMBER").ToString.Trim

                    Else
                        txt_LOT2.Text = ""
                    End If

                    ' The main-line size and type close the second set, mirroring the end of the
                    ' first branch.
                    If dt.Tables(0).Rows(0)("MAIN_SIZE").ToString <> "" Then

                        ddl_MAIN_SIZE2.Text = dt.Tables(0).Rows(0)("MAIN_SIZE").ToString.Trim

                    Else
                        ddl_MAIN_SIZE2.Text = ""
                    End If

                    If dt.Tables(0).Rows(0)("MAIN_TYPE").ToString <> "" Then

                        ddl_MAIN_TYPE2.Text = dt.Tables(0).Rows(0)("MAIN_TYPE").ToString.Trim

                    Else
                        ddl_MAIN_TYPE2.Text = ""
                    End If


                End If
            End If
        End If

        ' The DataSet is disposed once every value has been copied; the controls hold their own
        ' strings, so nothing on screen depends on it afterwards.
        dt.Dispose()
        ' The connection is closed even if it was open before this method ran, so a caller that
        ' relied on it staying open must reopen it.
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If

    End Sub

End Class
End Namespace
