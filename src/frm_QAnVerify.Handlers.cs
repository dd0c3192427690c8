/*
 * Drives a quality-check form for scanned file records: the operator passes or verifies the
 * current file, which is recorded through stored procedures, and the form then moves to the next
 * file id. Other handlers reset or reload the entry fields, flip the displayed document, look up
 * premise numbers from the address fields of the selected form type, and reformat typed dates.
 * Most handlers share the form's single connection `conn`: each opens it if closed and closes it
 * when done, sometimes through a reader opened with CommandBehavior.CloseConnection. The QA or
 * verify radio choice is read in several places: it decides the status code written on verify and
 * whether the increment box is shown. Choosing a form type in `cmb_formtype` picks which set of
 * address controls the premise lookups read.
 */
namespace Service_Order_DRATAVIO
{
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using System;
    using System.Data;
    using System.Data.SqlClient;
    using System.Drawing;
    using System.Windows.Forms;

    public partial class frm_QAnVerify : Form
    {
        /// <summary>
        /// Marks the file using the pass comment and the current user. The connection is neither
        /// opened nor closed here, so the caller must leave it open. Any failure is shown in a
        /// message.
        /// </summary>
        private void update_fileid_status(string file_id)
        {
            SqlCommand command = null;
           
            try
            {
                // file_id is sent as the given string, with no numeric check here, unlike the
                // handlers that pass the text box value through Conversions.ToInteger.
                command = new SqlCommand("SO_FrmQaUpdatefileid", this.conn);
                command.CommandType = CommandType.StoredProcedure;
                command.Parameters.AddWithValue("@lastremark", this.txt_passcomment.Text.Trim());
                command.Parameters.AddWithValue("@qaverfiedby", Service_Order_DRATAVIO.commonUser.Common.uID);
                command.Parameters.AddWithValue("@fileid", file_id);

                command.ExecuteNonQuery();
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                Exception exception = exception1;
                // The error is shown with the form's caption as the title, and the method returns
                // normally, so callers get no sign that the update failed.
                MessageBox.Show(exception.Message, this.Text, MessageBoxButtons.OK, MessageBoxIcon.Error);
                ProjectData.ClearProjectError();
            }
            if (this.rbt_qa.Checked)
            {
            }
        }

        /// <summary>
        /// Asks for confirmation, then acts on the submit button's caption: "SUBMIT" means a new
        /// entry, so the fields are cleared, while "UPDATE" means an existing record, so it is
        /// reloaded from the database. CompareString with false is a binary, case-sensitive match,
        /// so any other caption, including "Submit", does nothing.
        /// </summary>
        private void btn_reset_Click(object sender, EventArgs e)
        {
            if (Interaction.MsgBox("Are you sure to reset the record?", MsgBoxStyle.OkCancel, "Data Entry") == MsgBoxResult.Cancel)
            {
            }
            else if (Operators.CompareString(this.btn_submit.Text.Trim(), "SUBMIT", false) == 0)
            {
                this.resetfiledata();
            }
            else if (Operators.CompareString(this.btn_submit.Text.Trim(), "UPDATE", false) == 0)
            {
                // Conversions.ToInteger throws if the file id box is empty or not numeric, and
                // nothing here catches it.
                this.getfiledata(Conversions.ToInteger(this.txt_fileid.Text.Trim()));
            }
        }

        /// <summary>
        /// Records the current file as passed, then loads the next one. The connection is opened
        /// for the stored procedure and closed again in the finally block before the next file is
        /// looked up.
        /// </summary>
        private void btn_pass_Click(object sender, EventArgs e)
        {
            SqlCommand command = null;

            if (Interaction.MsgBox("Are you sure, you want to pass the record to Client?", MsgBoxStyle.OkCancel, "Data Check") == MsgBoxResult.Cancel)
            {
            }
            else
            {
                // Opening only when Closed keeps a connection that is already open from being
                // opened twice, which would throw.
                if (this.conn.State == ConnectionState.Closed)
                {
                    this.conn.Open();
                }
                try
                {
                    // Sends the verifier id from the shared Common.uID, the trimmed pass comment
                    // and the trimmed file id text as the three procedure parameters.
                    command = new SqlCommand("SO_FrmQaPass", this.conn);
                    command.CommandType = CommandType.StoredProcedure;
                    command.Parameters.AddWithValue("@qaverfiedby", Service_Order_DRATAVIO.commonUser.Common.uID);
                    command.Parameters.AddWithValue("@lastremark", this.txt_passcomment.Text.Trim());
                    command.Parameters.AddWithValue("@fileid", this.txt_fileid.Text.Trim());
                    command.ExecuteNonQuery();
                }
                catch (Exception exception1)
                {
                    ProjectData.SetProjectError(exception1);
                    Exception exception = exception1;
                    Interaction.MsgBox(exception.Message, MsgBoxStyle.Critical, "Data Check");
                    ProjectData.ClearProjectError();
                    // Returning here skips moving to the next file, so the operator stays on the
                    // same record after a failure; the finally block still closes the connection.
                    return;
                }
                finally
                {
                    // This runs on success and on the early return alike, so the connection is
                    // always closed when getnext_fileid is called below.
                    if (this.conn.State == ConnectionState.Open)
                    {
                        this.conn.Close();
                    }
                }
                // getnext_fileid returns an object, so a late-bound compare is used; a result of 0
                // or less means there is no next file. The lookup is repeated in the call below
                // rather than stored, so it runs twice against the database.
                if (Operators.ConditionalCompareObjectGreater(this.getnext_fileid(Conversions.ToInteger(this.txt_fileid.Text.Trim())), 0, false))
                {
                    this.getfiledetail(Conversions.ToInteger(this.getnext_fileid(Conversions.ToInteger(this.txt_fileid.Text.Trim()))));
                }
                else
                {
                    Interaction.MsgBox("No More image files available.", MsgBoxStyle.Information, "Next Image");
                }
            }
        }

