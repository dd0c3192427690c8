/*
 * Fills drop-down boxes on the data-entry form from stored procedures and sets a street-related
 * box's text from a lookup. Fill_ComboFields runs the procedure it is given on conn1 and binds the
 * first result set to the box. For two procedure names it adds parameters: a category for the
 * shared value list, picked from the box's control name, or the address parts read from whichever
 * form panel cmb_formtype selects. Fill_Streetname lists street names for a house number and
 * prefixes on conn. Fill_Streetprefix runs a single-row lookup on conn and writes the first value
 * into the box's text. Each method opens its connection only if it is closed and closes it before
 * returning.
 */
namespace Service_Order_DRATAVIO
{
    public partial class frm_redataentry : System.Windows.Forms.Form
    {

        /// <summary>
        /// Binds comboField to the rows returned by the stored procedure named in cmdText, using
        /// column t_values for both display and value; any failure is reported in a message box
        /// rather than thrown.
        /// </summary>
        private void Fill_ComboFields(System.Windows.Forms.ComboBox comboField, string cmdText)
        {
            System.Data.SqlClient.SqlCommand cmd = null;

            try
            {
                cmd = new System.Data.SqlClient.SqlCommand(cmdText, conn1);
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                // The category is chosen by exact, case-sensitive comparison of the control name,
                // so "cmb_7_kindjoint" sends "Kind_of_joint". Each name appears in only one list,
                // so at most one @stypes is added. A name in none of the lists calls the procedure
                // without @stypes.
                if (cmdText == "SO_frmQaGetcombovalue")
                {
                    if (comboField.Name == "cmb_y_pipesize" | comboField.Name == "cmb_q_pipesize" | comboField.Name == "cmb_5_pipesize" | comboField.Name == "cmb_4_pipesize" | comboField.Name == "cmb_3_pipesize" | comboField.Name == "cmb_w_pipesize" | comboField.Name == "cmb_6_pipesize" | comboField.Name == "cmb_7_pipesize" | comboField.Name == "cmb_9_pipesize" | comboField.Name == "cmb_x_pipesize" | comboField.Name == "cmb_r_pipesize")
                        cmd.Parameters.AddWithValue("@stypes", "PIPE SIZE");
                    if (comboField.Name == "cmb_y_pipekind" | comboField.Name == "cmb_q_pipekind" | comboField.Name == "cmb_r_pipekind" | comboField.Name == "cmb_x_pipekind" | comboField.Name == "cmb_9_pipekind" | comboField.Name == "cmb_7_pipekind" | comboField.Name == "cmb_6_pipekind" | comboField.Name == "cmb_w_pipekind" | comboField.Name == "cmb_3_pipekind" | comboField.Name == "cmb_4_pipekind" | comboField.Name == "cmb_5_pipekind")
                        cmd.Parameters.AddWithValue("@stypes", "PIPE TYPE");
                    if (comboField.Name == "cmb_y_tapzize" | comboField.Name == "cmb_9_tapzize" | comboField.Name == "cmb_7_tapzize" | comboField.Name == "cmb_w_tapzize" | comboField.Name == "cmb_3_tapzize")
                        cmd.Parameters.AddWithValue("@stypes", "TAP SIZE");
                    if (comboField.Name == "cmb_y_mainsize" | comboField.Name == "cmb_q_mainsize" | comboField.Name == "cmb_r_mainsize" | comboField.Name == "cmb_a_mainsize" | comboField.Name == "cmb_x_mainsize" | comboField.Name == "cmb_9_mainsize" | comboField.Name == "cmb_8_mainsize" | comboField.Name == "cmb_7_mainsize" | comboField.Name == "cmb_6_mainsize" | comboField.Name == "cmb_w_mainsize" | comboField.Name == "cmb_3_mainsize" | comboField.Name == "cmb_4_mainsize")
                        cmd.Parameters.AddWithValue("@stypes", "MAIN SIZE");
                    if (comboField.Name == "cmb_y_maintype" | comboField.Name == "cmb_q_maintype" | comboField.Name == "cmb_r_maintype" | comboField.Name == "cmb_a_maintype" | comboField.Name == "cmb_x_maintype" | comboField.Name == "cmb_9_maintype" | comboField.Name == "cmb_8_maintype" | comboField.Name == "cmb_7_maintype" | comboField.Name == "cmb_6_maintype" | comboField.Name == "cmb_w_maintype" | comboField.Name == "cmb_3_maintype" | comboField.Name == "cmb_4_maintype")
                        cmd.Parameters.AddWithValue("@stypes", "MAIN TYPE");
                    if (comboField.Name == "cmb_y_testedwith" | comboField.Name == "cmb_q_testedwith" | comboField.Name == "cmb_r_testedwith" | comboField.Name == "cmb_a_testedwith" | comboField.Name == "cmb_x_testedwith" | comboField.Name == "cmb_6_testedwith" | comboField.Name == "cmb_w_testedwith" | comboField.Name == "cmb_4_testedwith")
                        cmd.Parameters.AddWithValue("@stypes", "TESTED WITH");
                    if (comboField.Name == "cmb_y_testedto" | comboField.Name == "cmb_q_testedto" | comboField.Name == "cmb_r_testedto" | comboField.Name == "cmb_x_testedto" | comboField.Name == "cmb_6_testedto" | comboField.Name == "cmb_w_testedto" | comboField.Name == "cmb_4_testedto")
                        cmd.Parameters.AddWithValue("@stypes", "TESTED TO");
                    if (comboField.Name == "cmb_y_city" | comboField.Name == "cmb_l_city" | comboField.Name == "cmb_q_city" | comboField.Name == "cmb_r_city" | comboField.Name == "cmb_a_city" | comboField.Name == "cmb_x_city" | comboField.Name == "cmb_9_city" | comboField.Name == "cmb_8_city" | comboField.Name == "cmb_7_city" | comboField.Name == "cmb_6_city" | comboField.Name == "cmb_w_city" | comboField.Name == "cmb_3_city" | comboField.Name == "cmb_4_city" | comboField.Name == "cmb_5_city")
                        cmd.Parameters.AddWithValue("@stypes", "CITY");
                    if (comboField.Name == "cmb_y_pressure" | comboField.Name == "cmb_w_pressure" | comboField.Name == "cmb_3_pressure" | comboField.Name == "cmb_4_pressure")
                        cmd.Parameters.AddWithValue("@stypes", "PRESSURE");
                    if (comboField.Name == "cmb_q_coating" | comboField.Name == "cmb_x_coating" | comboField.Name == "cmb_9_coating" | comboField.Name == "cmb_8_coating" | comboField.Name == "cmb_7_coating")
                        cmd.Parameters.AddWithValue("@stypes", "Type_of_coating");
                    if (comboField.Name == "cmb_r_connection_data")
                        cmd.Parameters.AddWithValue("@stypes", "connection_data");
                    if (comboField.Name == "cmb_a_reasonabandon")
                        cmd.Parameters.AddWithValue("@stypes", "Reason_of_abandon");
                    if (comboField.Name == "cmb_l_misCtype")
                        cmd.Parameters.AddWithValue("@stypes", "Misc_Card_Type");
                    if (comboField.Name == "cmb_7_naturework")
                        cmd.Parameters.AddWithValue("@stypes", "Nature_of_work");
                    if (comboField.Name == "cmb_7_kindjoint")
                        cmd.Parameters.AddWithValue("@stypes", "Kind_of_joint");
                }

                // The address parts come from the panel for the form type chosen in cmb_formtype,
                // matched exactly after trimming. If no form type matches, all six parameters go
                // out as empty strings.
                if (cmdText == "SO_FrmQagettownname")
                {
                    string HOUSE_NO = "";
                    string ADDR_PREFIX_1 = "";
                    string ADDR_PREFIX_2 = "";
                    string STREET_NM = "";
                    string STREET_SUFFIX_CD = "";
                    string divison = "";
                    string invoice = "";
                    // In each panel, add1 is the house number, add2 and add2_1 are the two
                    // prefixes, add3 is the street name and add4_1 is the suffix. add4, not
                    // add4_1, supplies the division; "Yellow", for example, reads txt_y_add1
                    // through cmb_y_add4.
                    if (cmb_formtype.Text.Trim() == "Yellow")
                    {
                        HOUSE_NO = txt_y_add1.Text;
                        ADDR_PREFIX_1 = cmb_y_add2.Text;
                        ADDR_PREFIX_2 = cmb_y_add2_1.Text;
                        STREET_NM = cmb_y_add3.Text;
                        STREET_SUFFIX_CD = cmb_y_add4_1.Text;
                        divison = cmb_y_add4.Text;
                        invoice = txt_div.Text;
                    }
                    else if (cmb_formtype.Text.Trim() == "ORIGINAL")
                    {
                        HOUSE_NO = txt_q_add1.Text;
                        ADDR_PREFIX_1 = cmb_q_add2.Text;
                        ADDR_PREFIX_2 = cmb_q_add2_1.Text;
                        STREET_NM = cmb_q_add3.Text;
                        STREET_SUFFIX_CD = cmb_q_add4_1.Text;
                        divison = cmb_q_add4.Text;
                        invoice = txt_div.Text;
                    }
                    else if (cmb_formtype.Text.Trim() == "MISC")
                    {
                        HOUSE_NO = txt_l_add1.Text;
                        ADDR_PREFIX_1 = cmb_l_add2.Text;
                        ADDR_PREFIX_2 = cmb_l_add2_1.Text;
                        STREET_NM = cmb_l_add3.Text;
                        STREET_SUFFIX_CD = cmb_l_add4_1.Text;
                        divison = cmb_l_add4.Text;
                        invoice = txt_div.Text;
                    }
                    else if (cmb_formtype.Text.Trim() == "ORIGINAL-R")
                    {
                        HOUSE_NO = txt_r_add1.Text;
                        ADDR_PREFIX_1 = cmb_r_add2.Text;
                        ADDR_PREFIX_2 = cmb_r_add2_1.Text;
                        STREET_NM = cmb_r_add3.Text;
                        STREET_SUFFIX_CD = cmb_r_add4_1.Text;
                        divison = cmb_r_add4.Text;
                        invoice = txt_div.Text;
                    }
                    else if (cmb_formtype.Text.Trim() == "ABANDON-II")
                    {
                        HOUSE_NO = txt_a_add1.Text;
                        ADDR_PREFIX_1 = cmb_a_add2.Text;
                        ADDR_PREFIX_2 = cmb_a_add2_1.Text;
                        STREET_NM = cmb_a_add3.Text;
                        STREET_SUFFIX_CD = cmb_a_add4_1.Text;
                        divison = cmb_a_add4.Text;
                        invoice = txt_div.Text;
                    }
                    else if (cmb_formtype.Text.Trim() == "Form-X")
                    {
                        HOUSE_NO = txt_x_add1.Text;
                        ADDR_PREFIX_1 = cmb_x_add2.Text;
                        ADDR_PREFIX_2 = cmb_x_add2_1.Text;
                        STREET_NM = cmb_x_add3.Text;
                        STREET_SUFFIX_CD = cmb_x_add4_1.Text;
                        divison = cmb_x_add4.Text;
                        invoice = txt_div.Text;
                    }
                    else if (cmb_formtype.Text.Trim() == "FORM-IX")
                    {
                        HOUSE_NO = txt_9_add1.Text;
                        ADDR_PREFIX_1 = cmb_9_add2.Text;
                        ADDR_PREFIX_2 = cmb_9_add2_1.Text;
                        STREET_NM = cmb_9_add3.Text;
                        STREET_SUFFIX_CD = cmb_9_add4_1.Text;
                        divison = cmb_9_add4.Text;
                        invoice = txt_div.Text;
                    }
                    else if (cmb_formtype.Text.Trim() == "Form-954")
                    {
                        HOUSE_NO = txt_7_add1.Text;
                        ADDR_PREFIX_1 = cmb_7_add2.Text;
                        ADDR_PREFIX_2 = cmb_7_add2_1.Text;
                        STREET_NM = cmb_7_add3.Text;
                        STREET_SUFFIX_CD = cmb_7_add4_1.Text;
                        divison = cmb_7_add4.Text;
                        invoice = txt_div.Text;
                    }
                    else if (cmb_formtype.Text.Trim() == "ABANDON-I")
                    {
                        HOUSE_NO = txt_8_add1.Text;
                        ADDR_PREFIX_1 = cmb_8_add2.Text;
                        ADDR_PREFIX_2 = cmb_8_add2_1.Text;
                        STREET_NM = cmb_8_add3.Text;
                        STREET_SUFFIX_CD = cmb_8_add4_1.Text;
                        divison = cmb_8_add4.Text;
                        invoice = txt_div.Text;
                    }
                    else if (cmb_formtype.Text.Trim() == "Form-80I")
                    {
                        HOUSE_NO = txt_6_add1.Text;
                        ADDR_PREFIX_1 = cmb_6_add2.Text;
                        ADDR_PREFIX_2 = cmb_6_add2_1.Text;
                        STREET_NM = cmb_6_add3.Text;
                        STREET_SUFFIX_CD = cmb_6_add4_1.Text;
                        divison = cmb_6_add4.Text;
                        invoice = txt_div.Text;
                    }
                    else if (cmb_formtype.Text.Trim() == "OD-9-6-38")
                    {
                        HOUSE_NO = txt_5_add1.Text;
                        ADDR_PREFIX_1 = cmb_5_add2.Text;
                        ADDR_PREFIX_2 = cmb_5_add2_1.Text;
                        STREET_NM = cmb_5_add3.Text;
                        STREET_SUFFIX_CD = cmb_5_add4_1.Text;
                        divison = cmb_5_add4.Text;
                        invoice = txt_div.Text;
                    }
                    else if (cmb_formtype.Text.Trim() == "Form235-B-702")
                    {
                        HOUSE_NO = txt_4_add1.Text;
                        ADDR_PREFIX_1 = cmb_4_add2.Text;
                        ADDR_PREFIX_2 = cmb_4_add2_1.Text;
                        STREET_NM = cmb_4_add3.Text;
                        STREET_SUFFIX_CD = cmb_4_add4_1.Text;
                        divison = cmb_4_add4.Text;
                        invoice = txt_div.Text;
                    }
                    else if (cmb_formtype.Text.Trim() == "White")
                    {
                        HOUSE_NO = txt_w_add1.Text;
                        ADDR_PREFIX_1 = cmb_w_add2.Text;
                        ADDR_PREFIX_2 = cmb_w_add2_1.Text;
                        STREET_NM = cmb_w_add3.Text;
                        STREET_SUFFIX_CD = cmb_w_add4_1.Text;
                        divison = cmb_w_add4.Text;
                        invoice = txt_div.Text;
                    }
                    else if (cmb_formtype.Text.Trim() == "Orange")
                    {
                        HOUSE_NO = txt_3_add1.Text;
                        ADDR_PREFIX_1 = cmb_3_add2.Text;
                        ADDR_PREFIX_2 = cmb_3_add2_1.Text;
                        STREET_NM = cmb_3_add3.Text;
                        STREET_SUFFIX_CD = cmb_3_add4_1.Text;
                        divison = cmb_3_add4.Text;
                        invoice = txt_div.Text;
                    }
                    // These six parameters are added whenever this procedure is called, even when
                    // every value is empty.
                    cmd.Parameters.AddWithValue("@HOUSE_NO", HOUSE_NO);
                    cmd.Parameters.AddWithValue("@ADDR_PREFIX_1", ADDR_PREFIX_1);
                    cmd.Parameters.AddWithValue("@ADDR_PREFIX_2", ADDR_PREFIX_2);
                    cmd.Parameters.AddWithValue("@STREET_NM", STREET_NM);
                    cmd.Parameters.AddWithValue("@STREET_SUFFIX_CD", STREET_SUFFIX_CD);
                    cmd.Parameters.AddWithValue("@divison", divison);

                }

                // conn1 is the connection used only for list filling. It is opened here only when
                // closed, and the finally block closes it in every case.
                if (conn1.State == System.Data.ConnectionState.Closed)
                    conn1.Open();

                System.Data.DataSet ds = new System.Data.DataSet();

                ds.Tables.Clear();
                // The adapter runs cmd and loads its result sets into ds, one table per result
                // set.
                System.Data.SqlClient.SqlDataAdapter adapter = new System.Data.SqlClient.SqlDataAdapter(cmd);
                adapter.Fill(ds);
                // Only the first result set is used. A procedure that returns none makes Tables[0]
                // throw, and that error is shown by the catch below.
                comboField.DataSource = ds.Tables[0];
                // The result set must have a column named t_values, or the binding cannot show or
                // return values.
                comboField.DisplayMember = "t_values";
                comboField.ValueMember = "t_values";
                // Binding a new DataSource selects the first row. Setting -1 leaves the box blank
                // until the user picks a value.
                comboField.SelectedIndex = -1;
            }
            catch (System.Exception ex)
            {
                // The error text is shown in a modal box captioned with the form's title. Because
                // the exception is caught here, the caller continues as if the fill had finished.
                System.Windows.Forms.MessageBox.Show(ex.Message, this.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Stop);
            }
            finally
            {
                // conn1 is closed even if it was already open when this method was called.
                conn1.Close();
                cmd = null;
            }
        }

