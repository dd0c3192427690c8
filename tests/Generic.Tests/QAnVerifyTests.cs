/*
 * These tests cover the QA and verify screen, opened from the start screen, and check its queues,
 * saves, status changes and pop-up forms against the database. The constructor clears files
 * 5900-5999 from every related table and builds the office, cabinet and drawer chain that gives
 * the card its division. It also adds a premise and a city for address lookups, and four files
 * that Key partly fills with keyed data. Leave raises a control's real Leave event, and Col reads
 * one column of a file's row. Pop-up forms are caught through Dialogs.OnForm and closed, so that
 * PerformClick can return.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Service_Order_DRATAVIO;
using Xunit;

/// <summary>
/// frm_QAnVerify ("QA and Verify") opened through the start's button, against MariaDB through the
/// SQL Server stand-in. The signed-in user (App.config) is 1; the tests use files 5901-5909, all
/// with QA user 1, and take QA user 1 off every other file so that the queues hold only these.
/// </summary>
public class QAnVerifyTests : IDisposable
{
    public QAnVerifyTests()
    {
        // Dependent rows are deleted by file id range before the files rows themselves.
        foreach (var t in new[] { "service_data", "file_dual_pdf", "mismatches", "service_card_remarks", "manual_qa_queue" })
            Db.Exec("DELETE FROM " + t + " WHERE file_id BETWEEN 5900 AND 5999");
        // Clears user 1's manual QA queue whatever the file id, so the manual QA test starts from
        // an empty queue.
        Db.Exec("DELETE FROM manual_qa_queue WHERE uid = 1");
        Db.Exec("DELETE FROM files WHERE file_id BETWEEN 5900 AND 5999");
        Db.Exec("UPDATE files SET qa_user = NULL WHERE qa_user = 1");
        // REPLACE inserts the row or overwrites the one with the same key, so repeated runs don't
        // fail on duplicates; drawer 5901 leads to cabinet 5901 and office 5901, whose name
        // CENTRAL the screen shows as the division.
        Db.Exec("REPLACE INTO offices (ID, NAME, env_id) VALUES (5901, 'CENTRAL', NULL)");
        Db.Exec("REPLACE INTO cabinets (ID, NAME, office_id) VALUES (5901, 'QA cabinet', 5901)");
        Db.Exec("REPLACE INTO drawers (ID, NAME, cabinet_id) VALUES (5901, 'QA drawer', 5901)");
        Db.Exec("DELETE FROM premises WHERE PREMISE_NO = '5901077'");
        // The address matches the 77 QUINCE test: street type WAY and town QVTOWN give premise
        // 5901077.
        Db.Exec("REPLACE INTO premises (PREMISE_NO, HOUSE_NO, ADDR_PREFIX_1, ADDR_PREFIX_2, STREET_NM, ADDR_SUFFIX_CD, STREET_SUFFIX_CD, TOWN_NM) " +
                "VALUES ('5901077', '77', '', '', 'QUINCE', '', 'WAY', 'QVTOWN')");
        // Deleting first keeps a single QVTOWN entry in the CITY list across runs.
        Db.Exec("DELETE FROM lookup_values WHERE t_values = 'QVTOWN'");
        Db.Exec("INSERT INTO lookup_values (list_name, t_values) VALUES ('CITY', 'QVTOWN')");
        // 5901 and 5902 keyed and waiting for QA, 5903 keyed with nothing stored, 5904 not keyed.
        for (int id = 5901; id <= 5904; id++)
            Db.Exec("INSERT INTO files (file_id, file_name, drawer_id, assigned_to, qa_user, processed, fstatus) VALUES (@p0, @p1, 5901, 1, 1, @p2, 'SUBMITTED')",
                id, "cards/qa/card_" + id + ".pdf", id == 5904 ? 0 : 1);
        Key(5901, "FORM-100BLK", "123", "MAIN", "first keying");
        // 5903 gets no service_data row, so it is in the queue but opens in SUBMIT mode.
        Key(5902, "Yellow", "9", "OAK", "second card");
    }

    /// <summary>
    /// Street suffix ST, city SPRINGFIELD and install date 2020-05-06 are fixed; the screen shows
    /// that date as 05/06/2020.
    /// </summary>
    private static void Key(int id, string type, string houseNo, string street, string remark) =>
        Db.Exec("INSERT INTO service_data (file_id, file_name, file_type, add_streetno, add_streetname, street_suffix_cd, city, remark, date_installed) " +
                "VALUES (@p0, @p1, @p2, @p3, @p4, 'ST', 'SPRINGFIELD', @p5, '2020-05-06')", id, "cards/qa/card_" + id + ".pdf", type, houseNo, street, remark);

    /// <summary>
    /// Only screens are closed here; the constructor's deletes reset the data for the next test.
    /// </summary>
    public void Dispose() => Screens.CloseAll();

    private static frm_QAnVerify Open() => Screens.Open<frm_QAnVerify>("QA and Verify");

    /// <summary>Focus leaving a box, as the Leave event the screen wires.</summary>
    private static void Leave(Control c) =>
        typeof(Control).GetMethod("OnLeave", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(c, new object[] { EventArgs.Empty });

    /// <summary>
    /// The column name is joined into the SQL text and only the id is a parameter; the result is an
    /// object compared as stored.
    /// </summary>
    private static object Col(string col, int id) => Db.Scalar("SELECT " + col + " FROM files WHERE file_id = @p0", id);

    [Fact]
    public void Opening_loads_the_first_card_waiting_for_QA_with_its_keyed_data()
    {
        // 5901 is the first keyed card in the queue, so it loads in UPDATE mode with its
        // FORM-100BLK panel.
        var f = Open();
        Assert.Equal("5901", f.txt_fileid.Text);
        Assert.Equal("cards/qa/card_5901.pdf", f.txt_filedesc.Text);
        Assert.Equal("CENTRAL", f.txt_div.Text);
        Assert.EndsWith("cards/qa/card_5901.pdf", f.AxPdf1.Text);
        Assert.Equal("FORM-100BLK", f.cmb_formtype.Text);
        Assert.True(f.Panel_100b.Visible);
        Assert.False(f.Panel_y.Visible);
        Assert.Equal("123", f.txt_100b_add1.Text);
        Assert.Equal("MAIN", f.cmb_100b_add3.Text);
        Assert.Equal("05/06/2020", f.txt_100b_dated.Text);
        Assert.Equal("UPDATE", f.btn_submit.Text);
    }

    [Fact]
    public void Next_prev_and_first_move_through_the_QA_queue_only()
    {
        var f = Open();
        // One Dialogs scope covers the whole walk, because the end-of-queue message has to be
        // captured in the middle of it.
        using (var d = new Dialogs { Answer = "OK" })
        {
            f.btn_next.PerformClick();
            Assert.Equal("5902", f.txt_fileid.Text);
            Assert.Equal("Yellow", f.cmb_formtype.Text);
            Assert.True(f.Panel_y.Visible);
            Assert.Equal("9", f.txt_y_add1.Text);
            f.btn_next.PerformClick();
            Assert.Equal("5903", f.txt_fileid.Text);
            Assert.Equal("SUBMIT", f.btn_submit.Text);
            f.btn_next.PerformClick(); // 5904 is not keyed: not in the queue
            Assert.Equal("5903", f.txt_fileid.Text);
            Assert.Equal("No More image files available.", d.Last);
            // Prev and First move only among the queued cards 5901-5903.
            f.btn_prev.PerformClick();
            Assert.Equal("5902", f.txt_fileid.Text);
            f.btn_first.PerformClick();
            Assert.Equal("5901", f.txt_fileid.Text);
        }
    }

    [Fact]
    public void Update_saves_the_corrected_card_marks_it_QA_verified_and_moves_on()
    {
        // The extra columns are set before Open so the form loads them; the size value contains a
        // double quote.
        Db.Exec("UPDATE service_data SET depth_of_main = '36', psig_for_minutes = '15', length_main_to_property_line_ft = 22, f_stub = 1, size_of_main = '4\"', pipe_type = 'PE' WHERE file_id = 5901");
        var f = Open();
        Assert.Equal(new[] { "36", "15", "22", "True", "4\"", "PE" }, new[] { f.txt_100b_deptmain.Text, f.txt_100b_psigmin.Text, f.txt_100b_mainln_ft.Text, f.chk_stub.Checked.ToString(), f.cmb_100b_mainsize.Text, f.cmb_100b_pipekind.Text });
        using (var d = new Dialogs { Answer = "OK" })
        {
            f.txt_100b_add1.Text = "125";
            f.txt_100b_remark.Text = "corrected by QA";
            f.txt_passcomment.Text = "house no. fixed";
            f.btn_submit.PerformClick();
        }
        var row = Db.Rows("SELECT add_streetno, remark, file_type, add_streetname FROM service_data WHERE file_id = 5901").Rows[0];
        Assert.Equal("125", row[0]);
        Assert.Equal("corrected by QA", row[1]);
        Assert.Equal("FORM-100BLK", row[2]);
        Assert.Equal("MAIN", row[3]);
        // ItemArray is compared with its types, so the expected values follow the column types: 22
        // as an int and f_stub as an sbyte.
        Assert.Equal(new object[] { "36", "15", 22, (sbyte)1, "4\"", "PE" }, Db.Rows("SELECT depth_of_main, psig_for_minutes, length_main_to_property_line_ft, f_stub, size_of_main, pipe_type FROM service_data WHERE file_id = 5901").Rows[0].ItemArray);
        // The pass comment box ends up in files.last_remark, next to qa_status VERIFIED.
        Assert.Equal("VERIFIED", Col("qa_status", 5901));
        Assert.Equal("house no. fixed", Col("last_remark", 5901));
        Assert.Equal("5902", f.txt_fileid.Text);
    }

    [Fact]
    public void Update_of_a_card_handed_to_the_client_is_refused()
    {
        Db.Exec("UPDATE files SET SUBMITTED_FLAG = 'Y' WHERE file_id = 5901");
        var f = Open();
        using (var d = new Dialogs { Answer = "OK" })
        {
            f.txt_100b_add1.Text = "999";
            f.btn_submit.PerformClick();
            Assert.StartsWith("Scraping Data for this service card has been submitted", d.Last);
        }
        Assert.Equal("123", Db.Scalar("SELECT add_streetno FROM service_data WHERE file_id = 5901"));
        // The refused update leaves qa_status as an empty string.
        Assert.Equal("", Col("qa_status", 5901));
    }

    [Fact]
    public void Mismatch_shows_the_reassign_box_and_is_logged_on_update()
    {
        var f = Open();
        Assert.False(f.txtreassignshow.Visible);
        // Checking Mismatch shows the reassign box and its label, and the next update writes one
        // mismatches row.
        f.radbtnmissmatch.Checked = true;
        Assert.True(f.txtreassignshow.Visible && f.Label62.Visible);
        using (new Dialogs { Answer = "OK" }) f.btn_submit.PerformClick();
        Assert.Equal(1L, Convert.ToInt64(Db.Scalar("SELECT COUNT(*) FROM mismatches WHERE file_id = 5901")));
        // Match undoes it: the next card's update logs none
        ((RadioButton)f.pnl_mismatch.Controls.Find("radbtnmatch", false).Single()).Checked = true;
        // That update moved the screen on to 5902, so the Match update that follows is checked
        // against 5902.
        Assert.False(f.radbtnmissmatch.Checked || f.txtreassignshow.Visible);
        using (new Dialogs { Answer = "OK" }) f.btn_submit.PerformClick();
        Assert.Equal(0L, Convert.ToInt64(Db.Scalar("SELECT COUNT(*) FROM mismatches WHERE file_id = 5902")));
    }

    [Fact]
    public void Reset_reloads_the_stored_card()
    {
        var f = Open();
        f.txt_100b_add1.Text = "555";
        // Reset loads the stored values again, discarding the typed 555.
        using (new Dialogs { Answer = "OK" }) f.btn_reset.PerformClick();
        Assert.Equal("123", f.txt_100b_add1.Text);
    }

    [Fact]
    public void Pass_hands_the_card_on_with_the_comment_and_loads_the_next()
    {
        var f = Open();
        f.txt_passcomment.Text = "card unreadable";
        // Pass writes PASSED and the comment to files, adds a PASS row to service_card_remarks,
        // and loads 5902.
        using (new Dialogs { Answer = "OK" }) f.btn_pass.PerformClick();
        Assert.Equal("PASSED", Col("qa_status", 5901));
        Assert.Equal("card unreadable", Col("last_remark", 5901));
        Assert.Equal("PASS", Db.Scalar("SELECT remark_type FROM service_card_remarks WHERE file_id = 5901"));
        Assert.Equal("5902", f.txt_fileid.Text);
    }

    [Fact]
    public void Verified_in_QA_mode_sends_the_card_to_verify_mode_where_it_is_verified()
    {
        var f = Open();
        using (var d = new Dialogs { Answer = "OK" })
        {
            // In QA mode Verified sets qa_status Q and moves on; switching to verify mode hides
            // txt_increment and loads the Q queue, whose only card is 5901, and Verified there
            // sets V.
            f.btn_verified.PerformClick();
            Assert.Equal("Q", Col("qa_status", 5901));
            Assert.Equal("5902", f.txt_fileid.Text);
            f.rbt_verify.Checked = true;
            Assert.False(f.txt_increment.Visible);
            Assert.Equal("5901", f.txt_fileid.Text);
            f.btn_verified.PerformClick();
            Assert.Equal("No More image files available.", d.Last); // the verify queue is empty now
        }
        Assert.Equal("V", Col("qa_status", 5901));
    }

    [Fact]
    public void Quick_view_opens_the_current_card()
    {
        var f = Open();
        Form shown = null;
        // OnForm receives each form the click shows and closes it; Common.imageid must then hold
        // the current card's id.
        using (new Dialogs { OnForm = x => { shown = x; x.Close(); } })
            f.btn_quckview.PerformClick();
        Assert.Equal("frm_quickview", shown.Name);
        Assert.Equal("5901", Convert.ToString(Service_Order_DRATAVIO.commonUser.Common.imageid));
    }

    [Fact]
    public void Flip_switches_between_the_two_PDFs_of_a_card()
    {
        // A second PDF row for 5901 enables Flip; Flip shows the back, Flip2 returns to the front,
        // and 5902 has no second PDF, so Flip is disabled there.
        Db.Exec("INSERT INTO file_dual_pdf (file_id, file_desc) VALUES (5901, 'cards/qa/card_5901_back.pdf')");
        var f = Open();
        Assert.True(f.btn_flip.Enabled);
        f.btn_flip.PerformClick();
        Assert.Equal("cards/qa/card_5901_back.pdf", f.txt_filedesc.Text);
        Assert.EndsWith("cards/qa/card_5901_back.pdf", f.AxPdf1.Text);
        f.btn_flip2.PerformClick();
        Assert.Equal("cards/qa/card_5901.pdf", f.txt_filedesc.Text);
        f.btn_next.PerformClick();
        Assert.False(f.btn_flip.Enabled);
    }

    [Fact]
    public void Premise_lookup_opens_the_search_with_the_cards_address()
    {
        var f = Open();
        Form shown = null;
        string houseNo = null;
        // The search form's house number box must be prefilled from the card, which holds 123.
        using (new Dialogs { OnForm = x => { shown = x; houseNo = x.Controls.Find("txt_1_add1", true).Single().Text; x.Close(); } })
            f.btn_premiselookup.PerformClick();
        Assert.IsType<S_Get_premise_PRIRATEC>(shown);
        Assert.Equal("123", houseNo);
    }

    [Fact]
    public void Leaving_the_city_fills_the_premise_number_and_the_street_assists_the_type()
    {
        var f = Open();
        f.txt_100b_add1.Text = "77";
        f.cmb_100b_add3.Text = "QUINCE";
        // Clearing the street type lets leaving the street fill it from the premise, giving WAY.
        f.cmb_100b_add4.Text = "";
        Screens.Raise(f, "cmb_100b_add3_Leave");
        Assert.Equal("WAY", f.cmb_100b_add4.Text);
        f.cmb_100b_city.Text = "QVTOWN";
        // Leaving the city matches house 77, QUINCE and QVTOWN to premise 5901077.
        Screens.Raise(f, "cmb_100b_city_Leave");
        Assert.Equal("5901077", f.txt_100b_premiseno.Text);
    }

    [Fact]
    public void Card_type_shows_its_panel_and_fills_its_lists()
    {
        var f = Open();
        // ORIGINAL shows Panel_q and binds its city list to the CITY lookup values, which include
        // QVTOWN.
        f.cmb_formtype.Text = "ORIGINAL";
        Assert.True(f.Panel_q.Visible);
        Assert.False(f.Panel_100b.Visible);
        Assert.Contains("QVTOWN", ((System.Data.DataTable)f.cmb_q_city.DataSource).Rows.Cast<System.Data.DataRow>().Select(r => r["t_values"].ToString()));
    }

    [Fact]
    public void Date_boxes_are_rewritten_as_MM_dd_yyyy_and_bad_dates_refused()
    {
        var f = Open();
        f.txt_100b_dated.Text = "5/7/2021";
        Leave(f.txt_100b_dated);
        Assert.Equal("05/07/2021", f.txt_100b_dated.Text);
        // Month 31 is invalid, so the box keeps the text and shows the format message.
        f.txt_100b_dated.Text = "31/31/2021";
        using (var d = new Dialogs { Answer = "OK" })
        {
            Leave(f.txt_100b_dated);
            Assert.Equal("Invalid Date Format.", d.Last);
        }
        Assert.Equal("31/31/2021", f.txt_100b_dated.Text);
    }

    [Fact]
    public void Manual_QA_popup_queues_the_ids_and_loads_the_first_into_the_open_QA_screen()
    {
        // Setting processed to 0 makes 5904 unkeyed, so when it is queued it loads in SUBMIT mode.
        Db.Exec("UPDATE files SET processed = 0 WHERE file_id = 5904");
        Action<string> queue = ids =>
        {
            // Each call clicks Manual QA on the newest main form, checks that Enter is not
            // swallowed by the id box, types the ids and clicks Add.
            var main = Application.OpenForms.OfType<frm_main>().Last();
            main.Controls[0].Controls.OfType<Button>().First(b => b.Text == "Manual QA").PerformClick();
            var popup = Application.OpenForms.OfType<frm_manualpopup>().Single();
            var enter = new KeyPressEventArgs('\r'); // Enter puts the next id on its own line
            Screens.Raise(popup, "txt_fileid_KeyPress", enter);
            Assert.False(enter.Handled);
            popup.Controls.Find("txt_fileid", true).Single().Text = ids;
            ((Button)popup.Controls.Find("btn_add", true).Single()).PerformClick();
        };
        // with the QA screen closed the ids are queued all the same
        Open().Close();
        // The QA screen is closed at this point; the id must still be stored in manual_qa_queue.
        queue("5904");
        var f = Open();
        // The screen is already open, so the queue keeps 5904 first and only adds 5902 after it.
        queue("5902");
        Assert.Equal(new[] { 5904, 5902 }, Db.Rows("SELECT file_id FROM manual_qa_queue WHERE uid = 1 AND done = 0 ORDER BY id").Rows.Cast<System.Data.DataRow>().Select(r => Convert.ToInt32(r[0])));
        // The open screen shows the first queued card, 5904, in SUBMIT mode because it has no
        // keyed data.
        Assert.Equal("5904", f.txt_fileid.Text);
        Assert.Equal("cards/qa/card_5904.pdf", f.txt_filedesc.Text);
        Assert.Equal("SUBMIT", f.btn_submit.Text);
    }

    [Fact]
    public void Update_of_a_FORM_200BLK_card_with_a_blank_length_saves()
    {
        Db.Exec("UPDATE service_data SET file_type = 'FORM-200BLK' WHERE file_id = 5901");
        var f = Open();
        // A blank length must not block the FORM-200BLK update; the changed house number proves
        // the save happened.
        f.txt_pipesize_length.Text = "";
        f.txthouseNo1.Text = "124";
        using (new Dialogs { Answer = "OK" }) f.btn_submit.PerformClick();
        Assert.Equal("124", Db.Scalar("SELECT add_streetno FROM service_data WHERE file_id = 5901"));
    }

    [Fact]
    public void Update_of_a_FORM_200BLK_card_refuses_a_length_that_is_no_number_and_stores_the_remark_as_typed()
    {
        Db.Exec("UPDATE service_data SET file_type = 'FORM-200BLK' WHERE file_id = 5901");
        var f = Open();
        f.txt_Remarks.Text = "QA's note";
        // "2a" is refused with a message naming it, and the card stays on screen; the remark with
        // an apostrophe is then saved as typed.
        f.txt_pipesize_length.Text = "2a";
        using (var d = new Dialogs { Answer = "OK" })
        {
            f.btn_submit.PerformClick();
            Assert.Contains("2a", d.Last);
            Assert.Equal("5901", f.txt_fileid.Text);
            f.txt_pipesize_length.Text = "2";
            f.btn_submit.PerformClick();
        }
        Assert.Equal("QA's note", Db.Scalar("SELECT remark FROM service_data WHERE file_id = 5901"));
    }

    [Fact]
    public void Update_of_an_Orange_card_keeps_its_second_prefix()
    {
        // The Orange card's second prefix N must load into its box and survive the update
        // unchanged.
        Db.Exec("UPDATE service_data SET file_type = 'Orange', add_prefix_2 = 'N' WHERE file_id = 5901");
        var f = Open();
        Assert.Equal("N", f.cmb_3_add2_1.Text);
        using (new Dialogs { Answer = "OK" }) f.btn_submit.PerformClick();
        Assert.Equal("N", Db.Scalar("SELECT add_prefix_2 FROM service_data WHERE file_id = 5901"));
    }

    [Fact]
    public void Reset_of_a_new_Form_80I_card_clears_its_service_inches()
    {
        var f = Open();
        using (new Dialogs { Answer = "OK" }) f.btn_next.PerformClick();
        // Two Next clicks reach 5903, which has no keyed data; Reset on such a card clears the
        // typed service inches.
        using (new Dialogs { Answer = "OK" }) f.btn_next.PerformClick();
        Assert.Equal("SUBMIT", f.btn_submit.Text);
        f.cmb_formtype.Text = "Form-80I";
        f.txt_6_ser_in.Text = "7";
        using (new Dialogs { Answer = "OK" }) f.btn_reset.PerformClick();
        Assert.Equal("", f.txt_6_ser_in.Text);
    }
}