        private void rbt_verify_CheckedChanged(object sender, EventArgs e)
        {
            if (this.rbt_qa.Checked)
            {
                this.lbl_incre.Visible = true;
                this.txt_increment.Visible = true;
            }
            else
            {
                this.lbl_incre.Visible = false;
                this.txt_increment.Visible = false;
            }
            // Whichever mode is chosen, the form jumps to the file returned by
            // getminfile_forQAnCheck for that mode.
            this.getfiledetail(Conversions.ToInteger(this.getminfile_forQAnCheck()));
        }

        /// <summary>
        /// Marks the current file as correct, then advances to the next file in the same way as
        /// btn_pass_Click. Unlike that handler, the connection is closed in the catch block and
        /// again at the end, not in a finally block.
        /// </summary>
        private void btn_verified_Click(object sender, EventArgs e)
        {
            string status;
            SqlCommand command = null;

            if (Interaction.MsgBox("Are you sure, Data is found to be correct?", MsgBoxStyle.OkCancel, "Data Check") == MsgBoxResult.Cancel)
            {
            }
            else
            {
                if (this.conn.State == ConnectionState.Closed)
                {
                    this.conn.Open();
                }
                // The status code depends on the mode: "Q" in QA mode and "V" otherwise, and the
                // stored procedure receives it as @status.
                if (this.rbt_qa.Checked)
                {
                    status = "Q";
                }
                else
                {
                    status = "V";
                }
                try
                {
                    command = new SqlCommand("SO_FrmQaVerified", this.conn);
                    command.CommandType = CommandType.StoredProcedure;
                    command.Parameters.AddWithValue("@status", status);
                    command.Parameters.AddWithValue("@qaverfiedby", Service_Order_DRATAVIO.commonUser.Common.uID);
                    command.Parameters.AddWithValue("@fileid", this.txt_fileid.Text.Trim());
                    command.ExecuteNonQuery();
                }
                catch (Exception exception1)
                {
                    ProjectData.SetProjectError(exception1);
                    Exception exception = exception1;
                    Interaction.MsgBox(exception.Message, MsgBoxStyle.Critical, "Data Check");
                    ProjectData.ClearProjectError();
                    // This is the only close on the failure path, since there is no finally block;
                    // the early return leaves the form on the current file.
                    if (this.conn.State == ConnectionState.Open)
                    {
                        this.conn.Close();
                    }
                    return;
                }
                if (this.rbt_qa.Checked)
                {
                }
                // Runs with the connection still open, since this handler closes it only after the
                // move to the next file.
                if (Operators.ConditionalCompareObjectGreater(this.getnext_fileid(Conversions.ToInteger(this.txt_fileid.Text.Trim())), 0, false))
                {
                    this.getfiledetail(Conversions.ToInteger(this.getnext_fileid(Conversions.ToInteger(this.txt_fileid.Text.Trim()))));
                }
                else
                {
                    Interaction.MsgBox("No More image files available.", MsgBoxStyle.Information, "Next Image");
                }
                if (this.conn.State == ConnectionState.Open)
                {
                    this.conn.Close();
                }
            }
        }

