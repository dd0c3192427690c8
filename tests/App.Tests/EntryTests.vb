''' <summary>PRIRATEC_EntryTest: an operator keys the cards assigned to him.</summary>
Public Class EntryTests
    Implements IDisposable

    ' The signed-in user is the settings' uID (1): his other cards are lent to user 9401 meanwhile.
    Public Sub New()
        ' Clearing first removes rows left over from an aborted run, which would otherwise collide
        ' with the 9401–9403 inserts.
        Clear()
        Db.Exec("update files set assigned_to = 9401 where assigned_to = 1")
        ' The ids rise in order, so navigation treats 9401 as the first card and 9403 as the last.
        Db.Exec("insert into files (file_id, file_name, assigned_to) values (9401, 'cards/a.pdf', 1), (9402, 'cards/b.pdf', 1), (9403, 'cards/c.pdf', 1)")
    End Sub

    ''' <summary>
    ''' Rows in the child tables are removed before the files rows, and the final delete also
    ''' catches duplicate cards whose parent_file_id is in range.
    ''' </summary>
    Private Shared Sub Clear()
        Db.Exec("delete from service_data where file_id between 9400 and 9499")
        Db.Exec("delete from duplicate_records where file_id between 9400 and 9499")
        Db.Exec("delete from service_card_remarks where file_id between 9400 and 9499")
        Db.Exec("delete from files where file_id between 9400 and 9499 or parent_file_id between 9400 and 9499")
    End Sub

    ''' <summary>
    ''' This undoes the constructor in reverse: forms are closed, test rows are removed, and the
    ''' lent cards go back to user 1.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Screens.CloseAll()
        Clear()
        Db.Exec("update files set assigned_to = 1 where assigned_to = 9401")
    End Sub

    Private Function Open() As PRIRATEC_EntryTest
        Return Screens.Open(Of PRIRATEC_EntryTest)("Data Entry (PRIRATEC)")
    End Function

    <Fact>
    Public Sub Load_shows_the_first_assigned_card()
        Dim f As PRIRATEC_EntryTest
        ' Opening inside a Dialogs scope captures every message raised during Load; none are
        ' expected while cards are assigned.
        Using d As New Dialogs
            f = Open()
            Assert.Empty(d.Messages)
        End Using
        Assert.Equal("9401", f.txt_fileid.Text)
        Assert.Equal("cards/a.pdf", f.txt_filedesc.Text)
        Assert.Equal("Service Record", f.cmb_formtype.Text)
        Assert.True(f.ddl_ServiceSketch.Items.Count > 0)
        ' Mono's WebBrowser has no engine and keeps no Url: the link signed for the card's key is checked.
        Dim url = CStr(GetType(PRIRATEC_EntryTest).GetMethod("GeneratePreSignedURL", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.txt_filedesc.Text}))
        ' Only the fixed part is compared: the us-west-2 path-style host, the bucket and the key.
        ' The signed query after "?" changes on every call.
        Assert.StartsWith("https://s3.us-west-2.amazonaws.com/scan.records-archive.example/cards/a.pdf?", url)
    End Sub

    ''' <summary>
    ''' Fills one complete Service Record panel; other tests then blank one required field at a
    ''' time.
    ''' </summary>
    Private Sub Key(f As PRIRATEC_EntryTest)
        f.txt_StreetNo.Text = "123"
        f.ddl_Prefix.Text = "N"
        f.ddl_StreetName.Text = "MAIN"
        f.ddl_Type.Text = "ST"
        f.ddl_CityName.Text = "SPRINGFIELD"
        f.ddl_ServiceSketch.Text = "YES"
        f.ddl_TypeService.Text = "RESIDENTIAL"
        f.txt_GridCode.Text = "G-11"
        f.ddl_MaterialType.Text = "STEEL"
        f.ddl_TownshipName.Text = "CENTER TWP"
        f.txt_SercviceDt.Text = "03/04/1999"
    End Sub

    <Fact>
    Public Sub Submit_saves_the_card_marks_it_and_moves_on()
        Dim f = Open()
        Key(f)
        Using d As New Dialogs With {.Answer = "OK"}
            f.btn_submit.PerformClick()
            ' The store prompt is the only message, so a fully keyed card raises no blank-field
            ' warning.
            Assert.Equal({"Are you sure, you want to store the record?"}, d.Messages)
        End Using
        Dim row = Db.Rows("select * from service_data where file_id = 9401").Rows(0)
        Assert.Equal({"Service Record", "123", "N", "MAIN", "ST", "SPRINGFIELD", "YES", "STEEL"},
                     {row("file_type"), row("add_streetno"), row("add_prefix_2"), row("add_streetname"), row("street_suffix_cd"), row("city"), row("ServiceSketch"), row("Material_Type")})
        Assert.Equal(#3/4/1999#, row("date_installed"))
        ' The three columns are joined with spaces: processed 1, fstatus SUBMITTED and entry_by 1,
        ' the signed-in user.
        Assert.Equal("1 SUBMITTED 1", String.Join(" ", Db.Rows("select processed, fstatus, entry_by from files where file_id = 9401").Rows(0).ItemArray))
        ' After the save the form moves on to 9402. That card has no service_data, so the button
        ' reads SUBMIT and the fields are blank.
        Assert.Equal("9402", f.txt_fileid.Text)
        Assert.Equal("SUBMIT", f.btn_submit.Text)
        Assert.Equal("", f.txt_StreetNo.Text)
    End Sub

    <Fact>
    Public Sub Update_rewrites_the_saved_card()
        Dim f = Open()
        Key(f)
        Using d As New Dialogs With {.Answer = "OK"}
            f.btn_submit.PerformClick()
            ' Going back to saved card 9401 reloads its values and turns the button to UPDATE.
            f.btn_prev.PerformClick()
            Assert.Equal("UPDATE", f.btn_submit.Text)
            Assert.Equal("123", f.txt_StreetNo.Text)
            Assert.Equal("YES", f.ddl_ServiceSketch.Text)
            f.txt_StreetNo.Text = "125"
            d.Messages.Clear()
            f.btn_submit.PerformClick()
            ' Changing 123 to 125 raises the mismatch warning. Answer OK lets the update go
            ' through, and Contains allows other messages as well.
            Assert.Contains("One or more critical field entry mismatch with PROD - 2 value. Click OK to continue or Cancel to re-check.", d.Messages)
        End Using
        Assert.Equal("125", Db.Scalar("select add_streetno from service_data where file_id = 9401"))
        ' An update sets fstatus to UPDATED rather than SUBMITTED.
        Assert.Equal("UPDATED", Db.Scalar("select fstatus from files where file_id = 9401"))
    End Sub

    <Fact>
    Public Sub Load_shows_a_Service_Record_2_card_in_its_panel()
        ' The stored file_type selects the panel: a Service Record-2 row opens panel 2 with its
        ' values and the UPDATE label.
        Db.Exec("insert into service_data (file_id, file_type, add_streetno, GIS_ID) values (9401, 'Service Record-2', '42', 'GIS-7')")
        Dim f = Open()
        Assert.Equal("Service Record-2", f.cmb_formtype.Text)
        Assert.True(f.Panel_ServiceRecord2.Visible)
        Assert.Equal({"42", "GIS-7", "UPDATE"}, {f.txt_StreetNo2.Text, f.txt_GISID2.Text, f.btn_submit.Text})
    End Sub

    <Fact>
    Public Sub Form_type_shows_its_panel_with_its_lists()
        Dim f = Open()
        ' Setting the combo text alone switches the panels and fills panel 2's lists from rows
        ' that have a t_values column.
        f.cmb_formtype.Text = "Service Record-2"
        Assert.True(f.Panel_ServiceRecord2.Visible)
        Assert.False(f.Panel_ServiceRecord.Visible)
        Assert.Equal({"YES", "NO"}, f.ddl_ServiceSketch2.Items.Cast(Of DataRowView).Select(Function(r) r("t_values")).ToArray())
        Assert.Contains("SPRINGFIELD", f.ddl_CityName2.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("t_values"))))
    End Sub

    <Fact>
    Public Sub No_file_assigned_is_told()
        ' With these three unassigned, user 1 has no cards at all, because the constructor lent
        ' the others away.
        Db.Exec("update files set assigned_to = null where file_id between 9401 and 9403")
        Using d As New Dialogs
            Dim f = Open()
            Assert.Equal({"No file assigned to you, Contact system admin !!! "}, d.Messages)
            Assert.Equal("", f.txt_fileid.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Without_a_card_navigation_create_and_get_address_tell_why()
        Db.Exec("update files set assigned_to = null where file_id between 9401 and 9403")
        Using d As New Dialogs With {.Answer = "OK"}
            Dim f = Open()
            f.btn_next.PerformClick()
            f.btn_first.PerformClick()
            f.txt_nos.Text = "2"
            f.btn_create.PerformClick()
            f.btn_GetAddress.PerformClick()
            ' Messages appear in click order: Next finds no card, First asks and then finds none,
            ' Create with an empty id fails the numeric check, and GetAddress has no previous
            ' card.
            Assert.Equal({"No file assigned to you, Contact system admin !!! ", "No More image files available.",
                          "Are you sure, you want to go to first record?", "No More image files available.",
                          "File ID or no of duplicate Numbers should be numeric.", "No Previous Record available."}, d.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub Submit_refuses_a_card_without_its_required_fields()
        Dim f = Open()
        Key(f)
        ' Clearing the selection makes the first submit refuse ServiceSketch. The second refuses
        ' TypeOfService, and a blank GridCode only asks, so Cancel stops the third.
        f.ddl_ServiceSketch.SelectedIndex = -1
        Using d As New Dialogs With {.Answer = "OK"}
            f.btn_submit.PerformClick()
            f.ddl_ServiceSketch.Text = "YES"
            f.ddl_TypeService.SelectedIndex = -1
            f.btn_submit.PerformClick()
            f.ddl_TypeService.Text = "RESIDENTIAL"
            f.txt_GridCode.Text = ""
            d.Answer = "Cancel"
            f.btn_submit.PerformClick()
            Assert.Equal({"ServiceSketch can not be left blank.", "TypeOfService can not be left blank.",
                          "GridCode field(s) has no data. Are you sure, to continue with these blank data for the fileID?"}, d.Messages)
        End Using
        ' None of the three clicks stored a row.
        Assert.Equal(0L, Db.Scalar("select count(*) from service_data where file_id = 9401"))
    End Sub

    <Fact>
    Public Sub Update_of_a_submitted_card_is_refused()
        Db.Exec("insert into service_data (file_id, file_type, add_streetno, ServiceSketch, TypeOfService) values (9401, 'Service Record', '1', 'YES', 'RESIDENTIAL')")
        ' With SUBMITTED_FLAG 'Y' the card is locked: the update is refused with a single message
        ' and "1" stays stored.
        Db.Exec("update files set SUBMITTED_FLAG = 'Y' where file_id = 9401")
        Dim f = Open()
        f.txt_StreetNo.Text = "2"
        Using d As New Dialogs With {.Answer = "OK"}
            f.btn_submit.PerformClick()
            Assert.Equal({"Scraping Data for this service card has been submitted. i.e. with PRIRATEC now."}, d.Messages)
        End Using
        Assert.Equal("1", Db.Scalar("select add_streetno from service_data where file_id = 9401"))
    End Sub

    <Fact>
    Public Sub Reset_clears_a_new_card_and_reloads_a_saved_one()
        Dim f = Open()
        Key(f)
        f.cmb_formtype.Text = "Service Record-2"
        f.txt_StreetNo2.Text = "9"
        f.ddl_ServiceSketch2.Text = "YES"
        Using d As New Dialogs With {.Answer = "OK"}
            f.btn_reset.PerformClick()
            Assert.Equal({"", ""}, {f.txt_StreetNo2.Text, f.ddl_ServiceSketch2.Text})
            f.cmb_formtype.Text = "Service Record"
            f.ddl_MaterialType.Text = "COPPER"
            f.ddl_ServiceSketch.Text = "NO"
            f.ddl_MAIN_TYPE.Text = "PLASTIC"
            f.btn_reset.PerformClick()
            Assert.Equal({"", "", "", ""}, {f.txt_StreetNo.Text, f.ddl_MaterialType.Text, f.ddl_ServiceSketch.Text, f.ddl_MAIN_TYPE.Text})
            ' The row for 9402 is added after the form opened. Next loads it, and Reset then
            ' reloads 77 from the table instead of blanking.
            Db.Exec("insert into service_data (file_id, file_type, add_streetno) values (9402, 'Service Record', '77')")
            f.btn_next.PerformClick()
            f.txt_StreetNo.Text = "78"
            f.btn_reset.PerformClick()
            Assert.Equal("77", f.txt_StreetNo.Text)
            ' a card never keyed shows blank lists, not the earlier card's picks
            f.ddl_ServiceSketch.Text = "NO"
            f.ddl_TypeService.Text = "COMMERCIAL"
            f.btn_next.PerformClick()
        End Using
        Assert.Equal({"9403", "", ""}, {f.txt_fileid.Text, f.ddl_ServiceSketch.Text, f.ddl_TypeService.Text})
    End Sub

    <Fact>
    Public Sub Navigation_moves_between_the_users_cards()
        Dim f = Open()
        Using d As New Dialogs With {.Answer = "OK"}
            ' Next and Prev move without asking, while Last and First ask first. Prev on the first
            ' card reports that no more files are available.
            f.btn_next.PerformClick()
            Assert.Equal("9402", f.txt_fileid.Text)
            f.btn_last.PerformClick()
            Assert.Equal("9403", f.txt_fileid.Text)
            f.btn_prev.PerformClick()
            Assert.Equal("9402", f.txt_fileid.Text)
            f.btn_first.PerformClick()
            Assert.Equal("9401", f.txt_fileid.Text)
            f.btn_prev.PerformClick()
            Assert.Equal({"Are you sure, you want to go to last record?", "Are you sure, you want to go to first record?", "No More image files available."}, d.Messages)
            Db.Exec("update files set processed = 1 where file_id = 9401")
            ' Once 9401 is marked processed, NextAssign is expected to land on 9402.
            f.btn_NextAssign.PerformClick()
            Assert.Equal("9402", f.txt_fileid.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Get_address_and_rewind_copy_the_previous_card()
        ' Card 9401 is stored as Service Record-2 with a full address and premise P100001, while
        ' 9402 has no row.
        Db.Exec("insert into service_data (file_id, file_type, add_streetno, add_prefix_2, add_streetname, street_suffix_cd, city, Material_Type, PREMISE_NO) " &
                "values (9401, 'Service Record-2', '123', 'N', 'MAIN', 'ST', 'SPRINGFIELD', 'STEEL', 'P100001')")
        Dim f = Open()
        Using d As New Dialogs With {.Answer = "OK"}
            f.btn_next.PerformClick()
            ' 9402 has no stored type, yet the form stays on Service Record-2 from the card
            ' before.
            Assert.Equal("Service Record-2", f.cmb_formtype.Text)
            Screens.Raise(f, "btn_rewind_Click") ' the REWIND button is hidden (Visible = False in the designer)
            ' Rewind copies the number, street and material from 9401 but not the premise, and it
            ' narrows the street list to MAIN.
            Assert.Equal({"123", "MAIN", "STEEL", ""}, {f.txt_StreetNo2.Text, f.ddl_StreetName2.Text, f.ddl_MaterialType2.Text, f.txt_PremiseNo2.Text})
            Assert.Equal({"MAIN"}, f.ddl_StreetName2.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("street_nm"))).ToArray())
            f.btn_reset.PerformClick()
            f.btn_GetAddress.PerformClick()
            ' GetAddress copies the address fields only; unlike Rewind, it leaves the material
            ' blank.
            Assert.Equal({"123", "N", "MAIN", "ST", "SPRINGFIELD", ""}, {f.txt_StreetNo2.Text, f.ddl_Prefix2.Text, f.ddl_StreetName2.Text, f.ddl_Type2.Text, f.ddl_CityName2.Text, f.ddl_MaterialType2.Text})
            f.btn_first.PerformClick()
            f.btn_GetAddress.PerformClick()
            ' From the first card there is no earlier card to copy.
            Assert.Equal("No Previous Record available.", d.Last)
        End Using
    End Sub

    <Fact>
    Public Sub Pass_to_supervisor_saves_and_passes_the_card()
        Dim f = Open()
        Key(f)
        f.txt_passcomment.Text = "torn card "
        Using d As New Dialogs With {.Answer = "OK"}
            f.btn_pass.PerformClick()
        End Using
        ' Passing also saves the keyed card before marking it.
        Assert.Equal("MAIN", Db.Scalar("select add_streetname from service_data where file_id = 9401"))
        Dim row = Db.Rows("select passed, fstatus, remark from files where file_id = 9401").Rows(0)
        ' ToString lets the numeric passed column be compared as "1".
        Assert.Equal({"1", "PASSED", "torn card"}, row.ItemArray.Select(Function(x) x.ToString).ToArray())
        Assert.Equal("9402", f.txt_fileid.Text)
    End Sub

    <Fact>
    Public Sub Create_makes_duplicates_within_bounds()
        ' max_duplicates caps txt_nos at 3. "2" is accepted and the box resets to "1", "4" and "0"
        ' fall outside 1..3, and an empty box gets the shorter lower-bound message.
        Db.Exec("update files set max_duplicates = 3 where file_id = 9401")
        Dim f = Open()
        Using d As New Dialogs With {.Answer = "OK"}
            f.txt_nos.Text = "2"
            f.btn_create.PerformClick()
            Assert.Equal("1", f.txt_nos.Text)
            f.txt_nos.Text = "4"
            f.btn_create.PerformClick()
            f.txt_nos.Text = "0"
            f.btn_create.PerformClick()
            f.txt_nos.Text = ""
            f.btn_create.PerformClick()
            Assert.Equal({"Are you sure, you want to create Duplicate image records?", "Duplicate image records2(nos) are created.",
                          "Duplicate image records could not be created less than 1 or more than 3 nos",
                          "Duplicate image records could not be created less than 1 or more than 3 nos",
                          "Duplicate image records could not be created less than 1"}, d.Messages)
        End Using
        ' Two duplicates exist, both children of 9401 that share its file_name.
        Assert.Equal(2L, Db.Scalar("select count(*) from files where parent_file_id = 9401 and file_name = 'cards/a.pdf'"))
    End Sub

    <Fact>
    Public Sub Quick_view_shows_the_current_card()
        Dim f = Open()
        Dim shown As String = Nothing
        ' OnForm receives the quick view form when it is shown, reads the boxes its Load filled,
        ' and then closes it.
        Using d As New Dialogs With {.OnForm = Sub(q)
                                                   shown = DirectCast(q, frm_quickview).txt_fileid.Text & " " & DirectCast(q, frm_quickview).txt_filedesc.Text
                                                   q.Close()
                                               End Sub}
            f.btn_quckview.PerformClick()
        End Using
        ' The quick view shows the same id and key as the entry form's current card.
        Assert.Equal("9401 cards/a.pdf", shown)
    End Sub

    <Fact>
    Public Sub Dates_are_rewritten_and_bad_ones_refused()
        Dim f = Open()
        ' OnLeave is protected on Control, so reflection fires the Leave handlers without moving
        ' focus.
        Dim leave = Sub(c As Control) GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
        f.txt_SercviceDt.Text = "3/4/1999"
        Using d As New Dialogs With {.Answer = "OK"}
            leave(f.txt_SercviceDt)
            ' Month and day are padded to two digits, so 3/4/1999 becomes 03/04/1999.
            Assert.Equal("03/04/1999", f.txt_SercviceDt.Text)
            f.txt_RetireDt2.Text = "13/45/1999"
            leave(f.txt_RetireDt2)
            Assert.Equal({"Invalid Date Format."}, d.Messages)
        End Using
        ' Month 13 and day 45 are invalid, so after the message the box is emptied.
        Assert.Equal("", f.txt_RetireDt2.Text)
        Dim e As New KeyPressEventArgs("a"c)
        Screens.Raise(f, "txt_SiteID_KeyPress", e)
        ' Handled true means the letter is rejected in the site id, while the digit 7 passes in
        ' txt_nos.
        Assert.True(e.Handled)
        e = New KeyPressEventArgs("7"c)
        Screens.Raise(f, "txt_nos_KeyPress", e)
        Assert.False(e.Handled)
    End Sub

    <Fact>
    Public Sub Address_assist_fills_street_type_and_premise()
        Dim f = Open()
        f.txt_StreetNo.Text = "123"
        f.ddl_Prefix.Text = "N"
        ' Leaving Prefix with number 123 and prefix N narrows the street list to MAIN. Leaving the
        ' street fills type ST, and leaving the type fills the premise and the city.
        Screens.Raise(f, "ddl_Prefix_Leave")
        Assert.Equal({"MAIN"}, f.ddl_StreetName.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("street_nm"))).ToArray())
        f.ddl_StreetName.Text = "MAIN"
        Screens.Raise(f, "ddl_StreetName_Enter")
        Screens.Raise(f, "ddl_StreetName_Leave")
        Assert.Equal("ST", f.ddl_Type.Text)
        Screens.Raise(f, "ddl_Type_Leave")
        Assert.Equal({"P100001", "SPRINGFIELD"}, {f.txt_PremiseNo.Text, f.ddl_CityName.Text})
        f.txt_PremiseNo.Text = ""
        ' With the premise blanked, leaving City refills it and adds the site id, county and zip.
        Screens.Raise(f, "ddl_CityName_Leave")
        Assert.Equal({"P100001", "5001", "GREENE", "62701"}, {f.txt_PremiseNo.Text, f.txt_SiteID.Text, f.ddl_CountyName.Text, f.txt_zipcode.Text})
    End Sub

    <Fact>
    Public Sub Premise_lookup_refuses_an_empty_or_ambiguous_address()
        Dim f = Open()
        Using d As New Dialogs With {.Answer = "OK"}
            ' An empty address finds no match. 42 ELM AVE matches more than one city, so the user
            ' is asked to choose one.
            Screens.Raise(f, "ddl_Type_Leave")
            f.txt_StreetNo.Text = "42"
            f.ddl_StreetName.Text = "ELM"
            f.ddl_Type.Text = "AVE"
            Screens.Raise(f, "ddl_Type_Leave")
            Assert.Equal({"Address does not matches. Check it again.", "Multiple Address, Choose correct city ."}, d.Messages)
        End Using
        Assert.Equal("", f.txt_PremiseNo.Text)
    End Sub

    <Fact>
    Public Sub An_ambiguous_or_unknown_address_clears_the_city_and_refills_its_list()
        Dim f = Open()
        Using d As New Dialogs With {.Answer = "OK"}
            f.txt_StreetNo.Text = "42"
            f.ddl_StreetName.Text = "ELM"
            f.ddl_Type.Text = "AVE"
            Screens.Raise(f, "ddl_Type_Leave")
            ' An ambiguous match clears the city and refills its list with every city, LAKEVIEW
            ' among them.
            Assert.Equal("", f.ddl_CityName.Text)
            Assert.Contains("LAKEVIEW", f.ddl_CityName.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("t_values"))))
            f.ddl_CityName.Text = "RIVERTON"
            f.txt_StreetNo.Text = "43"
            ' RIVERTON with number 43 matches nothing, which leaves both the premise and the city
            ' blank.
            Screens.Raise(f, "ddl_Type_Leave")
            Assert.Equal({"Multiple Address, Choose correct city .", "Address does not matches. Check it again."}, d.Messages)
        End Using
        Assert.Equal({"", ""}, {f.txt_PremiseNo.Text, f.ddl_CityName.Text})
    End Sub

    <Fact>
    Public Sub Site_id_and_LOA_fill_panel_2()
        Dim f = Open()
        f.cmb_formtype.Text = "Service Record-2"
        f.txt_SiteID2.Text = "5003"
        ' Site 5003 fills panel 2's address, premise, operating area and office name. Unknown site
        ' 999999 clears the address, including BLVD, SUITE and LOT.
        Screens.Raise(f, "txt_SiteID2_Validated")
        Assert.Equal({"42", "ELM", "RIVERTON", "P100003", "102", "South Local Office"}, {f.txt_StreetNo2.Text, f.ddl_StreetName2.Text, f.ddl_CityName2.Text, f.txt_PremiseNo2.Text, f.txt_OperatingArea2.Text, f.txt_LOCdescription2.Text})
        f.txt_BLVD2.Text = "B" : f.txt_SUITE2.Text = "S" : f.txt_LOT2.Text = "L"
        f.txt_SiteID2.Text = "999999"
        Screens.Raise(f, "txt_SiteID2_Validated")
        Assert.Equal({"", "", "", "", ""}, {f.txt_StreetNo2.Text, f.txt_PremiseNo2.Text, f.txt_BLVD2.Text, f.txt_SUITE2.Text, f.txt_LOT2.Text})
        f.ddl_LOA2.Text = "101"
        ' Leaving LOA fills the operating area and the office description from code 101.
        Screens.Raise(f, "ddl_LOA2_Leave")
        Assert.Equal({"101", "North Local Office"}, {f.txt_OperatingArea2.Text, f.txt_LOCdescription2.Text})
    End Sub

    <Fact>
    Public Sub Get_assetnum_copies_the_chosen_premise_into_the_form()
        Dim f = Open()
        f.txt_StreetNo.Text = "42"
        f.ddl_StreetName.Text = "ELM"
        Dim rows = 0
        Using d As New Dialogs With {.OnForm = Sub(g)
                                                   Dim grid = DirectCast(g, Get_premisePRIRATEC).gdv_overall
                                                   rows = grid.Rows.Count
                                                   ' CurrentCell is moved to row 1 to match the event
                                                   ' arguments, as a real double click would.
                                                   grid.CurrentCell = grid.Rows(1).Cells(0)
                                                   Screens.Raise(g, "gdv_overall_CellDoubleClick", New DataGridViewCellEventArgs(0, 1))
                                               End Sub}
            f.btn_premiselookup.PerformClick()
        End Using
        ' 42 ELM gives two premise rows, and choosing the second one copies P100003 with its full
        ' address into panel 1.
        Assert.Equal(2, rows)
        Assert.Equal({"P100003", "42", "ELM", "AVE", "RIVERTON", "BLUE", "RIVER TWP", "5003", "102"},
                     {f.txt_PremiseNo.Text, f.txt_StreetNo.Text, f.ddl_StreetName.Text, f.ddl_Type.Text, f.ddl_CityName.Text, f.ddl_CountyName.Text, f.ddl_TownshipName.Text, f.txt_SiteID.Text, f.ddl_LOA.Text})
    End Sub
End Class