        /// <summary>
        /// Lists in comboField the street names the Fill_Streetname procedure returns for the house
        /// number and both prefixes, keeping the text already typed in the box. HOUSE_NO and both
        /// prefixes must not be null: they are trimmed before the try block, so a null throws to
        /// the caller instead of showing a message.
        /// </summary>
        private void Fill_Streetname(System.Windows.Forms.ComboBox comboField, string HOUSE_NO, string ADDR_PREFIX_1, string ADDR_PREFIX_2)
        {
            string addr_prefix_1;
            string addr_prefix_2;
            string cmdText;
            string house_no;

            // A blank or whitespace-only value is sent as an empty string, and any other value is
            // sent untrimmed: "  " becomes "", but " 12 " stays " 12 ".
            if (HOUSE_NO.Trim().Length == 0)
                house_no = "";
            else 
                house_no = HOUSE_NO;

            if (ADDR_PREFIX_1.Trim().Length == 0)
                addr_prefix_1 = "";
            else 
                addr_prefix_1 = ADDR_PREFIX_1;
            if (ADDR_PREFIX_2.Trim().Length == 0)
                addr_prefix_2 = "";
            else 
                addr_prefix_2 = ADDR_PREFIX_2;

            cmdText = "Fill_Streetname";
            System.Data.SqlClient.SqlCommand cmd = null;

            try
            {
                // This runs on conn, not conn1, so it uses the connection the file and record
                // queries use.
                cmd = new System.Data.SqlClient.SqlCommand(cmdText, conn);
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                cmd.Parameters.AddWithValue("@HOUSE_NO", house_no);
                cmd.Parameters.AddWithValue("@ADDR_PREFIX_1", addr_prefix_1);
                cmd.Parameters.AddWithValue("@ADDR_PREFIX_2", addr_prefix_2);
                if (conn.State == System.Data.ConnectionState.Closed)
                    conn.Open();

                System.Data.DataSet ds = new System.Data.DataSet();

                // ds is new and empty at this point, so clearing its tables leaves it unchanged.
                ds.Tables.Clear();
                System.Data.SqlClient.SqlDataAdapter adapter = new System.Data.SqlClient.SqlDataAdapter(cmd);
                adapter.Fill(ds);
                // The street name already in the box is kept: rebinding the list would clear it.
                string typed = comboField.Text;
                comboField.DataSource = ds.Tables[0];
                // The result set must have a street_nm column for both the display and the value.
                comboField.DisplayMember = "street_nm";
                comboField.ValueMember = "street_nm";
                comboField.SelectedIndex = -1;
                comboField.Text = typed;
            }
            catch (System.Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(ex.Message, this.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Stop);
            }
            finally
            {
                // conn is closed whether or not the query succeeded, including when it was open
                // before the call.
                conn.Close();
            }
        }