        /// <summary>
        /// Runs SO_FrmQaMarkPassed for the current file in its own open and close cycle, so it may
        /// be called whether or not `conn` is open.
        /// </summary>
        private void mark_passed(string fileid)
        {
            SqlCommand command = null;

            if (this.conn.State == ConnectionState.Closed)
            {
                this.conn.Open();
            }
            try
            {
                command = new SqlCommand("SO_FrmQaMarkPassed", this.conn);
                command.CommandType = CommandType.StoredProcedure;
                // The @fileid value is read from the file id text box.
                command.Parameters.AddWithValue("@fileid", this.txt_fileid.Text.Trim());
                command.ExecuteNonQuery();
            }
            catch (Exception exception1)
            {
                ProjectData.SetProjectError(exception1);
                Exception exception = exception1;
                // The error is cleared without any message, so a failed call looks the same to the
                // caller as a successful one.
                ProjectData.ClearProjectError();
            }
            if (this.conn.State == ConnectionState.Open)
            {
                this.conn.Close();
            }
        }

        private void btn_quckview_Click(object sender, EventArgs e)
        {
           
            // frm_quickview is created with no arguments, so the file id is handed over through
            // the shared static Common.imageid, which must be set before the window is built.
            Service_Order_DRATAVIO.commonUser.Common.imageid = this.txt_fileid.Text.Trim();
            frm_quickview zoomimage = new frm_quickview();
            // ShowDialog blocks until the quick-view window is closed, so the two calls after it
            // run only once it has been dismissed.
            zoomimage.ShowDialog();
            zoomimage.BringToFront();
            zoomimage.Focus();
        }

        /// <summary>
        /// Asks the database for a flipped form of the current document and shows it. There is no
        /// try block, so any database error here is raised to the caller.
        /// </summary>
        private void btn_flip_Click_1(object sender, EventArgs e)
        {
            SqlCommand command = null;
            SqlDataReader rd;
            string file_Desc;
            if (conn.State == ConnectionState.Closed)
            {
               conn.Open();
            }
            file_Desc = txt_filedesc.Text.Trim();
            rd = null;
            // Passes the stored image location `im_location`, the trimmed file id and the trimmed
            // description the user currently sees.
            command = new SqlCommand("SO_FrmQaFlip", conn);
            command.CommandType = CommandType.StoredProcedure;
            command.Parameters.AddWithValue("@imagelocation", this.im_location);
            command.Parameters.AddWithValue("@fileid", this.txt_fileid.Text.Trim());
            command.Parameters.AddWithValue("@filedesc", file_Desc);
            // CloseConnection makes rd.Close() below also close `conn`, so the later State check
            // finds it already closed in the normal case.
            rd = command.ExecuteReader(CommandBehavior.CloseConnection);
            if (rd.Read())
            {
                this.btn_flip.Enabled = true;
                this.btn_flip2.Enabled = true;
                // Column 1 of the result is a path that the PDF viewer control loads, and column 0
                // replaces the description text. When no row comes back, the viewer and
                // description are left as they were.
                this.AxPdf1.LoadFile(rd[1].ToString());
                this.txt_filedesc.Text = rd[0].ToString();
            }
            rd.Close();
            if (this.conn.State == ConnectionState.Open)
            {
                conn.Close();
            }
        }

