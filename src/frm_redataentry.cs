/*
 * Supports re-entry of data from scanned files on a form: it loads a file's details and PDF, moves
 * between file ids, shows the entry panel for the chosen form type and resolves an address to a
 * premise number. Every query goes through the shared conn and cmd fields and opens its reader
 * with CommandBehavior.CloseConnection, so closing the reader also closes conn and each method
 * reopens it first. The trimmed text of cmb_formtype decides which panel is visible and which city
 * combo get_premiseno fills and sets. getfiledetail writes txt_fileid and txt_div, and the
 * navigation buttons and get_premiseno later read them back.
 */
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using System.Data.SqlClient;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Service_Order_DRATAVIO
{
    public partial class frm_redataentry
    {

        /// <summary>
        /// Runs the Get_premise_no procedure with the address parts and the division taken from
        /// txt_div. When exactly one row matches, it returns column 0 of that row and puts column 1
        /// into the city combo. When two or more rows match, or none do, it returns an empty string
        /// and shows a message. A blank house number returns an empty string before any query runs.
        /// The declared type is object, but every return path gives a string.
        /// </summary>
        public object get_premiseno(string HOUSE_NO, string ADDR_PREFIX_1, string ADDR_PREFIX_2, string STREET_NM, string STREET_SUFFIX_CD)
        {
            string specpremise;
            string divison;
            int cnt;
            SqlDataReader sqldr;

            string Sqla;
            string ret1 = "";
            string ADDR_PREFIX_1a, ADDR_PREFIX_2a, STREET_NMa, STREET_SUFFIX_CDa;

            // A reader closed by an earlier call also closed conn, so the connection is normally
            // found Closed here.
            if (conn.State == System.Data.ConnectionState.Closed)
                conn.Open();

            // Whitespace-only counts as blank, so "  " stops here with the mismatch message and no
            // database call.
            if (HOUSE_NO.Trim().Length == 0)
            {
                Interaction.MsgBox("Address does not matches. Check it again.", MsgBoxStyle.Information, "Address Exception");
                ret1 = "";
                return ret1;
            }

            specpremise = HOUSE_NO;

            // Only these six exact upper-case values pass through. Any other text, including
            // "Central", leaves divison empty. For example, " EASTERN " trims to "EASTERN" and is
            // sent as that value.
            divison = "";
            if (txt_div.Text.Trim() == "CENTRAL")
                divison = "CENTRAL";
            else if (txt_div.Text.Trim() == "EASTERN")
                divison = "EASTERN";
            else if (txt_div.Text.Trim() == "COASTAL")
                divison = "COASTAL";
            else if (txt_div.Text.Trim() == "LOW COUNTRY")
                divison = "LOW COUNTRY";
            else if (txt_div.Text.Trim() == "SOUTHERN")
                divison = "SOUTHERN";
            else if (txt_div.Text.Trim() == "WESTERN")
                divison = "WESTERN";


            // Whitespace-only parts are sent as empty strings. Non-blank parts are passed
            // untrimmed, so " N " reaches the procedure with its spaces.
            if (ADDR_PREFIX_1.Trim().Length == 0)
                ADDR_PREFIX_1a = "";
            else
            {

                ADDR_PREFIX_1a = ADDR_PREFIX_1;
            }

            if (ADDR_PREFIX_2.Trim().Length == 0)
                ADDR_PREFIX_2a = "";
            else
            {

                ADDR_PREFIX_2a = ADDR_PREFIX_2;
            }

            if (STREET_NM.Trim().Length == 0)
                STREET_NMa = "";
            else
            {

                STREET_NMa = STREET_NM;
            }


            if (STREET_SUFFIX_CD.Trim().Length == 0)
                STREET_SUFFIX_CDa = "";
            else
            {

                STREET_SUFFIX_CDa = STREET_SUFFIX_CD;
            }


            sqldr = null;

            // This source name is handed to filter_cities only when a match exists. The no-match
            // branch reloads the combo from a different source.
            Sqla = "SO_FrmQagettownname";

            // cmd is a form-level field, so this replaces whatever command the previous query left
            // in it.
            cmd = new SqlCommand("Get_premise_no", conn);
            cmd.CommandType = CommandType.StoredProcedure;
            cmd.Parameters.AddWithValue("@HOUSE_NO", specpremise);
            cmd.Parameters.AddWithValue("@ADDR_PREFIX_1", ADDR_PREFIX_1a);
            cmd.Parameters.AddWithValue("@ADDR_PREFIX_2", ADDR_PREFIX_2a);
            cmd.Parameters.AddWithValue("@STREET_NM", STREET_NMa);
            cmd.Parameters.AddWithValue("@STREET_SUFFIX_CD", STREET_SUFFIX_CDa);
            cmd.Parameters.AddWithValue("@divison", divison);

            sqldr = cmd.ExecuteReader(CommandBehavior.CloseConnection);

            // cnt counts the rows read and stops at 2, which is enough to tell one match from
            // many.
            cnt = 0;

            // The city list is reloaded before any row is read, so set_city writes into the
            // freshly filled combo for the current form type.
            if (sqldr.HasRows)
            {
                filter_cities(Sqla);

                while (sqldr.Read())
                {
                    // The first row supplies both the result and the city. set_city has already
                    // run when a second row later clears ret1, so the combo keeps the first row's
                    // city.
                    if (cnt == 0)
                    {
                        ret1 = sqldr[0].ToString();
                        set_city(sqldr[1].ToString());

                    }


                    cnt = cnt + 1;

                    // Reading ends at the second row. For example, with three matching rows the
                    // loop stops with cnt at 2, and the branch below rejects the lookup.
                    if (cnt == 2)
                    {
                        break;

                    }

                }

                // An ambiguous address gives no premise number, and the user is asked to pick the
                // correct city instead.
                if (cnt > 1)
                {
                    ret1 = "";
                    Interaction.MsgBox("Multiple Address, Choose correct city .", MsgBoxStyle.Information, "Address Exception");

                }
            }
            else
            {
                // With no match, the combo is reloaded from the general source so the user can
                // choose a city by hand.
                ret1 = "";
                filter_cities("SO_frmQaGetcombovalue");
                Interaction.MsgBox("Address does not matches. Check it again.", MsgBoxStyle.Information, "Address Exception");

            }
            // Closing the reader also closes conn because of the CloseConnection behaviour.
            sqldr.Close();
            return ret1;
        }


        /// <summary>
        /// Writes the city into the combo that belongs to the current form type. Matching is exact
        /// and case-sensitive on the trimmed text, so "yellow" or any unlisted type changes
        /// nothing. The type-to-combo pairs must stay in step with filter_cities.
        /// </summary>
        private void set_city(string city)
        {
            if (cmb_formtype.Text.Trim() == "Yellow")
                cmb_y_city.Text = city;
            else if (cmb_formtype.Text.Trim() == "MISC")
                cmb_l_city.Text = city;
            else if (cmb_formtype.Text.Trim() == "ORIGINAL")
                cmb_q_city.Text = city;
            else if (cmb_formtype.Text.Trim() == "ORIGINAL-R")
                cmb_r_city.Text = city;
            else if (cmb_formtype.Text.Trim() == "ABANDON-II")
                cmb_a_city.Text = city;
            else if (cmb_formtype.Text.Trim() == "Form-X")
                cmb_x_city.Text = city;
            else if (cmb_formtype.Text.Trim() == "FORM-IX")
                cmb_9_city.Text = city;
            else if (cmb_formtype.Text.Trim() == "ABANDON-I")
                cmb_8_city.Text = city;
            else if (cmb_formtype.Text.Trim() == "Form-954")
                cmb_7_city.Text = city;
            else if (cmb_formtype.Text.Trim() == "Form-80I")
                cmb_6_city.Text = city;
            else if (cmb_formtype.Text.Trim() == "White")
                cmb_w_city.Text = city;
            else if (cmb_formtype.Text.Trim() == "Orange")
                cmb_3_city.Text = city;
            else if (cmb_formtype.Text.Trim() == "Form235-B-702")
                cmb_4_city.Text = city;
            else if (cmb_formtype.Text.Trim() == "OD-9-6-38")
                cmb_5_city.Text = city;




        }

        /// <summary>
        /// Uses the same type-to-combo mapping as set_city, for example "Orange" to cmb_3_city and
        /// "MISC" to cmb_l_city, and reloads that combo from the named source. An unlisted form
        /// type reloads nothing.
        /// </summary>
        private void filter_cities(string sqls)
        {
            if (cmb_formtype.Text.Trim() == "Yellow")
                Fill_ComboFields(cmb_y_city, sqls);
            else if (cmb_formtype.Text.Trim() == "MISC")
                Fill_ComboFields(cmb_l_city, sqls);
            else if (cmb_formtype.Text.Trim() == "ORIGINAL")
                Fill_ComboFields(cmb_q_city, sqls);
            else if (cmb_formtype.Text.Trim() == "ORIGINAL-R")
                Fill_ComboFields(cmb_r_city, sqls);
            else if (cmb_formtype.Text.Trim() == "ABANDON-II")
                Fill_ComboFields(cmb_a_city, sqls);
            else if (cmb_formtype.Text.Trim() == "Form-X")
                Fill_ComboFields(cmb_x_city, sqls);
            else if (cmb_formtype.Text.Trim() == "FORM-IX")
                Fill_ComboFields(cmb_9_city, sqls);
            else if (cmb_formtype.Text.Trim() == "ABANDON-I")
                Fill_ComboFields(cmb_8_city, sqls);
            else if (cmb_formtype.Text.Trim() == "Form-954")
                Fill_ComboFields(cmb_7_city, sqls);
            else if (cmb_formtype.Text.Trim() == "Form-80I")
                Fill_ComboFields(cmb_6_city, sqls);
            else if (cmb_formtype.Text.Trim() == "White")
                Fill_ComboFields(cmb_w_city, sqls);
            else if (cmb_formtype.Text.Trim() == "Orange")
                Fill_ComboFields(cmb_3_city, sqls);
            else if (cmb_formtype.Text.Trim() == "Form235-B-702")
                Fill_ComboFields(cmb_4_city, sqls);
            else if (cmb_formtype.Text.Trim() == "OD-9-6-38")
                Fill_ComboFields(cmb_5_city, sqls);

        }

        /// <summary>
        /// Returns column 0 of the first row from SO_FrmReDataentry_PrevFileid, for the given id
        /// and the current user's uID. It returns 0 when there is no row. The int is boxed as
        /// object, which is why callers compare it with ConditionalCompareObjectGreater. A
        /// non-numeric column value makes Conversions.ToInteger throw.
        /// </summary>
        public object getprev_fileid(int file_id)
        {
            SqlDataReader sqldr;
            int fileid;

            if (conn.State == System.Data.ConnectionState.Closed)
                conn.Open();

            sqldr = null;

            cmd = new SqlCommand("SO_FrmReDataentry_PrevFileid", conn);
            cmd.CommandType = CommandType.StoredProcedure;
            cmd.Parameters.AddWithValue("@fileid", file_id);
            cmd.Parameters.AddWithValue("@assignedto", commonUser.Common.uID);
            sqldr = cmd.ExecuteReader(CommandBehavior.CloseConnection);

            if (sqldr.Read())
                fileid = Conversions.ToInteger(sqldr[0].ToString());
            else
                fileid = 0;
            sqldr.Close();

            return fileid;

        }

        /// <summary>
        /// Follows the same pattern as getprev_fileid but uses SO_FrmReDataentry_FirstFileid. 0
        /// means no row came back.
        /// </summary>
        public object getfirst_fileid(int file_id)
        {
            SqlDataReader sqldr;
            int fileid;

            if (conn.State == System.Data.ConnectionState.Closed)
                conn.Open();

            sqldr = null;

            cmd = new SqlCommand("SO_FrmReDataentry_FirstFileid", conn);
            cmd.CommandType = CommandType.StoredProcedure;
            cmd.Parameters.AddWithValue("@fileid", file_id);
            cmd.Parameters.AddWithValue("@assignedto", commonUser.Common.uID);
            sqldr = cmd.ExecuteReader(CommandBehavior.CloseConnection);

            if (sqldr.Read())
                fileid = Conversions.ToInteger(sqldr[0].ToString());
            else
                fileid = 0;
            sqldr.Close();

            return fileid;

        }

        /// <summary>
        /// Builds a breadcrumb from the first four columns. For example, columns A, B, C and D give
        /// " &gt; A &gt; B &gt; C &gt; D". When no row is returned, txt_folderstr keeps whatever it
        /// showed for the previous file.
        /// </summary>
        private void get_folder_str(int file_id)
        {

            SqlDataReader sqldr;

            if (conn.State == System.Data.ConnectionState.Closed)
                conn.Open();

            sqldr = null;

            //get the respective File Details

            cmd = new SqlCommand("get_folder_str", conn);
            cmd.CommandType = CommandType.StoredProcedure;
            cmd.Parameters.AddWithValue("@file_id", file_id);

            sqldr = cmd.ExecuteReader(CommandBehavior.CloseConnection);

            if (sqldr.Read())
            {
                txt_folderstr.Text = " > " + sqldr[0].ToString() + " > " + sqldr[1].ToString() + " > " + sqldr[2].ToString() + " > " + sqldr[3].ToString();
            }

            sqldr.Close();

        }

        /// <summary>
        /// Loads one file into the form. Id 0 shows no_image.pdf from im_location, clears the id
        /// and description and returns. Otherwise it fills the id, description, PDF and division
        /// from the details row. It then calls check_dual_pdf, getfiledata and get_folder_str in
        /// that order. check_dual_pdf reads txt_fileid, so it has to run after that box is set
        /// here. txt_div set here is the division that get_premiseno later sends.
        /// </summary>
        private void getfiledetail(int file_id)
        {
            SqlDataReader sqldr; ;

            if (conn.State == System.Data.ConnectionState.Closed)
                conn.Open();

            // Only the zero-id branch is inside the try. If it throws, the exception is discarded,
            // the return is skipped, and the query below runs with id 0.
            try
            {
                if (file_id == 0)
                {
                    AxPdf1.LoadFile(im_location + "no_image.pdf");
                    txt_fileid.Text = "";
                    txt_filedesc.Text = "";

                    return;
                }
            }
            catch (Exception EX)
            {

            }

            sqldr = null;

            //get the respective File Details

            cmd = new SqlCommand("SO_FrmReDataentry_getfiledetails", conn);
            cmd.CommandType = CommandType.StoredProcedure;
            cmd.Parameters.AddWithValue("@imglocation", im_location);
            cmd.Parameters.AddWithValue("@fileid", file_id);
            cmd.Parameters.AddWithValue("@assignedto", commonUser.Common.uID);

            sqldr = cmd.ExecuteReader(CommandBehavior.CloseConnection);

            // With no row, the text boxes, division and PDF stay as they were, but the calls after
            // the reader still run for this id.
            if (sqldr.Read())
            {
                // The round trip through int normalises the id text, so "0042" is shown as "42". A
                // non-numeric value throws here.
                txt_fileid.Text = Conversions.ToString(Conversions.ToInteger(sqldr[0].ToString()));
                txt_filedesc.Text = sqldr[1].ToString();

                AxPdf1.LoadFile(sqldr[4].ToString());

                txt_div.Text = sqldr[3].ToString();


            }
            sqldr.Close();


            // A blank description skips the dual check, so the flip buttons keep whatever Enabled
            // state the previous file left them in.
            if ((txt_filedesc.Text.Trim()) != "")
                check_dual_pdf(txt_filedesc.Text);

            //For INdividual Data

            getfiledata(file_id);

            //get folder str

            get_folder_str(file_id);

        }

        /// <summary>
        /// Enables both flip buttons when SO_FrmQacheckdualpdf returns any row for the current id
        /// and description, and disables them otherwise. The id comes from txt_fileid, so this
        /// method depends on getfiledetail having set that box.
        /// </summary>
        private void check_dual_pdf(string file_desc)
        {
            SqlDataReader sqldr;

            if (conn.State == System.Data.ConnectionState.Closed)
                conn.Open();

            sqldr = null;

            cmd = new SqlCommand("SO_FrmQacheckdualpdf", conn);
            cmd.CommandType = CommandType.StoredProcedure;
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
            sqldr.Close();


        }

        /// <summary>
        /// getnext_fileid is called twice, once to test for a value above 0 and once to load it, so
        /// its query runs twice per click. A blank txt_fileid, as left by the id-0 placeholder,
        /// makes Conversions.ToInteger throw.
        /// </summary>
        private void btn_next_Click(object sender, EventArgs e)
        {
            // The compare argument false selects binary string comparison and does not matter
            // here, because the boxed int is compared numerically with 0.
            if (Operators.ConditionalCompareObjectGreater(getnext_fileid(Conversions.ToInteger(txt_fileid.Text.Trim())), 0, false))
                getfiledetail(Conversions.ToInteger(getnext_fileid(Conversions.ToInteger(txt_fileid.Text.Trim()))));
            else
            {
                Interaction.MsgBox("No More image files available.", MsgBoxStyle.Information, "Next Image");
            }
        }

        /// <summary>
        /// Mirrors btn_next_Click using getprev_fileid. A result of 0 produces the message instead
        /// of a load.
        /// </summary>
        private void btn_prev_Click(object sender, EventArgs e)
        {
            if (Operators.ConditionalCompareObjectGreater(getprev_fileid(Conversions.ToInteger(txt_fileid.Text.Trim())), 0, false))
                getfiledetail(Conversions.ToInteger(getprev_fileid(Conversions.ToInteger(txt_fileid.Text.Trim()))));
            else
            {
                Interaction.MsgBox("No More image files available.", MsgBoxStyle.Information, "Previous Image");
            }
        }

        /// <summary>
        /// Asks for confirmation before jumping. Only Cancel stops the jump.
        /// </summary>
        private void btn_first_Click(object sender, EventArgs e)
        {
            DialogResult result;

            // The cast works because MsgBoxResult and DialogResult share the values 1 for OK and 2
            // for Cancel.
            result = (DialogResult)Interaction.MsgBox("Are you sure, you want to go to first record?", MsgBoxStyle.OkCancel, "Data Entry");
            if (result == System.Windows.Forms.DialogResult.Cancel)
            {
            }
            else
            {
                // As with next and previous, the lookup runs once for the test and again for the
                // load. A result of 0 shows the message.
                if (Operators.ConditionalCompareObjectGreater(getfirst_fileid(Conversions.ToInteger(txt_fileid.Text.Trim())), 0, false))
                    getfiledetail(Conversions.ToInteger(getfirst_fileid(Conversions.ToInteger(txt_fileid.Text.Trim()))));
                else
                {
                    Interaction.MsgBox("No More image files available.", MsgBoxStyle.Information, "First Image");
                }
            }
        }

        /// <summary>
        /// Same confirm-then-jump pattern as btn_first_Click, but uses getlast_fileid.
        /// </summary>
        private void btn_last_Click(object sender, EventArgs e)
        {
            DialogResult result;

            result = (DialogResult)Interaction.MsgBox("Are you sure, you want to go to last record?", MsgBoxStyle.OkCancel, "Data Entry");
            if (result == System.Windows.Forms.DialogResult.Cancel)
            {
            }
            else
            {
                if (Operators.ConditionalCompareObjectGreater(getlast_fileid(Conversions.ToInteger(txt_fileid.Text.Trim())), 0, false))
                    getfiledetail(Conversions.ToInteger(getlast_fileid(Conversions.ToInteger(txt_fileid.Text.Trim()))));
                else
                {
                    Interaction.MsgBox("No More image files available.", MsgBoxStyle.Information, "Last Image");
                }
            }
        }

        /// <summary>
        /// Shows only the panel for the selected form type and hides the other thirteen of the
        /// fourteen panels. For example, "Form-954" shows Panel7 and "ORIGINAL" shows Panelq.
        /// Matching is exact and case-sensitive, and text that matches no branch leaves panel
        /// visibility unchanged. Adding a form type means extending this chain, set_city and
        /// filter_cities together.
        /// </summary>
        private void cmb_formtype_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (cmb_formtype.Text.Trim() == "Yellow")
            {
                pnl_yellow.Visible = true;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panel4.Visible = false;
                Panel5.Visible = false;
                Panel6.Visible = false;
                Panel7.Visible = false;
                Panel8.Visible = false;
                Panel9.Visible = false;
                Panel10.Visible = false;
                Panela.Visible = false;
                Panelq.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;

            }
            else if (cmb_formtype.Text.Trim() == "White")
            {
                pnl_white.Visible = true;
                pnl_yellow.Visible = false;
                pnl_orange.Visible = false;
                Panel4.Visible = false;
                Panel5.Visible = false;
                Panel6.Visible = false;
                Panel7.Visible = false;
                Panel8.Visible = false;
                Panel9.Visible = false;
                Panel10.Visible = false;
                Panela.Visible = false;
                Panelq.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;

            }
            else if (cmb_formtype.Text.Trim() == "Orange")
            {
                pnl_orange.Visible = true;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                Panel4.Visible = false;
                Panel5.Visible = false;
                Panel6.Visible = false;
                Panel7.Visible = false;
                Panel8.Visible = false;
                Panel9.Visible = false;
                Panel10.Visible = false;
                Panela.Visible = false;
                Panelq.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;

            }
            else if (cmb_formtype.Text.Trim() == "Form235-B-702")
            {
                Panel4.Visible = true;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panel5.Visible = false;
                Panel6.Visible = false;
                Panel7.Visible = false;
                Panel8.Visible = false;
                Panel9.Visible = false;
                Panel10.Visible = false;
                Panela.Visible = false;
                Panelq.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;

            }
            else if (cmb_formtype.Text.Trim() == "OD-9-6-38")
            {
                Panel5.Visible = true;
                Panel4.Visible = false;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panel6.Visible = false;
                Panel7.Visible = false;
                Panel8.Visible = false;
                Panel9.Visible = false;
                Panel10.Visible = false;
                Panela.Visible = false;
                Panelq.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;

            }
            else if (cmb_formtype.Text.Trim() == "Form-80I")
            {
                Panel6.Visible = true;
                Panel5.Visible = false;
                Panel4.Visible = false;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panel7.Visible = false;
                Panel8.Visible = false;
                Panel9.Visible = false;
                Panel10.Visible = false;
                Panela.Visible = false;
                Panelq.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;

            }
            else if (cmb_formtype.Text.Trim() == "Form-954")
            {
                Panel7.Visible = true;
                Panel6.Visible = false;
                Panel5.Visible = false;
                Panel4.Visible = false;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panel8.Visible = false;
                Panel9.Visible = false;
                Panel10.Visible = false;
                Panela.Visible = false;
                Panelq.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;

            }
            else if (cmb_formtype.Text.Trim() == "ABANDON-I")
            {
                Panel8.Visible = true;
                Panel7.Visible = false;
                Panel6.Visible = false;
                Panel5.Visible = false;
                Panel4.Visible = false;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panel9.Visible = false;
                Panel10.Visible = false;
                Panela.Visible = false;
                Panelq.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;

            }
            else if (cmb_formtype.Text.Trim() == "FORM-IX")
            {
                Panel9.Visible = true;
                Panel8.Visible = false;
                Panel7.Visible = false;
                Panel6.Visible = false;
                Panel5.Visible = false;
                Panel4.Visible = false;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panel10.Visible = false;
                Panela.Visible = false;
                Panelq.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;

            }
            else if (cmb_formtype.Text.Trim() == "Form-X")
            {
                Panel10.Visible = true;
                Panel9.Visible = false;
                Panel8.Visible = false;
                Panel7.Visible = false;
                Panel6.Visible = false;
                Panel5.Visible = false;
                Panel4.Visible = false;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panela.Visible = false;
                Panelq.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;

            }
            else if (cmb_formtype.Text.Trim() == "ABANDON-II")
            {
                Panela.Visible = true;
                Panel10.Visible = false;
                Panel9.Visible = false;
                Panel8.Visible = false;
                Panel7.Visible = false;
                Panel6.Visible = false;
                Panel5.Visible = false;
                Panel4.Visible = false;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panelq.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;

            }
            else if (cmb_formtype.Text.Trim() == "ORIGINAL")
            {
                Panelq.Visible = true;
                Panela.Visible = false;
                Panel10.Visible = false;
                Panel9.Visible = false;
                Panel8.Visible = false;
                Panel7.Visible = false;
                Panel6.Visible = false;
                Panel5.Visible = false;
                Panel4.Visible = false;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;

            }
            else if (cmb_formtype.Text.Trim() == "ORIGINAL-R")
            {
                Panelr.Visible = true;
                Panelq.Visible = false;
                Panela.Visible = false;
                Panel10.Visible = false;
                Panel9.Visible = false;
                Panel8.Visible = false;
                Panel7.Visible = false;
                Panel6.Visible = false;
                Panel5.Visible = false;
                Panel4.Visible = false;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panell.Visible = false;
            }
            else if (cmb_formtype.Text.Trim() == "MISC")
            {
                Panell.Visible = true;
                Panelr.Visible = false;
                Panelq.Visible = false;
                Panela.Visible = false;
                Panel10.Visible = false;
                Panel9.Visible = false;
                Panel8.Visible = false;
                Panel7.Visible = false;
                Panel6.Visible = false;
                Panel5.Visible = false;
                Panel4.Visible = false;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
            }



            // These calls run after every selection change, whether or not a branch matched: the
            // combos are refilled first, then the file data is reset.
            Fill_All_ComboBoxes();
            resetfiledata();

        }





    }
}
