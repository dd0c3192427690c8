/*
 * These xUnit tests drive the data entry screen the way a user would, through its buttons, combo
 * boxes and event handlers, and then check both the form's controls and the rows in service_data
 * and files. The constructor closes any open screens and rebuilds the fixture: cards 701-703, pipe
 * lookup values marked with a T7 prefix, and premise P701. Dispose gives the lent cards back to
 * user 1. The screen loads a card as soon as it opens, so each test changes the database before it
 * calls Screens.Open. Message boxes are caught by a Dialogs scope, so d.Last and d.Messages must
 * be read inside its using block.
 */
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Service_Order_DRATAVIO;
using Xunit;

/// <summary>
/// Generic data entry (frm_dataentry) opened from the start's "Data Entry" button, signed in as
/// user 1 (App.config). Cards 701-703 are the user's only ones while a test runs (the others are
/// lent to user 9701): 701 and 702 not keyed yet.
/// </summary>
public class DataentryTests : IDisposable
{
    public DataentryTests()
    {
        // Closing screens first means a form left open by an earlier test cannot keep showing a
        // card whose rows are about to be replaced.
        Screens.CloseAll();
        Db.Exec("DELETE FROM service_data WHERE file_id BETWEEN 701 AND 703");
        Db.Exec("DELETE FROM files WHERE file_id BETWEEN 701 AND 703");
        // Lends every other card of user 1 to 9701, so the only cards the screen can load are
        // 701-703; Dispose reverses this.
        Db.Exec("UPDATE files SET assigned_to = 9701 WHERE assigned_to = 1");
        Db.Exec("INSERT INTO files (file_id, file_name, assigned_to, division) VALUES " +
                "(701, 'cards/701.pdf', 1, 'CENTRAL'), (702, 'cards/702.pdf', 1, 'CENTRAL'), (703, 'cards/703.pdf', 1, 'EASTERN')");
        // The T7 prefix marks the test's own lookup rows, so this delete removes them and leaves
        // the real PIPE SIZE and PIPE TYPE entries alone.
        Db.Exec("DELETE FROM lookup_values WHERE list_name IN ('PIPE SIZE', 'PIPE TYPE') AND t_values LIKE 'T7%'");
        Db.Exec("INSERT INTO lookup_values (list_name, t_values) VALUES ('PIPE SIZE', 'T7 1/2'), ('PIPE SIZE', 'T7 1'), ('PIPE TYPE', 'T7 STEEL')");
        Db.Exec("DELETE FROM premises WHERE PREMISE_NO = 'P701'");
        // This premise matches card 701's address: house 701, street T7 ELM, suffix ST and town T7
        // TOWN, which AddressAssist_FindsStreetTypeTownAndPremise walks through.
        Db.Exec("INSERT INTO premises (PREMISE_NO, HOUSE_NO, STREET_NM, STREET_SUFFIX_CD, TOWN_NM) VALUES ('P701', '701', 'T7 ELM', 'ST', 'T7 TOWN')");
    }

    public void Dispose()
    {
        Screens.CloseAll();
        // Undoes the lending in the constructor; cards 701-703 stay assigned to user 1 until the
        // next constructor deletes them.
        Db.Exec("UPDATE files SET assigned_to = 1 WHERE assigned_to = 9701");
    }

    /// <summary>Keyed data of card 701 as the screen stores a Yellow card.</summary>
    private static void KeyYellow(int fileId, string houseNo, int processed = 1)
    {
        // The trailing arguments bind to @p0 and @p1 in order; street T7 ELM and length 7 are
        // fixed, and the update test reads the 7 back as the text "7".
        Db.Exec("INSERT INTO service_data (file_id, file_type, add_streetno, add_streetname, length_main_to_curb_valve_ft) VALUES (@p0, 'Yellow', @p1, 'T7 ELM', 7)", fileId, houseNo);
        // In this statement @p0 is still fileId and @p1 is processed, even though @p1 appears
        // first in the SQL text; processed = 1 is what makes the screen treat the card as keyed.
        Db.Exec("UPDATE files SET processed = @p1 WHERE file_id = @p0", fileId, processed);
    }

    [Fact]
    public void Load_OpensFirstUnkeyedCard()
    {
        // With nothing keyed the lowest card, 701, comes first; AxPdf1.Text carries the file name
        // the viewer was given.
        var f = Screens.Open<frm_dataentry>("Data Entry");
        Assert.Equal("701", f.txt_fileid.Text);
        Assert.Equal("cards/701.pdf", f.txt_filedesc.Text);
        Assert.Equal("CENTRAL", f.txt_div.Text);
        Assert.Equal("cards/701.pdf", f.AxPdf1.Text);
        Assert.Equal("SUBMIT", f.btn_submit.Text.Trim());
    }