        #region "GET PREMISE NO."
        /// <summary>
        /// Returns the premise number that the Get_premise_no_city procedure finds for an address,
        /// or "" when none is found, and sets the shared `cmd` field to the command it ran. It also
        /// reads the division from `txt_div`, so the result depends on that box as well as on the
        /// arguments.
        /// </summary>
        public object get_premiseno_CITY(
            string HOUSE_NO,
            string ADDR_PREFIX_1, string ADDR_PREFIX_2, string STREET_NM, string STREET_SUFFIX_CD,
            string TOWN_NM, string ADDR_SUFFIX_CD, string STREET_LOCATION_1_CD, string STREET_LOCATION_2_CD)
        {
            string house_no;
            string house_no2;
            string street_sfx_cd;
            string street_sfx_cd2;
            SqlDataReader rd;
            string val;
            string fileid;
            string premise_no;
            string street_type;
            string street_prefix_1;
            string street_prefix_2;
            string street_loc_cd_1;
            // The connection is opened before the blank house number check, so an early return
            // leaves it open; only the reader path closes it.
            if (conn.State == ConnectionState.Closed)
            {
                conn.Open();
            }
            // A blank house number ends the lookup at once: no query is run and no message is
            // shown.
            if (HOUSE_NO.Trim().Length == 0)
            {
                premise_no = "";
                return premise_no;
            }
            fileid = HOUSE_NO;
            if (TOWN_NM.Trim().Length == 0)
            {
                street_type = "";
            }
            else
            {
                street_type = TOWN_NM;
            }
            premise_no = "";
            // The division text must match one of the listed names exactly, case included, and the
            // value sent is its upper-case form; for example "Raleigh" sends "RALEIGH" but
            // "raleigh" sends "", as does any unlisted division.
            if (Operators.CompareString(this.txt_div.Text.Trim(), "Durham", false) == 0)
            {
                premise_no = "DURHAM";
            }
            else if (Operators.CompareString(this.txt_div.Text.Trim(), "Asheville", false) == 0)
            {
                premise_no = "ASHEVILLE";
            }
            else if (Operators.CompareString(this.txt_div.Text.Trim(), "Gastonia", false) == 0)
            {
                premise_no = "GASTONIA";
            }
            else if (Operators.CompareString(this.txt_div.Text.Trim(), "Raleigh", false) == 0)
            {
                premise_no = "RALEIGH";
            }
            else if (Operators.CompareString(this.txt_div.Text.Trim(), "CENTRAL", false) == 0)
            {
                premise_no = "CENTRAL ";
            }
            else if (Operators.CompareString(this.txt_div.Text.Trim(), "EASTERN", false) == 0)
            {
                premise_no = "EASTERN";
            }
            else if (Operators.CompareString(this.txt_div.Text.Trim(), "COASTAL", false) == 0)
            {
                premise_no = "COASTAL";
            }
            else if (Operators.CompareString(this.txt_div.Text.Trim(), "LOW COUNTRY", false) == 0)
            {
                premise_no = "LOW COUNTRY";
            }
            else if (Operators.CompareString(this.txt_div.Text.Trim(), "SOUTHERN", false) == 0)
            {
                premise_no = "SOUTHERN";
            }
            else if (Operators.CompareString(this.txt_div.Text.Trim(), "WESTERN", false) == 0)
            {
                premise_no = "WESTERN";
            }
            // Each of the following blocks sends "" for a value that is empty or only whitespace
            // and otherwise passes the argument unchanged, without trimming; for example "  "
            // becomes "" but " N" stays " N". The local names differ from the parameters they
            // hold, and the AddWithValue calls below match each local to its parameter.
            if (ADDR_PREFIX_1.Trim().Length == 0)
            {
                house_no = "";
            }
            else
            {
                house_no = ADDR_PREFIX_1;
            }
            if (ADDR_PREFIX_2.Trim().Length == 0)
            {
                house_no2 = "";
            }
            else
            {
                house_no2 = ADDR_PREFIX_2;
            }
            if (STREET_NM.Trim().Length == 0)
            {
                street_prefix_1 = "";
            }
            else
            {
                street_prefix_1 = STREET_NM;
            }
            if (STREET_SUFFIX_CD.Trim().Length == 0)
            {
                street_prefix_2 = "";
            }
            else
            {
                street_prefix_2 = STREET_SUFFIX_CD;
            }
            if (ADDR_SUFFIX_CD.Trim().Length == 0)
            {
                street_sfx_cd = "";
            }
            else
            {
                street_sfx_cd = ADDR_SUFFIX_CD;
            }
            if (STREET_LOCATION_1_CD.Trim().Length == 0)
            {
                street_sfx_cd2 = "";
            }
            else
            {
                street_sfx_cd2 = STREET_LOCATION_1_CD;
            }
            if (STREET_LOCATION_2_CD.Trim().Length == 0)
            {
                street_loc_cd_1 = "";
            }
            else
            {
                street_loc_cd_1 = STREET_LOCATION_2_CD;
            }
            rd = null;
            // Uses the form-level `cmd` field instead of a local, so after this call that field
            // refers to this command.
            this.cmd = new SqlCommand("Get_premise_no_city", conn);

            this.cmd.CommandType = CommandType.StoredProcedure;
            this.cmd.Parameters.AddWithValue("@HOUSE_NO", fileid);
            this.cmd.Parameters.AddWithValue("@ADDR_PREFIX_1", house_no);
            this.cmd.Parameters.AddWithValue("@ADDR_PREFIX_2", house_no2);
            this.cmd.Parameters.AddWithValue("@STREET_NM", street_prefix_1);
            this.cmd.Parameters.AddWithValue("@TOWN_NM", street_type);
            this.cmd.Parameters.AddWithValue("@STREET_SUFFIX_CD", street_prefix_2);
            this.cmd.Parameters.AddWithValue("@divison", premise_no);
            this.cmd.Parameters.AddWithValue("@ADDR_SUFFIX_CD", street_sfx_cd);
            this.cmd.Parameters.AddWithValue("@STREET_LOCATION_1_CD", street_sfx_cd2);
            this.cmd.Parameters.AddWithValue("@STREET_LOCATION_2_CD", street_loc_cd_1);
            // CloseConnection means rd.Close() below also closes `conn`.
            rd = this.cmd.ExecuteReader(CommandBehavior.CloseConnection);
            if (rd.Read())
            {
                if (Conversions.ToDouble(rd[0].ToString()) == 0.0)
                {
                    Interaction.MsgBox("Address does not matches. Check it again.", MsgBoxStyle.Information, "Address Exception");
                    val = "";
                }
                else
                {
                    val = rd[0].ToString();
                }
            }
            else
            {
                val = "";
            }
            rd.Close();
            return val;
        }

