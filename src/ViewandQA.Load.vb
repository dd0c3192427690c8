' Loads a file queued for QA into the form. getfiledetail reads the file's record through a stored
' procedure, shows a presigned S3 link to the file in the embedded browser, and then shows the
' panel for the current form type. The form-type combo decides which of the two layouts, Service
' Record or Service Record-2, is visible, which set of dropdowns Fill_All_ComboBoxes fills and
' which set resetfiledata clears. Each layout has its own controls, with the second layout's names
' ending in 2. Database steps share the class-level conn and cmd, opening the connection when it
' is closed and closing it afterwards. Errors are reported in message boxes and are not thrown to
' callers.
Imports System.Data.SqlClient
Imports Amazon.S3
Imports Amazon.S3.Model

Namespace Service_Order_DRATAVIO
Partial Public Class ViewandQA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Bucket, key pair and region feed only the S3 client in GeneratePreSignedURL, so every file
    ''' key is looked up in this one bucket.
    ''' </summary>
    Private Const bucketName As String = "files.storage.example"
    Private Const awsKeyId As String = "YOUR_AWS_ACCESS_KEY_ID"
    Private Const awsSecretKey As String = "YOUR_AWS_SECRET_ACCESS_KEY"
    ' Specify your bucket region (an example region is shown). 
    Private Shared ReadOnly bucketRegion As Amazon.RegionEndpoint = Amazon.RegionEndpoint.USWest2

    Private Sub ViewandQA_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Reloads the file whose id is in txt_fileid, which refreshes the record, the preview and the
    ''' panels. The text is turned into an Integer by the implicit conversion of the call.
    ''' </summary>
    Private Sub ddl_SelectMode_SelectedIndexChanged(sender As Object, e As EventArgs)

        getfiledetail(txt_fileid.Text)
    End Sub

    ''' <summary>
    ''' Only the two exact trimmed texts act on the form, and any other text leaves the panels and
    ''' lists as they are. Refilling rebinds every dropdown of the layout now shown, so any choice
    ''' made there before is lost.
    ''' </summary>
    Private Sub cmb_formtype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_formtype.SelectedIndexChanged

        If cmb_formtype.Text.Trim = "Service Record" Then
            Panel_ServiceRecord.Visible = True
            Panel_ServiceRecord2.Visible = False

            Call Fill_All_ComboBoxes()

        ElseIf cmb_formtype.Text.Trim = "Service Record-2" Then
            Panel_ServiceRecord.Visible = False
            Panel_ServiceRecord2.Visible = True
            Call Fill_All_ComboBoxes()
        End If

    End Sub


    ''' <summary>
    ''' Picks the control set from the current form type and binds each dropdown to the rows of its
    ''' own stored procedure, making 19 calls per layout. Both layouts use the same procedure names,
    ''' so the two sets get the same lists. Fill_ComboFields opens and closes the connection on each
    ''' call, so one layout fill makes 19 round trips. If one procedure fails, its error is shown
    ''' and the remaining lists still load.
    ''' </summary>
    Private Sub Fill_All_ComboBoxes()
        If cmb_formtype.Text.Trim = "Service Record" Then
            Call Fill_ComboFields(ddl_Sub1, "SO_FrmQaADDR_PREFIX_1")
            Call Fill_ComboFields(ddl_Prefix, "SO_FrmQaADDR_PREFIX_2")
            Call Fill_ComboFields(ddl_suffix, "SO_FrmQaADDR_SUFFIX_CD")
            Call Fill_ComboFields(ddl_Type, "SO_FrmQaSTREET_SUFFIX_CD")
            Call Fill_ComboFields(ddl_CityName, "SO_frmQaGetcombovalue")
            Call Fill_ComboFields(ddl_TypeService, "SO_FrmqafillComboServiceCardType")
            Call Fill_ComboFields(ddl_CountyName, "SO_FrmqafillComboCOUNTY")
            Call Fill_ComboFields(ddl_TownshipName, "SO_FrmqafillComboTOWN_NM")
            Call Fill_ComboFields(ddl_SubDiv, "SO_FrmqafillComboSUBDIVISION")
            Call Fill_ComboFields(ddl_LOA, "SO_FrmqafillComboLOA")
            Call Fill_ComboFields(ddl_MaterialType, "SO_FrmqafillComboMaterialType")
            Call Fill_ComboFields(ddl_RiserType, "SO_FrmqafillComboRiserType")
            Call Fill_ComboFields(ddl_Status, "SO_FrmqafillComboStatus")
            Call Fill_ComboFields(ddl_MaterialSize, "SO_FrmqafillComboPipeSize")
            Call Fill_ComboFields(ddl_EFV, "SO_FrmqafillComboEFV")
            Call Fill_ComboFields(ddl_STUB, "SO_FrmqafillComboSTUB")
            Call Fill_ComboFields(ddl_ServiceSketch, "SO_FrmqafillComboSKETCH")
            Call Fill_ComboFields(ddl_MAIN_SIZE, "SO_FrmqafillCombomainSize")
            Call Fill_ComboFields(ddl_MAIN_TYPE, "SO_FrmqafillComboMainType")
        ElseIf cmb_formtype.Text.Trim = "Service Record-2" Then

            Call Fill_ComboFields(ddl_Sub1_2, "SO_FrmQaADDR_PREFIX_1")
            Call Fill_ComboFields(ddl_Prefix2, "SO_FrmQaADDR_PREFIX_2")
            Call Fill_ComboFields(ddl_suffix2, "SO_FrmQaADDR_SUFFIX_CD")
            Call Fill_ComboFields(ddl_Type2, "SO_FrmQaSTREET_SUFFIX_CD")
            Call Fill_ComboFields(ddl_CityName2, "SO_frmQaGetcombovalue")
            Call Fill_ComboFields(ddl_TypeService2, "SO_FrmqafillComboServiceCardType")
            Call Fill_ComboFields(ddl_CountyName2, "SO_FrmqafillComboCOUNTY")
            Call Fill_ComboFields(ddl_TownshipName2, "SO_FrmqafillComboTOWN_NM")
            Call Fill_ComboFields(ddl_SubDiv2, "SO_FrmqafillComboSUBDIVISION")
            Call Fill_ComboFields(ddl_LOA2, "SO_FrmqafillComboLOA")
            Call Fill_ComboFields(ddl_MaterialType2, "SO_FrmqafillComboMaterialType")
            Call Fill_ComboFields(ddl_RiserType2, "SO_FrmqafillComboRiserType")
            Call Fill_ComboFields(ddl_Status2, "SO_FrmqafillComboStatus")
            Call Fill_ComboFields(ddl_MaterialSize2, "SO_FrmqafillComboPipeSize")
            Call Fill_ComboFields(ddl_EFV2, "SO_FrmqafillComboEFV")
            Call Fill_ComboFields(ddl_STUB2, "SO_FrmqafillComboSTUB")
            Call Fill_ComboFields(ddl_ServiceSketch2, "SO_FrmqafillComboSKETCH")
            Call Fill_ComboFields(ddl_MAIN_SIZE2, "SO_FrmqafillCombomainSize")
            Call Fill_ComboFields(ddl_MAIN_TYPE2, "SO_FrmqafillComboMainType")
        End If
    End Sub
    ''' <summary>
    ''' Runs cmdText as a stored procedure on the shared conn and binds the first result table to
    ''' comboField, using column t_values as both the shown text and the value. The connection is
    ''' opened only if it is closed, and the Finally closes it if it is open, so it ends closed
    ''' whether the fill worked or not.
    ''' </summary>
    Private Sub Fill_ComboFields(comboField As ComboBox, cmdText As String)
        ' cmd is the class-level command also used by getfiledetail. It is cleared before and
        ' after so an earlier command is not reused.
        cmd = Nothing
        Try

            cmd = New SqlCommand(cmdText, conn)
            cmd.CommandType = CommandType.StoredProcedure

            ' Only the city lookup takes a parameter: @stypes = CITY is added when the procedure
            ' is SO_frmQaGetcombovalue and the combo is the current layout's city list. Any other
            ' combo passed with that procedure would run it without @stypes.
            If cmdText = "SO_frmQaGetcombovalue" Then
                If cmb_formtype.Text.Trim = "Service Record" Then


                    If comboField.Name = "ddl_CityName" Then
                        cmd.Parameters.AddWithValue("@stypes", "CITY")
                    End If
                ElseIf cmb_formtype.Text.Trim = "Service Record-2" Then

                    If comboField.Name = "ddl_CityName2" Then
                        cmd.Parameters.AddWithValue("@stypes", "CITY")
                    End If
                End If
            End If
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If

            Dim da As SqlDataAdapter
            Dim ds As New DataSet
            ds.Tables.Clear()
            da = New SqlDataAdapter(cmd)
            da.Fill(ds)
            ' Tables(0) throws if the procedure returns no result set. The Catch then shows the
            ' message, and the combo keeps the data source it had before.
            comboField.DataSource = ds.Tables(0)
            comboField.DisplayMember = "t_values"
            comboField.ValueMember = "t_values"
            ' A freshly filled list shows no choice until the user or a loaded record sets one.
            comboField.SelectedIndex = -1
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()

            cmd = Nothing

        End Try

    End Sub
    ''' <summary>
    ''' Clears only the layout that matches the current form type, so the hidden layout keeps its
    ''' values. Dropdowns get both Text = "" and SelectedIndex = -1, so neither a typed value nor a
    ''' chosen item survives. SelectedIndex is set twice: on a list bound to a table the first -1
    ''' is undone by the binding, which selects the first item again.
    ''' </summary>
    Private Sub resetfiledata()
        If cmb_formtype.Text.Trim = "Service Record" Then


            Me.txt_LOT.Text = ""
            Me.txt_GridCode.Text = ""
            Me.txt_LinenNo.Text = ""
            Me.txt_RegulatorDt.Text = ""
            Me.txt_RetireDt.Text = ""
            Me.txt_SercviceDt.Text = ""
            Me.txt_SiteID.Text = ""
            Me.txt_StreetNo.Text = ""
            Me.txt_PremiseNo.Text = ""
            ddl_StreetName.Text = ""
            ddl_LOA.Text = ""

            Me.txt_LOT.Text = ""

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
            ddl_TypeService.Text = ""
            ddl_StreetName.SelectedIndex = -1
            ddl_StreetName.SelectedIndex = -1
            ddl_LOA.SelectedIndex = -1
            ddl_LOA.SelectedIndex = -1

            Me.txt_LOT.Text = ""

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
            Me.txt_Remarks.Text = ""
            Me.txt_Development.Text = ""
            Me.txt_RuralRoute.Text = ""
            ddl_ServiceSketch.SelectedIndex = -1
            ddl_ServiceSketch.SelectedIndex = -1
            Me.txt_TaxDistrict.Text = ""
            Me.txt_zipcode.Text = ""

            ddl_EFV.SelectedIndex = -1
            ddl_EFV.SelectedIndex = -1
            ddl_STUB.SelectedIndex = -1
            ddl_STUB.SelectedIndex = -1
            ddl_MaterialSize.SelectedIndex = -1
            ddl_MaterialSize.SelectedIndex = -1
            txt_MaterialLength.Text = ""
            ddl_StreetName.Text = ""
            ddl_LOA.Text = ""

            Me.txt_LOT.Text = ""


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
            ' "Gas" is set after the SelectedIndex = -1 pass so it survives as the default service
            ' type where the list holds that item (else the drop-down list stays blank). Moving it
            ' above that pass would wipe it out.
            ddl_TypeService.Text = "Gas"
            ddl_ServiceSketch.Text = ""
            ddl_EFV.Text = ""
            ddl_STUB.Text = ""
            ddl_MaterialSize.Text = ""
            txt_APT.Text = ""
            txt_BLVD.Text = ""
            txt_SUITE.Text = ""
            txt_LOT.Text = ""
            txt_Comments.Text = ""
            ddl_MAIN_SIZE.SelectedIndex = -1
            ddl_MAIN_SIZE.SelectedIndex = -1
            ddl_MAIN_SIZE.Text = ""
            ddl_MAIN_TYPE.SelectedIndex = -1
            ddl_MAIN_TYPE.SelectedIndex = -1
            ddl_MAIN_TYPE.Text = ""

        ElseIf cmb_formtype.Text.Trim = "Service Record-2" Then
            ' Besides the fields it shares with the first layout, this branch also clears GIS id,
            ' operating area, location description and content type.
            txt_LOT2.Text = ""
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
            ddl_TypeService2.Text = ""
            ddl_StreetName2.SelectedIndex = -1
            ddl_StreetName2.SelectedIndex = -1
            ddl_LOA2.SelectedIndex = -1
            ddl_LOA2.SelectedIndex = -1

            txt_LOT2.Text = ""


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

            txt_LOT2.Text = ""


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
            ' Mirrors the first layout's default service type and is likewise set after this
            ' layout's index pass.
            ddl_TypeService2.Text = "Gas"

            ddl_EFV2.Text = ""
            ddl_STUB2.Text = ""
            ddl_MaterialSize2.Text = ""
            txt_APT2.Text = ""
            txt_BLVD2.Text = ""
            txt_SUITE2.Text = ""
            txt_LOT2.Text = ""

            ' Main size and type are reset by index and then by Text, in the same order as the
            ' first layout, so neither a chosen row nor typed text remains.
            ddl_MAIN_SIZE2.SelectedIndex = -1
            ddl_MAIN_SIZE2.SelectedIndex = -1
            ddl_MAIN_SIZE2.Text = ""
            ddl_MAIN_TYPE2.SelectedIndex = -1
            ddl_MAIN_TYPE2.SelectedIndex = -1
            ddl_MAIN_TYPE2.Text = ""

        End If

    End Sub
    ''' <summary>
    ''' Shows file file_id for QA. It reads the file's record, points the browser at a presigned
    ''' link to the stored object, loads the field data, and then shows the panel for the current
    ''' form type. An id of 0 means there is nothing to check: the header boxes and the current
    ''' layout are cleared, the user is told, and the form type goes back to Service Record before
    ''' the method exits.
    ''' </summary>
    Private Sub getfiledetail(file_id As Integer)
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If

        Dim rdr As SqlDataReader

        Try
            If file_id = 0 Then

                txt_fileid.Text = ""
                txt_filedesc.Text = ""
                txt_EntryBy.Text = ""
                Call resetfiledata()

                MessageBox.Show("No files found for QA !!!")
                ' Set after resetfiledata, so the clearing applied to the layout that was showing
                ' at the time, not necessarily Service Record.
                Me.cmb_formtype.Text = "Service Record"
                Exit Sub

            End If


        Catch ex As Exception

        End Try
        ' The connection must be open here even if an earlier step closed it, because the reader
        ' below takes it over and closes it itself.
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        rdr = Nothing
        Try
            cmd = New SqlCommand("SO_FrmQagetfiledetails", conn)
            cmd.CommandType = CommandType.StoredProcedure
            ' im_location is passed as is, together with the id, on every lookup.
            cmd.Parameters.AddWithValue("@imglocation", im_location)
            cmd.Parameters.AddWithValue("@fileid", file_id)
            ' CloseConnection ties conn to the reader: closing rdr closes the connection, so it is
            ' already closed by the time getfiledata runs.
            rdr = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            ' Only the first row is read. With no row, the boxes keep their previous values and
            ' the browser keeps its previous page.
            If rdr.Read Then
                ' The first column goes through CInt and back to text, so a value such as "0042"
                ' shows as 42. A non-numeric value throws and lands in the Catch, leaving the rest
                ' of the row unread.
                txt_fileid.Text = CInt(rdr(0).ToString())
                txt_filedesc.Text = rdr(1).ToString()
                txt_EntryBy.Text = rdr(2).ToString()
                txt_FileStatus.Text = rdr("fstatus").ToString
                Dim qap As Decimal = Math.Ceiling(CDbl(rdr("QAP").ToString) * 100) / 100

                Dim strURL As String
                ' The second column, shown as the file description, is also the S3 object key. The
                ' link built from it is valid for 15 minutes from this call, so a preview left
                ' open longer can fail to reload.
                strURL = GeneratePreSignedURL(rdr(1).ToString)
                wbr_awsfiles.Navigate(strURL)

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
        ' Closed outside the Try so the reader is released even when reading failed. rdr stays
        ' Nothing if ExecuteReader threw.
        If rdr IsNot Nothing Then rdr.Close()

        ' Runs with the same id whether or not a row was found.
        getfiledata(file_id)
        ' The panels follow the form type as it stands at this point. Any other text leaves both
        ' panels as they were.
        If cmb_formtype.Text.Trim = "Service Record" Then
            Panel_ServiceRecord.Visible = True
            Panel_ServiceRecord2.Visible = False
        ElseIf cmb_formtype.Text.Trim = "Service Record-2" Then
            Panel_ServiceRecord.Visible = False
            Panel_ServiceRecord2.Visible = True
        End If

        ' Closes the connection if any step above left it open.
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If

    End Sub
    ''' <summary>
    ''' Builds a time-limited GET link to objectkey in the fixed bucket, using the class credentials
    ''' and region. It returns an empty string, after telling the user, when creating the client or
    ''' signing fails.
    ''' </summary>
    Private Function GeneratePreSignedURL(objectkey As String) As String
        ' s3 is declared as Object, so GetPreSignedURL is bound late at run time, and its result
        ' arrives as Object before being stored as a string.
        Dim s3 As Object = Nothing, url As String = "", urlString As Object
        Try


            s3 = New AmazonS3Client(awsKeyId, awsSecretKey, bucketRegion)
            ' Expiry is the current UTC time plus 15 minutes; for example, a link made at 10:00
            ' UTC stops working at 10:15 UTC.
            urlString = s3.GetPreSignedURL(New GetPreSignedUrlRequest() With {.BucketName = bucketName, .Key = objectkey, .Expires = DateTime.UtcNow.AddMinutes(15) _
})


            url = urlString
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The TypeOf check covers the case where the client was never created and s3 is still
            ' Nothing, so the Finally does not throw on top of the original error.
            If TypeOf s3 Is IDisposable Then DirectCast(s3, IDisposable).Dispose()
        End Try
        Return url
    End Function

End Class
End Namespace