    [Fact]
    public void CardType_ShowsItsPanelOnlyAndFillsItsLists()
    {
        var f = Screens.Open<frm_dataentry>("Data Entry");
        f.cmb_formtype.Text = "Yellow";
        Assert.True(f.pnl_yellow.Visible);
        // Every card panel on the form; Assert.Single requires exactly one of them to be visible
        // after each change of card type.
        var panels = new Control[] { f.Panel_100b, f.Panel_100b_Misc, f.Panel_200b, f.Panel_200b_Misc, f.Panel_200b_Page1, f.pnl_yellow, f.pnl_white, f.pnl_orange, f.Panel4, f.Panel5, f.Panel6, f.Panel7, f.Panel8, f.Panel9, f.Panel10, f.Panela, f.Panelq, f.Panelr, f.Panell };
        Assert.Single(panels, p => p.Visible);
        // The size list is bound to a DataTable whose t_values column comes from lookup_values;
        // SelectedIndex -1 means no size is preselected.
        var sizes = ((DataTable)f.cmb_y_pipesize.DataSource).Rows.Cast<DataRow>().Select(r => (string)r["t_values"]).ToList();
        Assert.Contains("T7 1/2", sizes);
        Assert.Equal(-1, f.cmb_y_pipesize.SelectedIndex);

        f.cmb_formtype.Text = "FORM-200BLK-PAGE1";
        Assert.True(f.Panel_200b_Page1.Visible);
        Assert.Single(panels, p => p.Visible);
    }

    [Fact]
    public void Submit_StoresNewCardAndMovesToNext()
    {
        var f = Screens.Open<frm_dataentry>("Data Entry");
        f.cmb_formtype.Text = "Yellow";
        f.txt_y_add1.Text = "701";
        f.cmb_y_add3.Text = "T7 ELM";
        f.txt_y_ser_ft.Text = "12";
        // Selects by value, so "T7 1" must exist among the list's t_values; it is stored in
        // PIPE_SIZE.
        f.cmb_y_pipesize.SelectedValue = "T7 1";
        f.chk_stub.Checked = true;
        using (var d = new Dialogs { Answer = "OK" })
        {
            f.btn_submit.PerformClick();
            Assert.Contains("Record Added Successfully!!", d.Messages);
        }
        var row = Db.Rows("SELECT file_type, add_streetno, add_streetname, length_main_to_curb_valve_ft, PIPE_SIZE, f_stub FROM service_data WHERE file_id = 701").Rows[0];
        Assert.Equal("Yellow", row["file_type"]);
        Assert.Equal("701", row["add_streetno"]);
        Assert.Equal("T7 ELM", row["add_streetname"]);
        // The value is converted so the check does not depend on which integer type the column
        // comes back as.
        Assert.Equal(12, Convert.ToInt32(row["length_main_to_curb_valve_ft"]));
        Assert.Equal("T7 1", row["PIPE_SIZE"]);
        Assert.Equal(1, Convert.ToInt32(row["f_stub"]));
        // A first save sets fstatus to SUBMITTED, while saving a card that was already keyed sets
        // it to UPDATED (see the update test).
        Assert.Equal("SUBMITTED", Db.Scalar("SELECT fstatus FROM files WHERE file_id = 701"));
        // After a save the screen moves to the next unkeyed card and returns to SUBMIT mode.
        Assert.Equal("702", f.txt_fileid.Text);
        Assert.Equal("SUBMIT", f.btn_submit.Text.Trim());
    }

    [Fact]
    public void Update_ComesBackToKeyedCardAndStoresChange()
    {
        KeyYellow(701, "15");
        // With 702 and 703 also marked processed, no card is left unkeyed, so the screen falls
        // back to keyed card 701 in UPDATE mode and loads its stored values.
        Db.Exec("UPDATE files SET processed = 1 WHERE file_id IN (702, 703)");
        var f = Screens.Open<frm_dataentry>("Data Entry");
        Assert.Equal("701", f.txt_fileid.Text);
        Assert.Equal("UPDATE", f.btn_submit.Text.Trim());
        Assert.Equal("Yellow", f.cmb_formtype.Text);
        Assert.Equal("15", f.txt_y_add1.Text);
        Assert.Equal("7", f.txt_y_ser_ft.Text);
        f.txt_y_add1.Text = "17";
        using (new Dialogs { Answer = "OK" })
            f.btn_submit.PerformClick();
        Assert.Equal("17", Db.Scalar("SELECT add_streetno FROM service_data WHERE file_id = 701"));
        Assert.Equal("UPDATED", Db.Scalar("SELECT fstatus FROM files WHERE file_id = 701"));
    }