        /// <summary>
        /// When focus leaves a city box, the premise number for the selected form type is looked up
        /// and written into that form's premise box. Only the five 100- and 200-block form types
        /// are handled; every other type does nothing.
        /// </summary>
        private void cmb_l_city_Leave(object sender, EventArgs e)
        {
            if (Operators.CompareString(this.cmb_formtype.Text.Trim(), "FORM-100BLK", false) == 0)
            {
                // Arguments are matched to the lookup by position: add1 is the house number, add2
                // and add2_1 are the two prefixes, add3 the street name, add4 the street suffix,
                // then the city, add4_1 the address suffix and the two shared location code boxes.
                // Every branch reads the same two location code boxes, whatever the form type.
                this.txt_100b_premiseno.Text = Conversions.ToString(this.get_premiseno_CITY(this.txt_100b_add1.Text.Trim(), this.cmb_100b_add2.Text.Trim(), this.cmb_100b_add2_1.Text.Trim(), this.cmb_100b_add3.Text.Trim(), this.cmb_100b_add4.Text.Trim(), this.cmb_100b_city.Text.Trim(), this.cmb_100b_add4_1.Text.Trim(), this.cmb_loccd_1.Text.Trim(), this.txt_loccd_2.Text.Trim()));
            }
            else if (Operators.CompareString(this.cmb_formtype.Text.Trim(), "FORM-100BLK-MISC", false) == 0)
            {
                this.txt_100b_m_premiseno.Text = Conversions.ToString(this.get_premiseno_CITY(this.txt_100b_m_add1.Text.Trim(), this.cmb_100b_m_add2.Text.Trim(), this.cmb_100b_m_add2_1.Text.Trim(), this.cmb_100b_m_add3.Text.Trim(), this.cmb_100b_m_add4.Text.Trim(), this.cmb_100b_m_city.Text.Trim(), this.cmb_100b_m_add4_1.Text.Trim(), this.cmb_loccd_1.Text.Trim(), this.txt_loccd_2.Text.Trim()));
            }
            else if (Operators.CompareString(this.cmb_formtype.Text.Trim(), "FORM-200BLK", false) == 0)
            {
                this.txt_200b_premiseno.Text = Conversions.ToString(this.get_premiseno_CITY(this.txthouseNo1.Text.Trim(), this.cmbPrefix11.Text.Trim(), this.cmbPrefix22.Text.Trim(), this.cmbStreetname1.Text.Trim(), this.cmbsuffix22.Text.Trim(), this.cmb_200b_city.Text.Trim(), this.cmbsuffix12.Text.Trim(), this.cmb_loccd_1.Text.Trim(), this.txt_loccd_2.Text.Trim()));
            }
            else if (Operators.CompareString(this.cmb_formtype.Text.Trim(), "FORM-200BLK-MISC", false) == 0)
            {
                this.txt_200b_premiseno_m.Text = Conversions.ToString(this.get_premiseno_CITY(this.txthouseNo_m.Text.Trim(), this.cmbPrefix1_m.Text.Trim(), this.cmbPrefix2_m.Text.Trim(), this.cmbStreetname_m.Text.Trim(), this.cmbsuffix2_m.Text.Trim(), this.cmb_200b_city_m.Text.Trim(), this.cmbsuffix1_m.Text.Trim(), this.cmb_loccd_1.Text.Trim(), this.txt_loccd_2.Text.Trim()));
            }
            else if (Operators.CompareString(this.cmb_formtype.Text.Trim(), "FORM-200BLK-PAGE1", false) == 0)
            {
                this.txt_200b_premiseno_p1.Text = Conversions.ToString(this.get_premiseno_CITY(this.txthouseNo.Text.Trim(), this.cmbPrefix1.Text.Trim(), this.cmbPrefix2.Text.Trim(), this.cmbStreetname.Text.Trim(), this.cmbsuffix2.Text.Trim(), this.cmb_200b_city_p1.Text.Trim(), this.cmbsuffix1.Text.Trim(), this.cmb_loccd_1.Text.Trim(), this.txt_loccd_2.Text.Trim()));
            }
        }
        #endregion

