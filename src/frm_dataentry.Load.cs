/*
 * Runs the data-entry form's card cycle and its field helpers. On load, the form asks for the
 * user's lowest unkeyed card id, or the lowest keyed one if there is none. It passes that id to
 * getfiledetail, which fills the header boxes and the PDF viewer and then calls getfiledata.
 * navigate_fileid answers both next and previous lookups. Most queries share the conn and cmd
 * fields, and their readers use CommandBehavior.CloseConnection, so each query reopens conn if an
 * earlier reader closed it; the street-name list runs on conn1 instead. The address helpers chain
 * lookups as the user leaves each part of an address, and the date helpers rewrite typed dates.
 */
using AxAcroPDFLib;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;

namespace Service_Order_DRATAVIO
{
    // What the other fragments call but none holds: loading a card, moving between the user's
    // cards, marking a card keyed, clearing the panels, and the address and date handlers that the
    // control setters wire (done as in frm_redataentry / frm_QAnVerify).
    public partial class frm_dataentry : Form
    {
        /// <summary>
        /// The id comes back boxed as object and is converted here. A 0 makes getfiledetail blank
        /// the header instead of querying.
        /// </summary>
        private void frm_dataentry_Load(object sender, EventArgs e)
        {
            getfiledetail(Conversions.ToInteger(getminfile_notprocessed()));
        }

        /// <summary>
        /// The lowest card of the user not keyed yet; when there is none, the lowest keyed one; 0
        /// when the user has no cards.
        /// </summary>
        public object getminfile_notprocessed()
        {
            // Stays 0 when neither query returns a row.
            int file_id = 0;
            SqlDataReader dr;
            // conn is shared with the other helpers, so it may already be open or closed when this
            // runs.
            if (conn.State == ConnectionState.Closed)
                conn.Open();
            cmd = new SqlCommand("SO_FrmDataentryMinfile_Notprocessed", conn);
            cmd.CommandType = CommandType.StoredProcedure;
            cmd.Parameters.AddWithValue("@assignedto", commonUser.Common.uID);
            // CloseConnection ties conn to the reader, so dr.Close below also closes conn. That is
            // why the fallback query checks the state again before its own ExecuteReader.
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection);
            if (dr.Read())
                file_id = Conversions.ToInteger(dr[0].ToString());
            dr.Close();
            // Reached when the first query gave no row or returned a 0 id.
            if (file_id == 0)
            {
                if (conn.State == ConnectionState.Closed)
                    conn.Open();
                cmd = new SqlCommand("SO_FrmDataentryMinfile_Processed", conn);
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.Parameters.AddWithValue("@assignedto", commonUser.Common.uID);
                dr = cmd.ExecuteReader(CommandBehavior.CloseConnection);
                if (dr.Read())
                    file_id = Conversions.ToInteger(dr[0].ToString());
                dr.Close();
            }
            return file_id;
        }

        /// <summary>
        /// Loads one card: its file in the PDF control, id, description and division, then the
        /// keyed data (getfiledata). Id 0 ("no card") clears the id and description only.
        /// </summary>
        private void getfiledetail(int file_id)
        {
            SqlDataReader sqldr;
            // Nothing is queried for 0: the viewer gets an empty path and getfiledata is not
            // called, so txt_div and the panels keep what they held.
            if (file_id == 0)
            {
                AxPdf1.LoadFile("");
                txt_fileid.Text = "";
                txt_filedesc.Text = "";
                return;
            }
            if (conn.State == ConnectionState.Closed)
                conn.Open();
            cmd = new SqlCommand("SO_FrmDataentry_getfiledetail", conn);
            cmd.CommandType = CommandType.StoredProcedure;
            cmd.Parameters.AddWithValue("@fileid", file_id);
            cmd.Parameters.AddWithValue("@assignedto", commonUser.Common.uID);
            // When the procedure returns no row for this id and user, the boxes and the viewer
            // keep their previous contents.
            sqldr = cmd.ExecuteReader(CommandBehavior.CloseConnection);
            if (sqldr.Read())
            {
                // The id is parsed to int and printed back, so "0042" would show as "42". Column 2
                // is skipped, and column 4 is the path handed to the PDF control.
                txt_fileid.Text = Conversions.ToString(Conversions.ToInteger(sqldr[0].ToString()));
                txt_filedesc.Text = sqldr[1].ToString();
                txt_div.Text = sqldr[3].ToString();
                AxPdf1.LoadFile(sqldr[4].ToString());
            }
            // Closing the reader also closes conn through CloseConnection, so conn is closed when
            // getfiledata runs.
            sqldr.Close();

            getfiledata(file_id);
        }

