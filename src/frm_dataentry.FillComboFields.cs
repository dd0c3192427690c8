/*
 * Loads lookup values into a combo box by running a stored procedure on the form's shared
 * connection conn1. Fill_ComboFields builds the command in the form field cmd. It chooses
 * parameters from the procedure name and from either the combo's control name or the form type
 * currently selected in cmb_formtype. It then fills a DataSet and binds the first table's t_values
 * column to the combo, leaving no item selected. The connection is opened only when closed, and it
 * is closed with cmd reset to null whenever the method exits; errors are shown in a message box
 * rather than rethrown.
 */
namespace Service_Order_DRATAVIO
{
    using Microsoft.VisualBasic.CompilerServices;
    using System.Data;
    using System.Data.SqlClient;
    using System.Drawing.Printing;
    using System.Windows.Forms;

    public partial class frm_dataentry : Form
    {
        /// <summary>
        /// Runs the stored procedure named by cmdText and binds its first result table to
        /// comboField. cmdText is used as a procedure name, not as SQL text. Only the two names
        /// tested below get parameters; any other name runs with none. Nothing is returned, so
        /// callers learn of a failure only through the message box the user sees.
        /// </summary>
        private void Fill_ComboFields(ComboBox comboField, string cmdText)
        {
            // Clears the shared command field before a new command is built, so a command left by
            // an earlier call is never reused here.
            this.cmd = null;
            // Every database step sits inside this try, so a failure at any point ends in the
            // catch below and then in the finally that closes conn1.
            try
            {
                // The command is bound to conn1, the form-wide connection, so this method shares
                // that connection's open or closed state with any other code using it.
                this.cmd = new System.Data.SqlClient.SqlCommand(cmdText, this.conn1);
                // With CommandType.StoredProcedure, cmdText must be exactly a procedure name, and
                // parameters are passed by name rather than embedded in text.
                this.cmd.CommandType = CommandType.StoredProcedure;
                // String.Equals is ordinal and case-sensitive, so the name must match exactly,
                // casing included. Under this name, the combo's control name decides which lookup
                // category goes to @stypes.
                if (System.String.Equals(cmdText, "SO_frmQaGetcombovalue"))
                {
                    // CompareString with TextCompare set to false does a binary comparison and
                    // returns 0 on equality, so control names match exactly and case-sensitively;
                    // "Cmb_pipe_size" would not match. The single "|" evaluates every comparison
                    // without short-circuit. Each category test below is a separate if rather than
                    // an else-if, so every block is checked for every call. A name found in none
                    // of the lists gets no @stypes parameter at all.
                    if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(comboField.Name, "cmb_100b_m_pipesize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_100b_pipesize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_pipe_size", false) == 0 | Operators.CompareString(comboField.Name, "cmb_pipe_size_p1", false) == 0 | Operators.CompareString(comboField.Name, "cmb_pipe_size_m", false) == 0 | Operators.CompareString(comboField.Name, "cmb_y_pipesize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_q_pipesize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_5_pipesize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_4_pipesize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_3_pipesize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_w_pipesize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_6_pipesize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_7_pipesize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_9_pipesize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_x_pipesize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_r_pipesize", false) == 0)
                    {
                        // AddWithValue infers the SQL type from the .NET string, so the category
                        // text is sent as a Unicode string exactly as written, with its space and
                        // capitals.
                        this.cmd.Parameters.AddWithValue("@stypes", "PIPE SIZE");
                    }
                    // The pipe-kind combos and the typeofservice combos all draw from the same
                    // "PIPE TYPE" list. Renaming any of these controls would silently drop it out
                    // of this list.
                    if (Operators.CompareString(comboField.Name, "cmb_100b_m_pipekind", false) == 0 | Operators.CompareString(comboField.Name, "cmb_typeofservice", false) == 0 | Operators.CompareString(comboField.Name, "cmb_typeofservice_p1", false) == 0 | Operators.CompareString(comboField.Name, "cmb_typeofservice_m", false) == 0 | Operators.CompareString(comboField.Name, "cmb_100b_pipekind", false) == 0 | Operators.CompareString(comboField.Name, "cmb_y_pipekind", false) == 0 | Operators.CompareString(comboField.Name, "cmb_q_pipekind", false) == 0 | Operators.CompareString(comboField.Name, "cmb_r_pipekind", false) == 0 | Operators.CompareString(comboField.Name, "cmb_x_pipekind", false) == 0 | Operators.CompareString(comboField.Name, "cmb_9_pipekind", false) == 0 | Operators.CompareString(comboField.Name, "cmb_7_pipekind", false) == 0 | Operators.CompareString(comboField.Name, "cmb_6_pipekind", false) == 0 | Operators.CompareString(comboField.Name, "cmb_w_pipekind", false) == 0 | Operators.CompareString(comboField.Name, "cmb_3_pipekind", false) == 0 | Operators.CompareString(comboField.Name, "cmb_4_pipekind", false) == 0 | Operators.CompareString(comboField.Name, "cmb_5_pipekind", false) == 0)
                    {
                        this.cmd.Parameters.AddWithValue("@stypes", "PIPE TYPE");
                    }
                    // Tap-size combos across the form variants share one category. Names are
                    // compared as they stand, so each spelling here must equal the control's Name
                    // property exactly.
                    if (Operators.CompareString(comboField.Name, "cmb_100b_m_tapsize", false) == 0 | Operators.CompareString(comboField.Name, "cmbTapSize", false) == 0 | Operators.CompareString(comboField.Name, "cmbTapSize_p1", false) == 0 | Operators.CompareString(comboField.Name, "cmbTapSize_m", false) == 0 | Operators.CompareString(comboField.Name, "cmb_100b_tapsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_y_tapzize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_9_tapzize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_7_tapzize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_w_tapzize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_3_tapzize", false) == 0)
                    {
                        this.cmd.Parameters.AddWithValue("@stypes", "TAP SIZE");
                    }
                    // Both the main-size combos and the RetiredSize combos (plain, _p1 and _m)
                    // receive the same "MAIN SIZE" values.
                    if (Operators.CompareString(comboField.Name, "cmb_100b_m_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_main_size", false) == 0 | Operators.CompareString(comboField.Name, "cmb_main_size_p1", false) == 0 | Operators.CompareString(comboField.Name, "cmb_main_size_m", false) == 0 | Operators.CompareString(comboField.Name, "cmbRetiredSize", false) == 0 | Operators.CompareString(comboField.Name, "cmbRetiredSize_p1", false) == 0 | Operators.CompareString(comboField.Name, "cmbRetiredSize_m", false) == 0 | Operators.CompareString(comboField.Name, "cmb_100b_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_y_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_q_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_r_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_a_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_x_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_9_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_8_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_7_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_6_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_w_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_3_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_4_mainsize", false) == 0)
                    {
                        this.cmd.Parameters.AddWithValue("@stypes", "MAIN SIZE");
                    }
                    // Main-type combos for every form variant map to "MAIN TYPE". A name listed
                    // more than once still yields true only once, since the terms are only ORed.
                    if (Operators.CompareString(comboField.Name, "cmb_100b_m_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_main_type", false) == 0 | Operators.CompareString(comboField.Name, "cmb_main_type_p1", false) == 0 | Operators.CompareString(comboField.Name, "cmb_main_type_m", false) == 0 | Operators.CompareString(comboField.Name, "cmb_100b_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_100b_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_y_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_q_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_r_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_a_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_x_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_9_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_8_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_7_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_6_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_w_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_3_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_4_maintype", false) == 0)
                    {
                        this.cmd.Parameters.AddWithValue("@stypes", "MAIN TYPE");
                    }
                    // The testedwith combos and the Medium combos share the "TESTED WITH"
                    // category.
                    if (Operators.CompareString(comboField.Name, "cmb_100b_m_testedwith", false) == 0 | Operators.CompareString(comboField.Name, "cmbMedium", false) == 0 | Operators.CompareString(comboField.Name, "cmbMedium_p1", false) == 0 | Operators.CompareString(comboField.Name, "cmbMedium_m", false) == 0 | Operators.CompareString(comboField.Name, "cmb_100b_testedwith", false) == 0 | Operators.CompareString(comboField.Name, "cmb_y_testedwith", false) == 0 | Operators.CompareString(comboField.Name, "cmb_q_testedwith", false) == 0 | Operators.CompareString(comboField.Name, "cmb_r_testedwith", false) == 0 | Operators.CompareString(comboField.Name, "cmb_a_testedwith", false) == 0 | Operators.CompareString(comboField.Name, "cmb_x_testedwith", false) == 0 | Operators.CompareString(comboField.Name, "cmb_6_testedwith", false) == 0 | Operators.CompareString(comboField.Name, "cmb_w_testedwith", false) == 0 | Operators.CompareString(comboField.Name, "cmb_4_testedwith", false) == 0)
                    {
                        this.cmd.Parameters.AddWithValue("@stypes", "TESTED WITH");
                    }
                    // The testedto combos and the Pressure combos (cmbPressure and its _p1 and _m
                    // forms) use "TESTED TO". This is a different category from the "PRESSURE"
                    // block further down, which covers the cmb_*_pressure controls.
                    if (Operators.CompareString(comboField.Name, "cmb_100b_m_testedto", false) == 0 | Operators.CompareString(comboField.Name, "cmbPressure", false) == 0 | Operators.CompareString(comboField.Name, "cmbPressure_p1", false) == 0 | Operators.CompareString(comboField.Name, "cmbPressure_m", false) == 0 | Operators.CompareString(comboField.Name, "cmb_100b_testedto", false) == 0 | Operators.CompareString(comboField.Name, "cmb_y_testedto", false) == 0 | Operators.CompareString(comboField.Name, "cmb_q_testedto", false) == 0 | Operators.CompareString(comboField.Name, "cmb_r_testedto", false) == 0 | Operators.CompareString(comboField.Name, "cmb_x_testedto", false) == 0 | Operators.CompareString(comboField.Name, "cmb_6_testedto", false) == 0 | Operators.CompareString(comboField.Name, "cmb_w_testedto", false) == 0 | Operators.CompareString(comboField.Name, "cmb_4_testedto", false) == 0)
                    {
                        this.cmd.Parameters.AddWithValue("@stypes", "TESTED TO");
                    }
                    // City combos from every form variant, including the 200b ones with _p1 and _m
                    // endings, share one "CITY" list.
                    if (Operators.CompareString(comboField.Name, "cmb_100b_m_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_200b_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_200b_city_p1", false) == 0 | Operators.CompareString(comboField.Name, "cmb_200b_city_m", false) == 0 | Operators.CompareString(comboField.Name, "cmb_100b_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_y_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_l_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_q_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_r_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_a_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_x_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_9_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_8_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_7_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_6_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_w_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_3_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_4_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_5_city", false) == 0)
                    {
                        this.cmd.Parameters.AddWithValue("@stypes", "CITY");
                    }
                    // Only six pressure combos appear here. A cmb_*_pressure control not in this
                    // list gets no category when filled through this path.
                    if (Operators.CompareString(comboField.Name, "cmb_100b_m_pressure", false) == 0 | Operators.CompareString(comboField.Name, "cmb_100b_pressure", false) == 0 | Operators.CompareString(comboField.Name, "cmb_y_pressure", false) == 0 | Operators.CompareString(comboField.Name, "cmb_w_pressure", false) == 0 | Operators.CompareString(comboField.Name, "cmb_3_pressure", false) == 0 | Operators.CompareString(comboField.Name, "cmb_4_pressure", false) == 0)
                    {
                        this.cmd.Parameters.AddWithValue("@stypes", "PRESSURE");
                    }
                    // From here on the category strings mix case and use underscores, for example
                    // "Type_of_coating". Each value is sent exactly as written, so its spelling
                    // and casing must stay as they are.
                    if (Operators.CompareString(comboField.Name, "cmb_q_coating", false) == 0 | Operators.CompareString(comboField.Name, "cmb_x_coating", false) == 0 | Operators.CompareString(comboField.Name, "cmb_9_coating", false) == 0 | Operators.CompareString(comboField.Name, "cmb_8_coating", false) == 0 | Operators.CompareString(comboField.Name, "cmb_7_coating", false) == 0)
                    {
                        this.cmd.Parameters.AddWithValue("@stypes", "Type_of_coating");
                    }
                    // Each remaining block serves a single control, so each of these categories
                    // feeds exactly one combo.
                    if (Operators.CompareString(comboField.Name, "cmb_r_connection_data", false) == 0)
                    {
                        this.cmd.Parameters.AddWithValue("@stypes", "connection_data");
                    }
                    // Only cmb_a_reasonabandon gets "Reason_of_abandon".
                    if (Operators.CompareString(comboField.Name, "cmb_a_reasonabandon", false) == 0)
                    {
                        this.cmd.Parameters.AddWithValue("@stypes", "Reason_of_abandon");
                    }
                    // Only cmb_l_misCtype gets "Misc_Card_Type". The capital C in the control name
                    // is part of the exact match.
                    if (Operators.CompareString(comboField.Name, "cmb_l_misCtype", false) == 0)
                    {
                        this.cmd.Parameters.AddWithValue("@stypes", "Misc_Card_Type");
                    }
                    // Only cmb_7_naturework gets "Nature_of_work".
                    if (Operators.CompareString(comboField.Name, "cmb_7_naturework", false) == 0)
                    {
                        this.cmd.Parameters.AddWithValue("@stypes", "Nature_of_work");
                    }
                    // Only cmb_7_kindjoint gets "Kind_of_joint".
                    if (Operators.CompareString(comboField.Name, "cmb_7_kindjoint", false) == 0)
                    {
                        this.cmd.Parameters.AddWithValue("@stypes", "Kind_of_joint");
                    }
                }
                // Under this procedure name, the parameters come from the address controls of
                // whichever form type is selected, not from the combo being filled. comboField
                // matters only as the target of the binding.
                if (System.String.Equals(cmdText, "SO_FrmQagettownname"))
                {
                    // Every address part starts as an empty string. If no form type below matches,
                    // the procedure is called with empty strings rather than nulls.
                    string housenumber = "";
                    string addrpre_1 = "";
                    string addrpre_2 = "";
                    string streetname = "";
                    string addrsuffix = "";
                    string streetsuffix = "";
                    string division = "";
                    // The form type text is trimmed, so padding spaces do not stop a match, but
                    // the comparison is still case-sensitive: "yellow" would not match "Yellow".
                    // The chain is else-if, so the first matching form type supplies the values
                    // and the rest are skipped.
                    if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text.Trim(), "FORM-100BLK", false) == 0)
                    {
                        // In each branch the house number comes from a text box and the two
                        // prefixes, street name and two suffixes come from combos. streetsuffix is
                        // read from the ...add4 control and addrsuffix from ...add4_1, which is
                        // the pairing the parameters below depend on.
                        housenumber = this.txt_100b_add1.Text;
                        addrpre_1 = this.cmb_100b_add2.Text;
                        addrpre_2 = this.cmb_100b_add2_1.Text;
                        streetname = this.cmb_100b_add3.Text;
                        addrsuffix = this.cmb_100b_add4_1.Text;
                        streetsuffix = this.cmb_100b_add4.Text;
                        // division is read from txt_div in every branch, so all form types share
                        // one division control.
                        division = this.txt_div.Text;
                    }
                    else if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text.Trim(), "FORM-100BLK-MISC", false) == 0)
                    {
                        // The 100BLK-MISC variant reads the _100b_m_ controls in the same slot
                        // order as FORM-100BLK.
                        housenumber = txt_100b_m_add1.Text;
                        addrpre_1 = cmb_100b_m_add2.Text;
                        addrpre_2 = cmb_100b_m_add2_1.Text;
                        streetname = cmb_100b_m_add3.Text;
                        addrsuffix = cmb_100b_m_add4_1.Text;
                        streetsuffix = cmb_100b_m_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text.Trim(), "FORM-200BLK", false) == 0)
                    {
                        // FORM-200BLK's controls do not follow the cmb_X_ pattern. Its prefixes
                        // are cmbPrefix11 and cmbPrefix22, and its suffixes are cmbsuffix12 for
                        // addrsuffix and cmbsuffix22 for streetsuffix.
                        housenumber = txthouseNo1.Text;
                        addrpre_1 = cmbPrefix11.Text;
                        addrpre_2 = cmbPrefix22.Text;
                        streetname = cmbStreetname1.Text;
                        addrsuffix = cmbsuffix12.Text;
                        streetsuffix = cmbsuffix22.Text;
                        division = txt_div.Text;
                    }
                    else if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text.Trim(), "FORM-200BLK-MISC", false) == 0)
                    {
                        // The 200BLK-MISC variant uses the _m controls, mirroring the FORM-200BLK
                        // layout.
                        housenumber = txthouseNo_m.Text;
                        addrpre_1 = cmbPrefix1_m.Text;
                        addrpre_2 = cmbPrefix2_m.Text;
                        streetname = cmbStreetname_m.Text;
                        addrsuffix = cmbsuffix1_m.Text;
                        streetsuffix = cmbsuffix2_m.Text;
                        division = txt_div.Text;
                    }
                    else if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text.Trim(), "FORM-200BLK-PAGE1", false) == 0)
                    {
                        // FORM-200BLK-PAGE1 uses the controls without a numeric or _m ending, for
                        // example txthouseNo and cmbPrefix1.
                        housenumber = txthouseNo.Text;
                        addrpre_1 = cmbPrefix1.Text;
                        addrpre_2 = cmbPrefix2.Text;
                        streetname = cmbStreetname.Text;
                        addrsuffix = cmbsuffix1.Text;
                        streetsuffix = cmbsuffix2.Text;
                        division = txt_div.Text;
                    }
                    else if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text.Trim(), "Yellow", false) == 0)
                    {
                        // From here on each form type maps to its own single-letter or digit infix
                        // in the control names; "Yellow" reads the _y_ controls.
                        housenumber = txt_y_add1.Text;
                        addrpre_1 = cmb_y_add2.Text;
                        addrpre_2 = cmb_y_add2_1.Text;
                        streetname = cmb_y_add3.Text;
                        addrsuffix = cmb_y_add4_1.Text;
                        streetsuffix = cmb_y_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text.Trim(), "ORIGINAL", false) == 0)
                    {
                        // "ORIGINAL" reads the _q_ controls.
                        housenumber = txt_q_add1.Text;
                        addrpre_1 = cmb_q_add2.Text;
                        addrpre_2 = cmb_q_add2_1.Text;
                        streetname = cmb_q_add3.Text;
                        addrsuffix = cmb_q_add4_1.Text;
                        streetsuffix = cmb_q_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text.Trim(), "MISC", false) == 0)
                    {
                        // "MISC" reads the _l_ controls.
                        housenumber = txt_l_add1.Text;
                        addrpre_1 = cmb_l_add2.Text;
                        addrpre_2 = cmb_l_add2_1.Text;
                        streetname = cmb_l_add3.Text;
                        addrsuffix = cmb_l_add4_1.Text;
                        streetsuffix = cmb_l_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text.Trim(), "ORIGINAL-R", false) == 0)
                    {
                        // "ORIGINAL-R" reads the _r_ controls.
                        housenumber = txt_r_add1.Text;
                        addrpre_1 = cmb_r_add2.Text;
                        addrpre_2 = cmb_r_add2_1.Text;
                        streetname = cmb_r_add3.Text;
                        addrsuffix = cmb_r_add4_1.Text;
                        streetsuffix = cmb_r_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text.Trim(), "ABANDON-II", false) == 0)
                    {
                        // "ABANDON-II" reads the _a_ controls.
                        housenumber = txt_a_add1.Text;
                        addrpre_1 = cmb_a_add2.Text;
                        addrpre_2 = cmb_a_add2_1.Text;
                        streetname = cmb_a_add3.Text;
                        addrsuffix = cmb_a_add4_1.Text;
                        streetsuffix = cmb_a_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text.Trim(), "Form-X", false) == 0)
                    {
                        // "Form-X" reads the _x_ controls.
                        housenumber = txt_x_add1.Text;
                        addrpre_1 = cmb_x_add2.Text;
                        addrpre_2 = cmb_x_add2_1.Text;
                        streetname = cmb_x_add3.Text;
                        addrsuffix = cmb_x_add4_1.Text;
                        streetsuffix = cmb_x_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text.Trim(), "FORM-IX", false) == 0)
                    {
                        // "FORM-IX" reads the _9_ controls.
                        housenumber = txt_9_add1.Text;
                        addrpre_1 = cmb_9_add2.Text;
                        addrpre_2 = cmb_9_add2_1.Text;
                        streetname = cmb_9_add3.Text;
                        addrsuffix = cmb_9_add4_1.Text;
                        streetsuffix = cmb_9_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text.Trim(), "Form-954", false) == 0)
                    {
                        // "Form-954" reads the _7_ controls.
                        housenumber = txt_7_add1.Text;
                        addrpre_1 = cmb_7_add2.Text;
                        addrpre_2 = cmb_7_add2_1.Text;
                        streetname = cmb_7_add3.Text;
                        addrsuffix = cmb_7_add4_1.Text;
                        streetsuffix = cmb_7_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text.Trim(), "ABANDON-I", false) == 0)
                    {
                        // "ABANDON-I" reads the _8_ controls. Its form type string is distinct
                        // from "ABANDON-II" under exact comparison, so the two never collide.
                        housenumber = txt_8_add1.Text;
                        addrpre_1 = cmb_8_add2.Text;
                        addrpre_2 = cmb_8_add2_1.Text;
                        streetname = cmb_8_add3.Text;
                        addrsuffix = cmb_8_add4_1.Text;
                        streetsuffix = cmb_8_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text.Trim(), "Form-80I", false) == 0)
                    {
                        // "Form-80I" reads the _6_ controls.
                        housenumber = txt_6_add1.Text;
                        addrpre_1 = cmb_6_add2.Text;
                        addrpre_2 = cmb_6_add2_1.Text;
                        streetname = cmb_6_add3.Text;
                        addrsuffix = cmb_6_add4_1.Text;
                        streetsuffix = cmb_6_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text.Trim(), "OD-9-6-38", false) == 0)
                    {
                        // "OD-9-6-38" reads the _5_ controls.
                        housenumber = txt_5_add1.Text;
                        addrpre_1 = cmb_5_add2.Text;
                        addrpre_2 = cmb_5_add2_1.Text;
                        streetname = cmb_5_add3.Text;
                        addrsuffix = cmb_5_add4_1.Text;
                        streetsuffix = cmb_5_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text.Trim(), "Form235-B-702", false) == 0)
                    {
                        // "Form235-B-702" reads the _4_ controls.
                        housenumber = txt_4_add1.Text;
                        addrpre_1 = cmb_4_add2.Text;
                        addrpre_2 = cmb_4_add2_1.Text;
                        streetname = cmb_4_add3.Text;
                        addrsuffix = cmb_4_add4_1.Text;
                        streetsuffix = cmb_4_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text.Trim(), "White", false) == 0)
                    {
                        // "White" reads the _w_ controls.
                        housenumber = txt_w_add1.Text;
                        addrpre_1 = cmb_w_add2.Text;
                        addrpre_2 = cmb_w_add2_1.Text;
                        streetname = cmb_w_add3.Text;
                        addrsuffix = cmb_w_add4_1.Text;
                        streetsuffix = cmb_w_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text.Trim(), "Orange", false) == 0)
                    {
                        // "Orange" reads the _3_ controls, the last form type tested. Any other
                        // value leaves every part empty.
                        housenumber = txt_3_add1.Text;
                        addrpre_1 = cmb_3_add2.Text;
                        addrpre_2 = cmb_3_add2_1.Text;
                        streetname = cmb_3_add3.Text;
                        addrsuffix = cmb_3_add4_1.Text;
                        streetsuffix = cmb_3_add4.Text;
                        division = txt_div.Text;
                    }
                    // Parameter names are bound by name to the stored procedure, so each one must
                    // be kept exactly as written, casing and spelling included.
                    this.cmd.Parameters.AddWithValue("@HOUSE_NO", housenumber);
                    this.cmd.Parameters.AddWithValue("@ADDR_PREFIX_1", addrpre_1);
                    this.cmd.Parameters.AddWithValue("@ADDR_PREFIX_2", addrpre_2);
                    this.cmd.Parameters.AddWithValue("@STREET_NM", streetname);
                    // @STREET_SUFFIX_CD takes streetsuffix, the value read from the ...add4 or
                    // cmbsuffix2-style control of the chosen form.
                    this.cmd.Parameters.AddWithValue("@STREET_SUFFIX_CD", streetsuffix);
                    // The division from txt_div is passed under the name "@divison", exactly as
                    // spelled here.
                    this.cmd.Parameters.AddWithValue("@divison", division);
                }
                // The connection is opened only when closed, so a connection already open is
                // reused as it is. Even then, the finally block below closes it when this method
                // ends.
                if (this.conn1.State == ConnectionState.Closed)
                {
                    this.conn1.Open();
                }
                // A fresh DataSet is built for each call, so no rows from an earlier fill carry
                // over into the combo.
                DataSet dataSet = new System.Data.DataSet();
                dataSet.Tables.Clear();
                // The adapter takes the command built above, with whatever parameters were added,
                // as its SelectCommand.
                System.Data.SqlClient.SqlDataAdapter sqlDataAdapter = new System.Data.SqlClient.SqlDataAdapter(this.cmd);
                // Fill runs the procedure and adds one DataTable per result set returned. If the
                // procedure returns no result set, Tables[0] on the next line throws, the catch
                // shows the message, and the combo keeps its previous DataSource.
                sqlDataAdapter.Fill(dataSet);
                // Only the first result table is bound; any further result sets are ignored. The
                // combo lists that table's rows.
                comboField.DataSource = dataSet.Tables[0];
                // Display and value both use the t_values column, so SelectedValue equals the
                // shown text. If the table has no such column, setting these members throws, and
                // that error also lands in the catch.
                comboField.DisplayMember = "t_values";
                comboField.ValueMember = "t_values";
                // Binding a data source selects the first row by default. Setting -1 after binding
                // leaves the combo blank until the user picks a value; set before the binding, it
                // would be overridden.
                comboField.SelectedIndex = -1;
            }

            catch (System.Exception ex)
            {
                // SetProjectError records the exception in the Visual Basic Err object for the
                // duration of the handler, and ClearProjectError below resets it.
                ProjectData.SetProjectError(ex);
                // The form's own caption, base.Text, titles the box, and MessageBoxIcon.Hand shows
                // the stop icon. The exception is not rethrown, so execution returns normally to
                // the caller.
                MessageBox.Show(ex.Message, base.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand);
                // Clearing the Err state here keeps this failure from being seen by later
                // Err-based checks.
                ProjectData.ClearProjectError();
            }
            finally
            {
                // Runs after both success and failure. Closing an already closed SqlConnection
                // raises no error, so this is fine whether or not Open was reached.
                this.conn1.Close();
                // Resetting cmd drops this command and its parameters from the shared field, so
                // each call builds its own command, matching the reset at the start of the method.
                this.cmd = null;
            }
        }
    }
}