        #region "GET PREMISE NO."
        /// <summary>
        /// Collects the untrimmed address fields of the selected form type and opens the premise
        /// search window with them.
        /// </summary>
        private void btn_premiselookup_Click(object sender, EventArgs e)
        {
            string str;
            string house_prefix_num;
            string house_prefix_num2;
            string house_no;
            string street_prefix_2;
            string street_suffix_1;
            string city;
            S_Get_premise_PRIRATEC get_ps;

            // All values start as "", so an unmatched form type still opens the search window,
            // with every field empty.
            house_no = "";
            house_prefix_num = "";
            house_prefix_num2 = "";
            street_prefix_2 = "";
            str = "";
            street_suffix_1 = "";
            city = "";

            if (Operators.CompareString(this.cmb_formtype.Text.Trim(), "FORM-100BLK", false) == 0)
            {
                house_no = this.txt_100b_add1.Text;
                house_prefix_num = this.cmb_100b_add2.Text;
                house_prefix_num2 = this.cmb_100b_add2_1.Text;
                street_prefix_2 = this.cmb_100b_add3.Text;
                // str takes the add4_1 field and street_suffix_1 takes add4. They are passed in
                // that order to S_Get_premise_PRIRATEC, which is not the order used by get_premiseno_CITY.
                str = this.cmb_100b_add4_1.Text;
                street_suffix_1 = this.cmb_100b_add4.Text;
                city = this.cmb_100b_city.Text;
            }
            else if (Operators.CompareString(this.cmb_formtype.Text.Trim(), "FORM-100BLK-MISC", false) == 0)
            {
                house_no = this.txt_100b_m_add1.Text;
                house_prefix_num = this.cmb_100b_m_add2.Text;
                house_prefix_num2 = this.cmb_100b_m_add2_1.Text;
                street_prefix_2 = this.cmb_100b_m_add3.Text;
                str = this.cmb_100b_m_add4_1.Text;
                street_suffix_1 = this.cmb_100b_m_add4.Text;
                city = this.cmb_100b_m_city.Text;
            }
            else if (Operators.CompareString(this.cmb_formtype.Text.Trim(), "FORM-200BLK", false) == 0)
            {
                house_no = this.txthouseNo1.Text;
                house_prefix_num = this.cmbPrefix11.Text;
                house_prefix_num2 = this.cmbPrefix22.Text;
                street_prefix_2 = this.cmbStreetname1.Text;
                str = this.cmbsuffix12.Text;
                street_suffix_1 = this.cmbsuffix22.Text;
                city = this.cmb_200b_city.Text;
            }
            else if (Operators.CompareString(this.cmb_formtype.Text.Trim(), "FORM-200BLK-MISC", false) == 0)
            {
                house_no = this.txthouseNo_m.Text;
                house_prefix_num = this.cmbPrefix1_m.Text;
                house_prefix_num2 = this.cmbPrefix2_m.Text;
                street_prefix_2 = this.cmbStreetname_m.Text;
                str = this.cmbsuffix1_m.Text;
                street_suffix_1 = this.cmbsuffix2_m.Text;
                city = this.cmb_200b_city_m.Text;
            }
            else if (Operators.CompareString(this.cmb_formtype.Text.Trim(), "FORM-200BLK-PAGE1", false) == 0)
            {
                house_no = this.txthouseNo.Text;
                house_prefix_num = this.cmbPrefix1.Text;
                house_prefix_num2 = this.cmbPrefix2.Text;
                street_prefix_2 = this.cmbStreetname.Text;
                str = this.cmbsuffix1.Text;
                street_suffix_1 = this.cmbsuffix2.Text;
                city = this.cmb_200b_city_p1.Text;
            }
            else if (Operators.CompareString(this.cmb_formtype.Text.Trim(), "Yellow", false) == 0)
            {
                house_no = this.txt_y_add1.Text;
                house_prefix_num = this.cmb_y_add2.Text;
                house_prefix_num2 = this.cmb_y_add2_1.Text;
                street_prefix_2 = this.cmb_y_add3.Text;
                str = this.cmb_y_add4_1.Text;
                street_suffix_1 = this.cmb_y_add4.Text;
                city = this.cmb_y_city.Text;
            }
            else if (Operators.CompareString(this.cmb_formtype.Text.Trim(), "ORIGINAL", false) == 0)
            {
                house_no = this.txt_q_add1.Text;
                house_prefix_num = this.cmb_q_add2.Text;
                house_prefix_num2 = this.cmb_q_add2_1.Text;
                street_prefix_2 = this.cmb_q_add3.Text;
                str = this.cmb_q_add4_1.Text;
                street_suffix_1 = this.cmb_q_add4.Text;
                city = this.cmb_q_city.Text;
            }
            else if (Operators.CompareString(this.cmb_formtype.Text.Trim(), "MISC", false) == 0)
            {
                house_no = this.txt_l_add1.Text;
                house_prefix_num = this.cmb_l_add2.Text;
                house_prefix_num2 = this.cmb_l_add2_1.Text;
                street_prefix_2 = this.cmb_l_add3.Text;
                str = this.cmb_l_add4_1.Text;
                street_suffix_1 = this.cmb_l_add4.Text;
                city = this.cmb_l_city.Text;
            }
            else if (Operators.CompareString(this.cmb_formtype.Text.Trim(), "ORIGINAL-R", false) == 0)
            {
                house_no = this.txt_r_add1.Text;
                house_prefix_num = this.cmb_r_add2.Text;
                house_prefix_num2 = this.cmb_r_add2_1.Text;
                street_prefix_2 = this.cmb_r_add3.Text;
                str = this.cmb_r_add4_1.Text;
                street_suffix_1 = this.cmb_r_add4.Text;
                city = this.cmb_r_city.Text;
            }
            else if (Operators.CompareString(this.cmb_formtype.Text.Trim(), "ABANDON-II", false) == 0)
            {
                house_no = this.txt_a_add1.Text;
                house_prefix_num = this.cmb_a_add2.Text;
                house_prefix_num2 = this.cmb_a_add2_1.Text;
                street_prefix_2 = this.cmb_a_add3.Text;
                str = this.cmb_a_add4_1.Text;
                street_suffix_1 = this.cmb_a_add4.Text;
                city = this.cmb_a_city.Text;
            }
            else if (Operators.CompareString(this.cmb_formtype.Text.Trim(), "Form-X", false) == 0)
            {
                house_no = this.txt_x_add1.Text;
                house_prefix_num = this.cmb_x_add2.Text;
                house_prefix_num2 = this.cmb_x_add2_1.Text;
                street_prefix_2 = this.cmb_x_add3.Text;
                str = this.cmb_x_add4_1.Text;
                street_suffix_1 = this.cmb_x_add4.Text;
                city = this.cmb_x_city.Text;
            }
            else if (Operators.CompareString(this.cmb_formtype.Text.Trim(), "FORM-IX", false) == 0)
            {
                house_no = this.txt_9_add1.Text;
                house_prefix_num = this.cmb_9_add2.Text;
                house_prefix_num2 = this.cmb_9_add2_1.Text;
                street_prefix_2 = this.cmb_9_add3.Text;
                str = this.cmb_9_add4_1.Text;
                street_suffix_1 = this.cmb_9_add4.Text;
                city = this.cmb_9_city.Text;
            }
            else if (Operators.CompareString(this.cmb_formtype.Text.Trim(), "Form-954", false) == 0)
            {
                house_no = this.txt_7_add1.Text;
                house_prefix_num = this.cmb_7_add2.Text;
                house_prefix_num2 = this.cmb_7_add2_1.Text;
                street_prefix_2 = this.cmb_7_add3.Text;
                str = this.cmb_7_add4_1.Text;
                street_suffix_1 = this.cmb_7_add4.Text;
                city = this.cmb_7_city.Text;
            }
            else if (Operators.CompareString(this.cmb_formtype.Text.Trim(), "ABANDON-I", false) == 0)
            {
                house_no = this.txt_8_add1.Text;
                house_prefix_num = this.cmb_8_add2.Text;
                house_prefix_num2 = this.cmb_8_add2_1.Text;
                street_prefix_2 = this.cmb_8_add3.Text;
                str = this.cmb_8_add4_1.Text;
                street_suffix_1 = this.cmb_8_add4.Text;
                city = this.cmb_8_city.Text;
            }
            else if (Operators.CompareString(this.cmb_formtype.Text.Trim(), "Form-80I", false) == 0)
            {
                house_no = this.txt_6_add1.Text;
                house_prefix_num = this.cmb_6_add2.Text;
                house_prefix_num2 = this.cmb_6_add2_1.Text;
                street_prefix_2 = this.cmb_6_add3.Text;
                str = this.cmb_6_add4_1.Text;
                street_suffix_1 = this.cmb_6_add4.Text;
                city = this.cmb_6_city.Text;
            }
            else if (Operators.CompareString(this.cmb_formtype.Text.Trim(), "OD-9-6-38", false) == 0)
            {
                house_no = this.txt_5_add1.Text;
                house_prefix_num = this.cmb_5_add2.Text;
                house_prefix_num2 = this.cmb_5_add2_1.Text;
                street_prefix_2 = this.cmb_5_add3.Text;
                str = this.cmb_5_add4_1.Text;
                street_suffix_1 = this.cmb_5_add4.Text;
                city = this.cmb_5_city.Text;
            }
            else if (Operators.CompareString(this.cmb_formtype.Text.Trim(), "Form235-B-702", false) == 0)
            {
                house_no = this.txt_4_add1.Text;
                house_prefix_num = this.cmb_4_add2.Text;
                house_prefix_num2 = this.cmb_4_add2_1.Text;
                street_prefix_2 = this.cmb_4_add3.Text;
                str = this.cmb_4_add4_1.Text;
                street_suffix_1 = this.cmb_4_add4.Text;
                city = this.cmb_4_city.Text;
            }
            else if (Operators.CompareString(this.cmb_formtype.Text.Trim(), "White", false) == 0)
            {
                house_no = this.txt_w_add1.Text;
                house_prefix_num = this.cmb_w_add2.Text;
                house_prefix_num2 = this.cmb_w_add2_1.Text;
                street_prefix_2 = this.cmb_w_add3.Text;
                str = this.cmb_w_add4_1.Text;
                street_suffix_1 = this.cmb_w_add4.Text;
                city = this.cmb_w_city.Text;
            }
            else if (Operators.CompareString(this.cmb_formtype.Text.Trim(), "Orange", false) == 0)
            {
                house_no = this.txt_3_add1.Text;
                house_prefix_num = this.cmb_3_add2.Text;
                house_prefix_num2 = this.cmb_3_add2_1.Text;
                street_prefix_2 = this.cmb_3_add3.Text;
                str = this.cmb_3_add4_1.Text;
                street_suffix_1 = this.cmb_3_add4.Text;
                city = this.cmb_3_city.Text;
            }
            // The seven values are passed in constructor order; the search window is modal, so
            // this handler waits until it is closed.
            get_ps = new S_Get_premise_PRIRATEC(house_no, house_prefix_num, house_prefix_num2, street_prefix_2, str, street_suffix_1, city);
            get_ps.ShowDialog();
            get_ps.BringToFront();
            get_ps.Focus();
        }
        #endregion