        /// <summary>The user's next card after file_id, or 0 when there is none.</summary>
        public object getnext_fileid(int file_id)
        {
            return navigate_fileid("SO_FrmDataentry_NextFileid", file_id);
        }

        /// <summary>The user's card before file_id, or 0 when there is none.</summary>
        public object getprev_fileid(int file_id)
        {
            return navigate_fileid("SO_FrmDataentry_PrevFileid", file_id);
        }

        /// <summary>
        /// Shared by getnext_fileid and getprev_fileid. It runs the named procedure with the
        /// current id and the user, and returns the first column of the first row, or 0 when there
        /// is no row; btn_rewind_Click tests for that 0.
        /// </summary>
        private int navigate_fileid(string cmdText, int file_id)
        {
            SqlDataReader sqldr;
            int fileid = 0;
            if (conn.State == ConnectionState.Closed)
                conn.Open();
            cmd = new SqlCommand(cmdText, conn);
            cmd.CommandType = CommandType.StoredProcedure;
            cmd.Parameters.AddWithValue("@fileid", file_id);
            cmd.Parameters.AddWithValue("@assignedto", commonUser.Common.uID);
            sqldr = cmd.ExecuteReader(CommandBehavior.CloseConnection);
            if (sqldr.Read())
                fileid = Conversions.ToInteger(sqldr[0].ToString());
            sqldr.Close();
            return fileid;
        }