    [Fact]
    public void Apostrophes_AreStoredAsTypedAndFindTheirListItemAgain()
    {
        // Passed as a parameter, so the value containing an apostrophe reaches the table exactly
        // as written.
        Db.Exec("INSERT INTO lookup_values (list_name, t_values) VALUES ('PIPE SIZE', @p0)", "T7 3/4'");
        var f = Screens.Open<frm_dataentry>("Data Entry");
        f.cmb_formtype.Text = "Yellow";
        f.txt_y_add1.Text = "701";
        f.cmb_y_pipesize.SelectedValue = "T7 3/4'";
        f.txt_y_remark.Text = "O'Neil's yard";
        using (new Dialogs { Answer = "OK" })
            f.btn_submit.PerformClick();
        Assert.Equal(new object[] { "T7 3/4'", "O'Neil's yard" }, Db.Rows("SELECT PIPE_SIZE, remark FROM service_data WHERE file_id = 701").Rows[0].ItemArray);
        Screens.CloseAll();
        // After the reopen, marking the other cards processed makes 701 the card that loads; the
        // second save, with no edits, must write the apostrophes back unchanged.
        Db.Exec("UPDATE files SET processed = 1 WHERE file_id IN (702, 703)");
        f = Screens.Open<frm_dataentry>("Data Entry");
        Assert.Equal("T7 3/4'", f.cmb_y_pipesize.SelectedValue);
        using (new Dialogs { Answer = "OK" })
            f.btn_submit.PerformClick();
        Assert.Equal(new object[] { "T7 3/4'", "O'Neil's yard" }, Db.Rows("SELECT PIPE_SIZE, remark FROM service_data WHERE file_id = 701").Rows[0].ItemArray);
    }

    [Fact]
    public void Update_WithALengthThatIsNoNumberShowsWhyAndKeepsTheCard()
    {
        KeyYellow(701, "15");
        Db.Exec("UPDATE files SET processed = 1 WHERE file_id IN (702, 703)");
        var f = Screens.Open<frm_dataentry>("Data Entry");
        f.txt_y_add1.Text = "17";
        // "7a" cannot be stored as a length: the message must name it, the row must keep 15, and
        // the screen must stay on the card so the corrected value saves on the second click.
        f.txt_y_ser_ft.Text = "7a";
        using (var d = new Dialogs { Answer = "OK" })
        {
            f.btn_submit.PerformClick();
            Assert.Contains("7a", d.Last);
            Assert.Equal("15", Db.Scalar("SELECT add_streetno FROM service_data WHERE file_id = 701"));
            f.txt_y_ser_ft.Text = "8";
            f.btn_submit.PerformClick();
        }
        Assert.Equal("17", Db.Scalar("SELECT add_streetno FROM service_data WHERE file_id = 701"));
    }

    [Fact]
    public void Update_RefusedOnceCardIsSubmittedToClient()
    {
        KeyYellow(701, "15");
        // SUBMITTED_FLAG 'Y' marks a card already handed to the client; the update is refused and
        // the stored house number stays 15.
        Db.Exec("UPDATE files SET SUBMITTED_FLAG = 'Y' WHERE file_id = 701");
        Db.Exec("UPDATE files SET processed = 1 WHERE file_id IN (702, 703)");
        var f = Screens.Open<frm_dataentry>("Data Entry");
        f.txt_y_add1.Text = "17";
        using (var d = new Dialogs { Answer = "OK" })
        {
            f.btn_submit.PerformClick();
            Assert.StartsWith("Scraping Data for this service card has been submitted", d.Last);
        }
        Assert.Equal("15", Db.Scalar("SELECT add_streetno FROM service_data WHERE file_id = 701"));
    }

    [Fact]
    public void Rewind_BringsPreviousCardsValuesIntoThisCard()
    {
        // Only 701 is keyed, so the screen opens on 702; Rewind copies 701's values into the form
        // but keeps 702 as the file id.
        KeyYellow(701, "15");
        var f = Screens.Open<frm_dataentry>("Data Entry");
        Assert.Equal("702", f.txt_fileid.Text);
        f.btn_rewind.PerformClick();
        Assert.Equal("Yellow", f.cmb_formtype.Text);
        Assert.Equal("15", f.txt_y_add1.Text);
        Assert.Equal("T7 ELM", f.cmb_y_add3.Text);
        Assert.Equal("702", f.txt_fileid.Text);
    }