        /// <summary>
        /// The reassign label and text box are visible only while the mismatch option is selected.
        /// </summary>
        private void radbtnmissmatch_CheckedChanged(object sender, EventArgs e)
        {
            if (radbtnmissmatch.Checked)
            {
                Label62.Visible = true;
                txtreassignshow.Visible = true;
            }
            else
            {
                Label62.Visible = false;
                txtreassignshow.Visible = false;
            }
        }

        /// <summary>
        /// Checks that a text box holds a date and rewrites it as two-digit month and day with a
        /// four-digit year; for example a single-digit month gets a leading zero. A blank box is
        /// left untouched.
        /// </summary>
        private void testdate(TextBox txtbox)
        {
            if (Operators.CompareString(txtbox.Text.Trim(), "", false) != 0)
            {
                try
                {
                    // Conversions.ToDate parses with the current culture's rules, so which text
                    // counts as a date depends on the machine's regional settings.
                    DateTime dt = Conversions.ToDate(txtbox.Text.Trim());
                    txtbox.Text = Strings.Format(dt, "MM/dd/yyyy");
                }
                catch (Exception exception1)
                {
                    ProjectData.SetProjectError(exception1);
                    Exception exception = exception1;
                    // On a bad date the typed text is kept and focus goes back to the box, so the
                    // operator can correct it at once.
                    Interaction.MsgBox("Invalid Date Format.", MsgBoxStyle.Critical, "Date Exception");
                    txtbox.Focus();
                    ProjectData.ClearProjectError();
                }
            }
        }