        /// <summary>Marks the card keyed: "SUBMIT" for the first save, "UPDATE" after.</summary>
        private void update_fileid_status(string file_id)
        {
            try
            {
                if (conn.State == ConnectionState.Closed)
                    conn.Open();
                // var_head stays empty when the trimmed button text is neither SUBMIT nor UPDATE.
                // The == comparison is case-sensitive, so "Submit" also sends an empty @var.
                string var_head = "";
                if (btn_submit.Text.Trim() == "SUBMIT")
                    var_head = "SUBMIT";
                else if (btn_submit.Text.Trim() == "UPDATE")
                    var_head = "UPDATE";
                // A local command is used, so the shared cmd field is left as it was.
                SqlCommand cmdx = new SqlCommand("SO_FrmDataentry_Updatefileidstatus", conn);
                cmdx.CommandType = CommandType.StoredProcedure;
                cmdx.Parameters.AddWithValue("@var", var_head);
                // The same user id goes in both as the one who keyed the card and as the one it is
                // assigned to.
                cmdx.Parameters.AddWithValue("@entryby", commonUser.Common.uID);
                cmdx.Parameters.AddWithValue("@fileid", file_id);
                cmdx.Parameters.AddWithValue("@assignedto", commonUser.Common.uID);
                // ExecuteNonQuery has no reader that would close conn, so conn is closed
                // explicitly below.
                cmdx.ExecuteNonQuery();
                if (conn.State == ConnectionState.Open)
                    conn.Close();
            }
            catch (Exception ex)
            {
                // Any failure, including opening conn, is shown as the full exception text and
                // then swallowed, so the caller gets no signal of it.
                ProjectData.SetProjectError(ex);
                Interaction.MsgBox(ex.ToString(), MsgBoxStyle.OkOnly, null);
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>Clears the shared flags and location codes and every card-type panel.</summary>
        private void resetfiledata()
        {
            // These check boxes and location codes sit outside the panels below, so they are
            // cleared one by one.
            chk_stub.Checked = false;
            chk_inserted.Checked = false;
            chk_retired.Checked = false;
            ckh_leak.Checked = false;
            chk_split.Checked = false;
            chk_relocate.Checked = false;
            chk_replace.Checked = false;
            cmb_loccd_1.Text = "";
            txt_loccd_2.Text = "";
            // Only the direct children of each panel are visited; controls inside a container
            // within a panel are not reached by this loop.
            foreach (Panel panel in new Panel[] { Panel_100b, Panel_100b_Misc, Panel_200b, Panel_200b_Misc, Panel_200b_Page1, pnl_yellow, pnl_white, pnl_orange, Panel4, Panel5, Panel6, Panel7, Panel8, Panel9, Panel10, Panela, Panelq, Panelr, Panell })
            {
                foreach (Control c in panel.Controls)
                {
                    if (c is TextBox)
                        c.Text = "";
                    else if (c is ComboBox)
                    {
                        ((ComboBox)c).SelectedIndex = -1;
                        // Text is cleared after the index, so typed text that matches no list item
                        // is removed as well.
                        c.Text = "";
                    }
                    else if (c is CheckBox)
                        ((CheckBox)c).Checked = false;
                }
            }
        }

        // ---------------------------------------------------------------- address assist

        /// <summary>Street names at the given house number and prefixes (blank = any).</summary>
        private void Fill_Streetname(ComboBox comboField, string HOUSE_NO, string ADDR_PREFIX_1, string ADDR_PREFIX_2)
        {
            try
            {
                // Runs on conn1, not the shared conn, and the finally closes conn1 whether or not
                // the fill succeeds.
                cmd = new SqlCommand("Fill_Streetname", conn1);
                cmd.CommandType = CommandType.StoredProcedure;
                // Each part is trimmed before it is sent, so " 12 " goes in as "12".
                cmd.Parameters.AddWithValue("@HOUSE_NO", HOUSE_NO.Trim());
                cmd.Parameters.AddWithValue("@ADDR_PREFIX_1", ADDR_PREFIX_1.Trim());
                cmd.Parameters.AddWithValue("@ADDR_PREFIX_2", ADDR_PREFIX_2.Trim());
                if (conn1.State == ConnectionState.Closed)
                    conn1.Open();
                DataSet ds = new DataSet();
                new SqlDataAdapter(cmd).Fill(ds);
                // The typed street name is kept: rebinding the list would otherwise clear it.
                string typed = comboField.Text;
                // Rebinding replaces the items with the street_nm column of the first result
                // table. SelectedIndex -1 stops the binding from leaving its first row selected
                // before the typed text is put back.
                comboField.DataSource = ds.Tables[0];
                comboField.DisplayMember = "street_nm";
                comboField.ValueMember = "street_nm";
                comboField.SelectedIndex = -1;
                comboField.Text = typed;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                // Errors show ex.Message under the form's caption and are swallowed; the combo
                // keeps its old list.
                MessageBox.Show(ex.Message, base.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand);
                ProjectData.ClearProjectError();
            }
            finally
            {
                conn1.Close();
            }
        }

        /// <summary>Puts the street type of the given street into comboField.</summary>
        private void Fill_Streetprefix(ComboBox comboField, string HOUSE_NO, string ADDR_PREFIX_1, string ADDR_PREFIX_2, string STREET_NM, string ADDR_SUFFIX_CD)
        {
            SqlDataReader dr;
            if (conn.State == ConnectionState.Closed)
                conn.Open();
            cmd = new SqlCommand("Fill_Streetprefix", conn);
            cmd.CommandType = CommandType.StoredProcedure;
            cmd.Parameters.AddWithValue("@HOUSE_NO", HOUSE_NO.Trim());
            cmd.Parameters.AddWithValue("@ADDR_PREFIX_1", ADDR_PREFIX_1.Trim());
            cmd.Parameters.AddWithValue("@ADDR_PREFIX_2", ADDR_PREFIX_2.Trim());
            cmd.Parameters.AddWithValue("@STREET_NM", STREET_NM.Trim());
            cmd.Parameters.AddWithValue("@ADDR_SUFFIX_CD", ADDR_SUFFIX_CD.Trim());
            // Unlike Fill_Streetname, this runs on conn with no try block, so a failure reaches
            // the calling event handler. The reader's CloseConnection closes conn on dr.Close.
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection);
            // With no row, the combo keeps its current text; only column 0 of the first row is
            // used.
            if (dr.Read())
                comboField.Text = dr[0].ToString();
            dr.Close();
        }

        /// <summary>The premise number at the address and city, "" when none matches.</summary>
        private string get_premiseno_CITY(string HOUSE_NO, string ADDR_PREFIX_1, string ADDR_PREFIX_2, string STREET_NM, string STREET_SUFFIX_CD, string TOWN_NM, string ADDR_SUFFIX_CD)
        {
            SqlDataReader dr;
            string premise = "";
            if (conn.State == ConnectionState.Closed)
                conn.Open();
            cmd = new SqlCommand("Get_premise_no_city", conn);
            cmd.CommandType = CommandType.StoredProcedure;
            // Values go in untrimmed; cmb_l_city_Leave trims them before calling.
            cmd.Parameters.AddWithValue("@HOUSE_NO", HOUSE_NO);
            cmd.Parameters.AddWithValue("@ADDR_PREFIX_1", ADDR_PREFIX_1);
            cmd.Parameters.AddWithValue("@ADDR_PREFIX_2", ADDR_PREFIX_2);
            cmd.Parameters.AddWithValue("@STREET_NM", STREET_NM);
            cmd.Parameters.AddWithValue("@TOWN_NM", TOWN_NM);
            cmd.Parameters.AddWithValue("@STREET_SUFFIX_CD", STREET_SUFFIX_CD);
            cmd.Parameters.AddWithValue("@ADDR_SUFFIX_CD", ADDR_SUFFIX_CD);
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection);
            if (dr.Read())
                premise = dr[0].ToString();
            dr.Close();
            return premise;
        }

