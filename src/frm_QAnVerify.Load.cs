/*
 * Runs a card QA and verification screen: it picks a card id from the current user's queue, loads
 * that card's PDF and header boxes, then reads the card's saved record and copies its columns into
 * the panel of the card's form type. get_qa_fileid and its wrappers produce the ids, and
 * getfiledetail takes one, calls check_dual_pdf, and then calls getfiledata with the same id.
 * These methods share conn and the cmd field, and every reader is opened with CloseConnection, so
 * each step reopens conn when it finds it Closed and the reader's close shuts it again. The
 * address assist handlers run on conn1 and refill street lists and street types as the user moves
 * between a card's address boxes.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Service_Order_DRATAVIO
{
    public partial class frm_QAnVerify : Form
    {
        // conn serves the lookups and updates; conn1 only the combo fills, which can run while a
        // reader is still open on conn (getfiledata sets the card type before reading the fields).
        private SqlConnection conn = new SqlConnection(Service_Order_DRATAVIO.commonUser.Common.conn);
        /// <summary>
        /// Fill_Streetname never opens conn1 itself, because SqlDataAdapter.Fill opens a closed
        /// connection and closes it again when done. Fill_Streetprefix opens conn1 explicitly and
        /// relies on its reader's CloseConnection to shut it.
        /// </summary>
        private SqlConnection conn1 = new SqlConnection(Service_Order_DRATAVIO.commonUser.Common.conn);
        /// <summary>
        /// Every lookup below assigns a new SqlCommand to this field before using it. No method
        /// depends on the command a previous call left here, so the shared field carries no state
        /// from one lookup to the next.
        /// </summary>
        private SqlCommand cmd = null;
        // Root of the card images; the procedures join it with the file's description.
        private string im_location = "\\\\files.example\\NCFiles\\";

        /// <summary>
        /// InitializeComponent creates the panels, combos, check boxes and PDF viewer that Load and
        /// every lookup below write to, so it has to run before any of them.
        /// </summary>
        public frm_QAnVerify()
        {
            this.InitializeComponent();
        }

        /// <summary>
        /// Lists the card types, starts in QA mode and loads the lowest card waiting for it.
        /// </summary>
        private void frm_QAnVerify_Load(object sender, EventArgs e)
        {
            // Each name must equal, character for character, the Tag of its panel and the column 2
            // value that getfiledata compares against. For example, "Form-X" and "FORM-IX" differ
            // in case, and both spellings must stay as written. Nothing below looks items up by
            // their index, so the order only sets what the user sees.
            this.cmb_formtype.Items.AddRange(new object[] { "FORM-100BLK", "FORM-100BLK-MISC", "FORM-200BLK", "FORM-200BLK-MISC", "FORM-200BLK-PAGE1", "Yellow", "MISC", "ORIGINAL", "ORIGINAL-R", "ABANDON-II", "Form-X", "FORM-IX", "ABANDON-I", "Form-954", "Form-80I", "White", "Orange", "Form235-B-702", "OD-9-6-38" });
            // This is set before the handler call because get_qa_fileid reads rbt_qa.Checked on
            // every lookup to send status "Q" or "V". The first lookup therefore walks the QA
            // queue.
            this.rbt_qa.Checked = true;
            // The handler is called directly, with rbt_verify as its sender, so it runs on load
            // whatever state the radio buttons were in before.
            this.rbt_verify_CheckedChanged(this.rbt_verify, EventArgs.Empty);
        }

        /// <summary>
        /// Shows the panel of the chosen card type (its Tag holds the type's name), hides the
        /// others, and loads that type's lists.
        /// </summary>
        private void cmb_formtype_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Only the form's direct child controls are checked. A tagged panel nested inside
            // another container is neither shown nor hidden by this loop.
            foreach (Control ctl in this.Controls)
            {
                // Panels without a Tag are skipped, so they keep whatever visibility they had,
                // whichever card type is picked.
                if (ctl is Panel && ctl.Tag != null)
                {
                    // CompareString with false makes a binary, case-sensitive comparison against
                    // the trimmed selector text. Picking "Form-X" hides a panel tagged "FORM-IX".
                    // Every tagged panel is set on each pass, so only panels whose Tag matches
                    // stay visible, and none do when the text matches no Tag.
                    ctl.Visible = Operators.CompareString(Conversions.ToString(ctl.Tag), this.cmb_formtype.Text.Trim(), false) == 0;
                }
            }
            // This runs after the visibility pass on every selection change. That includes the
            // change getfiledata makes when it puts column 2 into the selector before it sets
            // SelectedValue on the type's lists.
            this.Fill_All_ComboBoxes();
        }

        /// <summary>
        /// Runs one of the QA queue lookups: the id it returns, or 0 when there is none. The queue
        /// is the current user's cards waiting for QA ("Q" mode) or for verification ("V" mode).
        /// </summary>
        private object get_qa_fileid(string procedure, int file_id)
        {
            SqlDataReader sqldr;
            int fileid;

            // The previous reader's CloseConnection has normally closed conn already. It is opened
            // only when Closed, because calling Open on an open SqlConnection throws
            // InvalidOperationException.
            if (conn.State == ConnectionState.Closed)
                conn.Open();

            // Every procedure routed through this method gets the same three parameters, so each
            // one must accept @fileid, @qaverfiedby and @status under exactly those names.
            cmd = new SqlCommand(procedure, conn);
            cmd.CommandType = CommandType.StoredProcedure;
            // @fileid is the card to step from. getminfile_forQAnCheck passes 0 here, and the
            // wrappers pass the caller's id unchanged.
            cmd.Parameters.AddWithValue("@fileid", file_id);
            cmd.Parameters.AddWithValue("@qaverfiedby", Service_Order_DRATAVIO.commonUser.Common.uID);
            // The mode is read at call time, not cached. Toggling the radio buttons between two
            // lookups makes the next lookup walk the other queue, for example "V" after switching
            // to verify.
            cmd.Parameters.AddWithValue("@status", this.rbt_qa.Checked ? "Q" : "V");
            // With CloseConnection, sqldr.Close below also closes conn, so the method never closes
            // conn itself.
            sqldr = cmd.ExecuteReader(CommandBehavior.CloseConnection);

            // Only the first row's first column is used. It goes through ToString and then
            // ToInteger, so a value of 1042 becomes the int 1042. A DBNull becomes an empty
            // string, and ToInteger throws InvalidCastException on that, so the procedure must
            // return either no row or a non-null id.
            if (sqldr.Read())
                fileid = Conversions.ToInteger(sqldr[0].ToString());
            else
                fileid = 0;
            // Closing the reader also closes conn, which is why the next lookup finds it Closed
            // and reopens it.
            sqldr.Close();

            // The int is returned boxed as object. 0 stands for no card in that direction, and
            // getfiledetail treats an id of 0 as "show the placeholder".
            return fileid;
        }

        /// <summary>
        /// Gives the card after file_id in the current mode's queue, or 0. The procedure alone
        /// decides what "after" means.
        /// </summary>
        public object getnext_fileid(int file_id)
        {
            return this.get_qa_fileid("SO_FrmQaNextFileid", file_id);
        }

        /// <summary>
        /// Gives the card before file_id in the current mode's queue, or 0, using the same
        /// parameters and mode as getnext_fileid.
        /// </summary>
        public object getprev_fileid(int file_id)
        {
            return this.get_qa_fileid("SO_FrmQaPrevFileid", file_id);
        }

        /// <summary>
        /// Calls the same procedure as getminfile_forQAnCheck, but passes the caller's file_id
        /// instead of 0.
        /// </summary>
        public object getfirst_fileid(int file_id)
        {
            return this.get_qa_fileid("SO_FrmQaFirstFileid", file_id);
        }

        /// <summary>
        /// The lowest card waiting for the current mode, or 0.
        /// </summary>
        public object getminfile_forQAnCheck()
        {
            // Passes 0 as @fileid, so the result is whatever SO_FrmQaFirstFileid returns for id 0
            // in the current mode.
            return this.get_qa_fileid("SO_FrmQaFirstFileid", 0);
        }

        /// <summary>
        /// Returns true only when the procedure's first row has a non-null, non-empty first column
        /// (the card's data has been handed to the client).
        /// </summary>
        private object get_submitted_flag(int file_id)
        {
            SqlDataReader rdr;
            bool ret = false;
            // This follows the same open-only-when-Closed rule as the queue lookups, because the
            // last reader has usually closed conn already.
            if (conn.State == ConnectionState.Closed)
                conn.Open();
            // A local command is used here, so this call leaves the shared cmd field holding
            // whatever the last other lookup built.
            var _cmd = new SqlCommand("Get_submitted_flag", this.conn);
            _cmd.CommandType = CommandType.StoredProcedure;
            _cmd.Parameters.AddWithValue("@file_id", file_id);
            rdr = _cmd.ExecuteReader(CommandBehavior.CloseConnection);
            if (rdr.Read())
            {
                // NULL and an empty string both give false, and any other text, such as "X", gives
                // true. The column's type does not matter, because only its text is tested.
                if (!Information.IsDBNull(rdr[0]))
                {
                    if ((rdr[0].ToString() ?? "") != "")
                        ret = true;
                }
            }
            rdr.Close();
            // CloseConnection has normally closed conn by this point. This check closes it only if
            // it is still Open after the reader's close.
            if (this.conn.State == ConnectionState.Open)
                this.conn.Close();
            // The bool is returned boxed as object, in the same way the queue lookups return their
            // ids.
            return ret;
        }

        /// <summary>
        /// Loads one card into the screen: the PDF, its id, description and division, the dual-PDF
        /// flip buttons and the keyed data. Id 0 means no card: the placeholder PDF is shown and the
        /// id and description are cleared. Public: frm_manualpopup calls it on the open screen.
        /// </summary>
        public void getfiledetail(int file_id)
        {
            SqlDataReader sqldr;

            // conn is opened before the zero check, which is why the id-0 path has to close it
            // again before it returns.
            if (conn.State == ConnectionState.Closed)
                conn.Open();

            // 0 is the value the queue lookups return when no card is left in that direction, so
            // no query is made for it.
            if (file_id == 0)
            {
                // The placeholder PDF is taken from the same image root that the procedures use
                // for real cards.
                AxPdf1.LoadFile(im_location + "no_image.pdf");
                txt_fileid.Text = "";
                txt_filedesc.Text = "";
                if (conn.State == ConnectionState.Open)
                    conn.Close();
                // getfiledata is not reached on this path. The card panels and txt_div therefore
                // keep the values of the card shown before.
                return;
            }

            // The columns read are 0 for the id, 1 for the description, 3 for the division and 4
            // for the PDF path. Column 2 comes back but is not used here.
            cmd = new SqlCommand("SO_FrmQaVerify_getfiledetails", conn);
            cmd.CommandType = CommandType.StoredProcedure;
            cmd.Parameters.AddWithValue("@imglocation", im_location);
            cmd.Parameters.AddWithValue("@fileid", file_id);
            sqldr = cmd.ExecuteReader(CommandBehavior.CloseConnection);

            // When no row comes back, the id and description boxes and the viewer keep the
            // previous card's values, yet getfiledata below still runs with the new file_id.
            if (sqldr.Read())
            {
                // The id is converted to int and back, which normalizes its text, so "0042" is
                // shown as "42". A NULL or non-numeric id throws InvalidCastException here, with
                // the reader still open.
                txt_fileid.Text = Conversions.ToString(Conversions.ToInteger(sqldr[0].ToString()));
                txt_filedesc.Text = sqldr[1].ToString();
                // get_premiseno_CITY reads the division from this box.
                txt_div.Text = sqldr[3].ToString();
                AxPdf1.LoadFile(sqldr[4].ToString());
            }
            sqldr.Close();

            // This must come after txt_fileid is set, because check_dual_pdf reads the id from
            // that box, not from file_id. With a blank description, the flip buttons keep the
            // enabled state of the previous card.
            if ((txt_filedesc.Text.Trim()) != "")
                check_dual_pdf(txt_filedesc.Text);

            // This runs last, so the saved data is read only once the header boxes and flip
            // buttons belong to the same card.
            getfiledata(file_id);
        }

        /// <summary>
        /// Both flip buttons are enabled when the card has a second PDF, and disabled otherwise.
        /// </summary>
        private void check_dual_pdf(string file_desc)
        {
            SqlDataReader sqldr;

            // Each earlier reader has closed conn through CloseConnection, so it is normally
            // reopened here.
            if (conn.State == ConnectionState.Closed)
                conn.Open();

            // Any returned row counts as a second PDF. Its columns are never read.
            cmd = new SqlCommand("SO_FrmQacheckdualpdf", conn);
            cmd.CommandType = CommandType.StoredProcedure;
            // @fileid is sent as the box's trimmed text rather than as an int, so getfiledetail
            // has to fill txt_fileid before this call.
            cmd.Parameters.AddWithValue("@fileid", txt_fileid.Text.Trim());
            cmd.Parameters.AddWithValue("@file_desc", file_desc);
            sqldr = cmd.ExecuteReader(CommandBehavior.CloseConnection);

            if (sqldr.Read())
            {
                this.btn_flip.Enabled = true;
                this.btn_flip2.Enabled = true;
            }
            else
            {
                this.btn_flip.Enabled = false;
                this.btn_flip2.Enabled = false;
            }
            // Close also closes conn, because of CloseConnection, which leaves conn Closed for
            // getfiledata.
            sqldr.Close();
        }

        #region "ADDRESS ASSIST"
        /// <summary>
        /// Lists the streets known at the house number and prefixes; the typed street is kept.
        /// </summary>
        private void Fill_Streetname(ComboBox comboField, string HOUSE_NO, string ADDR_PREFIX_1, string ADDR_PREFIX_2)
        {
            // The typed text is saved first because binding a new DataSource selects the first
            // street and setting SelectedIndex to -1 clears the box. The saved text is written
            // back at the end.
            string typed = comboField.Text;
            try
            {
                // There is no Open call here. The adapter's Fill opens conn1 when it is Closed and
                // closes it again, and the finally below covers the case where it is left Open.
                cmd = new SqlCommand("Fill_Streetname", conn1);
                cmd.CommandType = CommandType.StoredProcedure;
                // All three inputs are trimmed, so " 12 " and "12" look up the same streets.
                cmd.Parameters.AddWithValue("@HOUSE_NO", HOUSE_NO.Trim());
                cmd.Parameters.AddWithValue("@ADDR_PREFIX_1", ADDR_PREFIX_1.Trim());
                cmd.Parameters.AddWithValue("@ADDR_PREFIX_2", ADDR_PREFIX_2.Trim());
                DataSet ds = new DataSet();
                SqlDataAdapter da = new SqlDataAdapter(cmd);
                // An empty result still yields Tables[0] with no rows. The list becomes empty, and
                // the typed street is still restored below.
                da.Fill(ds);
                // Both DisplayMember and ValueMember are street_nm, so the procedure must return a
                // column by exactly that name.
                comboField.DataSource = ds.Tables[0];
                comboField.DisplayMember = "street_nm";
                comboField.ValueMember = "street_nm";
                // -1 removes the first street that binding selected automatically, so only the
                // user's saved text ends up in the box.
                comboField.SelectedIndex = -1;
                comboField.Text = typed;
            }
            catch (Exception ex)
            {
                // The error is shown and not rethrown, so the Enter or Leave handler that called
                // this finishes normally. If Fill failed, the list keeps its earlier items.
                MessageBox.Show(ex.Message, this.Text, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                // This closes conn1 only when it is Open. After a normal Fill, the adapter has
                // already closed it.
                if (conn1.State == ConnectionState.Open)
                    conn1.Close();
            }
        }

        /// <summary>
        /// Sets the street type box to the type of the street at that address. When no row comes
        /// back the box keeps its text.
        /// </summary>
        private void Fill_Streetprefix(ComboBox comboField, string HOUSE_NO, string ADDR_PREFIX_1, string ADDR_PREFIX_2, string STREET_NM, string ADDR_SUFFIX_CD)
        {
            SqlDataReader dr;
            // With no street typed there is nothing to look up. The box keeps its text and conn1
            // is never opened.
            if (STREET_NM.Trim().Length == 0)
                return;
            // Unlike Fill_Streetname, this opens conn1 itself, because ExecuteReader needs an open
            // connection. CloseConnection shuts it again when dr closes.
            if (conn1.State == ConnectionState.Closed)
                conn1.Open();
            cmd = new SqlCommand("Fill_Streetprefix", conn1);
            cmd.CommandType = CommandType.StoredProcedure;
            cmd.Parameters.AddWithValue("@HOUSE_NO", HOUSE_NO.Trim());
            cmd.Parameters.AddWithValue("@ADDR_PREFIX_1", ADDR_PREFIX_1.Trim());
            cmd.Parameters.AddWithValue("@ADDR_PREFIX_2", ADDR_PREFIX_2.Trim());
            cmd.Parameters.AddWithValue("@STREET_NM", STREET_NM.Trim());
            cmd.Parameters.AddWithValue("@ADDR_SUFFIX_CD", ADDR_SUFFIX_CD.Trim());
            // All five address parts are trimmed before they are sent, so stray spaces in any box
            // do not change the lookup.
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection);
            if (dr.Read())
            {
                // A NULL type leaves the box's text as it was, the same outcome as no row at all.
                if (!Information.IsDBNull(dr[0]))
                    comboField.Text = dr[0].ToString();
            }
            // Closing dr also closes conn1, so the next Fill_Streetname finds it Closed and the
            // adapter opens it itself.
            dr.Close();
        }

        // FORM-200BLK-PAGE1: cmbStreetname is the street, cmbsuffix1 the address suffix, cmbsuffix2
        // the street type.
        private void cmbPrefix2_Leave(object sender, EventArgs e)
        {
            // Leaving the second prefix refills the street list, so the list reflects the house
            // number and both prefixes as they stand when the prefixes are finished.
            this.Fill_Streetname(this.cmbStreetname, this.txthouseNo.Text, this.cmbPrefix1.Text, this.cmbPrefix2.Text);
        }

        private void cmbStreetname_Enter(object sender, EventArgs e)
        {
            // Entering the street box refills the list again, which covers the user tabbing or
            // clicking into the street without passing through the prefix box.
            this.Fill_Streetname(this.cmbStreetname, this.txthouseNo.Text, this.cmbPrefix1.Text, this.cmbPrefix2.Text);
        }

        private void cmbStreetname_Leave(object sender, EventArgs e)
        {
            // Leaving the street looks up its type with the current house number, prefixes, street
            // and address suffix, and writes the result into cmbsuffix2.
            this.Fill_Streetprefix(this.cmbsuffix2, this.txthouseNo.Text, this.cmbPrefix1.Text, this.cmbPrefix2.Text, this.cmbStreetname.Text, this.cmbsuffix1.Text);
        }

        private void cmbsuffix1_Leave(object sender, EventArgs e)
        {
            // Leaving the address suffix repeats the type lookup, because the suffix is one of the
            // five values sent and can change the result.
            this.Fill_Streetprefix(this.cmbsuffix2, this.txthouseNo.Text, this.cmbPrefix1.Text, this.cmbPrefix2.Text, this.cmbStreetname.Text, this.cmbsuffix1.Text);
        }

        private void cmbsuffix2_Enter(object sender, EventArgs e)
        {
            // Entering the type box repeats the lookup once more, so the box shows the type for
            // whatever address is current when the user reaches it.
            this.Fill_Streetprefix(this.cmbsuffix2, this.txthouseNo.Text, this.cmbPrefix1.Text, this.cmbPrefix2.Text, this.cmbStreetname.Text, this.cmbsuffix1.Text);
        }

        /// <summary>With the street type known, the premise number follows from the address.</summary>
        private void cmbsuffix2_Leave(object sender, EventArgs e)
        {
            // The sender and event args are passed through unchanged, so cmb_l_city_Leave sees
            // cmbsuffix2 as its sender.
            this.cmb_l_city_Leave(sender, e);
        }

        // FORM-100BLK: cmb_100b_add3 is the street, add4_1 the address suffix, add4 the street type.
        private void cmb_100b_add2_1_Leave(object sender, EventArgs e)
        {
            // This is the FORM-100BLK copy of cmbPrefix2_Leave: house number txt_100b_add1,
            // prefixes add2 and add2_1, with the street list written into cmb_100b_add3.
            this.Fill_Streetname(this.cmb_100b_add3, this.txt_100b_add1.Text, this.cmb_100b_add2.Text, this.cmb_100b_add2_1.Text);
        }

        private void cmb_100b_add3_Enter(object sender, EventArgs e)
        {
            // Entering the street box refills the street list, covering the case where the second
            // prefix box was never left.
            this.Fill_Streetname(this.cmb_100b_add3, this.txt_100b_add1.Text, this.cmb_100b_add2.Text, this.cmb_100b_add2_1.Text);
        }

        private void cmb_100b_add3_Leave(object sender, EventArgs e)
        {
            // Leaving the street looks up the street type into cmb_100b_add4, using add4_1 as the
            // address suffix.
            this.Fill_Streetprefix(this.cmb_100b_add4, this.txt_100b_add1.Text, this.cmb_100b_add2.Text, this.cmb_100b_add2_1.Text, this.cmb_100b_add3.Text, this.cmb_100b_add4_1.Text);
        }

        private void cmb_100b_add4_1_Leave(object sender, EventArgs e)
        {
            // Leaving the address suffix repeats the type lookup, because the suffix is part of
            // the query.
            this.Fill_Streetprefix(this.cmb_100b_add4, this.txt_100b_add1.Text, this.cmb_100b_add2.Text, this.cmb_100b_add2_1.Text, this.cmb_100b_add3.Text, this.cmb_100b_add4_1.Text);
        }

        private void cmb_100b_add4_Enter(object sender, EventArgs e)
        {
            // Entering the type box repeats the lookup, so it reflects the latest address parts.
            this.Fill_Streetprefix(this.cmb_100b_add4, this.txt_100b_add1.Text, this.cmb_100b_add2.Text, this.cmb_100b_add2_1.Text, this.cmb_100b_add3.Text, this.cmb_100b_add4_1.Text);
        }

        private void cmb_100b_add4_Leave(object sender, EventArgs e)
        {
            // Leaving the street type runs the same handler as leaving the MISC city box, passing
            // this box as the sender.
            this.cmb_l_city_Leave(sender, e);
        }

        private void cmb_100b_city_Leave(object sender, EventArgs e)
        {
            // Leaving the FORM-100BLK city also goes through cmb_l_city_Leave, so both the city
            // and the street type lead to the same follow-up.
            this.cmb_l_city_Leave(sender, e);
        }
        #endregion

        /// <summary>
        /// Loads the saved record for file_id and fills the panel of the matching paper form type;
        /// column 2 of the row holds the form type and picks the branch. Every field is read by
        /// fixed column position, so the stored procedure's column order must stay as it is. A form
        /// type that matches no branch leaves every panel untouched, but the button still reads
        /// UPDATE.
        /// </summary>
        private void getfiledata(int file_id)
        {
            SqlDataReader rdr;
            // The reader closes the connection when it closes, so the connection is opened here
            // only when it is closed.
            if (conn.State == System.Data.ConnectionState.Closed) conn.Open();

            rdr = null;
            // The procedure returns one wide row. The branches below read it only by position,
            // from column 2 (the form type) through column 85.
            cmd = new SqlCommand("SO_FrmQaVerify_getfiledata", conn);
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            // The id goes in as an int, unlike check_dual_pdf, which sends the id box's text.
            cmd.Parameters.AddWithValue("@fileid", file_id);
            // With CloseConnection, closing the reader also closes conn, so the next call finds it
            // Closed and reopens it.
            rdr = cmd.ExecuteReader(System.Data.CommandBehavior.CloseConnection);
            // The try opens only after ExecuteReader has succeeded, so the finally always has a
            // reader to close. An exception in any branch still closes the reader and, with it,
            // conn.
            try
            {
            // Only the first row is used; if no row comes back, the screen is set up for a new
            // entry in the else branch.
            if (rdr.Read())
            {
                // The button caption tells the user whether saving will update this record or
                // insert a new one.
                btn_submit.Text = "UPDATE";

                // The form type is put into the selector before the branches run, because the
                // Form-954 and ABANDON-I branches test the selector's trimmed text instead of
                // column 2.
                cmb_formtype.Text = rdr[2].ToString();
                // The branches compare column 2 with ordinal, case-sensitive string equality, so
                // "form-100blk" or "FORM-100BLK " with a trailing space matches none of them.
                if (rdr[2].ToString() == "FORM-100BLK")
                {
                    // Columns 3 to 8 hold the address: 3 the house number, 4 and 5 the two
                    // prefixes, 6 the street, 7 the address suffix and 8 the street type. This
                    // follows the same order the address assist sends to its lookups.
                    txt_100b_add1.Text = rdr[3].ToString();
                    cmb_100b_add2.Text = rdr[4].ToString();
                    cmb_100b_add2_1.Text = rdr[5].ToString();
                    cmb_100b_add3.Text = rdr[6].ToString();
                    cmb_100b_add4_1.Text = rdr[7].ToString();
                    cmb_100b_add4.Text = rdr[8].ToString();

                    // A stored date of 01/01/1900 00:00 means no date was entered, so the box is
                    // left blank; any other date is shown as MM/dd/yyyy.
                    if (DateTime.Compare(Microsoft.VisualBasic.CompilerServices.Conversions.ToDate(rdr[10].ToString()), Microsoft.VisualBasic.CompilerServices.Conversions.ToDate("01/01/1900 0:00:00")) == 0) txt_100b_dated.Text = "";
                    else
                    {
                        // Format uses the column's own date value, so any time of day is dropped
                        // and only month, day and year are shown. Before reaching this line,
                        // ToDate has to parse column 10's text, so a NULL date throws
                        // InvalidCastException here.
                        txt_100b_dated.Text = Microsoft.VisualBasic.Strings.Format(rdr[10], "MM/dd/yyyy");
                    }
                    // Column 50 holds the abandon or retired date and uses the same 01/01/1900
                    // blank rule as column 10.
                    if (DateTime.Compare(Microsoft.VisualBasic.CompilerServices.Conversions.ToDate(rdr[50].ToString()), Microsoft.VisualBasic.CompilerServices.Conversions.ToDate("01/01/1900 0:00:00")) == 0) txt_100b_dateabandon.Text = "";
                    else
                    {
                        txt_100b_dateabandon.Text = Microsoft.VisualBasic.Strings.Format(rdr[50], "MM/dd/yyyy");
                    }
                    // The city is set through Text, so a stored city that is missing from the list
                    // is still shown in the box.
                    cmb_100b_city.Text = rdr[11].ToString();

                    // SelectedValue only selects an item whose bound value equals this string, so
                    // the stored text must match the list's value member exactly.
                    cmb_100b_pipesize.SelectedValue = rdr[14].ToString();
                    // If the stored value matches no item in the pipe kind list, SelectedValue
                    // selects nothing, so the box can appear empty even though the column held
                    // text.
                    cmb_100b_pipekind.SelectedValue = rdr[15].ToString();
                    cmb_100b_pressure.SelectedValue = rdr[16].ToString();
                    cmb_100b_tapsize.SelectedValue = rdr[17].ToString();
                    // Columns 22 and 24 are read as feet only on this form, while Yellow and
                    // Form-X also read the inch columns 23 and 25.
                    txt_100b_mainln_ft.Text = rdr[22].ToString();
                    txt_100b_propln_ft.Text = rdr[24].ToString();

                    cmb_100b_mainsize.SelectedValue = rdr[26].ToString();
                    cmb_100b_maintype.SelectedValue = rdr[27].ToString();
                    // Depth of main (28) is plain text, so it is shown exactly as stored, with no
                    // conversion.
                    txt_100b_deptmain.Text = rdr[28].ToString();

                    cmb_100b_testedwith.SelectedValue = rdr[29].ToString();
                    cmb_100b_testedto.SelectedValue = rdr[30].ToString();
                    txt_100b_psigmin.Text = rdr[31].ToString();
                    // Every branch reads remarks from column 34 and the premise number from column
                    // 35, so these two positions must stay fixed for all form types.
                    txt_100b_remark.Text = rdr[34].ToString();
                    txt_100b_premiseno.Text = rdr[35].ToString();


                    // The flag checkboxes are shared by every form type, so each branch sets all
                    // of them again. Conversions.ToBoolean parses the column's text, so the column
                    // must hold text such as True, False or a number.
                    chk_stub.Checked = Conversions.ToBoolean(rdr[36].ToString());
                    chk_inserted.Checked = Conversions.ToBoolean(rdr[37].ToString());
                    chk_retired.Checked = Conversions.ToBoolean(rdr[38].ToString());
                    ckh_leak.Checked = Conversions.ToBoolean(rdr[39].ToString());
                    chk_split.Checked = Conversions.ToBoolean(rdr[40].ToString());

                    // Column 42 goes to the lenmtrtomain box on the add1-style forms and to the
                    // pipesize_length boxes on the 200BLK forms.
                    txt_100b_lenmtrtomain.Text = rdr[42].ToString();


                    // Relocate, replace and the two location code fields (columns 71 to 74) are
                    // also shared controls that every branch fills.
                    chk_relocate.Checked = Conversions.ToBoolean(rdr[71].ToString());
                    chk_replace.Checked = Conversions.ToBoolean(rdr[72].ToString());
                    cmb_loccd_1.Text = rdr[73].ToString();
                    txt_loccd_2.Text = rdr[74].ToString();
                    // Columns 75, 77 to 79 and 85 are read only by the two FORM-100BLK types.
                    // Column 76 is also read by the 200BLK types as their PS reading.
                    txt_100b_installedyear.Text = rdr[75].ToString();
                    txt_100b_a_ps_reading.Text = rdr[76].ToString();
                    txt_100b_tot_anodes_1.Text = rdr[77].ToString();
                    txt_100b_tot_anodes_17.Text = rdr[78].ToString();
                    txt_100b_lr.Text = rdr[79].ToString();
                    txt_100b_incheswc.Text = rdr[85].ToString();

                    // Focus goes to the first address field so entry can resume there; only the
                    // 100BLK and 200BLK panels set focus.
                    txt_100b_add1.Focus();
                }
                else if (rdr[2].ToString() == "FORM-100BLK-MISC")
                {
                    // Same column layout as FORM-100BLK, filled into the _m_ copies of those
                    // controls.
                    txt_100b_m_add1.Text = rdr[3].ToString();
                    cmb_100b_m_add2.Text = rdr[4].ToString();
                    cmb_100b_m_add2_1.Text = rdr[5].ToString();
                    cmb_100b_m_add3.Text = rdr[6].ToString();
                    cmb_100b_m_add4_1.Text = rdr[7].ToString();
                    cmb_100b_m_add4.Text = rdr[8].ToString();

                    // The MISC copy keeps the 01/01/1900 blank rule for both column 10 and column
                    // 50, as all three 200BLK types do.
                    if (DateTime.Compare(Microsoft.VisualBasic.CompilerServices.Conversions.ToDate(rdr[10].ToString()), Microsoft.VisualBasic.CompilerServices.Conversions.ToDate("01/01/1900 0:00:00")) == 0) txt_100b_m_dated.Text = "";
                    else
                    {
                        txt_100b_m_dated.Text = Microsoft.VisualBasic.Strings.Format(rdr[10], "MM/dd/yyyy");
                    }
                    if (DateTime.Compare(Microsoft.VisualBasic.CompilerServices.Conversions.ToDate(rdr[50].ToString()), Microsoft.VisualBasic.CompilerServices.Conversions.ToDate("01/01/1900 0:00:00")) == 0) txt_100b_m_dateabandon.Text = "";
                    else
                    {
                        txt_100b_m_dateabandon.Text = Microsoft.VisualBasic.Strings.Format(rdr[50], "MM/dd/yyyy");
                    }
                    cmb_100b_m_city.Text = rdr[11].ToString();

                    cmb_100b_m_pipesize.SelectedValue = rdr[14].ToString();
                    cmb_100b_m_pipekind.SelectedValue = rdr[15].ToString();
                    cmb_100b_m_pressure.SelectedValue = rdr[16].ToString();
                    cmb_100b_m_tapsize.SelectedValue = rdr[17].ToString();
                    txt_100b_m_mainln_ft.Text = rdr[22].ToString();
                    txt_100b_m_propln_ft.Text = rdr[24].ToString();

                    cmb_100b_m_mainsize.SelectedValue = rdr[26].ToString();
                    cmb_100b_m_maintype.SelectedValue = rdr[27].ToString();
                    txt_100b_m_deptmain.Text = rdr[28].ToString();

                    cmb_100b_m_testedwith.SelectedValue = rdr[29].ToString();
                    cmb_100b_m_testedto.SelectedValue = rdr[30].ToString();
                    txt_100b_m_psigmin.Text = rdr[31].ToString();
                    txt_100b_m_remark.Text = rdr[34].ToString();
                    txt_100b_m_premiseno.Text = rdr[35].ToString();


                    chk_stub.Checked = Conversions.ToBoolean(rdr[36].ToString());
                    chk_inserted.Checked = Conversions.ToBoolean(rdr[37].ToString());
                    chk_retired.Checked = Conversions.ToBoolean(rdr[38].ToString());
                    ckh_leak.Checked = Conversions.ToBoolean(rdr[39].ToString());
                    chk_split.Checked = Conversions.ToBoolean(rdr[40].ToString());

                    txt_100b_m_lenmtrtomain.Text = rdr[42].ToString();


                    chk_relocate.Checked = Conversions.ToBoolean(rdr[71].ToString());
                    chk_replace.Checked = Conversions.ToBoolean(rdr[72].ToString());
                    cmb_loccd_1.Text = rdr[73].ToString();
                    txt_loccd_2.Text = rdr[74].ToString();
                    txt_100b_m_installedyear.Text = rdr[75].ToString();
                    txt_100b_m_a_ps_reading.Text = rdr[76].ToString();
                    txt_100b_m_tot_anodes_1.Text = rdr[77].ToString();
                    txt_100b_m_tot_anodes_17.Text = rdr[78].ToString();
                    txt_100b_m_lr.Text = rdr[79].ToString();
                    txt_100b_m_incheswc.Text = rdr[85].ToString();

                    // Focus goes to the MISC copy's house number, because its panel is the one the
                    // selector has made visible.
                    txt_100b_m_add1.Focus();
                }
                else if (rdr[2].ToString() == "FORM-200BLK")
                {
                    // The 200BLK forms put the address parts in columns 3 to 8 into house number,
                    // prefix, street and suffix fields instead of add1 to add4.
                    txthouseNo1.Text = rdr[3].ToString();
                    cmbPrefix11.Text = rdr[4].ToString();
                    cmbPrefix22.Text = rdr[5].ToString();
                    // cmbStreetname1 receives the street and cmbsuffix22 the street type, in the
                    // same 3 to 8 order as the 100BLK address.
                    cmbStreetname1.Text = rdr[6].ToString();
                    cmbsuffix12.Text = rdr[7].ToString();
                    cmbsuffix22.Text = rdr[8].ToString();
                    if (DateTime.Compare(Microsoft.VisualBasic.CompilerServices.Conversions.ToDate(rdr[10].ToString()), Microsoft.VisualBasic.CompilerServices.Conversions.ToDate("01/01/1900 0:00:00")) == 0) txtDate1.Text = "";
                    else
                    {
                        txtDate1.Text = Microsoft.VisualBasic.Strings.Format(rdr[10], "MM/dd/yyyy");
                    }
                    if (DateTime.Compare(Microsoft.VisualBasic.CompilerServices.Conversions.ToDate(rdr[50].ToString()), Microsoft.VisualBasic.CompilerServices.Conversions.ToDate("01/01/1900 0:00:00")) == 0) txt_Retired_date.Text = "";
                    else
                    {
                        txt_Retired_date.Text = Microsoft.VisualBasic.Strings.Format(rdr[50], "MM/dd/yyyy");
                    }
                    // The city is set through Text, like every branch's city box, so a city
                    // missing from the list is still displayed.
                    cmb_200b_city.Text = rdr[11].ToString();

                    cmb_pipe_size.SelectedValue = rdr[14].ToString();
                    // Column 15 fills a type-of-service list here, whereas the add1-style forms
                    // put the same column into a pipe kind list.
                    cmb_typeofservice.SelectedValue = rdr[15].ToString();

                    // Column 16 is skipped on all three 200BLK types, so no pressure value is
                    // loaded from it for these forms.
                    cmbTapSize.SelectedValue = rdr[17].ToString();
                    // Column 18 is the main to back of curb distance on 200BLK forms and the
                    // service length in feet on Yellow, White, Orange, OD-9-6-38 and Form-80I.
                    txtmainToBackOfCurb.Text = rdr[18].ToString();

                    cmb_main_size.SelectedValue = rdr[26].ToString();
                    cmb_main_type.SelectedValue = rdr[27].ToString();
                    txtDepthMain.Text = rdr[28].ToString();

                    cmbMedium.SelectedValue = rdr[29].ToString();
                    cmbPressure.SelectedValue = rdr[30].ToString();
                    // Column 31 holds a length on 200BLK forms, while the other forms show it as
                    // the psig minimum.
                    txt_length1.Text = rdr[31].ToString();

                    txt_Remarks.Text = rdr[34].ToString();
                    txt_Remarks.Text = rdr[34].ToString();
                    txt_200b_premiseno.Text = rdr[35].ToString();


                    txt_pipesize_length.Text = rdr[42].ToString();


                    // Columns 80 to 84 (2 lb system flag and the retired size, units, length and
                    // quantity) are read only by the three 200BLK form types.
                    chk2lbSystem.Checked = Conversions.ToBoolean(rdr[80].ToString());
                    // Column 76 is read in the middle of the 80 to 84 group. Order is irrelevant
                    // because each column is read independently by index.
                    txtPS_Reading.Text = rdr[76].ToString();

                    // Retired size is chosen by value from a list, while units, length and
                    // quantity are copied in as plain text.
                    cmbRetiredSize.SelectedValue = rdr[81].ToString();
                    txtUnitsRetired.Text = rdr[82].ToString();
                    txtLengthRetired.Text = rdr[83].ToString();
                    txtRetiredQnty.Text = rdr[84].ToString();

                    chk_stub.Checked = Conversions.ToBoolean(rdr[36].ToString());
                    chk_inserted.Checked = Conversions.ToBoolean(rdr[37].ToString());
                    chk_retired.Checked = Conversions.ToBoolean(rdr[38].ToString());
                    ckh_leak.Checked = Conversions.ToBoolean(rdr[39].ToString());
                    chk_split.Checked = Conversions.ToBoolean(rdr[40].ToString());

                    chk_relocate.Checked = Conversions.ToBoolean(rdr[71].ToString());
                    chk_replace.Checked = Conversions.ToBoolean(rdr[72].ToString());
                    cmb_loccd_1.Text = rdr[73].ToString();
                    txt_loccd_2.Text = rdr[74].ToString();

                    // Focus lands on the house number, the first field of the 200BLK address.
                    txthouseNo1.Focus();
                }
                else if (rdr[2].ToString() == "FORM-200BLK-MISC")
                {
                    // FORM-200BLK-MISC uses the same columns as FORM-200BLK, filled into the _m
                    // controls.
                    txthouseNo_m.Text = rdr[3].ToString();
                    cmbPrefix1_m.Text = rdr[4].ToString();
                    cmbPrefix2_m.Text = rdr[5].ToString();
                    cmbStreetname_m.Text = rdr[6].ToString();
                    cmbsuffix1_m.Text = rdr[7].ToString();
                    cmbsuffix2_m.Text = rdr[8].ToString();
                    if (DateTime.Compare(Microsoft.VisualBasic.CompilerServices.Conversions.ToDate(rdr[10].ToString()), Microsoft.VisualBasic.CompilerServices.Conversions.ToDate("01/01/1900 0:00:00")) == 0) txtDate_m.Text = "";
                    else
                    {
                        txtDate_m.Text = Microsoft.VisualBasic.Strings.Format(rdr[10], "MM/dd/yyyy");
                    }
                    if (DateTime.Compare(Microsoft.VisualBasic.CompilerServices.Conversions.ToDate(rdr[50].ToString()), Microsoft.VisualBasic.CompilerServices.Conversions.ToDate("01/01/1900 0:00:00")) == 0) txt_Retired_date_m.Text = "";
                    else
                    {
                        txt_Retired_date_m.Text = Microsoft.VisualBasic.Strings.Format(rdr[50], "MM/dd/yyyy");
                    }
                    // Column 11 goes to the MISC copy's city box, while the shared flag and
                    // location controls further down are the same ones every branch sets.
                    cmb_200b_city_m.Text = rdr[11].ToString();
                    cmb_pipe_size_m.SelectedValue = rdr[14].ToString();
                    cmb_typeofservice_m.SelectedValue = rdr[15].ToString();

                    cmbTapSize_m.SelectedValue = rdr[17].ToString();
                    txtmainToBackOfCurb_m.Text = rdr[18].ToString();

                    cmb_main_size_m.SelectedValue = rdr[26].ToString();
                    cmb_main_type_m.SelectedValue = rdr[27].ToString();
                    txtDepthMain_m.Text = rdr[28].ToString();

                    cmbMedium_m.SelectedValue = rdr[29].ToString();
                    cmbPressure_m.SelectedValue = rdr[30].ToString();
                    txt_length1_m.Text = rdr[31].ToString();

                    txt_Remarks_m.Text = rdr[34].ToString();
                    txt_Remarks_m.Text = rdr[34].ToString();
                    txt_200b_premiseno_m.Text = rdr[35].ToString();

                    txt_pipesize_length_m.Text = rdr[42].ToString();


                    chk2lbSystem_m.Checked = Conversions.ToBoolean(rdr[80].ToString());
                    txtPS_Reading_m.Text = rdr[76].ToString();

                    cmbRetiredSize_m.SelectedValue = rdr[81].ToString();
                    txtUnitsRetired_m.Text = rdr[82].ToString();
                    txtLengthRetired_m.Text = rdr[83].ToString();
                    txtRetiredQnty_m.Text = rdr[84].ToString();

                    chk_stub.Checked = Conversions.ToBoolean(rdr[36].ToString());
                    chk_inserted.Checked = Conversions.ToBoolean(rdr[37].ToString());
                    chk_retired.Checked = Conversions.ToBoolean(rdr[38].ToString());
                    ckh_leak.Checked = Conversions.ToBoolean(rdr[39].ToString());
                    chk_split.Checked = Conversions.ToBoolean(rdr[40].ToString());

                    chk_relocate.Checked = Conversions.ToBoolean(rdr[71].ToString());
                    chk_replace.Checked = Conversions.ToBoolean(rdr[72].ToString());
                    cmb_loccd_1.Text = rdr[73].ToString();
                    txt_loccd_2.Text = rdr[74].ToString();

                    txthouseNo_m.Focus();
                }
                else if (rdr[2].ToString() == "FORM-200BLK-PAGE1")
                {
                    // FORM-200BLK-PAGE1 uses the same columns as FORM-200BLK, filled into the _p1
                    // controls and the unsuffixed address fields.
                    txthouseNo.Text = rdr[3].ToString();
                    cmbPrefix1.Text = rdr[4].ToString();
                    cmbPrefix2.Text = rdr[5].ToString();
                    // These are the boxes the PAGE1 address assist handlers read, so a loaded
                    // record fills the same inputs the street and street-type lookups use.
                    cmbStreetname.Text = rdr[6].ToString();
                    cmbsuffix1.Text = rdr[7].ToString();
                    cmbsuffix2.Text = rdr[8].ToString();
                    if (DateTime.Compare(Microsoft.VisualBasic.CompilerServices.Conversions.ToDate(rdr[10].ToString()), Microsoft.VisualBasic.CompilerServices.Conversions.ToDate("01/01/1900 0:00:00")) == 0) txtDate_p1.Text = "";
                    else
                    {
                        txtDate_p1.Text = Microsoft.VisualBasic.Strings.Format(rdr[10], "MM/dd/yyyy");
                    }
                    if (DateTime.Compare(Microsoft.VisualBasic.CompilerServices.Conversions.ToDate(rdr[50].ToString()), Microsoft.VisualBasic.CompilerServices.Conversions.ToDate("01/01/1900 0:00:00")) == 0) txt_Retired_date_p1.Text = "";
                    else
                    {
                        txt_Retired_date_p1.Text = Microsoft.VisualBasic.Strings.Format(rdr[50], "MM/dd/yyyy");
                    }
                    cmb_200b_city_p1.Text = rdr[11].ToString();

                    cmb_pipe_size_p1.SelectedValue = rdr[14].ToString();
                    cmb_typeofservice_p1.SelectedValue = rdr[15].ToString();

                    cmbTapSize_p1.SelectedValue = rdr[17].ToString();
                    txtmainToBackOfCurb_p1.Text = rdr[18].ToString();

                    cmb_main_size_p1.SelectedValue = rdr[26].ToString();
                    cmb_main_type_p1.SelectedValue = rdr[27].ToString();
                    txtDepthMain_p1.Text = rdr[28].ToString();

                    cmbMedium_p1.SelectedValue = rdr[29].ToString();
                    cmbPressure_p1.SelectedValue = rdr[30].ToString();
                    txt_length1_p1.Text = rdr[31].ToString();

                    txt_Remarks_p1.Text = rdr[34].ToString();
                    txt_Remarks_p1.Text = rdr[34].ToString();
                    txt_200b_premiseno_p1.Text = rdr[35].ToString();

                    txt_pipesize_length_p1.Text = rdr[42].ToString();

                    chk2lbSystem_p1.Checked = Conversions.ToBoolean(rdr[80].ToString());
                    txtPS_Reading_p1.Text = rdr[76].ToString();

                    cmbRetiredSize_p1.SelectedValue = rdr[81].ToString();
                    txtUnitsRetired_p1.Text = rdr[82].ToString();
                    txtLengthRetired_p1.Text = rdr[83].ToString();
                    txtRetiredQnty_p1.Text = rdr[84].ToString();

                    chk_stub.Checked = Conversions.ToBoolean(rdr[36].ToString());
                    chk_inserted.Checked = Conversions.ToBoolean(rdr[37].ToString());
                    chk_retired.Checked = Conversions.ToBoolean(rdr[38].ToString());
                    ckh_leak.Checked = Conversions.ToBoolean(rdr[39].ToString());
                    chk_split.Checked = Conversions.ToBoolean(rdr[40].ToString());

                    chk_relocate.Checked = Conversions.ToBoolean(rdr[71].ToString());
                    chk_replace.Checked = Conversions.ToBoolean(rdr[72].ToString());
                    cmb_loccd_1.Text = rdr[73].ToString();
                    txt_loccd_2.Text = rdr[74].ToString();

                    txthouseNo.Focus();
                }
                else if (rdr[2].ToString() == "Yellow")
                {
                    // Yellow and the branches after it use the letter or digit prefixed add1 to
                    // add4 boxes, in the same column 3 to 8 order.
                    txt_y_add1.Text = rdr[3].ToString();
                    cmb_y_add2.Text = rdr[4].ToString();
                    cmb_y_add2_1.Text = rdr[5].ToString();
                    cmb_y_add3.Text = rdr[6].ToString();
                    cmb_y_add4_1.Text = rdr[7].ToString();
                    cmb_y_add4.Text = rdr[8].ToString();
                    // From here on, the form types format column 10 without the 01/01/1900 check,
                    // so a stored 1900 date is shown as a date.
                    txt_y_dated.Text = Microsoft.VisualBasic.Strings.Format(rdr[10], "MM/dd/yyyy");
                    cmb_y_city.Text = rdr[11].ToString();
                    // Columns 12 (subdivision) and 13 (serial number) are read only by the form
                    // types that have those boxes.
                    txt_y_subdiv.Text = rdr[12].ToString();
                    txt_y_serno.Text = rdr[13].ToString();

                    cmb_y_pipesize.SelectedValue = rdr[14].ToString();
                    cmb_y_pipekind.SelectedValue = rdr[15].ToString();
                    cmb_y_pressure.SelectedValue = rdr[16].ToString();
                    cmb_y_tapzize.SelectedValue = rdr[17].ToString();
                    // Columns 18 to 25 come in pairs, feet first and then inches: 18/19 ser, 20/21
                    // depser, 22/23 mainln, 24/25 propln. Yellow reads all eight.
                    txt_y_ser_ft.Text = rdr[18].ToString();
                    txt_y_ser_in.Text = rdr[19].ToString();
                    txt_y_depser_ft.Text = rdr[20].ToString();
                    txt_y_depser_in.Text = rdr[21].ToString();
                    txt_y_mainln_ft.Text = rdr[22].ToString();
                    txt_y_mainln_in.Text = rdr[23].ToString();
                    txt_y_propln_ft.Text = rdr[24].ToString();
                    txt_y_propln_in.Text = rdr[25].ToString();

                    cmb_y_mainsize.SelectedValue = rdr[26].ToString();
                    cmb_y_maintype.SelectedValue = rdr[27].ToString();
                    txt_y_deptmain.Text = rdr[28].ToString();

                    cmb_y_testedwith.SelectedValue = rdr[29].ToString();
                    cmb_y_testedto.SelectedValue = rdr[30].ToString();
                    txt_y_psigmin.Text = rdr[31].ToString();
                    // Only Yellow, Form235-B-702 and White read both column 32 (installedby) and
                    // column 33 (foreman). Other forms read one or neither.
                    txt_y_installedby.Text = rdr[32].ToString();
                    txt_y_foreman.Text = rdr[33].ToString();
                    txt_y_remark.Text = rdr[34].ToString();
                    txt_y_premiseno.Text = rdr[35].ToString();

                    chk_stub.Checked = Conversions.ToBoolean(rdr[36].ToString());
                    chk_inserted.Checked = Conversions.ToBoolean(rdr[37].ToString());
                    chk_retired.Checked = Conversions.ToBoolean(rdr[38].ToString());
                    ckh_leak.Checked = Conversions.ToBoolean(rdr[39].ToString());
                    chk_split.Checked = Conversions.ToBoolean(rdr[40].ToString());

                    chk_relocate.Checked = Conversions.ToBoolean(rdr[71].ToString());
                    chk_replace.Checked = Conversions.ToBoolean(rdr[72].ToString());
                    cmb_loccd_1.Text = rdr[73].ToString();
                    txt_loccd_2.Text = rdr[74].ToString();
                }
                else if (rdr[2].ToString() == "ORIGINAL")
                {
                    txt_q_add1.Text = rdr[3].ToString();
                    cmb_q_add2.Text = rdr[4].ToString();
                    cmb_q_add2_1.Text = rdr[5].ToString();
                    cmb_q_add3.Text = rdr[6].ToString();
                    cmb_q_add4_1.Text = rdr[7].ToString();
                    cmb_q_add4.Text = rdr[8].ToString();
                    txt_q_dated.Text = Microsoft.VisualBasic.Strings.Format(rdr[10], "MM/dd/yyyy");
                    cmb_q_city.Text = rdr[11].ToString();


                    // ORIGINAL skips column 16 (pressure) and column 17 (tap size), and goes
                    // straight from pipe kind to main size.
                    cmb_q_pipesize.SelectedValue = rdr[14].ToString();
                    cmb_q_pipekind.SelectedValue = rdr[15].ToString();

                    cmb_q_mainsize.SelectedValue = rdr[26].ToString();
                    cmb_q_maintype.SelectedValue = rdr[27].ToString();

                    cmb_q_testedwith.SelectedValue = rdr[29].ToString();
                    cmb_q_testedto.SelectedValue = rdr[30].ToString();
                    txt_q_psigmin.Text = rdr[31].ToString();

                    txt_q_remark.Text = rdr[34].ToString();
                    txt_q_premiseno.Text = rdr[35].ToString();

                    chk_stub.Checked = Conversions.ToBoolean(rdr[36].ToString());
                    chk_inserted.Checked = Conversions.ToBoolean(rdr[37].ToString());
                    chk_retired.Checked = Conversions.ToBoolean(rdr[38].ToString());
                    ckh_leak.Checked = Conversions.ToBoolean(rdr[39].ToString());
                    chk_split.Checked = Conversions.ToBoolean(rdr[40].ToString());

                    txt_q_lenmtrtomain.Text = rdr[42].ToString();

                    // Coating is set through Text here and on Form-X, Form-954 and FORM-IX, so a
                    // value outside the list is still shown. ABANDON-I sets it through
                    // SelectedValue instead.
                    cmb_q_coating.Text = rdr[49].ToString();


                    // Columns 52 to 68 are the detail flags and tapping tee sizes of the ORIGINAL
                    // and ORIGINAL-R forms. ABANDON-II reuses 52 to 55 for its own flags.
                    chk_q_noblow.Checked = Conversions.ToBoolean(rdr[52].ToString());
                    // ORIGINAL reads column 52 and then columns 56 to 68, skipping 53 to 55.
                    chk_q_defcoatcor.Checked = Conversions.ToBoolean(rdr[56].ToString());
                    chk_q_multimeter.Checked = Conversions.ToBoolean(rdr[57].ToString());
                    chk_q_serstop.Checked = Conversions.ToBoolean(rdr[58].ToString());
                    chk_q_cathodpro.Checked = Conversions.ToBoolean(rdr[59].ToString());
                    chk_q_tee.Checked = Conversions.ToBoolean(rdr[60].ToString());
                    chk_q_taptee.Checked = Conversions.ToBoolean(rdr[61].ToString());
                    chk_q_galvanized.Checked = Conversions.ToBoolean(rdr[62].ToString());
                    // The tapping tee size, inlet and outlet (63 to 65) are text boxes, so their
                    // values are shown exactly as stored.
                    txt_q_ttsize.Text = rdr[63].ToString();
                    txt_q_ttinlet.Text = rdr[64].ToString();
                    txt_q_ttoutlet.Text = rdr[65].ToString();
                    chk_q_insulated.Checked = Conversions.ToBoolean(rdr[66].ToString());
                    chk_q_anoderiser.Checked = Conversions.ToBoolean(rdr[67].ToString());
                    txt_q_otheranode.Text = rdr[68].ToString();

                    chk_relocate.Checked = Conversions.ToBoolean(rdr[71].ToString());
                    chk_replace.Checked = Conversions.ToBoolean(rdr[72].ToString());
                    cmb_loccd_1.Text = rdr[73].ToString();
                    txt_loccd_2.Text = rdr[74].ToString();
                }
                else if (rdr[2].ToString() == "MISC")
                {
                    // MISC has no date and no pipe columns. It reads the address, city, remarks,
                    // premise number, misc type and the shared flags.
                    txt_l_add1.Text = rdr[3].ToString();
                    cmb_l_add2.Text = rdr[4].ToString();
                    cmb_l_add2_1.Text = rdr[5].ToString();
                    cmb_l_add3.Text = rdr[6].ToString();
                    cmb_l_add4_1.Text = rdr[7].ToString();
                    cmb_l_add4.Text = rdr[8].ToString();
                    // cmb_l_city is the box whose Leave handler the address assist handlers call
                    // after the street type or FORM-100BLK city is left.
                    cmb_l_city.Text = rdr[11].ToString();

                    txt_l_remark.Text = rdr[34].ToString();
                    txt_l_premiseno.Text = rdr[35].ToString();

                    chk_stub.Checked = Conversions.ToBoolean(rdr[36].ToString());
                    chk_inserted.Checked = Conversions.ToBoolean(rdr[37].ToString());
                    chk_retired.Checked = Conversions.ToBoolean(rdr[38].ToString());
                    ckh_leak.Checked = Conversions.ToBoolean(rdr[39].ToString());
                    chk_split.Checked = Conversions.ToBoolean(rdr[40].ToString());

                    // Column 70 (misc type) is read only by the MISC form.
                    cmb_l_misCtype.Text = rdr[70].ToString();

                    chk_relocate.Checked = Conversions.ToBoolean(rdr[71].ToString());
                    chk_replace.Checked = Conversions.ToBoolean(rdr[72].ToString());
                    cmb_loccd_1.Text = rdr[73].ToString();
                    txt_loccd_2.Text = rdr[74].ToString();
                }
                else if (rdr[2].ToString() == "ORIGINAL-R")
                {
                    txt_r_add1.Text = rdr[3].ToString();
                    cmb_r_add2.Text = rdr[4].ToString();
                    cmb_r_add2_1.Text = rdr[5].ToString();
                    cmb_r_add3.Text = rdr[6].ToString();
                    cmb_r_add4_1.Text = rdr[7].ToString();
                    cmb_r_add4.Text = rdr[8].ToString();
                    txt_r_dated.Text = Microsoft.VisualBasic.Strings.Format(rdr[10], "MM/dd/yyyy");
                    cmb_r_city.Text = rdr[11].ToString();

                    // ORIGINAL-R, like ORIGINAL, skips columns 16 and 17.
                    cmb_r_pipesize.SelectedValue = rdr[14].ToString();
                    cmb_r_pipekind.SelectedValue = rdr[15].ToString();

                    cmb_r_mainsize.SelectedValue = rdr[26].ToString();
                    cmb_r_maintype.SelectedValue = rdr[27].ToString();

                    cmb_r_testedwith.SelectedValue = rdr[29].ToString();
                    cmb_r_testedto.SelectedValue = rdr[30].ToString();
                    txt_r_psigmin.Text = rdr[31].ToString();

                    txt_r_remark.Text = rdr[34].ToString();
                    txt_r_premiseno.Text = rdr[35].ToString();

                    chk_stub.Checked = Conversions.ToBoolean(rdr[36].ToString());
                    chk_inserted.Checked = Conversions.ToBoolean(rdr[37].ToString());
                    chk_retired.Checked = Conversions.ToBoolean(rdr[38].ToString());
                    ckh_leak.Checked = Conversions.ToBoolean(rdr[39].ToString());
                    chk_split.Checked = Conversions.ToBoolean(rdr[40].ToString());

                    txt_r_lenmtrtomain.Text = rdr[42].ToString();

                    // ORIGINAL-R reads columns 52, 56, 58, 59 and 63 to 68, leaving out 57 and 60
                    // to 62, which ORIGINAL does read.
                    chk_r_noblow.Checked = Conversions.ToBoolean(rdr[52].ToString());
                    chk_r_defcoatcor.Checked = Conversions.ToBoolean(rdr[56].ToString());
                    chk_r_serstop.Checked = Conversions.ToBoolean(rdr[58].ToString());
                    chk_r_cathodpro.Checked = Conversions.ToBoolean(rdr[59].ToString());
                    txt_r_ttsize.Text = rdr[63].ToString();
                    txt_r_ttinlet.Text = rdr[64].ToString();
                    txt_r_ttoutlet.Text = rdr[65].ToString();
                    chk_r_insulated.Checked = Conversions.ToBoolean(rdr[66].ToString());
                    chk_r_anoderiser.Checked = Conversions.ToBoolean(rdr[67].ToString());
                    txt_r_otheranode.Text = rdr[68].ToString();

                    // Column 69 (connection data) is read only by ORIGINAL-R.
                    cmb_r_connection_data.Text = rdr[69].ToString();

                    chk_relocate.Checked = Conversions.ToBoolean(rdr[71].ToString());
                    chk_replace.Checked = Conversions.ToBoolean(rdr[72].ToString());
                    cmb_loccd_1.Text = rdr[73].ToString();
                    txt_loccd_2.Text = rdr[74].ToString();
                }
                else if (rdr[2].ToString() == "ABANDON-II")
                {
                    // ABANDON-II reads no column 10 date. Its only date is the abandon date from
                    // column 50.
                    txt_a_add1.Text = rdr[3].ToString();
                    cmb_a_add2.Text = rdr[4].ToString();
                    cmb_a_add2_1.Text = rdr[5].ToString();
                    cmb_a_add3.Text = rdr[6].ToString();
                    cmb_a_add4_1.Text = rdr[7].ToString();
                    cmb_a_add4.Text = rdr[8].ToString();
                    cmb_a_city.Text = rdr[11].ToString();

                    cmb_a_mainsize.SelectedValue = rdr[26].ToString();
                    cmb_a_maintype.SelectedValue = rdr[27].ToString();

                    // Only tested-with (29) is read here. Tested-to (30) and psigmin (31) are
                    // skipped.
                    cmb_a_testedwith.SelectedValue = rdr[29].ToString();
                    txt_a_installedby.Text = rdr[32].ToString();

                    txt_a_remark.Text = rdr[34].ToString();
                    txt_a_premiseno.Text = rdr[35].ToString();

                    chk_stub.Checked = Conversions.ToBoolean(rdr[36].ToString());
                    chk_inserted.Checked = Conversions.ToBoolean(rdr[37].ToString());
                    chk_retired.Checked = Conversions.ToBoolean(rdr[38].ToString());
                    ckh_leak.Checked = Conversions.ToBoolean(rdr[39].ToString());
                    chk_split.Checked = Conversions.ToBoolean(rdr[40].ToString());

                    txt_a_lenmtrtomain.Text = rdr[42].ToString();

                    // ABANDON-II shows the abandon date from column 50 without the 01/01/1900
                    // check, and the reason from column 51.
                    txt_a_dateabandon.Text = Microsoft.VisualBasic.Strings.Format(rdr[50], "MM/dd/yyyy");
                    // The reason is selected by value, so the stored reason must equal a value in
                    // the list or nothing is selected.
                    cmb_a_reasonabandon.SelectedValue = rdr[51].ToString();

                    chk_a_noblow.Checked = Conversions.ToBoolean(rdr[52].ToString());
                    chk_a_gassource.Checked = Conversions.ToBoolean(rdr[53].ToString());
                    chk_a_tappingtee.Checked = Conversions.ToBoolean(rdr[54].ToString());
                    chk_a_linesealed.Checked = Conversions.ToBoolean(rdr[55].ToString());

                    chk_relocate.Checked = Conversions.ToBoolean(rdr[71].ToString());
                    chk_replace.Checked = Conversions.ToBoolean(rdr[72].ToString());
                    cmb_loccd_1.Text = rdr[73].ToString();
                    txt_loccd_2.Text = rdr[74].ToString();
                }
                else if (rdr[2].ToString() == "Form-X")
                {
                    txt_x_add1.Text = rdr[3].ToString();
                    cmb_x_add2.Text = rdr[4].ToString();
                    cmb_x_add2_1.Text = rdr[5].ToString();
                    cmb_x_add3.Text = rdr[6].ToString();
                    cmb_x_add4_1.Text = rdr[7].ToString();
                    cmb_x_add4.Text = rdr[8].ToString();
                    txt_x_dated.Text = Microsoft.VisualBasic.Strings.Format(rdr[10], "MM/dd/yyyy");
                    cmb_x_city.Text = rdr[11].ToString();

                    cmb_x_pipesize.SelectedValue = rdr[14].ToString();
                    cmb_x_pipekind.SelectedValue = rdr[15].ToString();

                    // Form-X reads the mainln and propln pairs (22 to 25) but none of the ser or
                    // depser columns 18 to 21.
                    txt_x_mainln_ft.Text = rdr[22].ToString();
                    txt_x_mainln_in.Text = rdr[23].ToString();
                    txt_x_propln_ft.Text = rdr[24].ToString();
                    txt_x_propln_in.Text = rdr[25].ToString();

                    cmb_x_mainsize.SelectedValue = rdr[26].ToString();
                    cmb_x_maintype.SelectedValue = rdr[27].ToString();

                    cmb_x_testedwith.SelectedValue = rdr[29].ToString();
                    cmb_x_testedto.SelectedValue = rdr[30].ToString();
                    txt_x_installedby.Text = rdr[32].ToString();
                    txt_x_remark.Text = rdr[34].ToString();
                    txt_x_premiseno.Text = rdr[35].ToString();


                    chk_stub.Checked = Conversions.ToBoolean(rdr[36].ToString());
                    chk_inserted.Checked = Conversions.ToBoolean(rdr[37].ToString());
                    chk_retired.Checked = Conversions.ToBoolean(rdr[38].ToString());
                    ckh_leak.Checked = Conversions.ToBoolean(rdr[39].ToString());
                    chk_split.Checked = Conversions.ToBoolean(rdr[40].ToString());

                    txt_x_lenmtrtomain.Text = rdr[42].ToString();

                    cmb_x_coating.Text = rdr[49].ToString();

                    chk_relocate.Checked = Conversions.ToBoolean(rdr[71].ToString());
                    chk_replace.Checked = Conversions.ToBoolean(rdr[72].ToString());
                    cmb_loccd_1.Text = rdr[73].ToString();
                    txt_loccd_2.Text = rdr[74].ToString();
                }
                else if (rdr[2].ToString() == "FORM-IX")
                {
                    txt_9_add1.Text = rdr[3].ToString();
                    cmb_9_add2.Text = rdr[4].ToString();
                    cmb_9_add2_1.Text = rdr[5].ToString();
                    cmb_9_add3.Text = rdr[6].ToString();
                    cmb_9_add4_1.Text = rdr[7].ToString();
                    cmb_9_add4.Text = rdr[8].ToString();
                    txt_9_dated.Text = Microsoft.VisualBasic.Strings.Format(rdr[10], "MM/dd/yyyy");
                    cmb_9_city.Text = rdr[11].ToString();
                    // FORM-IX reads the serial number (13) but not the subdivision (12).
                    txt_9_serno.Text = rdr[13].ToString();

                    cmb_9_pipesize.SelectedValue = rdr[14].ToString();
                    cmb_9_pipekind.SelectedValue = rdr[15].ToString();
                    // Tap size (17) is read, but pressure (16) is skipped for FORM-IX.
                    cmb_9_tapzize.SelectedValue = rdr[17].ToString();

                    cmb_9_mainsize.SelectedValue = rdr[26].ToString();
                    cmb_9_maintype.SelectedValue = rdr[27].ToString();

                    // FORM-IX reads foreman (33) without installedby (32).
                    txt_9_foreman.Text = rdr[33].ToString();

                    txt_9_remark.Text = rdr[34].ToString();
                    txt_9_premiseno.Text = rdr[35].ToString();

                    chk_stub.Checked = Conversions.ToBoolean(rdr[36].ToString());
                    chk_inserted.Checked = Conversions.ToBoolean(rdr[37].ToString());
                    chk_retired.Checked = Conversions.ToBoolean(rdr[38].ToString());
                    ckh_leak.Checked = Conversions.ToBoolean(rdr[39].ToString());
                    chk_split.Checked = Conversions.ToBoolean(rdr[40].ToString());

                    txt_9_lenmtrtomain.Text = rdr[42].ToString();

                    cmb_9_coating.Text = rdr[49].ToString();

                    chk_relocate.Checked = Conversions.ToBoolean(rdr[71].ToString());
                    chk_replace.Checked = Conversions.ToBoolean(rdr[72].ToString());
                    cmb_loccd_1.Text = rdr[73].ToString();
                    txt_loccd_2.Text = rdr[74].ToString();
                }
                else if (cmb_formtype.Text.Trim() == "Form-954")
                {
                    // This branch is reached only when column 2 matched none of the earlier types.
                    // It tests the selector's trimmed text, which getfiledata set from column 2
                    // just before the branches began.
                    txt_7_add1.Text = rdr[3].ToString();
                    cmb_7_add2.Text = rdr[4].ToString();
                    cmb_7_add2_1.Text = rdr[5].ToString();
                    cmb_7_add3.Text = rdr[6].ToString();
                    cmb_7_add4_1.Text = rdr[7].ToString();
                    cmb_7_add4.Text = rdr[8].ToString();
                    txt_7_dated.Text = Microsoft.VisualBasic.Strings.Format(rdr[10], "MM/dd/yyyy");
                    cmb_7_city.Text = rdr[11].ToString();

                    cmb_7_pipesize.SelectedValue = rdr[14].ToString();
                    cmb_7_pipekind.SelectedValue = rdr[15].ToString();
                    cmb_7_tapzize.SelectedValue = rdr[17].ToString();

                    // Form-954 reads only the mainln pair (22 and 23) of the length columns.
                    txt_7_mainln_ft.Text = rdr[22].ToString();
                    txt_7_mainln_in.Text = rdr[23].ToString();

                    cmb_7_mainsize.SelectedValue = rdr[26].ToString();
                    cmb_7_maintype.SelectedValue = rdr[27].ToString();

                    txt_7_remark.Text = rdr[34].ToString();
                    txt_7_premiseno.Text = rdr[35].ToString();

                    chk_stub.Checked = Conversions.ToBoolean(rdr[36].ToString());
                    chk_inserted.Checked = Conversions.ToBoolean(rdr[37].ToString());
                    chk_retired.Checked = Conversions.ToBoolean(rdr[38].ToString());
                    ckh_leak.Checked = Conversions.ToBoolean(rdr[39].ToString());
                    chk_split.Checked = Conversions.ToBoolean(rdr[40].ToString());

                    txt_7_lenmtrtomain.Text = rdr[42].ToString();

                    // Columns 44 to 48 (nature of work, joint kind, split sleeve, cock location,
                    // box kind) are read only by Form-954.
                    cmb_7_naturework.SelectedValue = rdr[44].ToString();
                    cmb_7_kindjoint.SelectedValue = rdr[45].ToString();
                    txt_7_splitsleeve.Text = rdr[46].ToString();
                    txt_7_loccock.Text = rdr[47].ToString();
                    txt_7_kindbox.Text = rdr[48].ToString();
                    cmb_7_coating.Text = rdr[49].ToString();

                    chk_relocate.Checked = Conversions.ToBoolean(rdr[71].ToString());
                    chk_replace.Checked = Conversions.ToBoolean(rdr[72].ToString());
                    cmb_loccd_1.Text = rdr[73].ToString();
                    txt_loccd_2.Text = rdr[74].ToString();
                }
                else if (cmb_formtype.Text.Trim() == "ABANDON-I")
                {
                    // Like Form-954, this branch is chosen by the selector's trimmed text, after
                    // every column 2 comparison above it has failed.
                    txt_8_add1.Text = rdr[3].ToString();
                    cmb_8_add2.Text = rdr[4].ToString();
                    cmb_8_add2_1.Text = rdr[5].ToString();
                    cmb_8_add3.Text = rdr[6].ToString();
                    cmb_8_add4_1.Text = rdr[7].ToString();
                    cmb_8_add4.Text = rdr[8].ToString();
                    txt_8_dated.Text = Microsoft.VisualBasic.Strings.Format(rdr[10], "MM/dd/yyyy");
                    cmb_8_city.Text = rdr[11].ToString();

                    // ABANDON-I has no pipe, tested or psigmin columns. After the address and date
                    // it goes straight to main size and type.
                    cmb_8_mainsize.SelectedValue = rdr[26].ToString();
                    cmb_8_maintype.SelectedValue = rdr[27].ToString();

                    chk_stub.Checked = Conversions.ToBoolean(rdr[36].ToString());
                    chk_inserted.Checked = Conversions.ToBoolean(rdr[37].ToString());
                    chk_retired.Checked = Conversions.ToBoolean(rdr[38].ToString());
                    ckh_leak.Checked = Conversions.ToBoolean(rdr[39].ToString());
                    chk_split.Checked = Conversions.ToBoolean(rdr[40].ToString());

                    txt_8_remark.Text = rdr[34].ToString();
                    txt_8_premiseno.Text = rdr[35].ToString();

                    // Column 50 is the abandon date on this form and is formatted without the 1900
                    // check.
                    cmb_8_coating.SelectedValue = rdr[49].ToString();
                    txt_8_dateabandon.Text = Microsoft.VisualBasic.Strings.Format(rdr[50], "MM/dd/yyyy");

                    chk_relocate.Checked = Conversions.ToBoolean(rdr[71].ToString());
                    chk_replace.Checked = Conversions.ToBoolean(rdr[72].ToString());
                    cmb_loccd_1.Text = rdr[73].ToString();
                    txt_loccd_2.Text = rdr[74].ToString();
                }
                else if (rdr[2].ToString() == "Form-80I")
                {
                    txt_6_add1.Text = rdr[3].ToString();
                    cmb_6_add2.Text = rdr[4].ToString();
                    cmb_6_add2_1.Text = rdr[5].ToString();
                    cmb_6_add3.Text = rdr[6].ToString();
                    cmb_6_add4_1.Text = rdr[7].ToString();
                    cmb_6_add4.Text = rdr[8].ToString();
                    txt_6_dated.Text = Microsoft.VisualBasic.Strings.Format(rdr[10], "MM/dd/yyyy");
                    cmb_6_city.Text = rdr[11].ToString();

                    cmb_6_pipesize.SelectedValue = rdr[14].ToString();
                    cmb_6_pipekind.SelectedValue = rdr[15].ToString();

                    // Form-80I reads the ser and depser pairs (18 to 21) but none of the mainln or
                    // propln columns.
                    txt_6_ser_ft.Text = rdr[18].ToString();
                    txt_6_ser_in.Text = rdr[19].ToString();
                    txt_6_depser_ft.Text = rdr[20].ToString();
                    txt_6_depser_in.Text = rdr[21].ToString();

                    cmb_6_mainsize.SelectedValue = rdr[26].ToString();
                    cmb_6_maintype.SelectedValue = rdr[27].ToString();
                    txt_6_deptmain.Text = rdr[28].ToString();

                    cmb_6_testedwith.SelectedValue = rdr[29].ToString();
                    cmb_6_testedto.SelectedValue = rdr[30].ToString();
                    txt_6_psigmin.Text = rdr[31].ToString();
                    txt_6_remark.Text = rdr[34].ToString();
                    txt_6_premiseno.Text = rdr[35].ToString();

                    chk_stub.Checked = Conversions.ToBoolean(rdr[36].ToString());
                    chk_inserted.Checked = Conversions.ToBoolean(rdr[37].ToString());
                    chk_retired.Checked = Conversions.ToBoolean(rdr[38].ToString());
                    ckh_leak.Checked = Conversions.ToBoolean(rdr[39].ToString());
                    chk_split.Checked = Conversions.ToBoolean(rdr[40].ToString());
                    txt_6_lenmtrtomain.Text = rdr[42].ToString();

                    chk_relocate.Checked = Conversions.ToBoolean(rdr[71].ToString());
                    chk_replace.Checked = Conversions.ToBoolean(rdr[72].ToString());
                    cmb_loccd_1.Text = rdr[73].ToString();
                    txt_loccd_2.Text = rdr[74].ToString();
                }
                else if (rdr[2].ToString() == "OD-9-6-38")
                {
                    txt_5_add1.Text = rdr[3].ToString();
                    cmb_5_add2.Text = rdr[4].ToString();
                    cmb_5_add2_1.Text = rdr[5].ToString();
                    cmb_5_add3.Text = rdr[6].ToString();
                    cmb_5_add4_1.Text = rdr[7].ToString();
                    cmb_5_add4.Text = rdr[8].ToString();
                    txt_5_dated.Text = Microsoft.VisualBasic.Strings.Format(rdr[10], "MM/dd/yyyy");
                    cmb_5_city.Text = rdr[11].ToString();
                    txt_5_serno.Text = rdr[13].ToString();

                    cmb_5_pipesize.SelectedValue = rdr[14].ToString();
                    cmb_5_pipekind.SelectedValue = rdr[15].ToString();

                    // OD-9-6-38 reads only the feet columns 18, 20 and 24, with no inch columns.
                    txt_5_ser_ft.Text = rdr[18].ToString();
                    txt_5_depser_ft.Text = rdr[20].ToString();
                    txt_5_propln_ft.Text = rdr[24].ToString();

                    txt_5_remark.Text = rdr[34].ToString();
                    txt_5_premiseno.Text = rdr[35].ToString();

                    chk_stub.Checked = Conversions.ToBoolean(rdr[36].ToString());
                    chk_inserted.Checked = Conversions.ToBoolean(rdr[37].ToString());
                    chk_retired.Checked = Conversions.ToBoolean(rdr[38].ToString());
                    ckh_leak.Checked = Conversions.ToBoolean(rdr[39].ToString());
                    chk_split.Checked = Conversions.ToBoolean(rdr[40].ToString());

                    chk_relocate.Checked = Conversions.ToBoolean(rdr[71].ToString());
                    chk_replace.Checked = Conversions.ToBoolean(rdr[72].ToString());
                    cmb_loccd_1.Text = rdr[73].ToString();
                    txt_loccd_2.Text = rdr[74].ToString();
                }
                else if (rdr[2].ToString() == "Form235-B-702")
                {
                    txt_4_add1.Text = rdr[3].ToString();
                    cmb_4_add2.Text = rdr[4].ToString();
                    cmb_4_add2_1.Text = rdr[5].ToString();
                    cmb_4_add3.Text = rdr[6].ToString();
                    cmb_4_add4_1.Text = rdr[7].ToString();
                    cmb_4_add4.Text = rdr[8].ToString();
                    txt_4_dated.Text = Microsoft.VisualBasic.Strings.Format(rdr[10], "MM/dd/yyyy");
                    cmb_4_city.Text = rdr[11].ToString();

                    cmb_4_pipesize.SelectedValue = rdr[14].ToString();
                    cmb_4_pipekind.SelectedValue = rdr[15].ToString();
                    // Form235-B-702 reads pressure (16) but not tap size (17).
                    cmb_4_pressure.SelectedValue = rdr[16].ToString();

                    cmb_4_mainsize.SelectedValue = rdr[26].ToString();
                    cmb_4_maintype.SelectedValue = rdr[27].ToString();
                    txt_4_deptmain.Text = rdr[28].ToString();

                    cmb_4_testedwith.SelectedValue = rdr[29].ToString();
                    cmb_4_testedto.SelectedValue = rdr[30].ToString();
                    txt_4_psigmin.Text = rdr[31].ToString();
                    txt_4_installedby.Text = rdr[32].ToString();
                    txt_4_foreman.Text = rdr[33].ToString();
                    txt_4_remark.Text = rdr[34].ToString();
                    txt_4_premiseno.Text = rdr[35].ToString();

                    chk_stub.Checked = Conversions.ToBoolean(rdr[36].ToString());
                    chk_inserted.Checked = Conversions.ToBoolean(rdr[37].ToString());
                    chk_retired.Checked = Conversions.ToBoolean(rdr[38].ToString());
                    ckh_leak.Checked = Conversions.ToBoolean(rdr[39].ToString());
                    chk_split.Checked = Conversions.ToBoolean(rdr[40].ToString());

                    // Columns 41 (condition) and 43 (inspection) are read only by Form235-B-702.
                    cmb_4_condition.Text = rdr[41].ToString();
                    txt_4_lenmtrtomain.Text = rdr[42].ToString();
                    txt_4_sceginspect.Text = rdr[43].ToString();

                    chk_relocate.Checked = Conversions.ToBoolean(rdr[71].ToString());
                    chk_replace.Checked = Conversions.ToBoolean(rdr[72].ToString());
                    cmb_loccd_1.Text = rdr[73].ToString();
                    txt_loccd_2.Text = rdr[74].ToString();
                }
                else if (rdr[2].ToString() == "Orange")
                {
                    // Orange reads the serial number (13) but not the subdivision (12).
                    txt_3_add1.Text = rdr[3].ToString();
                    cmb_3_add2.Text = rdr[4].ToString();
                    cmb_3_add2_1.Text = rdr[5].ToString();
                    cmb_3_add3.Text = rdr[6].ToString();
                    cmb_3_add4_1.Text = rdr[7].ToString();
                    cmb_3_add4.Text = rdr[8].ToString();
                    txt_3_dated.Text = Microsoft.VisualBasic.Strings.Format(rdr[10], "MM/dd/yyyy");
                    cmb_3_city.Text = rdr[11].ToString();

                    txt_3_serno.Text = rdr[13].ToString();

                    cmb_3_pipesize.SelectedValue = rdr[14].ToString();
                    cmb_3_pipekind.SelectedValue = rdr[15].ToString();
                    cmb_3_pressure.SelectedValue = rdr[16].ToString();
                    cmb_3_tapzize.SelectedValue = rdr[17].ToString();

                    // Orange reads only the feet columns 18, 20, 22 and 24, with no inch columns.
                    txt_3_ser_ft.Text = rdr[18].ToString();
                    txt_3_depser_ft.Text = rdr[20].ToString();
                    txt_3_mainln_ft.Text = rdr[22].ToString();
                    txt_3_propln_ft.Text = rdr[24].ToString();

                    cmb_3_mainsize.SelectedValue = rdr[26].ToString();
                    cmb_3_maintype.SelectedValue = rdr[27].ToString();
                    txt_3_installedby.Text = rdr[32].ToString();
                    txt_3_remark.Text = rdr[34].ToString();
                    txt_3_premiseno.Text = rdr[35].ToString();

                    chk_stub.Checked = Conversions.ToBoolean(rdr[36].ToString());
                    chk_inserted.Checked = Conversions.ToBoolean(rdr[37].ToString());
                    chk_retired.Checked = Conversions.ToBoolean(rdr[38].ToString());
                    ckh_leak.Checked = Conversions.ToBoolean(rdr[39].ToString());
                    chk_split.Checked = Conversions.ToBoolean(rdr[40].ToString());

                    chk_relocate.Checked = Conversions.ToBoolean(rdr[71].ToString());
                    chk_replace.Checked = Conversions.ToBoolean(rdr[72].ToString());
                    cmb_loccd_1.Text = rdr[73].ToString();
                    txt_loccd_2.Text = rdr[74].ToString();
                }
                else if (rdr[2].ToString() == "White")
                {
                    txt_w_add1.Text = rdr[3].ToString();
                    cmb_w_add2.Text = rdr[4].ToString();
                    cmb_w_add2_1.Text = rdr[5].ToString();
                    cmb_w_add3.Text = rdr[6].ToString();
                    cmb_w_add4_1.Text = rdr[7].ToString();
                    cmb_w_add4.Text = rdr[8].ToString();
                    txt_w_dated.Text = Microsoft.VisualBasic.Strings.Format(rdr[10], "MM/dd/yyyy");
                    cmb_w_city.Text = rdr[11].ToString();
                    txt_w_subdiv.Text = rdr[12].ToString();
                    txt_w_serno.Text = rdr[13].ToString();

                    cmb_w_pipesize.SelectedValue = rdr[14].ToString();
                    cmb_w_pipekind.SelectedValue = rdr[15].ToString();
                    cmb_w_pressure.SelectedValue = rdr[16].ToString();
                    cmb_w_tapzize.SelectedValue = rdr[17].ToString();

                    // White reads 18, 19 and 20, but not 21 and none of 22 to 25.
                    txt_w_ser_ft.Text = rdr[18].ToString();
                    txt_w_ser_in.Text = rdr[19].ToString();
                    txt_w_depser_ft.Text = rdr[20].ToString();

                    cmb_w_mainsize.SelectedValue = rdr[26].ToString();
                    cmb_w_maintype.SelectedValue = rdr[27].ToString();
                    txt_w_deptmain.Text = rdr[28].ToString();

                    cmb_w_testedwith.SelectedValue = rdr[29].ToString();
                    cmb_w_testedto.SelectedValue = rdr[30].ToString();
                    txt_w_psigmin.Text = rdr[31].ToString();
                    txt_w_installedby.Text = rdr[32].ToString();
                    txt_w_foreman.Text = rdr[33].ToString();
                    txt_w_remark.Text = rdr[34].ToString();
                    txt_w_premiseno.Text = rdr[35].ToString();

                    chk_stub.Checked = Conversions.ToBoolean(rdr[36].ToString());
                    chk_inserted.Checked = Conversions.ToBoolean(rdr[37].ToString());
                    chk_retired.Checked = Conversions.ToBoolean(rdr[38].ToString());
                    ckh_leak.Checked = Conversions.ToBoolean(rdr[39].ToString());
                    chk_split.Checked = Conversions.ToBoolean(rdr[40].ToString());

                    chk_relocate.Checked = Conversions.ToBoolean(rdr[71].ToString());
                    chk_replace.Checked = Conversions.ToBoolean(rdr[72].ToString());
                    cmb_loccd_1.Text = rdr[73].ToString();
                    txt_loccd_2.Text = rdr[74].ToString();
                }
            }
            else
            {
                // No saved row: the button switches to insert mode and resetfiledata clears the
                // screen for a new entry.
                btn_submit.Text = "SUBMIT";
                resetfiledata();
            }
            }
            finally
            {
                // Closing the reader also closes conn because of CloseConnection.
                rdr.Close();
            }
        }
    }
}
