''' <summary>ViewandQA: a QA user opens a keyed card by id, corrects and UPDATEs it, with its dialogs.</summary>
Public Class ViewandQATests
    Implements IDisposable

    ''' <summary>
    ''' Runs before each test. It clears ids 9500–9599 and seeds keyer 9501, two processed SUBMITTED
    ''' cards with service_data of two form types, and two premises that share site id ZQS. Their
    ''' house numbers (951, 953) and zips differ, so lookups by address find one premise and a
    ''' lookup by site finds both.
    ''' </summary>
    Public Sub New()
        Db.Exec("delete from files where file_id between 9500 and 9599; delete from service_data where file_id between 9500 and 9599")
        Db.Exec("delete from service_card_remarks where file_id between 9500 and 9599; delete from premises where id between 9500 and 9599; delete from users where id = 9501")
        Db.Exec("insert into users (id, USER_NAME, user_type) values (9501, 'zz keyer', 'DEP')")
        Db.Exec("insert into files (file_id, file_name, assigned_to, entry_by, processed, fstatus) values (9501, 'cards/zz/9501.pdf', 9501, 9501, 1, 'SUBMITTED'), (9502, 'cards/zz/9502.pdf', 9501, 9501, 1, 'SUBMITTED')")
        Db.Exec("insert into service_data (file_id, file_name, file_type, add_streetno, add_streetname, city, Township_Name, Grid_Code, Material_Type, TypeOfService, ServiceSketch, date_installed, Site_ID, Linen_Number) values " &
                "(9501, 'cards/zz/9501.pdf', 'Service Record', '12', 'OAK', 'SPRINGFIELD', 'CENTER TWP', 'G1', 'STEEL', 'RESIDENTIAL', 'YES', '2015-03-07', '', ''), " &
                "(9502, 'cards/zz/9502.pdf', 'Service Record-2', '14', 'ELM', 'RIVERTON', 'RIVER TWP', 'G2', 'PLASTIC', 'RESIDENTIAL', 'NO', '1900-01-01', 'ZQS', '')")
        Db.Exec("insert into premises (id, PREMISE_NO, SITE_ID, HOUSE_NO, STREET_NM, STREET_SUFFIX_CD, TOWN_NM, County_name, TownshipName, ZIP_CD, GRID_NUMBER, LOCAL_OFFICE_NO) values " &
                "(9501, 'ZQP1', 'ZQS', '951', 'ZQ ROAD', 'RD', 'ZQ TOWN', 'BLUE', 'LAKE TWP', '60001', 'GZ1', '101'), " &
                "(9502, 'ZQP2', 'ZQS', '953', 'ZQ ROAD', 'RD', 'ZQ TOWN', 'BLUE', 'LAKE TWP', '60003', 'GZ3', '102')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Screens.CloseAll()
    End Sub

    ''' <summary>
    ''' Go runs inside its own Dialogs, so any message box it raises gets the default "Yes" and any
    ''' other modal form is closed. The returned screen is idle and loaded.
    ''' </summary>
    Private Function OpenCard(id As String) As ViewandQA
        Dim f = Screens.Open(Of ViewandQA)("View and QA (PRIRATEC)")
        f.txt_fileid.Text = id
        Using New Dialogs
            f.btn_go.PerformClick()
        End Using
        Return f
    End Function

    <Fact>
    Public Sub Go_loads_the_card_its_image_and_its_data()
        Dim f = OpenCard("9501")
        Assert.Equal({"cards/zz/9501.pdf", "zz keyer", "SUBMITTED"}, {f.txt_filedesc.Text, f.txt_EntryBy.Text, f.txt_FileStatus.Text})
        ' Mono's WebBrowser keeps no URL, so the link that Go navigates to is signed again here.
        Dim url = f.GetType().GetMethod("GeneratePreSignedURL", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.txt_filedesc.Text}).ToString()
        ' The pattern ignores the host. It checks only the https scheme, the card's key path and a
        ' query starting with X-Amz-, as S3-style presigned links do.
        Assert.Matches("^https://.*/cards/zz/9501\.pdf\?X-Amz-", url)
        ' The submit button reads UPDATE for a loaded card, and the date is shown month/day/year:
        ' '2015-03-07' becomes 03/07/2015.
        Assert.Equal({"UPDATE", "Service Record", "12", "OAK", "03/07/2015"}, {f.btn_submit.Text, f.cmb_formtype.Text, f.txt_StreetNo.Text, f.ddl_StreetName.Text, f.txt_SercviceDt.Text})
        ' Form type "Service Record" shows Panel_ServiceRecord. Card 9502's "Service Record-2"
        ' shows Panel_ServiceRecord2 and fills the controls ending in 2.
        Assert.True(f.Panel_ServiceRecord.Visible)
    End Sub

    <Fact>
    Public Sub Go_refuses_a_blank_or_zero_id()
        Dim f = Screens.Open(Of ViewandQA)("View and QA (PRIRATEC)")
        Using d As New Dialogs
            f.btn_go.PerformClick()
            f.txt_fileid.Text = "0"
            ' A blank id and an id of "0" are refused with different messages, and neither enables
            ' the submit button.
            f.btn_go.PerformClick()
            Assert.Equal({"Please Enter File ID", "No files found for QA !!!"}, d.Messages)
        End Using
        Assert.False(f.btn_submit.Enabled)
    End Sub

    <Fact>
    Public Sub Next_and_prev_step_between_keyed_cards()
        Dim f = OpenCard("9501")
        Using d As New Dialogs
            ' Next goes from 9501 to 9502, the next seeded card. Prev returns to 9501.
            f.btn_next.PerformClick()
            Assert.Equal({"9502", "Service Record-2", "14", "NO"}, {f.txt_fileid.Text, f.cmb_formtype.Text, f.txt_StreetNo2.Text, f.ddl_ServiceSketch2.Text})
            Assert.True(f.Panel_ServiceRecord2.Visible)
            f.btn_prev.PerformClick()
            Assert.Equal("9501", f.txt_fileid.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Update_saves_the_corrections_and_verifies_the_card()
        Dim f = OpenCard("9501")
        f.txt_StreetNo.Text = "99"
        f.txt_LinenNo.Text = "L7"
        f.txt_passcomment.Text = "street no. corrected"
        f.ddl_STUB.Text = "NO"
        Using d As New Dialogs With {.Answer = "OK"}
            ' Answering OK passes the confirmation, so two messages are expected: the question,
            ' then the success text.
            f.btn_submit.PerformClick()
            Assert.Equal({"Are you sure, you want to update the record?", "Record Updated Successfully!!"}, d.Messages)
        End Using
        Assert.Equal({"99", "L7"}, Db.Rows("select add_streetno, Linen_Number from service_data where file_id = 9501").Rows(0).ItemArray)
        Dim row = Db.Rows("select qa_status, qa_verified_by, last_remark from files where file_id = 9501").Rows(0)
        ' qa_verified_by reads 1, not the keyer 9501. The pass comment is stored both as
        ' files.last_remark and as a service_card_remarks row.
        Assert.Equal({"VERIFIED", "1", "street no. corrected"}, {row(0).ToString(), row(1).ToString(), row(2).ToString()})
        Assert.Equal("street no. corrected", Db.Scalar("select remark from service_card_remarks where file_id = 9501"))
        ' After a successful update the form clears the file id and the STUB choice.
        Assert.Equal({"", ""}, {f.txt_fileid.Text, f.ddl_STUB.Text})
    End Sub

    <Fact>
    Public Sub Update_is_refused_when_submitted_or_required_fields_are_blank()
        Dim f = OpenCard("9501")
        f.txt_StreetNo.Text = "99"
        f.cmb_formtype.Text = "Service Record "
        Using d As New Dialogs With {.Answer = "OK"}
            ' Each click fails one check, in order: blank ServiceSketch, then blank TypeOfService
            ' once the sketch is filled, then a submitted card.
            f.ddl_ServiceSketch.SelectedIndex = -1
            f.btn_submit.PerformClick()
            f.ddl_ServiceSketch.Text = "YES"
            f.ddl_TypeService.SelectedIndex = -1
            f.btn_submit.PerformClick()
            ' The flag is set in the database between clicks, so the submitted check reads the row
            ' when the button is clicked, not when the card was loaded.
            Db.Exec("update files set SUBMITTED_FLAG = 'Y' where file_id = 9501")
            f.btn_submit.PerformClick()
            Assert.Equal({"ServiceSketch can not be left blank.", "TypeOfService can not be left blank.",
                          "Scraping Data for this service card has been submitted. i.e. with PRIRATEC now."}, d.Messages)
        End Using
        ' Street no. is still the seeded "12", so none of the three refusals saved the "99".
        Assert.Equal("12", Db.Scalar("select add_streetno from service_data where file_id = 9501"))
    End Sub

    <Fact>
    Public Sub A_failed_update_is_not_reported_as_saved()
        Dim f = OpenCard("9501")
        ' Thirty digits overflow the zip column. The database error text ("Data too long…")
        ' reaches the message box.
        f.txt_zipcode.Text = New String("9"c, 30)
        Using d As New Dialogs With {.Answer = "OK"}
            f.btn_submit.PerformClick()
            Assert.StartsWith("Data too long", d.Last)
        End Using
        ' A failed update leaves the card loaded, unlike the cleared form after success. qa_status
        ' stays empty, so the card is not marked verified.
        Assert.Equal({"9501", "12"}, {f.txt_fileid.Text, f.txt_StreetNo.Text})
        Assert.Equal("", Db.Scalar("select qa_status from files where file_id = 9501"))
    End Sub

    <Fact>
    Public Sub Reset_reloads_the_saved_data()
        Dim f = OpenCard("9501")
        f.txt_StreetNo.Text = "99"
        f.ddl_EFV.Text = "NO"
        f.ddl_MAIN_TYPE.Text = "PLASTIC"
        Using d As New Dialogs With {.Answer = "OK"}
            f.btn_reset.PerformClick()
        End Using
        ' Reset restores the saved street no. "12" and blanks EFV and main type, which the seeded
        ' row never set.
        Assert.Equal({"12", "", ""}, {f.txt_StreetNo.Text, f.ddl_EFV.Text, f.ddl_MAIN_TYPE.Text})
    End Sub

    <Fact>
    Public Sub Quick_view_and_view_msg_show_the_card()
        ' The remark is inserted before the card opens, so View Message lists it in the third
        ' column of its grid.
        Db.Exec("insert into service_card_remarks (file_id, remark_type, remark, remark_by, remark_date) values (9501, 'PASS', 'zz unreadable', 9501, now())")
        Dim f = OpenCard("9501")
        Dim seen As New List(Of String)
        ' Records each modal form's title, its file id and, if it has the message grid, the first
        ' row's third cell, then closes it.
        Using d As New Dialogs With {.OnForm = Sub(x)
                                                   Dim grid = x.Controls.Find("grd_vwMsg", True)
                                                   seen.Add(x.Text & ":" & x.Controls.Find("txt_fileid", True)(0).Text &
                                                            If(grid.Length > 0, ":" & DirectCast(grid(0), DataGridView).Rows(0).Cells(2).Value.ToString(), ""))
                                                   x.Close()
                                               End Sub}
            f.btn_quckview.PerformClick()
            f.btn_vwMsg.PerformClick()
        End Using
        Assert.Equal({"Quick View:9501", "View Message:9501:zz unreadable"}, seen)
    End Sub

    <Fact>
    Public Sub Address_assist_finds_the_premise_and_its_details()
        Dim f = OpenCard("9501")
        f.txt_StreetNo.Text = "951"
        f.ddl_StreetName.Text = "ZQ ROAD"
        ' The Enter and Leave handlers are called directly because no click reaches them.
        Screens.Raise(f, "ddl_StreetName_Enter")
        f.ddl_Type.Text = "RD"
        Using d As New Dialogs
            Screens.Raise(f, "ddl_Type_Leave")
            ' House 951 on ZQ ROAD matches only premise ZQP1, so leaving the type box fills the
            ' premise number. Leaving the city then fills site, zip and grid.
            Assert.Equal("ZQP1", f.txt_PremiseNo.Text)
            Screens.Raise(f, "ddl_CityName_Leave")
        End Using
        Assert.Equal({"ZQP1", "ZQS", "60001", "GZ1"}, {f.txt_PremiseNo.Text, f.txt_SiteID.Text, f.txt_zipcode.Text, f.txt_GridCode.Text})
    End Sub

    <Fact>
    Public Sub Get_assetnum_copies_the_chosen_premise_into_the_form()
        Dim f = OpenCard("9501")
        f.txt_StreetNo.Text = "953"
        f.ddl_StreetName.Text = "ZQ ROAD"
        f.ddl_CityName.Text = "ZQ TOWN"
        Using d As New Dialogs With {.OnForm = Sub(x) PickFirstRow(x)}
            f.btn_premiselookup.PerformClick()
            ' Exactly one modal form opened, the picker, and no message box came before it.
            Assert.IsType(Of ViewandGet_premise_PRIRATEC)(d.Opened.Single())
        End Using
        ' Picking the 953 premise copies its number, address, zip, township and site into the
        ' form.
        Assert.Equal({"ZQP2", "953", "ZQ ROAD", "ZQ TOWN", "60003", "LAKE TWP", "ZQS"}, {f.txt_PremiseNo.Text, f.txt_StreetNo.Text, f.ddl_StreetName.Text, f.ddl_CityName.Text, f.txt_zipcode.Text, f.ddl_TownshipName.Text, f.txt_SiteID.Text})
    End Sub

    <Fact>
    Public Sub A_site_id_with_several_premises_opens_the_picker_which_fills_the_form()
        Dim f = OpenCard("9502")
        f.txt_SiteID2.Text = "ZQS"
        Using d As New Dialogs With {.OnForm = Sub(x) PickFirstRow(x)}
            Screens.Raise(f, "txt_SiteID2_Validated")
            ' Two premises share ZQS, so a message box comes first and the picker opens after it;
            ' hence Last rather than Single.
            Assert.Equal({"Multiple address found, Choose correct Assetnum using Get Assetnum."}, d.Messages)
            Assert.IsType(Of S_Get_premise_PRIRATEC)(d.Opened.Last())
        End Using
        ' The picker's first row here is premise ZQP1, whose house, grid and office number fill
        ' the form-2 controls.
        Assert.Equal({"ZQP1", "951", "GZ1", "101"}, {f.txt_PremiseNo2.Text, f.txt_StreetNo2.Text, f.txt_GridCode2.Text, f.txt_OperatingArea2.Text})
    End Sub

    ''' <summary>Double-clicks the first row of a premise picker's grid.</summary>
    Private Shared Sub PickFirstRow(dialog As Form)
        ' Find searches nested containers. The row is selected as well as double-clicked, as a
        ' user's double-click would leave it selected.
        Dim grid = DirectCast(dialog.Controls.Find("gdv_overall", True)(0), DataGridView)
        grid.Rows(0).Selected = True
        Screens.Raise(dialog, "gdv_overall_CellDoubleClick", New DataGridViewCellEventArgs(0, 0))
    End Sub
End Class