        // FORM-200BLK-PAGE1: prefix 2 -> street names; street name -> street type; street type ->
        // the towns at that address into the city list; city -> premise no.
        private void cmbPrefix2_Leave(object sender, EventArgs e)
        {
            // Leaving prefix 2 refreshes the street list now that the house number and both
            // prefixes are known.
            Fill_Streetname(cmbStreetname, txthouseNo.Text, cmbPrefix1.Text, cmbPrefix2.Text);
        }

        private void cmbStreetname_Enter(object sender, EventArgs e)
        {
            // Entering the street box refreshes the list again, so edits to the house number or
            // prefixes made after leaving prefix 2 are taken into account.
            Fill_Streetname(cmbStreetname, txthouseNo.Text, cmbPrefix1.Text, cmbPrefix2.Text);
        }

        private void cmbStreetname_Leave(object sender, EventArgs e)
        {
            // Suffix 1 is sent as ADDR_SUFFIX_CD, and the street type found is written to
            // cmbsuffix2. The same call runs on leaving suffix 1 and on entering suffix 2, so it
            // follows whichever part changed last.
            Fill_Streetprefix(cmbsuffix2, txthouseNo.Text, cmbPrefix1.Text, cmbPrefix2.Text, cmbStreetname.Text, cmbsuffix1.Text);
        }