    [Fact]
    public void Rewind_OnFirstCardSaysThereIsNone()
    {
        // 701 is the first card, so there is no earlier keyed card to copy from.
        var f = Screens.Open<frm_dataentry>("Data Entry");
        Assert.Equal("701", f.txt_fileid.Text);
        using (var d = new Dialogs())
        {
            f.btn_rewind.PerformClick();
            Assert.Equal("No Previous Record available.", d.Last);
        }
    }

    [Fact]
    public void Rewind_OfTwoHundredBlockMiscFillsItsOwnBoxes()
    {
        // The stored length 44 must land in the misc panel's own box; the date column was never
        // set, so its box stays blank.
        Db.Exec("INSERT INTO service_data (file_id, file_type, length_main_to_curb_valve_ft) VALUES (701, 'FORM-200BLK-MISC', 44)");
        Db.Exec("UPDATE files SET processed = 1 WHERE file_id = 701");
        var f = Screens.Open<frm_dataentry>("Data Entry");
        Assert.Equal("702", f.txt_fileid.Text);
        f.btn_rewind.PerformClick();
        Assert.Equal("44", f.txtmainToBackOfCurb_m.Text);
        Assert.Equal("", f.txtDate_m.Text);
    }

    [Fact]
    public void AddressAssist_FindsStreetTypeTownAndPremise()
    {
        var f = Screens.Open<frm_dataentry>("Data Entry");
        f.cmb_formtype.Text = "FORM-200BLK-PAGE1";
        f.txthouseNo.Text = "701";
        // Handlers are raised by name in the order focus would pass: entering the street box lists
        // streets, leaving it fills the suffix, leaving the suffix lists towns, and leaving the
        // city fills the premise number.
        Screens.Raise(f, "cmbStreetname_Enter");
        Assert.Contains("T7 ELM", ((DataTable)f.cmbStreetname.DataSource).Rows.Cast<DataRow>().Select(r => (string)r["street_nm"]));
        f.cmbStreetname.Text = "T7 ELM";
        Screens.Raise(f, "cmbStreetname_Leave");
        Assert.Equal("ST", f.cmbsuffix2.Text);
        Screens.Raise(f, "cmbsuffix2_Leave");
        // Exactly one town is expected, the one on premise P701 for this house and street.
        Assert.Equal(new[] { "T7 TOWN" }, ((DataTable)f.cmb_200b_city_p1.DataSource).Rows.Cast<DataRow>().Select(r => (string)r["t_values"]));
        f.cmb_200b_city_p1.Text = "T7 TOWN";
        Screens.Raise(f, "cmb_l_city_Leave");
        Assert.Equal("P701", f.txt_200b_premiseno_p1.Text);
    }

    [Fact]
    public void DateCheck_RewritesDateAndRejectsOtherText()
    {
        var f = Screens.Open<frm_dataentry>("Data Entry");
        f.cmb_formtype.Text = "FORM-200BLK-PAGE1";
        f.txtDate_p1.Text = "3/4/2001";
        // "3/4/2001" is rewritten to zero-padded MM/dd/yyyy, giving "03/04/2001".
        Leave(f, "txtDate_p1_Leave", f.txtDate_p1);
        Assert.Equal("03/04/2001", f.txtDate_p1.Text);
        f.txt_Retired_date_p1.Text = "not a date";
        using (var d = new Dialogs())
        {
            Leave(f, "txt_Retired_date_p1_Leave", f.txt_Retired_date_p1);
            Assert.Equal("Invalid Date Format.", d.Last);
        }
        // A rejected date is left in the box as typed, not cleared.
        Assert.Equal("not a date", f.txt_Retired_date_p1.Text);
        // a date left unchecked is refused by the save, not stored as 1900-01-01
        f.txt_Retired_date_p1.Text = "13/45/1987";
        using (var d = new Dialogs { Answer = "OK" })
        {
            f.btn_submit.PerformClick();
            Assert.EndsWith("Record could not be added, Try Again", d.Messages.Single(m => m.Contains("Try Again")));
        }
        // Zero rows for 701 shows that the refused save wrote nothing at all.
        Assert.Equal(0L, Convert.ToInt64(Db.Scalar("SELECT COUNT(*) FROM service_data WHERE file_id = 701")));
    }

    /// <summary>A date box's Leave handler, with the box as sender as WinForms calls it.</summary>
    private static void Leave(Form f, string handler, Control box) =>
        f.GetType().GetMethod(handler, System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance)
            .Invoke(f, new object[] { box, EventArgs.Empty });
}