        /// <summary>
        /// Each Leave handler below casts `sender` to TextBox, so it must be attached only to
        /// TextBox controls or the cast throws; all of them share the same check and formatting in
        /// testdate.
        /// </summary>
        private void txt_q_dated_Leave(object sender, EventArgs e)
        {
            this.testdate((TextBox)sender);
        }

        private void txt_100b_dated_Leave(object sender, EventArgs e)
        {
            this.testdate((TextBox)sender);
        }

        private void txt_100b_dateabandon_Leave(object sender, EventArgs e)
        {
            this.testdate((TextBox)sender);
        }

        private void txtDate1_Leave(object sender, EventArgs e)
        {
            this.testdate((TextBox)sender);
        }

        private void txt_Retired_date_Leave(object sender, EventArgs e)
        {
            this.testdate((TextBox)sender);
        }

        private void txt_100b_m_dated_Leave(object sender, EventArgs e)
        {
            this.testdate((TextBox)sender);
        }

        private void txt_100b_m_dateabandon_Leave(object sender, EventArgs e)
        {
            this.testdate((TextBox)sender);
        }

        private void txtDate_p1_Leave(object sender, EventArgs e)
        {
            this.testdate((TextBox)sender);
        }

        private void txt_Retired_date_m_Leave(object sender, EventArgs e)
        {
            this.testdate((TextBox)sender);
        }

        private void txtDate_m_Leave(object sender, EventArgs e)
        {
            this.testdate((TextBox)sender);
        }

        private void txt_Retired_date_p1_Leave(object sender, EventArgs e)
        {
            this.testdate((TextBox)sender);
        }
    }
}
