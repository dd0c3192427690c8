' Loads one record by its id through a stored procedure and copies its columns into one of two
' panels of data-entry controls on this form. The panel is chosen by the record's file_type value.
' It shares the class-level connection conn and command cmd with other code in the class. conn is
' opened here if it is closed and is closed again in the Finally block, and cmd is left pointing
' at the command built here. When the query returns no row, the form's fields are cleared through
' resetfiledata and the submit and reset buttons are disabled.
Imports System.Data.SqlClient
Imports System.Windows
Imports System.IO.StreamWriter
Imports Amazon.S3
Imports Amazon.S3.Model
Imports Amazon.S3.Transfer
Imports System.Net.Mail
Imports Microsoft.Win32

Namespace Service_Order_DRATAVIO
Partial Public Class ViewandQA
    Inherits System.Windows.Forms.Form

    'Source Code For Data_Entry Controls and related functions and subs

    Private Sub getfiledata(file_id As Integer)
        ' Holds whatever result sets the procedure returns. Only Tables(0).Rows(0) is read below,
        ' so extra rows or tables are ignored.
        Dim ds As New DataSet
        Dim da As SqlDataAdapter
        ' Set from the trimmed file_type column and compared exactly against the two layout names.
        ' Any other value, including an empty one, matches neither branch and leaves both panels
        ' untouched.
        Dim file_type As String
        ' Opens the shared connection only when its state is Closed. Because the Finally block
        ' closes any Open connection, a caller that had conn open before this call finds it closed
        ' afterwards.
        If (conn.State = ConnectionState.Closed) Then
            conn.Open()
        End If
        ' The Try starts after the Open call, so the Finally block covers only the work from
        ' building the command onward.
        Try

        ' Name of the stored procedure. Because CommandType is set to StoredProcedure below,
        ' ADO.NET calls it by name with @fileid as its only parameter.
        Dim str As String = "SO_FrmQagetfiledata"


        ' cmd is a class field rather than a local, so after this method returns, other members
        ' that read cmd see this stored-procedure command.
        cmd = Nothing
        cmd = New SqlCommand(str, conn)
        cmd.CommandType = CommandType.StoredProcedure
        ' AddWithValue infers the SQL type from the Integer argument, so @fileid is sent as an
        ' int.
        cmd.Parameters.AddWithValue("@fileid", file_id)
        da = New SqlDataAdapter(cmd)

        ' Fill runs the procedure on the connection opened above. Because the connection is
        ' already open, the adapter leaves it open afterwards, and the Finally block does the
        ' closing.
        da.Fill(ds)
        ' A found row puts the form into edit mode. Zero rows go to the Else branch at the end,
        ' which clears the form instead.
        If (ds.Tables(0).Rows.Count > 0) Then
            ' The caption becomes UPDATE and both buttons are enabled for any found row, before
            ' the file type is checked. A row with an unrecognized file type therefore still
            ' leaves the buttons enabled while no panel is filled.
            btn_submit.Text = "UPDATE"
            file_type = ds.Tables(0).Rows(0)("file_type").ToString().Trim()
            btn_reset.Enabled = True
            btn_submit.Enabled = True

            ' Only this panel is made visible. This branch does not change the Visible flag of the
            ' Service Record-2 panel.
            If (file_type = "Service Record") Then
                Panel_ServiceRecord.Visible = True
                'Service_record1
                If (ds.Tables(0).Rows(0)("status").ToString() = "C") Then
                    btn_submit.ForeColor = SystemColors.GrayText
                Else
                    btn_submit.ForeColor = SystemColors.ControlText
                End If
                ' Every column below follows one pattern: a non-empty string is trimmed into the
                ' control, and otherwise the control is blanked. A DBNull value turns into an
                ' empty string through ToString, so nulls take the Else branch. A value of only
                ' spaces passes the test and trims to an empty string. For example, " 12 " is
                ' shown as "12".
                If (ds.Tables(0).Rows(0)("file_type").ToString() <> "") Then
                    cmb_formtype.Text = ds.Tables(0).Rows(0)("file_type").ToString().Trim()
                Else
                    cmb_formtype.Text = ""
                End If

                If (ds.Tables(0).Rows(0)("add_streetno").ToString() <> "") Then
                    txt_StreetNo.Text = ds.Tables(0).Rows(0)("add_streetno").ToString().Trim()
                Else
                    txt_StreetNo.Text = ""
                End If


                If (ds.Tables(0).Rows(0)("add_prefix").ToString() <> "") Then
                    ddl_Sub1.Text = ds.Tables(0).Rows(0)("add_prefix").ToString().Trim()
                Else
                    ddl_Sub1.Text = ""
                End If

                ' add_prefix feeds ddl_Sub1 and add_prefix_2 feeds ddl_Prefix. The mapping goes by
                ' column name, not by how the controls are named.
                If (ds.Tables(0).Rows(0)("add_prefix_2").ToString() <> "") Then
                    ddl_Prefix.Text = ds.Tables(0).Rows(0)("add_prefix_2").ToString().Trim()
                Else
                    ddl_Prefix.Text = ""
                End If

                ' Fill_Streetname is called only after the street number and both prefix controls
                ' hold this record's values, and before the street name is assigned. Moving it
                ' lower would pass the values left over from the previously loaded record.
                Fill_Streetname(ddl_StreetName, txt_StreetNo.Text.Trim(), ddl_Sub1.Text.Trim(), ddl_Prefix.Text.Trim())
                If (ds.Tables(0).Rows(0)("add_streetname").ToString() <> "") Then
                    ddl_StreetName.Text = ds.Tables(0).Rows(0)("add_streetname").ToString().Trim()
                Else
                    ddl_StreetName.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("add_suffix").ToString() <> "") Then
                    ddl_suffix.Text = ds.Tables(0).Rows(0)("add_suffix").ToString().Trim()
                Else
                    ddl_suffix.Text = ""
                End If

                ' street_suffix_cd goes to ddl_Type, while add_suffix went to ddl_suffix above.
                ' These are two separate columns.
                If (ds.Tables(0).Rows(0)("street_suffix_cd").ToString() <> "") Then
                    ddl_Type.Text = ds.Tables(0).Rows(0)("street_suffix_cd").ToString().Trim()
                Else
                    ddl_Type.Text = ""
                End If

                If (ds.Tables(0).Rows(0)("city").ToString() <> "") Then
                    ddl_CityName.Text = ds.Tables(0).Rows(0)("city").ToString().Trim()
                Else
                    ddl_CityName.Text = ""
                End If
                ' County, township and subdivision are set through Text only. No list is refilled
                ' for them here, unlike the street name.
                If (ds.Tables(0).Rows(0)("County_Name").ToString() <> "") Then
                    ddl_CountyName.Text = ds.Tables(0).Rows(0)("County_Name").ToString().Trim()
                Else
                    ddl_CountyName.Text = ""
                End If

                If (ds.Tables(0).Rows(0)("Township_Name").ToString() <> "") Then
                    ddl_TownshipName.Text = ds.Tables(0).Rows(0)("Township_Name").ToString().Trim()
                Else
                    ddl_TownshipName.Text = ""
                End If

                If (ds.Tables(0).Rows(0)("subdivision").ToString() <> "") Then
                    ddl_SubDiv.Text = ds.Tables(0).Rows(0)("subdivision").ToString().Trim()
                Else
                    ddl_SubDiv.Text = ""
                End If

                If (ds.Tables(0).Rows(0)("PREMISE_NO").ToString() <> "") Then
                    txt_PremiseNo.Text = ds.Tables(0).Rows(0)("PREMISE_NO").ToString().Trim()
                Else
                    txt_PremiseNo.Text = ""
                End If

                If (ds.Tables(0).Rows(0)("Site_ID").ToString() <> "") Then
                    txt_SiteID.Text = ds.Tables(0).Rows(0)("Site_ID").ToString().Trim()
                Else
                    txt_SiteID.Text = ""
                End If

                If (ds.Tables(0).Rows(0)("LOA").ToString() <> "") Then
                    ddl_LOA.Text = ds.Tables(0).Rows(0)("LOA").ToString().Trim()
                Else
                    ddl_LOA.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("Linen_Number").ToString() <> "") Then
                    txt_LinenNo.Text = ds.Tables(0).Rows(0)("Linen_Number").ToString().Trim()
                Else
                    txt_LinenNo.Text = ""
                End If

                If (ds.Tables(0).Rows(0)("Material_Type").ToString() <> "") Then
                    ddl_MaterialType.Text = ds.Tables(0).Rows(0)("Material_Type").ToString().Trim()
                Else
                    ' A bound list is cleared by setting -1 twice: its binding undoes the first.
                    ddl_MaterialType.SelectedIndex = -1
                    ddl_MaterialType.SelectedIndex = -1
                End If

                ' The combos cleared through SelectedIndex in this layout are Material_Type,
                ' Riser_Type, TypeOfService, ServiceSketch, EFV, STUB, PIPE_SIZE, MAIN_SIZE and
                ' MAIN_TYPE. Other combos, such as LOA, city or status, are cleared by assigning
                ' an empty Text.
                If (ds.Tables(0).Rows(0)("Riser_Type").ToString() <> "") Then
                    ddl_RiserType.Text = ds.Tables(0).Rows(0)("Riser_Type").ToString().Trim()
                Else
                    ddl_RiserType.SelectedIndex = -1
                    ddl_RiserType.SelectedIndex = -1
                End If
                If (ds.Tables(0).Rows(0)("Grid_Code").ToString() <> "") Then
                    txt_GridCode.Text = ds.Tables(0).Rows(0)("Grid_Code").ToString().Trim()
                Else
                    txt_GridCode.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("TypeOfService").ToString() <> "") Then
                    ddl_TypeService.Text = ds.Tables(0).Rows(0)("TypeOfService").ToString().Trim()
                Else
                    ddl_TypeService.SelectedIndex = -1
                    ddl_TypeService.SelectedIndex = -1
                End If

                ' 1/1/1900 counts as no date and shows a blank box. The value is turned into text
                ' and back with CDate, so a DBNull becomes an empty string that CDate cannot
                ' convert; that throws InvalidCastException out of the method after the Finally
                ' block closes the connection. A 1/1/1900 value with a time part does not equal
                ' the midnight literal and is shown as a date.
                If (CDate(ds.Tables(0).Rows(0)("date_installed").ToString()) = #1/1/1900#) Then
                    txt_SercviceDt.Text = ""
                Else
                    ' Format applies the custom pattern to the original DateTime, so 7 March 2015
                    ' at 14:30 becomes 03/07/2015 and the time is dropped. The slash in a custom
                    ' pattern is replaced by the current culture's date separator.
                    txt_SercviceDt.Text = Format(ds.Tables(0).Rows(0)("date_installed"), "MM/dd/yyyy").ToString()
                End If

                ' The display value is trimmed, but the colour test above compared the untrimmed
                ' value. So "C " shows as C yet keeps the normal text colour. DataRow name lookup
                ' ignores case, so status and Status reach the same column.
                If (ds.Tables(0).Rows(0)("Status").ToString() <> "") Then
                    ddl_Status.Text = ds.Tables(0).Rows(0)("Status").ToString().Trim()
                Else
                    ddl_Status.Text = ""
                End If
                ' The regulator date and the abandon date below follow the same sentinel and
                ' formatting rules as the install date, including the exception on a null value.
                If (CDate(ds.Tables(0).Rows(0)("Regulator_install_Dt").ToString()) = #1/1/1900#) Then
                    txt_RegulatorDt.Text = ""
                Else
                    txt_RegulatorDt.Text = Format(ds.Tables(0).Rows(0)("Regulator_install_Dt"), "MM/dd/yyyy").ToString()
                End If

                If (CDate(ds.Tables(0).Rows(0)("DATE_ABANDON").ToString()) = #1/1/1900#) Then
                    txt_RetireDt.Text = ""
                Else
                    txt_RetireDt.Text = Format(ds.Tables(0).Rows(0)("DATE_ABANDON"), "MM/dd/yyyy").ToString()
                End If

                If (ds.Tables(0).Rows(0)("remark").ToString() <> "") Then
                    txt_Remarks.Text = ds.Tables(0).Rows(0)("remark").ToString().Trim()
                Else
                    txt_Remarks.Text = ""
                End If
                ' last_remark is written to txt_passcomment, which has no layout-2 counterpart.
                ' The second branch writes the same control, so it shows the last remark whichever
                ' panel is active.
                If (ds.Tables(0).Rows(0)("last_remark").ToString() <> "") Then
                    txt_passcomment.Text = ds.Tables(0).Rows(0)("last_remark").ToString().Trim()
                Else
                    txt_passcomment.Text = ""
                End If
                ' development is spelled in lower case here and as Development in the second
                ' layout. Because column lookup ignores case, both reach the same column.
                If (ds.Tables(0).Rows(0)("development").ToString() <> "") Then
                    txt_Development.Text = ds.Tables(0).Rows(0)("development").ToString().Trim()
                Else
                    txt_Development.Text = ""
                End If

                If (ds.Tables(0).Rows(0)("RuralRoute").ToString() <> "") Then
                    txt_RuralRoute.Text = ds.Tables(0).Rows(0)("RuralRoute").ToString().Trim()
                Else
                    txt_RuralRoute.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("ServiceSketch").ToString() <> "") Then
                    ddl_ServiceSketch.Text = ds.Tables(0).Rows(0)("ServiceSketch").ToString().Trim()
                Else
                    ddl_ServiceSketch.SelectedIndex = -1
                    ddl_ServiceSketch.SelectedIndex = -1
                End If
                If (ds.Tables(0).Rows(0)("TaxDistrict").ToString() <> "") Then
                    txt_TaxDistrict.Text = ds.Tables(0).Rows(0)("TaxDistrict").ToString().Trim()
                Else
                    txt_TaxDistrict.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("ZipCode").ToString() <> "") Then
                    txt_zipcode.Text = ds.Tables(0).Rows(0)("ZipCode").ToString().Trim()
                Else
                    txt_zipcode.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("EFV").ToString() <> "") Then
                    ddl_EFV.Text = ds.Tables(0).Rows(0)("EFV").ToString().Trim()
                Else
                    ddl_EFV.SelectedIndex = -1
                    ddl_EFV.SelectedIndex = -1
                End If
                If (ds.Tables(0).Rows(0)("STUB").ToString() <> "") Then
                    ddl_STUB.Text = ds.Tables(0).Rows(0)("STUB").ToString().Trim()
                Else
                    ddl_STUB.SelectedIndex = -1
                    ddl_STUB.SelectedIndex = -1
                End If
                ' PIPE_SIZE fills the ddl_MaterialSize list, and PIPE_LENGTH fills the
                ' txt_MaterialLength text box. The list is cleared by index, while the box is
                ' blanked as text.
                If (ds.Tables(0).Rows(0)("PIPE_SIZE").ToString() <> "") Then
                    ddl_MaterialSize.Text = ds.Tables(0).Rows(0)("PIPE_SIZE").ToString().Trim()
                Else
                    ddl_MaterialSize.SelectedIndex = -1
                    ddl_MaterialSize.SelectedIndex = -1
                End If
                If (ds.Tables(0).Rows(0)("PIPE_LENGTH").ToString() <> "") Then
                    txt_MaterialLength.Text = ds.Tables(0).Rows(0)("PIPE_LENGTH").ToString().Trim()
                Else
                    txt_MaterialLength.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("APARTMENT_NUMBER").ToString() <> "") Then
                    txt_APT.Text = ds.Tables(0).Rows(0)("APARTMENT_NUMBER").ToString().Trim()
                Else
                    txt_APT.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("BUILDING_NUMBER").ToString() <> "") Then
                    txt_BLVD.Text = ds.Tables(0).Rows(0)("BUILDING_NUMBER").ToString().Trim()
                Else
                    txt_BLVD.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("SUITE").ToString() <> "") Then
                    txt_SUITE.Text = ds.Tables(0).Rows(0)("SUITE").ToString().Trim()
                Else
                    txt_SUITE.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("LOT_NUMBER").ToString() <> "") Then
                    txt_LOT.Text = ds.Tables(0).Rows(0)("LOT_NUMBER").ToString().Trim()
                Else
                    txt_LOT.Text = ""
                End If
                ' Comments and remark are separate columns that land in txt_Comments and
                ' txt_Remarks respectively.
                If (ds.Tables(0).Rows(0)("Comments").ToString() <> "") Then
                    txt_Comments.Text = ds.Tables(0).Rows(0)("Comments").ToString().Trim()
                Else
                    txt_Comments.Text = ""
                End If
                ' MAIN_SIZE and MAIN_TYPE end the first layout. GIS_ID, OperatingArea,
                ' LOC_Description and ContentType are read only by the second layout.
                If (ds.Tables(0).Rows(0)("MAIN_SIZE").ToString() <> "") Then
                    ddl_MAIN_SIZE.Text = ds.Tables(0).Rows(0)("MAIN_SIZE").ToString().Trim()
                Else
                    ddl_MAIN_SIZE.SelectedIndex = -1
                    ddl_MAIN_SIZE.SelectedIndex = -1
                End If
                If (ds.Tables(0).Rows(0)("MAIN_TYPE").ToString() <> "") Then
                    ddl_MAIN_TYPE.Text = ds.Tables(0).Rows(0)("MAIN_TYPE").ToString().Trim()
                Else
                    ddl_MAIN_TYPE.SelectedIndex = -1
                    ddl_MAIN_TYPE.SelectedIndex = -1
                End If
                '-----------------End-------------
            ElseIf (file_type = "Service Record-2") Then
                ' Only this panel is made visible. This branch does not hide Panel_ServiceRecord.
                Panel_ServiceRecord2.Visible = True
                ' Same colour rule as the first layout: an untrimmed status equal to C greys the
                ' submit text.
                If (ds.Tables(0).Rows(0)("status").ToString() = "C") Then
                    btn_submit.ForeColor = SystemColors.GrayText
                Else
                    btn_submit.ForeColor = SystemColors.ControlText
                End If
                If (ds.Tables(0).Rows(0)("file_type").ToString() <> "") Then
                    cmb_formtype.Text = ds.Tables(0).Rows(0)("file_type").ToString().Trim()
                Else
                    cmb_formtype.Text = ""
                End If


                If (ds.Tables(0).Rows(0)("add_streetno").ToString() <> "") Then
                    txt_StreetNo2.Text = ds.Tables(0).Rows(0)("add_streetno").ToString().Trim()
                Else
                    txt_StreetNo2.Text = ""
                End If

                If (ds.Tables(0).Rows(0)("add_prefix").ToString() <> "") Then
                    ddl_Sub1_2.Text = ds.Tables(0).Rows(0)("add_prefix").ToString().Trim()
                Else
                    ddl_Sub1_2.Text = ""
                End If

                If (ds.Tables(0).Rows(0)("add_prefix_2").ToString() <> "") Then
                    ddl_Prefix2.Text = ds.Tables(0).Rows(0)("add_prefix_2").ToString().Trim()
                Else
                    ddl_Prefix2.Text = ""
                End If

                If (ds.Tables(0).Rows(0)("add_streetname").ToString() <> "") Then
                    ddl_StreetName2.Text = ds.Tables(0).Rows(0)("add_streetname").ToString().Trim()
                Else
                    ddl_StreetName2.Text = ""
                End If

                If (ds.Tables(0).Rows(0)("add_suffix").ToString() <> "") Then
                    ddl_suffix2.Text = ds.Tables(0).Rows(0)("add_suffix").ToString().Trim()
                Else
                    ddl_suffix2.Text = ""
                End If

                If (ds.Tables(0).Rows(0)("street_suffix_cd").ToString() <> "") Then
                    ddl_Type2.Text = ds.Tables(0).Rows(0)("street_suffix_cd").ToString().Trim()
                Else
                    ddl_Type2.Text = ""
                End If


                If (ds.Tables(0).Rows(0)("city").ToString() <> "") Then
                    ddl_CityName2.Text = ds.Tables(0).Rows(0)("city").ToString().Trim()
                Else
                    ddl_CityName2.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("County_Name").ToString() <> "") Then
                    ddl_CountyName2.Text = ds.Tables(0).Rows(0)("County_Name").ToString().Trim()
                Else
                    ddl_CountyName2.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("Township_Name").ToString() <> "") Then
                    ddl_TownshipName2.Text = ds.Tables(0).Rows(0)("Township_Name").ToString().Trim()
                Else
                    ddl_TownshipName2.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("subdivision").ToString() <> "") Then
                    ddl_SubDiv2.Text = ds.Tables(0).Rows(0)("subdivision").ToString().Trim()
                Else
                    ddl_SubDiv2.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("PREMISE_NO").ToString() <> "") Then
                    txt_PremiseNo2.Text = ds.Tables(0).Rows(0)("PREMISE_NO").ToString().Trim()
                Else
                    txt_PremiseNo2.Text = ""
                End If

                If (ds.Tables(0).Rows(0)("Site_ID").ToString() <> "") Then
                    txt_SiteID2.Text = ds.Tables(0).Rows(0)("Site_ID").ToString().Trim()
                Else
                    txt_SiteID2.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("LOA").ToString() <> "") Then
                    ddl_LOA2.Text = ds.Tables(0).Rows(0)("LOA").ToString().Trim()
                Else
                    ddl_LOA2.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("Linen_Number").ToString() <> "") Then
                    txt_LinenNo2.Text = ds.Tables(0).Rows(0)("Linen_Number").ToString().Trim()
                Else
                    txt_LinenNo2.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("Material_Type").ToString() <> "") Then
                    ddl_MaterialType2.Text = ds.Tables(0).Rows(0)("Material_Type").ToString().Trim()
                Else
                    ddl_MaterialType2.SelectedIndex = -1
                    ddl_MaterialType2.SelectedIndex = -1
                End If
                '-------------------------------------------------------------------------
                If (ds.Tables(0).Rows(0)("Riser_Type").ToString() <> "") Then
                    ddl_RiserType2.Text = ds.Tables(0).Rows(0)("Riser_Type").ToString().Trim()
                Else
                    ddl_RiserType2.SelectedIndex = -1
                    ddl_RiserType2.SelectedIndex = -1
                End If
                If (ds.Tables(0).Rows(0)("Grid_Code").ToString() <> "") Then
                    txt_GridCode2.Text = ds.Tables(0).Rows(0)("Grid_Code").ToString().Trim()
                Else
                    txt_GridCode2.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("TypeOfService").ToString() <> "") Then
                    ddl_TypeService2.Text = ds.Tables(0).Rows(0)("TypeOfService").ToString().Trim()
                Else
                    ddl_TypeService2.SelectedIndex = -1
                    ddl_TypeService2.SelectedIndex = -1
                End If

                ' Both operands of Or are the same test, so the result matches the single test in
                ' the first layout. Or does not short-circuit, so CDate runs twice, and a null
                ' date throws on the first call.
                If (CDate(ds.Tables(0).Rows(0)("date_installed").ToString()) = #1/1/1900# Or CDate(ds.Tables(0).Rows(0)("date_installed").ToString()) = #1/1/1900#) Then
                    txt_SercviceDt2.Text = ""
                Else
                    ' Uses the same pattern as the first layout, with culture-dependent
                    ' separators, so the time part is dropped here too.
                    txt_SercviceDt2.Text = Format(ds.Tables(0).Rows(0)("date_installed"), "MM/dd/yyyy").ToString()
                End If

                If (ds.Tables(0).Rows(0)("Status").ToString() <> "") Then
                    ddl_Status2.Text = ds.Tables(0).Rows(0)("Status").ToString().Trim()
                Else
                    ddl_Status2.Text = ""
                End If

                ' The regulator and abandon dates repeat the install-date handling. 1/1/1900
                ' blanks the box, and any other valid date is formatted as month, day, year.
                If (CDate(ds.Tables(0).Rows(0)("Regulator_install_Dt").ToString()) = #1/1/1900# Or CDate(ds.Tables(0).Rows(0)("Regulator_install_Dt").ToString()) = #1/1/1900#) Then
                    txt_RegulatorDt2.Text = ""
                Else
                    txt_RegulatorDt2.Text = Format(ds.Tables(0).Rows(0)("Regulator_install_Dt"), "MM/dd/yyyy").ToString()
                End If
                If (CDate(ds.Tables(0).Rows(0)("DATE_ABANDON").ToString()) = #1/1/1900# Or CDate(ds.Tables(0).Rows(0)("DATE_ABANDON").ToString()) = #1/1/1900#) Then
                    txt_RetireDt2.Text = ""
                Else
                    txt_RetireDt2.Text = Format(ds.Tables(0).Rows(0)("DATE_ABANDON"), "MM/dd/yyyy").ToString()
                End If


                If (ds.Tables(0).Rows(0)("remark").ToString() <> "") Then
                    txt_Remarks2.Text = ds.Tables(0).Rows(0)("remark").ToString().Trim()
                Else
                    txt_Remarks2.Text = ""
                End If

                If (ds.Tables(0).Rows(0)("RuralRoute").ToString() <> "") Then
                    txt_RuralRoute2.Text = ds.Tables(0).Rows(0)("RuralRoute").ToString().Trim()
                Else
                    txt_RuralRoute2.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("ZipCode").ToString() <> "") Then
                    txt_zipcode2.Text = ds.Tables(0).Rows(0)("ZipCode").ToString().Trim()
                Else
                    txt_zipcode2.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("TaxDistrict").ToString() <> "") Then
                    txt_TaxDistrict2.Text = ds.Tables(0).Rows(0)("TaxDistrict").ToString().Trim()
                Else
                    txt_TaxDistrict2.Text = ""
                End If
                ' GIS_ID, OperatingArea and LOC_Description are read only in this layout. If the
                ' procedure's result lacks one of these columns, the DataRow indexer throws
                ' ArgumentException.
                If (ds.Tables(0).Rows(0)("GIS_ID").ToString() <> "") Then
                    txt_GISID2.Text = ds.Tables(0).Rows(0)("GIS_ID").ToString().Trim()
                Else
                    txt_GISID2.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("OperatingArea").ToString() <> "") Then
                    txt_OperatingArea2.Text = ds.Tables(0).Rows(0)("OperatingArea").ToString().Trim()
                Else
                    txt_OperatingArea2.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("LOC_Description").ToString() <> "") Then
                    txt_LOCdescription2.Text = ds.Tables(0).Rows(0)("LOC_Description").ToString().Trim()
                Else
                    txt_LOCdescription2.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("Comments").ToString() <> "") Then
                    txt_Comments2.Text = ds.Tables(0).Rows(0)("Comments").ToString().Trim()
                Else
                    txt_Comments2.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("Development").ToString() <> "") Then
                    txt_Development2.Text = ds.Tables(0).Rows(0)("Development").ToString().Trim()
                Else
                    txt_Development2.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("ServiceSketch").ToString() <> "") Then
                    ddl_ServiceSketch2.Text = ds.Tables(0).Rows(0)("ServiceSketch").ToString().Trim()
                Else
                    ddl_ServiceSketch2.SelectedIndex = -1
                    ddl_ServiceSketch2.SelectedIndex = -1
                End If
                ' ContentType is shown as free text in a text box rather than chosen from a list,
                ' so an empty value blanks it instead of clearing a selection.
                If (ds.Tables(0).Rows(0)("ContentType").ToString() <> "") Then
                    txt_ContentType2.Text = ds.Tables(0).Rows(0)("ContentType").ToString().Trim()
                Else
                    txt_ContentType2.Text = ""
                End If
                ' Writes the same txt_passcomment control as the first layout.
                If (ds.Tables(0).Rows(0)("last_remark").ToString() <> "") Then
                    txt_passcomment.Text = ds.Tables(0).Rows(0)("last_remark").ToString().Trim()
                Else
                    txt_passcomment.Text = ""
                End If

                If (ds.Tables(0).Rows(0)("EFV").ToString() <> "") Then
                    ddl_EFV2.Text = ds.Tables(0).Rows(0)("EFV").ToString().Trim()
                Else
                    ddl_EFV2.SelectedIndex = -1
                    ddl_EFV2.SelectedIndex = -1
                End If
                If (ds.Tables(0).Rows(0)("STUB").ToString() <> "") Then
                    ddl_STUB2.Text = ds.Tables(0).Rows(0)("STUB").ToString().Trim()
                Else
                    ddl_STUB2.SelectedIndex = -1
                    ddl_STUB2.SelectedIndex = -1
                End If
                If (ds.Tables(0).Rows(0)("PIPE_SIZE").ToString() <> "") Then
                    ddl_MaterialSize2.Text = ds.Tables(0).Rows(0)("PIPE_SIZE").ToString().Trim()
                Else
                    ddl_MaterialSize2.SelectedIndex = -1
                    ddl_MaterialSize2.SelectedIndex = -1
                End If
                If (ds.Tables(0).Rows(0)("PIPE_LENGTH").ToString() <> "") Then
                    txt_MaterialLength2.Text = ds.Tables(0).Rows(0)("PIPE_LENGTH").ToString().Trim()
                Else
                    txt_MaterialLength2.Text = ""
                End If
                ' APARTMENT_NUMBER, BUILDING_NUMBER, SUITE and LOT_NUMBER map to txt_APT2,
                ' txt_BLVD2, txt_SUITE2 and txt_LOT2, mirroring the first layout's columns.
                If (ds.Tables(0).Rows(0)("APARTMENT_NUMBER").ToString() <> "") Then
                    txt_APT2.Text = ds.Tables(0).Rows(0)("APARTMENT_NUMBER").ToString().Trim()
                Else
                    txt_APT2.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("BUILDING_NUMBER").ToString() <> "") Then
                    txt_BLVD2.Text = ds.Tables(0).Rows(0)("BUILDING_NUMBER").ToString().Trim()
                Else
                    txt_BLVD2.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("SUITE").ToString() <> "") Then
                    txt_SUITE2.Text = ds.Tables(0).Rows(0)("SUITE").ToString().Trim()
                Else
                    txt_SUITE2.Text = ""
                End If
                If (ds.Tables(0).Rows(0)("LOT_NUMBER").ToString() <> "") Then
                    txt_LOT2.Text = ds.Tables(0).Rows(0)("LOT_NUMBER").ToString().Trim()
                Else
                    txt_LOT2.Text = ""
                End If

                ' As in the first layout, the two main columns close the mapping. Their lists are
                ' cleared by index when the value is empty.
                If (ds.Tables(0).Rows(0)("MAIN_SIZE").ToString() <> "") Then
                    ddl_MAIN_SIZE2.Text = ds.Tables(0).Rows(0)("MAIN_SIZE").ToString().Trim()
                Else
                    ddl_MAIN_SIZE2.SelectedIndex = -1
                    ddl_MAIN_SIZE2.SelectedIndex = -1
                End If

                If (ds.Tables(0).Rows(0)("MAIN_TYPE").ToString() <> "") Then
                    ddl_MAIN_TYPE2.Text = ds.Tables(0).Rows(0)("MAIN_TYPE").ToString().Trim()
                Else
                    ddl_MAIN_TYPE2.SelectedIndex = -1
                    ddl_MAIN_TYPE2.SelectedIndex = -1
                End If

                'Service record -2
            End If
        Else
            ' No row was found. resetfiledata clears the data-entry fields, then the status,
            ' description and entry-by boxes are blanked, and both buttons are disabled so nothing
            ' can be submitted for a missing record.
            resetfiledata()
            txt_FileStatus.Text = ""
            txt_filedesc.Text = ""
            txt_EntryBy.Text = ""
            btn_reset.Enabled = False
            btn_submit.Enabled = False
        End If
        ' Dispose runs only when the Try body completes. On an exception ds is left for garbage
        ' collection.
        ds.Dispose()
        Finally
        ' Closes conn on every exit from the Try, including an exception from Fill, a missing
        ' column or CDate, so the next call reopens it. With no Catch block, any such exception
        ' still reaches the caller.
        If (conn.State = ConnectionState.Open) Then
            conn.Close()
        End If
        End Try
    End Sub


End Class
End Namespace