        /// <summary>
        /// Sets comboField's text to the first column of the first row that the Fill_Streetprefix
        /// procedure returns for the given address parts and the current division. The box's list
        /// is left as it is. Errors are not caught here and reach the caller.
        /// </summary>
        private void Fill_Streetprefix(System.Windows.Forms.ComboBox comboField, string HOUSE_NO, string ADDR_PREFIX_1, string ADDR_PREFIX_2, string STREET_NM, string ADDR_SUFFIX_CD)
        {
            string addr_prefix_1;
            string addr_prefix_2;
            string street_nm;
            string addr_suffix_cd;
            string cmdText;
            string house_no;
            // The connection is opened up front because ExecuteReader below needs an open
            // connection.
            if (conn.State == System.Data.ConnectionState.Closed)
                conn.Open();
            
            // The division is taken from txt_div after trimming and is kept only if it exactly
            // matches one of six names. " EASTERN " becomes "EASTERN", while "Eastern" or any
            // other value is sent as an empty string.
            string Divison = "";
            if (txt_div.Text.Trim() == "CENTRAL")
                Divison = "CENTRAL";
            else if (txt_div.Text.Trim() == "EASTERN")
                Divison = "EASTERN";
            else if (txt_div.Text.Trim() == "COASTAL")
                Divison = "COASTAL";
            else if (txt_div.Text.Trim() == "LOW COUNTRY")
                Divison = "LOW COUNTRY";
            else if (txt_div.Text.Trim() == "SOUTHERN")
                Divison = "SOUTHERN";
            else if (txt_div.Text.Trim() == "WESTERN")
                Divison = "WESTERN";

            // As in Fill_Streetname, whitespace-only inputs become "" and other values pass
            // through untrimmed. The inputs must not be null, because Trim is called on each.
            if (HOUSE_NO.Trim().Length == 0)
                house_no = "";
            else
                house_no = HOUSE_NO;

            if (ADDR_PREFIX_1.Trim().Length == 0)
                addr_prefix_1 = "";
            else
                addr_prefix_1 = ADDR_PREFIX_1;
            if (ADDR_PREFIX_2.Trim().Length == 0)
                addr_prefix_2 = "";
            else
                addr_prefix_2 = ADDR_PREFIX_2;
            if (STREET_NM.Trim().Length == 0)
                street_nm = "";
            else
                street_nm = STREET_NM;
            if (ADDR_SUFFIX_CD.Trim().Length == 0)
                addr_suffix_cd = "";
            else
                addr_suffix_cd = ADDR_SUFFIX_CD;

            // Unlike the other two methods, this one assigns the form-level cmd field, which the
            // file-id lookups also reuse.
            cmdText = "Fill_Streetprefix";
            System.Data.SqlClient.SqlDataReader dr = null;

            cmd = new System.Data.SqlClient.SqlCommand(cmdText, conn);
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            cmd.Parameters.AddWithValue("@HOUSE_NO", house_no);
            cmd.Parameters.AddWithValue("@ADDR_PREFIX_1", addr_prefix_1);
            cmd.Parameters.AddWithValue("@ADDR_PREFIX_2", addr_prefix_2);
            cmd.Parameters.AddWithValue("@STREET_NM", street_nm);
            cmd.Parameters.AddWithValue("@ADDR_SUFFIX_CD", addr_suffix_cd);
            cmd.Parameters.AddWithValue("@divison", Divison);
            // CommandBehavior.CloseConnection ties conn to the reader, so closing dr also closes
            // conn.
            dr = cmd.ExecuteReader(System.Data.CommandBehavior.CloseConnection);
            // Only the first column of the first row is read. If no row comes back, the box's
            // existing text stays as it is.
            if (dr.Read())
                comboField.Text = dr[0].ToString();
            dr.Close();
            // After dr.Close the connection is normally already closed. This check closes it only
            // if it is still open.
            if (conn.State == System.Data.ConnectionState.Open)
                conn.Close();
        }
    }
}
