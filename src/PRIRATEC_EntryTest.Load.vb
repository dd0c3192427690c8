' Drives a service-record data entry form that works in two layouts, "Service Record" and "Service
' Record-2", with the trimmed text of cmb_formtype choosing which panel's controls are read and
' which parameter set is sent. On load it sets the default layout, loads a file's details, and
' shows the pass controls only in one environment. Saving goes through add_data, which copies the
' active panel into a stored procedure call that either adds or updates, depending on btn_submit's
' caption. update_fileid_status and get_submitted_flag record and query a file's status through
' other procedures. All database work shares the conn connection, and each method opens it if it
' is closed.
Imports System.Security.Cryptography
Imports Amazon
Imports Amazon.S3
Imports System.Data.OleDb
Imports System.Data
Imports System.Data.SqlClient
Imports Amazon.S3.Transfer
Imports Service_Order_DRATAVIO.commonUser

Namespace Service_Order_DRATAVIO
Partial Public Class PRIRATEC_EntryTest
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every S3 client built by this form uses this region, so signed links are produced for this
    ''' region only.
    ''' </summary>
    Private Shared ReadOnly bucketRegion As RegionEndpoint = RegionEndpoint.USWest2

    ''' <summary>
    ''' The default form type is set before the file details are loaded, so a saved card's own
    ''' form type (set by getfiledata) stays.
    ''' </summary>
    Private Sub PRIRATEC_EntryTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmb_formtype.Text = "Service Record"
        ' The result of getminfile_notprocessed is passed straight to getfiledetail, so the form
        ' opens on the file that function picks.
        getfiledetail(getminfile_notprocessed())
        ' This is an exact, case-sensitive match. Any other env value, including an empty one,
        ' hides the pass group, comment box and pass button.
        If commonUser.env = "Prod - I" Then
            GroupBox3.Visible = True
            txt_passcomment.Visible = True
            btn_pass.Visible = True
        Else
            GroupBox3.Visible = False
            txt_passcomment.Visible = False
            btn_pass.Visible = False
        End If

    End Sub


    ''' <summary>
    ''' Returns a time-limited GET link for objectkey in bucketName. If building the client or
    ''' signing throws, the error is shown and the result is an empty string, so callers must
    ''' treat an empty result as "no link".
    ''' </summary>
    Private Function GeneratePreSignedURL(ByVal objectkey As String) As String
        'http://docs.aws.amazon.com/AmazonS3/latest/dev/ShareObjectPreSignedURLDotNetSDK.html
        'http://dotnet.awsblog.com/post/Tx3U92N7WYLUNDF/Generate-Pre-signed-URL-for-Amazon-S3-Upload

        Dim urlString As String = ""
        ' s3Client is declared as Object, so GetPreSignedURL below is late-bound. It stays Nothing
        ' if the constructor throws, which the Finally block relies on.
        Dim s3Client As Object = Nothing

        Try
            s3Client = New AmazonS3Client(awsKeyId, awsSecretKey, bucketRegion)

            ' The link expires 15 minutes after the current UTC time. A caller that stores the URL
            ' must use it before then.
            Dim objrequest = New Amazon.S3.Model.GetPreSignedUrlRequest With {.BucketName = bucketName, .Key = objectkey, .Expires = DateTime.UtcNow.AddMinutes(15)}

            Dim response As Object = s3Client.GetPreSignedURL(objrequest)

            ' The late-bound result is converted to String here. On any exception this assignment
            ' is skipped and the initial empty string is returned.
            urlString = response

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' TypeOf Nothing Is IDisposable is False, so the client is disposed only if it was
            ' created. A failed constructor does not cause a second exception here.
            If TypeOf s3Client Is IDisposable Then DirectCast(s3Client, IDisposable).Dispose()
        End Try

        Return urlString

    End Function

    Private Sub btn_premiselookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_premiselookup.Click

        ' These start empty. If the form type matches neither layout, the lookup dialog still
        ' opens, with all seven criteria blank.
        Dim streetNo As String = ""
        Dim SubDir As String = ""
        Dim Dir As String = ""
        Dim streetName As String = ""
        Dim streetDesig As String = ""
        Dim APTType As String = ""
        Dim LOCNum As String = ""

        ' The same trimmed, case-sensitive test is used throughout the form. A form type that
        ' differs only in letter case matches neither branch.
        If cmb_formtype.Text.Trim = "Service Record" Then

            streetNo = txt_StreetNo.Text
            ' The address values must stay in the order of the Get_premisePRIRATEC constructor's
            ' parameters, which are positional: street number, sub, prefix, street name, suffix,
            ' type, city.
            SubDir = ddl_Sub1.Text
            Dir = ddl_Prefix.Text
            streetName = ddl_StreetName.Text
            streetDesig = ddl_suffix.Text
            APTType = ddl_Type.Text
            LOCNum = ddl_CityName.Text

        ElseIf cmb_formtype.Text.Trim = "Service Record-2" Then

            streetNo = txt_StreetNo2.Text
            SubDir = ddl_Sub1_2.Text
            Dir = ddl_Prefix2.Text
            streetName = ddl_StreetName2.Text
            streetDesig = ddl_suffix2.Text
            APTType = ddl_Type2.Text
            LOCNum = ddl_CityName2.Text

        End If

        Dim getstreetdetail As New Get_premisePRIRATEC(streetNo, SubDir, Dir, streetName, streetDesig, APTType, LOCNum)
        ' ShowDialog is modal, so the lines after it run only once the lookup dialog has been
        ' closed.
        getstreetdetail.ShowDialog()
        getstreetdetail.BringToFront()
        getstreetdetail.Focus()

        ' After the lookup, focus goes to the county field of whichever panel is active.
        If cmb_formtype.Text.Trim = "Service Record" Then
            ddl_CountyName.Focus()
        ElseIf cmb_formtype.Text.Trim = "Service Record-2" Then
            ddl_CountyName2.Focus()
        End If

    End Sub
    Private Sub cmb_formtype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_formtype.SelectedIndexChanged

        ' Exactly one panel is left visible, and the combo boxes are refilled for either layout.
        ' Any other text changes neither the panels nor the combos.
        If (cmb_formtype.Text.Trim = "Service Record") Then
            Panel_ServiceRecord.Visible = True
            Panel_ServiceRecord2.Visible = False
            Fill_All_ComboBoxes()
        ElseIf (cmb_formtype.Text.Trim = "Service Record-2") Then
            Panel_ServiceRecord2.Visible = True
            Panel_ServiceRecord.Visible = False
            Fill_All_ComboBoxes()
        End If


    End Sub

    ''' <summary>
    ''' The method has no As clause, so it returns an Object holding a Boolean. That value is True
    ''' only when the procedure call and the form reset both finish without an exception.
    ''' </summary>
    Public Function add_data()

        Dim added As Boolean = False

        Try


            ' The shared connection is opened only if it is closed. It is closed again at the end
            ' of the successful path.
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If
            Dim varaction As String = ""

            Dim highlight As String = ""


            ' Integer, so the text assigned from txt_fileid is converted implicitly. For example,
            ' "42" becomes 42, while non-numeric text throws and lands in the Catch, which returns
            ' False.
            Dim file_id As Integer
            Dim file_name As String
            Dim file_type As String
            Dim add_streetno As String
            Dim add_prefix As String
            Dim add_prefix_2 As String
            Dim add_streetname As String
            Dim add_suffix As String
            Dim street_suffix_cd As String
            Dim STREET_LOCATION_1_CD As String
            Dim STREET_LOCATION_2_CD As String
            Dim city As String
            Dim County_Name As String
            Dim Township_Name As String
            Dim subdivision As String
            Dim PREMISE_NO As String
            Dim Site_ID As String
            Dim LOA As String
            Dim Linen_Number As String
            Dim Material_Type As String
            Dim Riser_Type As String
            Dim Grid_Code As String
            Dim TypeOfService As String
            Dim date_installed As String
            Dim Status As String
            Dim Regulator_install_Dt As String
            Dim DATE_ABANDON As String
            Dim remark As String
            Dim RuralRoute As String
            Dim Development As String
            Dim ServiceSketch As String
            Dim TaxDistrict As String
            Dim ZipCode As String
            Dim EFV As String
            Dim STUB As String
            Dim PIPE_SIZE As String
            Dim PIPE_LENGTH As String
            Dim APARTMENT_NUMBER As String
            Dim BUILDING_NUMBER As String
            Dim SUITE As String
            Dim LOT_NUMBER As String
            Dim MAIN_TYPE As String
            Dim MAIN_SIZE As String
            Dim Comments As String
            'for service record 2
            Dim GIS_ID As String
            Dim OperatingArea As String
            Dim LOC_Description As String
            Dim ContentType As String

            'for service record 
            file_name = ""
            file_type = ""

            add_streetno = ""
            add_prefix = ""
            add_prefix_2 = ""
            add_streetname = ""
            add_suffix = ""

            street_suffix_cd = ""
            STREET_LOCATION_1_CD = ""
            STREET_LOCATION_2_CD = ""
            city = ""
            County_Name = ""
            Township_Name = ""
            subdivision = ""
            PREMISE_NO = ""
            Site_ID = ""
            LOA = ""
            Linen_Number = ""

            Material_Type = ""
            Riser_Type = ""
            Grid_Code = ""
            TypeOfService = ""
            date_installed = ""

            Status = ""
            Regulator_install_Dt = ""
            DATE_ABANDON = ""
            remark = ""
            RuralRoute = ""
            ZipCode = ""
            TaxDistrict = ""
            'for service record 2
            GIS_ID = ""

            OperatingArea = ""
            LOC_Description = ""
            Comments = ""

            Development = ""
            ServiceSketch = ""

            ContentType = ""
            'end sr 2

            EFV = ""
            STUB = ""
            PIPE_SIZE = ""
            PIPE_LENGTH = ""
            APARTMENT_NUMBER = ""
            BUILDING_NUMBER = ""
            SUITE = ""
            LOT_NUMBER = ""
            MAIN_SIZE = ""
            MAIN_TYPE = ""

            ' If the form type matches neither layout, no command runs, no message appears and the
            ' method returns False.
            If cmb_formtype.Text.Trim = "Service Record" Then

                file_id = Replace(txt_fileid.Text, "'", "''")
                file_name = txt_filedesc.Text
                file_type = "Service Record"

                add_streetno = txt_StreetNo.Text
                add_prefix = ddl_Sub1.Text
                add_prefix_2 = ddl_Prefix.Text
                add_streetname = ddl_StreetName.Text
                add_suffix = ddl_suffix.Text
                street_suffix_cd = ddl_Type.Text
                ' txt_APT feeds both STREET_LOCATION_1_CD and APARTMENT_NUMBER, and txt_LOT feeds
                ' both STREET_LOCATION_2_CD and LOT_NUMBER. The same text therefore reaches the
                ' procedure under two parameter names.
                STREET_LOCATION_1_CD = txt_APT.Text
                STREET_LOCATION_2_CD = txt_LOT.Text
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

                remark = txt_Remarks11.Text
                Development = txt_Development.Text

                RuralRoute = txt_RuralRoute.Text

                ServiceSketch = ddl_ServiceSketch.Text
                TaxDistrict = txt_TaxDistrict.Text
                ZipCode = txt_zipcode.Text

                EFV = ddl_EFV.Text
                STUB = ddl_STUB.Text
                PIPE_SIZE = ddl_MaterialSize.Text
                PIPE_LENGTH = txt_MaterialLength.Text
                APARTMENT_NUMBER = txt_APT.Text
                BUILDING_NUMBER = txt_BLVD.Text
                SUITE = txt_SUITE.Text
                LOT_NUMBER = txt_LOT.Text
                Comments = txt_Comments.Text

                MAIN_SIZE = ddl_MAIN_SIZE.Text
                MAIN_TYPE = ddl_MAIN_TYPE.Text


            ElseIf cmb_formtype.Text.Trim = "Service Record-2" Then

                file_id = Replace(txt_fileid.Text, "'", "''")
                file_name = txt_filedesc.Text
                file_type = "Service Record-2"
                add_streetno = txt_StreetNo2.Text
                add_prefix = ddl_Sub1_2.Text
                add_prefix_2 = ddl_Prefix2.Text
                add_streetname = ddl_StreetName2.Text
                add_suffix = ddl_suffix2.Text
                street_suffix_cd = ddl_Type2.Text

                ' In the second layout, the same double mapping uses txt_APT2 and txt_LOT2.
                STREET_LOCATION_1_CD = txt_APT2.Text
                STREET_LOCATION_2_CD = txt_LOT2.Text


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

                ' GIS_ID, OperatingArea, LOC_Description and ContentType are filled only in this
                ' layout. In the first layout they stay empty and are never sent.
                GIS_ID = txt_GISID2.Text
                OperatingArea = txt_OperatingArea2.Text
                LOC_Description = txt_LOCdescription2.Text
                Comments = txt_Comments2.Text

                Development = txt_Development2.Text
                ServiceSketch = ddl_ServiceSketch2.Text

                ContentType = txt_ContentType2.Text
                'end sr 2

                EFV = ddl_EFV2.Text
                STUB = ddl_STUB2.Text

                PIPE_SIZE = ddl_MaterialSize2.Text
                PIPE_LENGTH = txt_MaterialLength2.Text
                APARTMENT_NUMBER = txt_APT2.Text
                BUILDING_NUMBER = txt_BLVD2.Text
                SUITE = txt_SUITE2.Text
                LOT_NUMBER = txt_LOT2.Text

                MAIN_SIZE = ddl_MAIN_SIZE2.Text
                MAIN_TYPE = ddl_MAIN_TYPE2.Text

            End If

            ' An exact, untrimmed "SUBMIT" caption selects the add procedure. Any other caption,
            ' including " SUBMIT" with a space, selects the update procedure.
            If btn_submit.Text = "SUBMIT" Then
                varaction = "AddNew_Data"
            Else
                varaction = "Update_Data"
            End If

            If cmb_formtype.Text.Trim = "Service Record" Then
                ' AddWithValue infers each SQL type from the value, so file_id goes as an integer
                ' and every other field as a string.
                Dim cmd = New SqlCommand(varaction, conn)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.AddWithValue("@file_id", file_id)
                cmd.Parameters.AddWithValue("@file_name", file_name)
                cmd.Parameters.AddWithValue("@file_type", file_type)
                cmd.Parameters.AddWithValue("@add_streetno", add_streetno)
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
                'for service record 2

                cmd.Parameters.AddWithValue("@Development", Development)
                cmd.Parameters.AddWithValue("@ServiceSketch", ServiceSketch)
                cmd.Parameters.AddWithValue("@TaxDistrict", TaxDistrict)
                cmd.Parameters.AddWithValue("@ZipCode", ZipCode)
                'end sr 2

                cmd.Parameters.AddWithValue("@EFV", EFV)
                cmd.Parameters.AddWithValue("@STUB", STUB)
                cmd.Parameters.AddWithValue("@PIPE_SIZE", PIPE_SIZE)
                cmd.Parameters.AddWithValue("@PIPE_LENGTH", PIPE_LENGTH)
                cmd.Parameters.AddWithValue("@APARTMENT_NUMBER", APARTMENT_NUMBER)
                cmd.Parameters.AddWithValue("@BUILDING_NUMBER", BUILDING_NUMBER)
                cmd.Parameters.AddWithValue("@SUITE", SUITE)
                cmd.Parameters.AddWithValue("@LOT_NUMBER", LOT_NUMBER)
                cmd.Parameters.AddWithValue("@Comments", Comments)
                cmd.Parameters.AddWithValue("@MAIN_SIZE", MAIN_SIZE)
                cmd.Parameters.AddWithValue("@MAIN_TYPE", MAIN_TYPE)


                ' added becomes True only after the procedure returns. If resetfiledata then
                ' throws, the Catch sets it back to False even though the row was already written.
                cmd.ExecuteNonQuery()
                added = True

                resetfiledata()

                txt_StreetNo.Focus()

            ElseIf cmb_formtype.Text.Trim = "Service Record-2" Then
                ' This branch sends the same parameters as the first layout plus @GIS_ID,
                ' @OperatingArea, @LOC_Description and @ContentType, to the same procedure name.
                Dim cmd = New SqlCommand(varaction, conn)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.AddWithValue("@file_id", file_id)
                cmd.Parameters.AddWithValue("@file_name", file_name)
                cmd.Parameters.AddWithValue("@file_type", file_type)
                cmd.Parameters.AddWithValue("@add_streetno", add_streetno)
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
                'for service record 2

                cmd.Parameters.AddWithValue("@ZipCode", ZipCode)
                cmd.Parameters.AddWithValue("@TaxDistrict", TaxDistrict)

                cmd.Parameters.AddWithValue("@GIS_ID", GIS_ID)
                cmd.Parameters.AddWithValue("@OperatingArea", OperatingArea)
                cmd.Parameters.AddWithValue("@LOC_Description", LOC_Description)
                cmd.Parameters.AddWithValue("@Comments", Comments)

                cmd.Parameters.AddWithValue("@Development", Development)
                cmd.Parameters.AddWithValue("@ServiceSketch", ServiceSketch)

                cmd.Parameters.AddWithValue("@ContentType", ContentType)
                'end sr 2

                cmd.Parameters.AddWithValue("@EFV", EFV)
                cmd.Parameters.AddWithValue("@STUB", STUB)
                cmd.Parameters.AddWithValue("@PIPE_SIZE", PIPE_SIZE)
                cmd.Parameters.AddWithValue("@PIPE_LENGTH", PIPE_LENGTH)
                cmd.Parameters.AddWithValue("@APARTMENT_NUMBER", APARTMENT_NUMBER)
                cmd.Parameters.AddWithValue("@BUILDING_NUMBER", BUILDING_NUMBER)
                cmd.Parameters.AddWithValue("@SUITE", SUITE)
                cmd.Parameters.AddWithValue("@LOT_NUMBER", LOT_NUMBER)
                cmd.Parameters.AddWithValue("@MAIN_SIZE", MAIN_SIZE)
                cmd.Parameters.AddWithValue("@MAIN_TYPE", MAIN_TYPE)

                cmd.ExecuteNonQuery()
                added = True

                resetfiledata()

                ' Focus returns to the second layout's street number field, ready for the next
                ' record.
                txt_StreetNo2.Focus()

            End If

            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If

        Catch ex As Exception
            ' The exception text is shown with a retry hint, and the function reports failure to
            ' its caller.
            MessageBox.Show(ex.Message.ToString & vbCrLf & " Record could Not be added, Try Again", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            added = False
        End Try

        Return added

    End Function
    ''' <summary>
    ''' Reports whether the file was submitted or updated, using the same button caption that
    ''' add_data checks, and records uID as both the entry user and the assignee.
    ''' </summary>
    Private Sub update_fileid_status(ByVal file_id As String)
        Try
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If

            Dim var_head As String = ""
            ' This compares the trimmed caption. Any caption other than "SUBMIT" or "UPDATE" sends
            ' an empty @var.
            If btn_submit.Text.Trim = "SUBMIT" Then
                var_head = "SUBMIT"
            ElseIf btn_submit.Text.Trim = "UPDATE" Then
                var_head = "UPDATE"
            End If

            Dim cmd = New SqlCommand("SO_FrmDataentry_Updatefileidstatus", conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@var", var_head)
            cmd.Parameters.AddWithValue("@entryby", uID)
            cmd.Parameters.AddWithValue("@fileid", file_id)
            cmd.Parameters.AddWithValue("@assignedto", uID)
            cmd.ExecuteNonQuery()

            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        Catch ex As Exception
            ' Errors are only shown, with the full exception text. The caller gets no signal that
            ' the status was not recorded.
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' There is no Try block here, so connection or procedure errors reach the caller. The method
    ''' returns an Object holding a Boolean.
    ''' </summary>
    Private Function get_submitted_flag(ByVal file_id As Integer)
        Dim reader As SqlDataReader
        Dim Submitted As Boolean = False

        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If

        Dim cmd As New SqlCommand
        cmd.CommandText = "Get_submitted_flag"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = conn
        cmd.Parameters.AddWithValue("file_id", file_id)
        reader = Nothing

        ' With CloseConnection, closing the reader also closes conn. The state check after
        ' reader.Close therefore normally finds the connection already closed.
        reader = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        ' Only the first column of the first row is checked. No row, a null value or empty text
        ' gives False. Any other value gives True, even 0, because its text "0" is not empty.
        If reader.Read Then
            If Not IsDBNull(reader(0)) Then
                If Not reader(0).ToString = "" Then
                    Submitted = True
                End If
            End If
        End If
        reader.Close()

        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If

        Return Submitted

    End Function


End Class
End Namespace