        private void cmbsuffix1_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmbsuffix2, txthouseNo.Text, cmbPrefix1.Text, cmbPrefix2.Text, cmbStreetname.Text, cmbsuffix1.Text);
        }

        private void cmbsuffix2_Enter(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmbsuffix2, txthouseNo.Text, cmbPrefix1.Text, cmbPrefix2.Text, cmbStreetname.Text, cmbsuffix1.Text);
        }

        private void cmbsuffix2_Leave(object sender, EventArgs e)
        {
            // Hands the page-1 city combo and the procedure name to the shared Fill_ComboFields.
            Fill_ComboFields(cmb_200b_city_p1, "SO_FrmQagettownname");
        }

        private void cmb_l_city_Leave(object sender, EventArgs e)
        {
            // Acts only when the card type is exactly FORM-200BLK-PAGE1 (case-sensitive) and reads
            // the page-1 address boxes. cmbsuffix2 goes in as STREET_SUFFIX_CD, cmbsuffix1 as
            // ADDR_SUFFIX_CD and the page-1 city as TOWN_NM. A miss writes an empty premise
            // number.
            if (Operators.CompareString(cmb_formtype.Text.Trim(), "FORM-200BLK-PAGE1", false) == 0)
                txt_200b_premiseno_p1.Text = get_premiseno_CITY(txthouseNo.Text.Trim(), cmbPrefix1.Text.Trim(), cmbPrefix2.Text.Trim(), cmbStreetname.Text.Trim(), cmbsuffix2.Text.Trim(), cmb_200b_city_p1.Text.Trim(), cmbsuffix1.Text.Trim());
        }

        // FORM-100BLK-MISC street name
        private void cmb_100b_m_add3_Enter(object sender, EventArgs e)
        {
            // The MISC boxes map in the same order as page 1: add1 is the house number, and add2
            // and add2_1 are the two prefixes. On leaving, add4_1 is the suffix code and add4
            // receives the street type.
            Fill_Streetname(cmb_100b_m_add3, txt_100b_m_add1.Text, cmb_100b_m_add2.Text, cmb_100b_m_add2_1.Text);
        }

        private void cmb_100b_m_add3_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_100b_m_add4, txt_100b_m_add1.Text, cmb_100b_m_add2.Text, cmb_100b_m_add2_1.Text, cmb_100b_m_add3.Text, cmb_100b_m_add4_1.Text);
        }

        // ---------------------------------------------------------------- dates

        /// <summary>
        /// A date box must hold a date: it is rewritten as MM/dd/yyyy, or the user is told and the
        /// box gets the focus back. A blank box is left alone.
        /// </summary>
        private void testdate(TextBox txtbox)
        {
            // Blankness is tested after trimming, so a box of spaces is left alone and not
            // trimmed.
            if (Operators.CompareString(txtbox.Text.Trim(), "", false) != 0)
            {
                try
                {
                    // Conversions.ToDate parses by the current culture. Under a month-first
                    // culture, "3/4/2024" becomes "03/04/2024", while "31/31/2024" throws and
                    // lands in the catch.
                    DateTime dt = Conversions.ToDate(txtbox.Text.Trim());
                    txtbox.Text = Strings.Format(dt, "MM/dd/yyyy");
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    Interaction.MsgBox("Invalid Date Format.", MsgBoxStyle.Critical, "Date Exception");
                    // Focus returns to the box so the user can correct it; the bad text stays in
                    // place.
                    txtbox.Focus();
                    ProjectData.ClearProjectError();
                }
            }
        }

        private void txtDate_p1_Leave(object sender, EventArgs e)
        {
            // The sender is cast to TextBox, so this handler can only be wired to text boxes.
            testdate((TextBox)sender);
        }

        private void txt_Retired_date_p1_Leave(object sender, EventArgs e)
        {
            testdate((TextBox)sender);
        }

        // "Get In Year": the year installed from the date installed.
        private void lnk100blkGetInYear_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            // IsDate guards the conversion: an invalid date leaves the year box unchanged, and
            // "06/15/1998" yields "1998".
            if (Information.IsDate(txt_100b_dated.Text.Trim()))
                txt_100b_installedyear.Text = Conversions.ToString(DateAndTime.Year(Conversions.ToDate(txt_100b_dated.Text.Trim())));
        }

        private void lnk100blkMiscGetInYear_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            // Same rule for the FORM-100BLK-MISC boxes.
            if (Information.IsDate(txt_100b_m_dated.Text.Trim()))
                txt_100b_m_installedyear.Text = Conversions.ToString(DateAndTime.Year(Conversions.ToDate(txt_100b_m_dated.Text.Trim())));
        }
    }
}
