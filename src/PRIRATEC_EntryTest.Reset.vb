' Clears the data-entry controls of one of two record layouts and asks the database whether a set
' of address and material values is a critical mismatch. resetfiledata picks the layout from the
' text of cmb_formtype. It clears each layout's controls in three passes: text first, then each
' combo's selection, then the combo text again. get_critical_mismatch uses the form's conn field.
' It opens conn only when it is closed and closes it again in Finally, so every call leaves the
' connection closed whether it succeeds or fails.
Imports System
Imports System.Drawing
Imports System.Data
Imports System.Data.OleDb

Imports System.Data.SqlClient

Namespace Service_Order_DRATAVIO
Partial Public Class PRIRATEC_EntryTest
    Inherits System.Windows.Forms.Form

#Region "RESET FIELD DATA"

    ''' <summary>
    ''' The trimmed cmb_formtype text must be exactly "Service Record" or "Service Record-2" for
    ''' anything to be cleared. " Service Record " still matches after Trim, but an empty or other
    ''' value leaves every control untouched.
    ''' </summary>
    Private Sub resetfiledata()
        If cmb_formtype.Text.Trim = "Service Record" Then
            ' This is the first pass over the first layout. Text boxes are cleared here, and
            ' combos get their edit text blanked before their selection is dropped further down.
            txt_LOT.Text = ""
            txt_GridCode.Text = ""
            txt_LinenNo.Text = ""
            txt_RegulatorDt.Text = ""
            txt_RetireDt.Text = ""
            txt_SercviceDt.Text = ""
            txt_SiteID.Text = ""
            txt_StreetNo.Text = ""
            txt_PremiseNo.Text = ""
            ddl_StreetName.Text = ""
            ddl_LOA.Text = ""
            txt_APT.Text = ""
            ddl_CityName.Text = ""
            ddl_CountyName.Text = ""
            ddl_MaterialType.Text = ""
            ddl_Prefix.Text = ""
            ddl_RiserType.Text = ""
            ddl_Status.Text = ""
            ddl_Sub1.Text = ""
            ddl_SubDiv.Text = ""
            ddl_suffix.Text = ""
            ddl_TownshipName.Text = ""
            ddl_Type.Text = ""
            ' This "Gas" does not last, because ddl_TypeService.SelectedIndex = -1 runs
            ' afterwards. The value the user sees comes from the later assignment.
            ddl_TypeService.Text = "Gas"
            ' Setting SelectedIndex to -1 drops the list selection and raises
            ' SelectedIndexChanged, so any handlers on these combos run while the form is being
            ' cleared. It is set twice: on a list bound to a table the first -1 is undone by the
            ' binding, which selects the first item again.
            ddl_StreetName.SelectedIndex = -1
            ddl_StreetName.SelectedIndex = -1
            ddl_LOA.SelectedIndex = -1
            ddl_LOA.SelectedIndex = -1
            txt_APT.Text = ""
            ddl_CityName.SelectedIndex = -1
            ddl_CityName.SelectedIndex = -1
            ddl_CountyName.SelectedIndex = -1
            ddl_CountyName.SelectedIndex = -1
            ddl_MaterialType.SelectedIndex = -1
            ddl_MaterialType.SelectedIndex = -1
            ddl_Prefix.SelectedIndex = -1
            ddl_Prefix.SelectedIndex = -1
            ddl_RiserType.SelectedIndex = -1
            ddl_RiserType.SelectedIndex = -1
            ddl_Status.SelectedIndex = -1
            ddl_Status.SelectedIndex = -1
            ddl_Sub1.SelectedIndex = -1
            ddl_Sub1.SelectedIndex = -1
            ddl_SubDiv.SelectedIndex = -1
            ddl_SubDiv.SelectedIndex = -1
            ddl_suffix.SelectedIndex = -1
            ddl_suffix.SelectedIndex = -1
            ddl_TownshipName.SelectedIndex = -1
            ddl_TownshipName.SelectedIndex = -1
            ddl_Type.SelectedIndex = -1
            ddl_Type.SelectedIndex = -1
            ddl_TypeService.SelectedIndex = -1
            ddl_TypeService.SelectedIndex = -1
            ' These text boxes are cleared only once. They sit between the combo resets because
            ' they have no selection to drop.
            txt_Remarks11.Text = ""
            txt_Development.Text = ""
            txt_RuralRoute.Text = ""
            ' The service-sketch, EFV, stub and material-size combos are skipped in the first text
            ' pass. They get their selection dropped here and their text blanked only in the last
            ' pass.
            ddl_ServiceSketch.SelectedIndex = -1
            ddl_ServiceSketch.SelectedIndex = -1
            txt_TaxDistrict.Text = ""
            txt_zipcode.Text = ""
            ddl_EFV.SelectedIndex = -1
            ddl_EFV.SelectedIndex = -1
            ddl_STUB.SelectedIndex = -1
            ddl_STUB.SelectedIndex = -1
            ddl_MaterialSize.SelectedIndex = -1
            ddl_MaterialSize.SelectedIndex = -1
            txt_MaterialLength.Text = ""

            ' In the third pass, each combo's edit text is blanked after its selection changes and
            ' their SelectedIndexChanged handlers have run. This way the form ends blank whatever
            ' text those steps left behind.
            ddl_StreetName.Text = ""
            ddl_LOA.Text = ""
            txt_APT.Text = ""
            ddl_CityName.Text = ""
            ddl_CountyName.Text = ""
            ddl_MaterialType.Text = ""
            ddl_Prefix.Text = ""
            ddl_RiserType.Text = ""
            ddl_Status.Text = ""
            ddl_Sub1.Text = ""
            ddl_SubDiv.Text = ""
            ddl_suffix.Text = ""
            ddl_TownshipName.Text = ""
            ddl_Type.Text = ""
            ' This must come after ddl_TypeService.SelectedIndex = -1, which would clear it. The
            ' combo is a drop-down list, so "Gas" shows only where its list holds that item; else
            ' it stays blank.
            ddl_TypeService.Text = "Gas"

            ddl_ServiceSketch.Text = ""
            ddl_EFV.Text = ""
            ddl_STUB.Text = ""
            ddl_MaterialSize.Text = ""

            ' txt_BLVD and txt_SUITE are cleared only here. The other boxes in this group were
            ' already cleared above.
            txt_APT.Text = ""
            txt_BLVD.Text = ""
            txt_SUITE.Text = ""
            txt_LOT.Text = ""

            ' The main-pipe combos are reset in one place, with the selection dropped twice and
            ' then the text blanked. This completes the same three steps the other combos get
            ' spread over the method.
            txt_Comments.Text = ""
            ddl_MAIN_SIZE.SelectedIndex = -1
            ddl_MAIN_SIZE.SelectedIndex = -1
            ddl_MAIN_SIZE.Text = ""
            ddl_MAIN_TYPE.SelectedIndex = -1
            ddl_MAIN_TYPE.SelectedIndex = -1
            ddl_MAIN_TYPE.Text = ""
        ElseIf cmb_formtype.Text.Trim = "Service Record-2" Then
            txt_APT2.Text = ""
            txt_GridCode2.Text = ""
            txt_LinenNo2.Text = ""
            txt_RegulatorDt2.Text = ""
            txt_RetireDt2.Text = ""
            txt_SercviceDt2.Text = ""
            txt_SiteID2.Text = ""
            txt_StreetNo2.Text = ""
            txt_PremiseNo2.Text = ""
            ddl_StreetName2.Text = ""
            ddl_LOA2.Text = ""
            txt_APT2.Text = ""
            ddl_CityName2.Text = ""
            ddl_CountyName2.Text = ""
            ddl_MaterialType2.Text = ""
            ddl_Prefix2.Text = ""
            ddl_RiserType2.Text = ""
            ddl_Status2.Text = ""
            ddl_Sub1_2.Text = ""
            ddl_SubDiv2.Text = ""
            ddl_suffix2.Text = ""
            ddl_TownshipName2.Text = ""
            ddl_Type2.Text = ""
            ddl_TypeService2.Text = "Gas"
            ddl_StreetName2.SelectedIndex = -1
            ddl_StreetName2.SelectedIndex = -1
            ddl_LOA2.SelectedIndex = -1
            ddl_LOA2.SelectedIndex = -1
            txt_APT2.Text = ""
            ddl_CityName2.SelectedIndex = -1
            ddl_CityName2.SelectedIndex = -1
            ddl_CountyName2.SelectedIndex = -1
            ddl_CountyName2.SelectedIndex = -1
            ddl_MaterialType2.SelectedIndex = -1
            ddl_MaterialType2.SelectedIndex = -1
            ddl_Prefix2.SelectedIndex = -1
            ddl_Prefix2.SelectedIndex = -1
            ddl_RiserType2.SelectedIndex = -1
            ddl_RiserType2.SelectedIndex = -1
            ddl_Status2.SelectedIndex = -1
            ddl_Status2.SelectedIndex = -1
            ddl_Sub1_2.SelectedIndex = -1
            ddl_Sub1_2.SelectedIndex = -1
            ddl_SubDiv2.SelectedIndex = -1
            ddl_SubDiv2.SelectedIndex = -1
            ddl_suffix2.SelectedIndex = -1
            ddl_suffix2.SelectedIndex = -1
            ddl_TownshipName2.SelectedIndex = -1
            ddl_TownshipName2.SelectedIndex = -1
            ddl_Type2.SelectedIndex = -1
            ddl_Type2.SelectedIndex = -1
            ddl_TypeService2.SelectedIndex = -1
            ddl_TypeService2.SelectedIndex = -1
            txt_Remarks2.Text = ""
            txt_RuralRoute2.Text = ""
            txt_zipcode2.Text = ""
            txt_TaxDistrict2.Text = ""
            ' GIS id, operating area, location description and content type exist only in the
            ' second layout, so the first branch has no counterpart for them.
            txt_GISID2.Text = ""
            txt_OperatingArea2.Text = ""
            txt_LOCdescription2.Text = ""
            txt_Comments2.Text = ""
            txt_Development2.Text = ""
            ddl_ServiceSketch2.SelectedIndex = -1
            ddl_ServiceSketch2.SelectedIndex = -1
            txt_ContentType2.Text = ""
            ddl_EFV2.SelectedIndex = -1
            ddl_EFV2.SelectedIndex = -1
            ddl_STUB2.SelectedIndex = -1
            ddl_STUB2.SelectedIndex = -1
            ddl_MaterialSize2.SelectedIndex = -1
            ddl_MaterialSize2.SelectedIndex = -1
            txt_MaterialLength2.Text = ""

            ddl_StreetName2.Text = ""
            ddl_LOA2.Text = ""
            txt_APT2.Text = ""
            ddl_CityName2.Text = ""
            ddl_CountyName2.Text = ""
            ddl_MaterialType2.Text = ""
            ddl_Prefix2.Text = ""
            ddl_RiserType2.Text = ""
            ddl_Status2.Text = ""
            ddl_Sub1_2.Text = ""
            ddl_SubDiv2.Text = ""
            ddl_suffix2.Text = ""
            ddl_TownshipName2.Text = ""
            ddl_Type2.Text = ""
            ' Set after ddl_TypeService2.SelectedIndex = -1 for the same reason as in the first
            ' layout, so the combo keeps "Gas" where its list holds it.
            ddl_TypeService2.Text = "Gas"
            ddl_EFV2.Text = ""
            ddl_STUB2.Text = ""
            ddl_MaterialSize2.Text = ""

            ' txt_BLVD2, txt_SUITE2 and txt_LOT2 are cleared only here, near the end of the second
            ' branch.
            txt_APT2.Text = ""
            txt_BLVD2.Text = ""
            txt_SUITE2.Text = ""
            txt_LOT2.Text = ""

            ' The second layout's main-pipe combos are reset last, the same way as in the first
            ' layout.
            ddl_MAIN_SIZE2.SelectedIndex = -1
            ddl_MAIN_SIZE2.SelectedIndex = -1
            ddl_MAIN_SIZE2.Text = ""
            ddl_MAIN_TYPE2.SelectedIndex = -1
            ddl_MAIN_TYPE2.SelectedIndex = -1
            ddl_MAIN_TYPE2.Text = ""
        End If
    End Sub
#End Region

#Region "Get Critical Mismatch"

    ''' <summary>
    ''' The function runs the Check_Mismatch_Data stored procedure with the record's identity and
    ''' its address, location and pipe values. It returns the trimmed second column of the first row
    ''' as a String typed as Object. If there is no row, or if anything throws, it returns the empty
    ''' string.
    ''' </summary>
    Private Function get_critical_mismatch(ByVal file_Id As Integer, ByVal file_type As String, ByVal add_streetno As String, ByVal add_prefix As String, ByVal add_prefix_2 As String, ByVal add_streetname As String, ByVal add_suffix As String,
                                           ByVal street_suffix_cd As String, ByVal APT As String, ByVal BLVD As String, ByVal SUITE As String, ByVal LOT As String, ByVal city As String, ByVal County_Name As String,
                                           ByVal Township_Name As String, ByVal Material_Type As String, ByVal TypeOfService As String, ByVal PREMISE_NO As String,
                                           ByVal ZipCode As String, ByVal OperatingArea As String, ByVal RuralRoute As String, ByVal ServiceSketch As String, ByVal TaxDistrict As String,
                                           ByVal MAIN_TYPE As String, ByVal PIPE_SIZE As String, ByVal MAIN_SIZE As String) As Object
        ' id stays "" unless a row is read and its value converts without error. That makes "" the
        ' result for both "no row" and "failure".
        Dim id As String = ""
        Dim reader As SqlDataReader = Nothing
        Try
            ' Only a closed connection is opened here; a connection in any other state is used as
            ' it is.
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If
            ' The command is built fresh on each call and is never reused across calls.
            Dim cmd As SqlCommand = New SqlCommand
            cmd.CommandText = "Check_Mismatch_Data"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = conn
            ' AddWithValue infers each SQL type from the .NET value, so file_Id goes as an int and
            ' the strings as nvarchar. A Nothing string leaves the parameter value null, which
            ' SqlClient treats as not supplied rather than as SQL NULL.
            cmd.Parameters.AddWithValue("file_id", file_Id)
            cmd.Parameters.AddWithValue("file_type", file_type)
            cmd.Parameters.AddWithValue("add_streetno", add_streetno)
            cmd.Parameters.AddWithValue("add_prefix", add_prefix)
            cmd.Parameters.AddWithValue("add_prefix_2", add_prefix_2)
            cmd.Parameters.AddWithValue("add_streetname", add_streetname)
            cmd.Parameters.AddWithValue("add_suffix", add_suffix)
            cmd.Parameters.AddWithValue("street_suffix_cd", street_suffix_cd)

            cmd.Parameters.AddWithValue("APT", APT)
            cmd.Parameters.AddWithValue("BLVD", BLVD)
            cmd.Parameters.AddWithValue("SUITE", SUITE)
            cmd.Parameters.AddWithValue("LOT", LOT)
            cmd.Parameters.AddWithValue("city", city)
            cmd.Parameters.AddWithValue("County_Name", County_Name)
            cmd.Parameters.AddWithValue("Township_Name", Township_Name)
            cmd.Parameters.AddWithValue("Material_Type", Material_Type)
            cmd.Parameters.AddWithValue("TypeOfService", TypeOfService)
            cmd.Parameters.AddWithValue("PREMISE_NO", PREMISE_NO)
            cmd.Parameters.AddWithValue("ZipCode", ZipCode)
            cmd.Parameters.AddWithValue("OperatingArea", OperatingArea)
            cmd.Parameters.AddWithValue("RuralRoute", RuralRoute)
            cmd.Parameters.AddWithValue("ServiceSketch", ServiceSketch)
            cmd.Parameters.AddWithValue("TaxDistrict", TaxDistrict)
            cmd.Parameters.AddWithValue("MAIN_TYPE", MAIN_TYPE)
            cmd.Parameters.AddWithValue("PIPE_SIZE", PIPE_SIZE)
            cmd.Parameters.AddWithValue("MAIN_SIZE", MAIN_SIZE)
            ' With CloseConnection, the connection's lifetime is tied to the reader, so closing
            ' the reader in Finally also releases conn.
            reader = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            ' Only the first row is looked at, and any further rows are ignored.
            If reader.Read = True Then
                ' Ordinal 1 is the second column, and column 0 is never read. A DBNull value
                ' becomes "" through ToString. If the row has only one column, the lookup throws,
                ' the Catch absorbs it, and id keeps "".
                id = reader(1).ToString.Trim
            Else
                id = ""
            End If
        Catch ex As Exception

        Finally
            ' Runs on success and on failure. Because of CloseConnection, closing the reader also
            ' closes conn; the state check covers a failure before the reader was opened.
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then
                reader.Close()
            End If
            ' This check is what closes conn when the command failed before a reader existed, for
            ' example on Open or ExecuteReader.
            If conn.State <> ConnectionState.Closed Then
                conn.Close()
            End If
        End Try
        ' id is returned boxed as Object, so callers must convert it back to String before
        ' comparing or displaying it.
        Return id
    End Function

#End Region

End Class
End Namespace
