/*
 * Exercises the Re-Data Entry screen against the database. The constructor deletes and reseeds
 * three cards, each assigned to user 1 and keyed once. Each test opens the screen through the main
 * window's button, sets its controls, clicks its buttons, and then reads back the screen or the
 * rows in service_redata, mismatches and files. Most tests wrap their steps in Dialogs, which
 * answers message boxes with OK and records their text so that a handler showing a message does
 * not block the test.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Service_Order_DRATAVIO;
using Xunit;

/// <summary>
/// frm_redataentry (Re-Data Entry): the second keying of a card that was keyed once. Cards
/// 9900001-9900003 are assigned to the configured user (1) and keyed once (service_data).
/// </summary>
public class RedataentryTests : IDisposable
{
    /// <summary>
    /// These are three consecutive ids, so Go can reach B or C by clicking Next from the id before
    /// it, and a BETWEEN A AND C range covers all three.
    /// </summary>
    const int A = 9900001, B = 9900002, C = 9900003;

    public RedataentryTests()
    {
        // Clears every table a keying or a submit writes for these ids, so no second keying,
        // mismatch or reentry flag from an earlier test remains; files rows are then inserted
        // fresh.
        foreach (var t in new[] { "files", "service_data", "service_redata", "mismatches" })
            Db.Exec("DELETE FROM " + t + " WHERE file_id BETWEEN @p0 AND @p1", A, C);
        // Removes the premise that Leaving_the_street_type_fills_the_premise_number inserts
        // without deleting it first.
        Db.Exec("DELETE FROM premises WHERE PREMISE_NO = 'RD-P1'");
        foreach (var id in new[] { A, B, C })
        {
            // assigned_to = 1 puts these cards among user 1's cards, and the file name is what the
            // description and viewer checks compare against.
            Db.Exec("INSERT INTO files (file_id, file_name, assigned_to, division) VALUES (@p0, @p1, 1, 'CENTRAL')", id, "card" + id + ".pdf");
            // the first keying: a Yellow card at 12 Main St, Springfield
            Db.Exec("INSERT INTO service_data (file_id, file_name, file_type, add_streetno, add_streetname, city, service_wo_no, pressure, length_main_to_curb_valve_ft) " +
                    "VALUES (@p0, @p1, 'Yellow', '12', 'MAIN', 'Springfield', 'WO-7', 'LOW', 5)", id, "card" + id + ".pdf");
        }
    }

    /// <summary>
    /// xUnit builds a new instance for each test, so the seeding and this closing both happen once
    /// per test.
    /// </summary>
    public void Dispose() => Screens.CloseAll();

    /// <summary>
    /// The caption must match the main window's button text, and Screens.Open expects exactly one
    /// form of this type to be open.
    /// </summary>
    static frm_redataentry Open() => Screens.Open<frm_redataentry>("Re-Data Entry");

    /// <summary>Loads card id through Next from the id before it, as an operator moves on.</summary>
    static void Go(frm_redataentry f, int id)
    {
        // For B this sets 9900001, and clicking Next must land on 9900002; the assert stops the
        // test early if navigation went anywhere else.
        f.txt_fileid.Text = (id - 1).ToString();
        f.btn_next.PerformClick();
        Assert.Equal(id.ToString(), f.txt_fileid.Text);
    }

    /// <summary>Keys card A as Yellow: the same as the first keying except the city.</summary>
    static void KeyYellow(frm_redataentry f, string city)
    {
        f.cmb_formtype.Text = "Yellow";
        f.txt_y_add1.Text = "12";
        f.cmb_y_add3.Text = "MAIN";
        // City is the only value that differs from the seeded first keying, which used
        // Springfield.
        f.cmb_y_city.Text = city;
        f.txt_y_serno.Text = "WO-7";
        f.cmb_y_pressure.Text = "LOW";
        f.txt_y_ser_ft.Text = "5";
        // Every other length box is set to 0, and the Submit test expects no mismatch from these
        // boxes, only from city.
        foreach (var t in new[] { f.txt_y_ser_in, f.txt_y_depser_ft, f.txt_y_depser_in, f.txt_y_mainln_ft, f.txt_y_mainln_in, f.txt_y_propln_ft, f.txt_y_propln_in })
            t.Text = "0";
    }

    [Fact]
    public void Load_shows_the_first_card_of_the_user()
    {
        // The expected first card comes from the same query over all of user 1's keyed cards, so
        // the test does not assume that A is the smallest.
        var first = Convert.ToInt32(Db.Scalar("SELECT MIN(f.file_id) FROM files f WHERE f.assigned_to = 1 AND EXISTS (SELECT 1 FROM service_data d WHERE d.file_id = f.file_id)"));
        var f = Open();
        Assert.Equal(first.ToString(), f.txt_fileid.Text);
        Go(f, B);
        Assert.Equal("card" + B + ".pdf", f.txt_filedesc.Text);
        Assert.Equal("CENTRAL", f.txt_div.Text);
        // EndsWith is used because only the end of the viewer's text is known here.
        Assert.EndsWith("card" + B + ".pdf", f.AxPdf1.Text);
        // SUBMIT is shown for a card with no second keying yet, while
        // Update_rewrites_the_second_keying_without_logging expects UPDATE once one is stored.
        Assert.Equal("SUBMIT", f.btn_submit.Text);
    }

    [Fact]
    public void Navigation_moves_through_the_users_cards()
    {
        var f = Open();
        using (var d = new Dialogs { Answer = "OK" })
        {
            Go(f, B);
            f.btn_prev.PerformClick();
            Assert.Equal(A.ToString(), f.txt_fileid.Text);
            f.btn_last.PerformClick();
            // The expected ends come from the database rather than from A and C, since user 1 may
            // have keyed cards outside this range.
            Assert.Equal(Db.Scalar("SELECT MAX(f.file_id) FROM files f WHERE f.assigned_to = 1 AND EXISTS (SELECT 1 FROM service_data d WHERE d.file_id = f.file_id)").ToString(), f.txt_fileid.Text);
            f.btn_first.PerformClick();
            Assert.Equal(Db.Scalar("SELECT MIN(f.file_id) FROM files f WHERE f.assigned_to = 1 AND EXISTS (SELECT 1 FROM service_data d WHERE d.file_id = f.file_id)").ToString(), f.txt_fileid.Text);
        }
    }

    [Fact]
    public void Card_type_shows_its_panel_with_its_lists()
    {
        // Deleting and then inserting keeps exactly one 'RD 3/4' in PIPE SIZE, and it is in the
        // table before the screen is opened.
        Db.Exec("DELETE FROM lookup_values WHERE list_name = 'PIPE SIZE' AND t_values = 'RD 3/4'");
        Db.Exec("INSERT INTO lookup_values (list_name, t_values) VALUES ('PIPE SIZE', 'RD 3/4')");
        var f = Open();
        f.cmb_formtype.Text = "ORIGINAL";
        Assert.True(f.Panelq.Visible);
        Assert.False(f.pnl_yellow.Visible);
        // GetItemText compares the text shown for each item, whatever object type the items are.
        Assert.Contains("RD 3/4", f.cmb_q_pipesize.Items.Cast<object>().Select(i => f.cmb_q_pipesize.GetItemText(i)));
    }

    [Fact]
    public void Submit_stores_the_second_keying_and_logs_only_the_differing_fields()
    {
        var f = Open();
        using (var d = new Dialogs { Answer = "OK" })
        {
            Go(f, A);
            KeyYellow(f, "Columbia");
            f.btn_submit.PerformClick();
            Assert.Equal("Columbia", Db.Scalar("SELECT r.city FROM service_redata r WHERE r.file_id = @p0", A));
            var rows = Db.Rows("SELECT m.fieldname, m.field_values FROM mismatches m WHERE m.file_id = @p0", A);
            // Exactly one row is expected, because only the city differs, and the row holds the
            // second keying's value.
            Assert.Equal(new[] { "city=Columbia" }, rows.Rows.Cast<System.Data.DataRow>().Select(r => r[0] + "=" + r[1]).ToArray());
            Assert.Equal(1, Convert.ToInt32(Db.Scalar("SELECT f.reentry_done FROM files f WHERE f.file_id = @p0", A)));
            Assert.Equal(B.ToString(), f.txt_fileid.Text);
        }
    }

    [Fact]
    public void After_submit_the_next_new_card_starts_with_an_empty_form_80I_panel()
    {
        var f = Open();
        using (var d = new Dialogs { Answer = "OK" })
        {
            Go(f, A);
            f.cmb_formtype.Text = "Form-80I";
            // Only the inch box is non-zero, so the stored 7 can only come from txt_6_ser_in.
            foreach (var t in new[] { f.txt_6_ser_ft, f.txt_6_depser_ft, f.txt_6_depser_in, f.txt_6_lenmtrtomain }) t.Text = "0";
            f.txt_6_ser_in.Text = "7";
            f.btn_submit.PerformClick();
            Assert.Equal(7, Convert.ToInt32(Db.Scalar("SELECT r.length_main_to_curb_valve_in FROM service_redata r WHERE r.file_id = @p0", A)));
            Assert.Equal(B.ToString(), f.txt_fileid.Text);
            // An empty box, rather than 7, shows that the form is cleared on moving to B, which
            // has no second keying.
            Assert.Equal("", f.txt_6_ser_in.Text);
        }
    }

    [Fact]
    public void Update_rewrites_the_second_keying_without_logging()
    {
        var f = Open();
        using (var d = new Dialogs { Answer = "OK" })
        {
            Go(f, A);
            KeyYellow(f, "Columbia");
            f.btn_submit.PerformClick();
            // Returning to A loads its stored second keying, which switches the button to UPDATE.
            Go(f, A);
            Assert.Equal("UPDATE", f.btn_submit.Text);
            Assert.Equal("Columbia", f.cmb_y_city.Text);
            f.cmb_y_city.Text = "Aiken";
            f.btn_submit.PerformClick();
            Assert.Equal("Aiken", Db.Scalar("SELECT r.city FROM service_redata r WHERE r.file_id = @p0", A));
            // The count stays at one, the city row from the first submit, although Aiken also
            // differs from Springfield.
            Assert.Equal(1L, Convert.ToInt64(Db.Scalar("SELECT COUNT(*) FROM mismatches m WHERE m.file_id = @p0", A)));
        }
    }

    [Fact]
    public void Rewind_copies_the_previous_cards_second_keying()
    {
        var f = Open();
        using (var d = new Dialogs { Answer = "OK" })
        {
            Go(f, A);
            KeyYellow(f, "Columbia");
            f.btn_submit.PerformClick();
            Assert.Equal(B.ToString(), f.txt_fileid.Text);
            // Rewind on B fills the form from A's second keying, and A is the card just before B.
            f.btn_rewind.PerformClick();
            Assert.Equal("Yellow", f.cmb_formtype.Text);
            Assert.Equal("Columbia", f.cmb_y_city.Text);
            Assert.Equal("MAIN", f.cmb_y_add3.Text);
        }
    }

    [Fact]
    public void Rewind_on_the_first_card_says_there_is_no_previous_record()
    {
        var f = Open();
        using (var d = new Dialogs { Answer = "OK" })
        {
            // First moves to the user's lowest card, so there is no card before it.
            f.btn_first.PerformClick();
            f.btn_rewind.PerformClick();
            Assert.Equal("No Previous Record available.", d.Last);
        }
    }

    [Fact]
    public void Premise_lookup_opens_the_premise_dialog_with_the_address()
    {
        var f = Open();
        Form opened = null;
        // OnForm keeps the premise dialog and closes it, so the lookup click returns.
        using (var d = new Dialogs { Answer = "OK", OnForm = x => { opened = x; x.Close(); } })
        {
            Go(f, A);
            f.cmb_formtype.Text = "Yellow";
            f.txt_y_add1.Text = "12";
            f.cmb_y_add3.Text = "MAIN";
            f.btn_premiselookup.PerformClick();
        }
        // This is checked after Dialogs is disposed, and opened is still null if no modal form
        // other than a message box appeared.
        Assert.IsType<Get_premisePRIRATEC>(opened);
        Assert.Equal("12", opened.Controls.Find("txt_1_add1", true)[0].Text);
    }

    [Fact]
    public void Leaving_the_street_type_fills_the_premise_number()
    {
        // RDMAIN is only used here, so a lookup by house 12 and that street can only find RD-P1.
        Db.Exec("INSERT INTO premises (PREMISE_NO, HOUSE_NO, STREET_NM, STREET_SUFFIX_CD, TOWN_NM) VALUES ('RD-P1', '12', 'RDMAIN', 'ST', 'Springfield')");
        var f = Open();
        using (var d = new Dialogs { Answer = "OK" })
        {
            Go(f, A);
            f.cmb_formtype.Text = "ORIGINAL-R";
            f.txt_r_add1.Text = "12";
            f.cmb_r_add3.Text = "RDMAIN";
            // Enter is raised before Leave, as focus passing through the box would. Leaving the
            // street then fills the type ST, and leaving the type fills the premise number.
            Screens.Raise(f, "cmb_r_add3_Enter");
            Screens.Raise(f, "cmb_r_add3_Leave");
            Assert.Equal("ST", f.cmb_r_add4.Text);
            Screens.Raise(f, "cmb_r_add4_Leave");
            Assert.Equal("RD-P1", f.txt_r_premiseno.Text);
        }
    }

    /// <summary>The date box's Leave handler, with the box as its sender as the event gives it.</summary>
    static void LeaveDate(frm_redataentry f) =>
        typeof(frm_redataentry).GetMethod("txt_q_dated_Leave", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance)
            .Invoke(f, new object[] { f.txt_q_dated, EventArgs.Empty });

    [Fact]
    public void Leaving_the_original_date_checks_it()
    {
        var f = Open();
        using (var d = new Dialogs { Answer = "OK" })
        {
            f.cmb_formtype.Text = "ORIGINAL";
            f.txt_q_dated.Text = "3/4/2001";
            // LeaveDate is used here instead of Screens.Raise, which would pass the form rather
            // than the date box as the sender.
            LeaveDate(f);
            // 3/4/2001 is rewritten with two-digit month and day.
            Assert.Equal("03/04/2001", f.txt_q_dated.Text);
            // Neither 31 can be a month, so the handler shows a message, and Dialogs records it.
            f.txt_q_dated.Text = "31/31/2001";
            LeaveDate(f);
            Assert.Equal("Invalid Date Format.", d.Last);
        }
    }
}
