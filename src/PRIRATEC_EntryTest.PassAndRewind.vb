' Two button handlers on the data entry form move between card records tied to image files. One
' hands the current card to a supervisor and loads the next file; the other reloads the previous
' file's saved values into the controls. Both use the shared conn connection. Each opens it only
' when it is closed and closes it again before its normal return. The pass handler runs add_data,
' then the SO_FrmDataentry_Pass procedure, then getnext_fileid and getfiledetail. The rewind
' handler asks getprev_fileid for the earlier id, runs SO_FrmDataentryPRIRATEC_Rewind for it, and
' copies the first returned row into the controls that cmb_formtype picks.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Data.DataTable
Imports Service_Order_DRATAVIO.clsGeneral
Imports Service_Order_DRATAVIO.clsGeneral.OleExcelCon
Namespace Service_Order_DRATAVIO
Partial Public Class PRIRATEC_EntryTest
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passes the card shown in txt_fileid to the supervisor, records the pass remark, then moves
    ''' the form to the next image file if there is one.
    ''' </summary>
    Private Sub btn_pass_Click(sender As Object, e As EventArgs) Handles btn_pass.Click

        Dim dlgtstage As DialogResult
        ' The prompt comes first so that Cancel leaves everything untouched: add_data is not run,
        ' no procedure is called and the connection is not opened.
        dlgtstage = MsgBox("Are you sure, you want to pass the record to supervisor?", vbOKCancel, "Data Entry")
        If dlgtstage = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ' add_data runs before the pass procedure and before this handler opens the connection, so
        ' its effect on the current card comes before the record is passed.
        add_data()

        ' conn is shared with the form's other handlers and may already be open. Calling Open on
        ' an open SqlConnection throws InvalidOperationException, so it is opened only from the
        ' Closed state.
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If

        Try
            Dim cmd As SqlCommand
            ' A new local command is built for each pass, so no parameters are left over from an
            ' earlier click.
            cmd = New SqlCommand("SO_FrmDataentry_Pass", conn)
            cmd.CommandType = CommandType.StoredProcedure
            ' The same signed-in user id goes into both @dataentryby and @passedby, so the
            ' procedure sees the person entering the card as the one passing it.
            cmd.Parameters.AddWithValue("@dataentryby", commonUser.Common.uID)
            cmd.Parameters.AddWithValue("@passedby", commonUser.Common.uID)
            ' Both text values are trimmed before they are sent. A file id typed as " 120 "
            ' reaches the procedure as "120", and a remark of only spaces arrives as an empty
            ' string.
            cmd.Parameters.AddWithValue("@remark", txt_passcomment.Text.Trim)
            cmd.Parameters.AddWithValue("@fileid", txt_fileid.Text.Trim)
            ' ExecuteNonQuery is used because nothing from the procedure is read back here. Any
            ' row count it returns is ignored.
            cmd.ExecuteNonQuery()
            ' The remark box is cleared only when ExecuteNonQuery returns. If the call throws,
            ' the Catch shows why, and the card and its remark stay on screen.
            txt_passcomment.Text = ""
        Catch ex As Exception
            ' On failure the connection is closed and the handler returns at once, so the
            ' next-file lookup below is skipped and the failed card stays loaded.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Data Check")
            conn.Close()
            Exit Sub
        End Try


        ' getnext_fileid is called twice with the same current id: once to test for a positive id
        ' and again to pass it to getfiledetail. For example, if it returns 121 for card 120,
        ' getfiledetail(121) loads that file. A result of 0 or less takes the Else branch.
        If (getnext_fileid(txt_fileid.Text.Trim)) > 0 Then
            getfiledetail(getnext_fileid(txt_fileid.Text.Trim))
        Else
            MsgBox("No More image files available.", vbInformation, "Next Image")
            ' When no next file exists, the submit button's caption is changed to "UPDATE" and the
            ' current card stays on screen.
            btn_submit.Text = "UPDATE"
        End If

        ' After a pass the connection is closed here; a failed pass closed it in the Catch.
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Loads the card before the current one back into the entry controls so its data can be seen
    ''' or corrected. Which set of controls is filled depends on the form type chosen in
    ''' cmb_formtype.
    ''' </summary>
    Private Sub btn_rewind_Click(sender As Object, e As EventArgs) Handles btn_rewind.Click
        Dim dlgtstage As DialogResult
        ' As in the pass handler, Cancel returns before any lookup or connection use.
        dlgtstage = MsgBox("Are you sure, you want to rewind the last card data?", vbOKCancel, "Data Entry")
        If dlgtstage = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ' The previous id is looked up from the trimmed current file id. Only the result 0 is
        ' treated as no previous record here.
        Dim preFileId As Integer = getprev_fileid(txt_fileid.Text.Trim)


        If preFileId = 0 Then
            MsgBox("No Previous Record available.", vbInformation, "Rewind Data")
            ' Returning here, before the connection is opened, means there is no open connection
            ' to close on this path.
            Exit Sub
        End If

        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        ' The street number, both directionals and the street name are gathered into locals
        ' instead of being written straight to the controls. They are applied together after
        ' Fill_Streetname has run at the end of each branch.
        Dim StreetNo As String = String.Empty
        Dim directional As String = String.Empty
        Dim streetName As String = String.Empty
        Dim preDire As String = String.Empty
        Dim storedProcedureName As String = "SO_FrmDataentryPRIRATEC_Rewind"
        ' cmd is not declared in this method. It is reassigned to a fresh command for the rewind
        ' procedure, replacing whatever command it held before.
        cmd = Nothing
        cmd = New SqlCommand(storedProcedureName, conn)
        cmd.CommandType = CommandType.StoredProcedure
        ' The previous id is sent as an Integer, unlike the pass handler, which sends the file id
        ' as trimmed text.
        cmd.Parameters.AddWithValue("@fileid", preFileId)
        Dim ds As New DataSet
        Dim da As New SqlDataAdapter(cmd)
        ' The connection is already open at this point, so the adapter uses it as it stands. The
        ' handler closes it itself at the end.
        da.Fill(ds)
        ' Only the first row of the first table is read. An empty result gives the same message as
        ' a missing previous id.
        If (ds.Tables(0).Rows.Count > 0) Then

            Dim formtype As String = cmb_formtype.Text.Trim()
            ' The match is exact and case-sensitive on the trimmed combo text. A form type other
            ' than these two fills nothing, but the connection is still closed below.
            Select Case formtype.ToString()
                Case "Service Record"
                    ' Every text column follows the same rule. A DBNull or empty value becomes ""
                    ' in the control; otherwise the trimmed text is used. A value of "  Main "
                    ' shows as "Main", and a value of only spaces also ends up as "" after Trim.
                    If ds.Tables(0).Rows(0).Item("add_streetno").ToString() <> "" Then
                        StreetNo = ds.Tables(0).Rows(0).Item("add_streetno").ToString.Trim
                    Else
                        StreetNo = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("add_prefix").ToString() <> "" Then
                        directional = ds.Tables(0).Rows(0).Item("add_prefix").ToString.Trim
                    Else
                        directional = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("add_prefix_2").ToString() <> "" Then
                        preDire = ds.Tables(0).Rows(0).Item("add_prefix_2").ToString.Trim
                    Else
                        preDire = ""
                    End If
                    If ds.Tables(0).Rows(0).Item("add_streetname").ToString() <> "" Then
                        streetName = ds.Tables(0).Rows(0).Item("add_streetname").ToString.Trim
                    Else
                        streetName = ""
                    End If

                    ' Suffix and street type go straight into their combo boxes, while the parts
                    ' of the street address wait in locals for the end of the branch.
                    If ds.Tables(0).Rows(0).Item("add_suffix").ToString() <> "" Then
                        ddl_suffix.Text = ds.Tables(0).Rows(0).Item("add_suffix").ToString.Trim

                    Else
                        ddl_suffix.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("street_suffix_cd").ToString() <> "" Then
                        ddl_Type.Text = ds.Tables(0).Rows(0).Item("street_suffix_cd").ToString.Trim

                    Else
                        ddl_Type.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("city").ToString() <> "" Then
                        ddl_CityName.Text = ds.Tables(0).Rows(0).Item("city").ToString.Trim
                    Else
                        ddl_CityName.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("County_Name").ToString() <> "" Then
                        ddl_CountyName.Text = ds.Tables(0).Rows(0).Item("County_Name").ToString.Trim
                    Else
                        ddl_CountyName.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("Township_Name").ToString() <> "" Then
                        ddl_TownshipName.Text = ds.Tables(0).Rows(0).Item("Township_Name").ToString.Trim
                    Else
                        ddl_TownshipName.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("subdivision").ToString() <> "" Then
                        ddl_SubDiv.Text = ds.Tables(0).Rows(0).Item("subdivision").ToString.Trim
                    Else
                        ddl_SubDiv.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("LOA").ToString() <> "" Then
                        ddl_LOA.Text = ds.Tables(0).Rows(0).Item("LOA").ToString.Trim
                    Else
                        ddl_LOA.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("Linen_Number").ToString() <> "" Then
                        txt_LinenNo.Text = ds.Tables(0).Rows(0).Item("Linen_Number").ToString.Trim
                    Else
                        txt_LinenNo.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("Material_Type").ToString() <> "" Then
                        ddl_MaterialType.Text = ds.Tables(0).Rows(0).Item("Material_Type").ToString.Trim
                    Else
                        ddl_MaterialType.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("Riser_Type").ToString() <> "" Then
                        ddl_RiserType.Text = ds.Tables(0).Rows(0).Item("Riser_Type").ToString.Trim
                    Else
                        ddl_RiserType.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("Grid_Code").ToString() <> "" Then
                        txt_GridCode.Text = ds.Tables(0).Rows(0).Item("Grid_Code").ToString.Trim
                    Else
                        txt_GridCode.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("TypeOfService").ToString() <> "" Then
                        ddl_TypeService.Text = ds.Tables(0).Rows(0).Item("TypeOfService").ToString.Trim
                    Else
                        ddl_TypeService.Text = ""
                    End If

                    ' A date equal to 1/1/1900 is treated as no date and leaves the box empty. Any
                    ' other value is formatted as month/day/year, so a stored 2015-03-07 appears
                    ' as 03/07/2015. The same rule is applied to the regulator and abandon dates
                    ' below.
                    If ds.Tables(0).Rows(0).Item("date_installed").ToString() = #1/1/1900# Or ds.Tables(0).Rows(0).Item("date_installed").ToString() = #1/1/1900# Then
                        txt_SercviceDt.Text = ""
                    Else
                        txt_SercviceDt.Text = Format(ds.Tables(0).Rows(0).Item("date_installed"), "MM/dd/yyyy").ToString
                    End If

                    If ds.Tables(0).Rows(0).Item("Status").ToString() <> "" Then
                        ddl_Status.Text = ds.Tables(0).Rows(0).Item("Status").ToString.Trim
                    Else
                        ddl_Status.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("Regulator_install_Dt").ToString() = #1/1/1900# Or ds.Tables(0).Rows(0).Item("Regulator_install_Dt").ToString() = #1/1/1900# Then
                        txt_RegulatorDt.Text = ""
                    Else
                        txt_RegulatorDt.Text = Format(ds.Tables(0).Rows(0).Item("Regulator_install_Dt"), "MM/dd/yyyy").ToString
                    End If

                    If ds.Tables(0).Rows(0).Item("DATE_ABANDON").ToString() = #1/1/1900# Or ds.Tables(0).Rows(0).Item("DATE_ABANDON").ToString() = #1/1/1900# Then
                        txt_RetireDt.Text = ""
                    Else
                        txt_RetireDt.Text = Format(ds.Tables(0).Rows(0).Item("DATE_ABANDON"), "MM/dd/yyyy").ToString
                    End If


                    ' The row's remark column goes into this branch's remarks box, which is
                    ' separate from txt_passcomment used by the pass handler.
                    If ds.Tables(0).Rows(0).Item("remark").ToString() <> "" Then
                        txt_Remarks11.Text = ds.Tables(0).Rows(0).Item("remark").ToString.Trim
                    Else
                        txt_Remarks11.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("RuralRoute").ToString() <> "" Then
                        txt_RuralRoute.Text = ds.Tables(0).Rows(0).Item("RuralRoute").ToString.Trim
                    Else
                        txt_RuralRoute.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("ServiceSketch").ToString() <> "" Then
                        ddl_ServiceSketch.Text = ds.Tables(0).Rows(0).Item("ServiceSketch").ToString.Trim
                    Else
                        ddl_ServiceSketch.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("TaxDistrict").ToString() <> "" Then
                        txt_TaxDistrict.Text = ds.Tables(0).Rows(0).Item("TaxDistrict").ToString.Trim
                    Else
                        txt_TaxDistrict.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("ZipCode").ToString() <> "" Then
                        txt_zipcode.Text = ds.Tables(0).Rows(0).Item("ZipCode").ToString.Trim
                    Else
                        txt_zipcode.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("EFV").ToString() <> "" Then
                        Me.ddl_EFV.Text = ds.Tables(0).Rows(0).Item("EFV").ToString.Trim
                    Else
                        Me.ddl_EFV.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("STUB").ToString() <> "" Then
                        Me.ddl_STUB.Text = ds.Tables(0).Rows(0).Item("STUB").ToString.Trim
                    Else
                        Me.ddl_STUB.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("PIPE_SIZE").ToString() <> "" Then
                        Me.ddl_MaterialSize.Text = ds.Tables(0).Rows(0).Item("PIPE_SIZE").ToString.Trim
                    Else
                        Me.ddl_MaterialSize.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("PIPE_LENGTH").ToString() <> "" Then
                        Me.txt_MaterialLength.Text = ds.Tables(0).Rows(0).Item("PIPE_LENGTH").ToString.Trim
                    Else
                        Me.txt_MaterialLength.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("Comments").ToString() <> "" Then
                        Me.txt_Comments.Text = ds.Tables(0).Rows(0).Item("Comments").ToString.Trim
                    Else
                        Me.txt_Comments.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("MAIN_SIZE").ToString() <> "" Then
                        Me.ddl_MAIN_SIZE.Text = ds.Tables(0).Rows(0).Item("MAIN_SIZE").ToString.Trim
                    Else
                        Me.ddl_MAIN_SIZE.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("MAIN_TYPE").ToString() <> "" Then
                        Me.ddl_MAIN_TYPE.Text = ds.Tables(0).Rows(0).Item("MAIN_TYPE").ToString.Trim
                    Else
                        Me.ddl_MAIN_TYPE.Text = ""
                    End If
                    ' Fill_Streetname receives the number and both directionals before any street
                    ' text is set. The street name is assigned after that call, so whatever the
                    ' call does to the list, the combo ends with the record's street name.
                    Fill_Streetname(ddl_StreetName, StreetNo, directional, preDire)
                    txt_StreetNo.Text = StreetNo
                    ddl_Sub1.Text = directional
                    ddl_Prefix.Text = preDire
                    ddl_StreetName.Text = streetName
                ' This branch reads the same columns into the "2" set of controls. It also fills
                ' GIS_ID, OperatingArea, LOC_Description, Development and ContentType, which the
                ' first branch does not read.
                Case "Service Record-2"
                    If ds.Tables(0).Rows(0).Item("add_streetno").ToString() <> "" Then
                        StreetNo = ds.Tables(0).Rows(0).Item("add_streetno").ToString.Trim
                    Else
                        StreetNo = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("add_prefix").ToString() <> "" Then
                        directional = ds.Tables(0).Rows(0).Item("add_prefix").ToString.Trim
                    Else
                        directional = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("add_prefix_2").ToString() <> "" Then
                        preDire = ds.Tables(0).Rows(0).Item("add_prefix_2").ToString.Trim
                    Else
                        preDire = ""
                    End If
                    If ds.Tables(0).Rows(0).Item("add_streetname").ToString() <> "" Then
                        streetName = ds.Tables(0).Rows(0).Item("add_streetname").ToString.Trim
                    Else
                        streetName = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("add_suffix").ToString() <> "" Then
                        ddl_suffix2.Text = ds.Tables(0).Rows(0).Item("add_suffix").ToString.Trim

                    Else
                        ddl_suffix2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("street_suffix_cd").ToString() <> "" Then
                        ddl_Type2.Text = ds.Tables(0).Rows(0).Item("street_suffix_cd").ToString.Trim

                    Else
                        ddl_Type2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("city").ToString() <> "" Then
                        ddl_CityName2.Text = ds.Tables(0).Rows(0).Item("city").ToString.Trim
                    Else
                        ddl_CityName2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("County_Name").ToString() <> "" Then
                        ddl_CountyName2.Text = ds.Tables(0).Rows(0).Item("County_Name").ToString.Trim
                    Else
                        ddl_CountyName2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("Township_Name").ToString() <> "" Then
                        ddl_TownshipName2.Text = ds.Tables(0).Rows(0).Item("Township_Name").ToString.Trim
                    Else
                        ddl_TownshipName2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("subdivision").ToString() <> "" Then
                        ddl_SubDiv2.Text = ds.Tables(0).Rows(0).Item("subdivision").ToString.Trim
                    Else
                        ddl_SubDiv2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("LOA").ToString() <> "" Then
                        ddl_LOA2.Text = ds.Tables(0).Rows(0).Item("LOA").ToString.Trim
                    Else
                        ddl_LOA2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("Linen_Number").ToString() <> "" Then
                        txt_LinenNo2.Text = ds.Tables(0).Rows(0).Item("Linen_Number").ToString.Trim
                    Else
                        txt_LinenNo2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("Material_Type").ToString() <> "" Then
                        ddl_MaterialType2.Text = ds.Tables(0).Rows(0).Item("Material_Type").ToString.Trim
                    Else
                        ddl_MaterialType2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("Riser_Type").ToString() <> "" Then
                        ddl_RiserType2.Text = ds.Tables(0).Rows(0).Item("Riser_Type").ToString.Trim
                    Else
                        ddl_RiserType2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("Grid_Code").ToString() <> "" Then
                        txt_GridCode2.Text = ds.Tables(0).Rows(0).Item("Grid_Code").ToString.Trim
                    Else
                        txt_GridCode2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("TypeOfService").ToString() <> "" Then
                        ddl_TypeService2.Text = ds.Tables(0).Rows(0).Item("TypeOfService").ToString.Trim
                    Else
                        ddl_TypeService2.Text = ""
                    End If

                    ' The same 1/1/1900 rule as the first branch applies, writing to this form
                    ' type's date boxes.
                    If ds.Tables(0).Rows(0).Item("date_installed").ToString() = #1/1/1900# Or ds.Tables(0).Rows(0).Item("date_installed").ToString() = #1/1/1900# Then
                        txt_SercviceDt2.Text = ""
                    Else
                        txt_SercviceDt2.Text = Format(ds.Tables(0).Rows(0).Item("date_installed"), "MM/dd/yyyy").ToString
                    End If

                    If ds.Tables(0).Rows(0).Item("Status").ToString() <> "" Then
                        ddl_Status2.Text = ds.Tables(0).Rows(0).Item("Status").ToString.Trim
                    Else
                        ddl_Status2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("Regulator_install_Dt").ToString() = #1/1/1900# Or ds.Tables(0).Rows(0).Item("Regulator_install_Dt").ToString() = #1/1/1900# Then
                        txt_RegulatorDt2.Text = ""
                    Else
                        txt_RegulatorDt2.Text = Format(ds.Tables(0).Rows(0).Item("Regulator_install_Dt"), "MM/dd/yyyy").ToString
                    End If


                    If ds.Tables(0).Rows(0).Item("DATE_ABANDON").ToString() = #1/1/1900# Or ds.Tables(0).Rows(0).Item("DATE_ABANDON").ToString() = #1/1/1900# Then
                        txt_RetireDt2.Text = ""
                    Else
                        txt_RetireDt2.Text = Format(ds.Tables(0).Rows(0).Item("DATE_ABANDON"), "MM/dd/yyyy").ToString
                    End If

                    If ds.Tables(0).Rows(0).Item("remark").ToString() <> "" Then
                        txt_Remarks2.Text = ds.Tables(0).Rows(0).Item("remark").ToString.Trim
                    Else
                        txt_Remarks2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("RuralRoute").ToString() <> "" Then
                        txt_RuralRoute2.Text = ds.Tables(0).Rows(0).Item("RuralRoute").ToString.Trim
                    Else
                        txt_RuralRoute2.Text = ""
                    End If


                    If ds.Tables(0).Rows(0).Item("ZipCode").ToString() <> "" Then
                        txt_zipcode2.Text = ds.Tables(0).Rows(0).Item("ZipCode").ToString.Trim
                    Else
                        txt_zipcode2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("TaxDistrict").ToString() <> "" Then
                        txt_TaxDistrict2.Text = ds.Tables(0).Rows(0).Item("TaxDistrict").ToString.Trim
                    Else
                        txt_TaxDistrict2.Text = ""
                    End If

                    ' These columns are read only for this form type, so the rewind result must
                    ' supply them whenever "Service Record-2" is selected.
                    If ds.Tables(0).Rows(0).Item("GIS_ID").ToString() <> "" Then
                        txt_GISID2.Text = ds.Tables(0).Rows(0).Item("GIS_ID").ToString.Trim
                    Else
                        txt_GISID2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("OperatingArea").ToString() <> "" Then
                        txt_OperatingArea2.Text = ds.Tables(0).Rows(0).Item("OperatingArea").ToString.Trim
                    Else
                        txt_OperatingArea2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("LOC_Description").ToString() <> "" Then
                        txt_LOCdescription2.Text = ds.Tables(0).Rows(0).Item("LOC_Description").ToString.Trim
                    Else
                        txt_LOCdescription2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("Comments").ToString() <> "" Then
                        txt_Comments2.Text = ds.Tables(0).Rows(0).Item("Comments").ToString.Trim
                    Else
                        txt_Comments2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("Development").ToString() <> "" Then
                        txt_Development2.Text = ds.Tables(0).Rows(0).Item("Development").ToString.Trim
                    Else
                        txt_Development2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("ServiceSketch").ToString() <> "" Then
                        ddl_ServiceSketch2.Text = ds.Tables(0).Rows(0).Item("ServiceSketch").ToString.Trim
                    Else
                        ddl_ServiceSketch2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("ContentType").ToString() <> "" Then
                        txt_ContentType2.Text = ds.Tables(0).Rows(0).Item("ContentType").ToString.Trim
                    Else
                        txt_ContentType2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("EFV").ToString() <> "" Then
                        Me.ddl_EFV2.Text = ds.Tables(0).Rows(0).Item("EFV").ToString.Trim
                    Else
                        Me.ddl_EFV2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("STUB").ToString() <> "" Then
                        Me.ddl_STUB2.Text = ds.Tables(0).Rows(0).Item("STUB").ToString.Trim
                    Else
                        Me.ddl_STUB2.Text = ""
                    End If


                    If ds.Tables(0).Rows(0).Item("PIPE_SIZE").ToString() <> "" Then
                        Me.ddl_MaterialSize2.Text = ds.Tables(0).Rows(0).Item("PIPE_SIZE").ToString.Trim
                    Else
                        Me.ddl_MaterialSize2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("PIPE_LENGTH").ToString() <> "" Then
                        Me.txt_MaterialLength2.Text = ds.Tables(0).Rows(0).Item("PIPE_LENGTH").ToString.Trim
                    Else
                        Me.txt_MaterialLength2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("MAIN_SIZE").ToString() <> "" Then
                        Me.ddl_MAIN_SIZE2.Text = ds.Tables(0).Rows(0).Item("MAIN_SIZE").ToString.Trim
                    Else
                        Me.ddl_MAIN_SIZE2.Text = ""
                    End If

                    If ds.Tables(0).Rows(0).Item("MAIN_TYPE").ToString() <> "" Then
                        Me.ddl_MAIN_TYPE2.Text = ds.Tables(0).Rows(0).Item("MAIN_TYPE").ToString.Trim
                    Else
                        Me.ddl_MAIN_TYPE2.Text = ""
                    End If
                    ' The order matches the first branch: the street list is filled before the
                    ' number, directionals and street name are written to the second set of
                    ' controls.
                    Fill_Streetname(ddl_StreetName2, StreetNo, directional, preDire)
                    txt_StreetNo2.Text = StreetNo
                    ddl_Sub1_2.Text = directional
                    ddl_Prefix2.Text = preDire
                    ddl_StreetName2.Text = streetName
            End Select

        Else

            ' This message is shown when the procedure returns no rows for an id that
            ' getprev_fileid did report.
            MsgBox("No Previous Record available.", vbInformation, "Rewind Data")


        End If

        ' The connection is closed after filling, or after the no-row message, so the handler
        ' returns with it closed on its normal paths.
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
    End Sub

End Class
End Namespace
