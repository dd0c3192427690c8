/*
 * Loads a combo box's item list from a SQL Server stored procedure on conn1 and binds it to the
 * box. The procedure name decides how parameters are built. The value-lookup procedure gets an
 * @stypes category chosen by the box's Name. The town procedure gets address parts read from the
 * controls of the form type selected in cmb_formtype. Any other procedure name runs with no
 * parameters. The first table of the result is bound through its t_values column, the form-level
 * cmd field holds the command only while the call runs, and conn1 is closed on every exit, whether
 * or not it was open on entry.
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
        /// <summary>
        /// Which values a box receives depends on its Name and on cmb_formtype, so renaming a
        /// control in the designer changes what it is filled with. Errors from building, running or
        /// binding are shown in a message box and not rethrown, so a caller cannot tell whether the
        /// box was filled.
        /// </summary>
        private void Fill_ComboFields(ComboBox comboField, string cmdText)
        {
            // cmd is a form-level field that get_premiseno_CITY also assigns. It is cleared here
            // and again in finally, so after this method returns the field never holds this call's
            // command.
            cmd = null;
            try
            {
                // The command always runs on conn1, not on the conn connection that the button
                // handlers and get_premiseno_CITY use.
                cmd = new SqlCommand(cmdText, conn1);
                // As a stored-procedure call, the command text is just the procedure name, and
                // every parameter added below is bound by its name rather than its position.
                cmd.CommandType = CommandType.StoredProcedure;
                // CompareString with false is an ordinal, case-sensitive comparison that treats
                // null as an empty string. So "so_frmqagetcombovalue" would skip this block, and
                // the procedure would run with no parameters.
                if (Operators.CompareString(cmdText, "SO_frmQaGetcombovalue", false) == 0)
                {
                    // The category checks below are separate if statements, not an else-if chain,
                    // and the | operator evaluates every comparison in a condition. A name found
                    // in no list gets no @stypes parameter; for example, cmb_5_testedwith appears
                    // in none of them.
                    if (Operators.CompareString(comboField.Name, "cmb_100b_m_pipesize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_100b_pipesize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_pipe_size", false) == 0 | Operators.CompareString(comboField.Name, "cmb_pipe_size_p1", false) == 0 | Operators.CompareString(comboField.Name, "cmb_pipe_size_m", false) == 0 | Operators.CompareString(comboField.Name, "cmb_y_pipesize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_q_pipesize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_5_pipesize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_4_pipesize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_3_pipesize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_w_pipesize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_6_pipesize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_7_pipesize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_9_pipesize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_x_pipesize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_r_pipesize", false) == 0)
                        cmd.Parameters.AddWithValue("@stypes", "PIPE SIZE");
                    // The typeofservice boxes share the PIPE TYPE category with the pipekind
                    // boxes.
                    if (Operators.CompareString(comboField.Name, "cmb_100b_m_pipekind", false) == 0 | Operators.CompareString(comboField.Name, "cmb_typeofservice", false) == 0 | Operators.CompareString(comboField.Name, "cmb_typeofservice_p1", false) == 0 | Operators.CompareString(comboField.Name, "cmb_typeofservice_m", false) == 0 | Operators.CompareString(comboField.Name, "cmb_100b_pipekind", false) == 0 | Operators.CompareString(comboField.Name, "cmb_y_pipekind", false) == 0 | Operators.CompareString(comboField.Name, "cmb_q_pipekind", false) == 0 | Operators.CompareString(comboField.Name, "cmb_r_pipekind", false) == 0 | Operators.CompareString(comboField.Name, "cmb_x_pipekind", false) == 0 | Operators.CompareString(comboField.Name, "cmb_9_pipekind", false) == 0 | Operators.CompareString(comboField.Name, "cmb_7_pipekind", false) == 0 | Operators.CompareString(comboField.Name, "cmb_6_pipekind", false) == 0 | Operators.CompareString(comboField.Name, "cmb_w_pipekind", false) == 0 | Operators.CompareString(comboField.Name, "cmb_3_pipekind", false) == 0 | Operators.CompareString(comboField.Name, "cmb_4_pipekind", false) == 0 | Operators.CompareString(comboField.Name, "cmb_5_pipekind", false) == 0)
                        cmd.Parameters.AddWithValue("@stypes", "PIPE TYPE");
                    // Most names in this list end in tapzize rather than tapsize. The match is
                    // exact, so a control must carry the spelling listed here to get TAP SIZE.
                    if (Operators.CompareString(comboField.Name, "cmb_100b_m_tapsize", false) == 0 | Operators.CompareString(comboField.Name, "cmbTapSize", false) == 0 | Operators.CompareString(comboField.Name, "cmbTapSize_p1", false) == 0 | Operators.CompareString(comboField.Name, "cmbTapSize_m", false) == 0 | Operators.CompareString(comboField.Name, "cmb_100b_tapsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_y_tapzize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_9_tapzize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_7_tapzize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_w_tapzize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_3_tapzize", false) == 0)
                        cmd.Parameters.AddWithValue("@stypes", "TAP SIZE");
                    // The cmbRetiredSize boxes draw from the same MAIN SIZE list as the main-size
                    // boxes.
                    if (Operators.CompareString(comboField.Name, "cmb_100b_m_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_main_size", false) == 0 | Operators.CompareString(comboField.Name, "cmb_main_size_p1", false) == 0 | Operators.CompareString(comboField.Name, "cmb_main_size_m", false) == 0 | Operators.CompareString(comboField.Name, "cmbRetiredSize", false) == 0 | Operators.CompareString(comboField.Name, "cmbRetiredSize_p1", false) == 0 | Operators.CompareString(comboField.Name, "cmbRetiredSize_m", false) == 0 | Operators.CompareString(comboField.Name, "cmb_100b_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_y_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_q_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_r_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_a_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_x_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_9_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_8_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_7_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_6_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_w_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_3_mainsize", false) == 0 | Operators.CompareString(comboField.Name, "cmb_4_mainsize", false) == 0)
                        cmd.Parameters.AddWithValue("@stypes", "MAIN SIZE");
                    // MAIN TYPE covers the maintype boxes of the form prefixes that have one, plus
                    // cmb_main_type and its _p1 and _m copies.
                    if (Operators.CompareString(comboField.Name, "cmb_100b_m_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_main_type", false) == 0 | Operators.CompareString(comboField.Name, "cmb_main_type_p1", false) == 0 | Operators.CompareString(comboField.Name, "cmb_main_type_m", false) == 0 | Operators.CompareString(comboField.Name, "cmb_100b_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_100b_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_y_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_q_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_r_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_a_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_x_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_9_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_8_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_7_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_6_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_w_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_3_maintype", false) == 0 | Operators.CompareString(comboField.Name, "cmb_4_maintype", false) == 0)
                        cmd.Parameters.AddWithValue("@stypes", "MAIN TYPE");
                    // The cmbMedium boxes are grouped with the testedwith boxes under TESTED WITH.
                    if (Operators.CompareString(comboField.Name, "cmb_100b_m_testedwith", false) == 0 | Operators.CompareString(comboField.Name, "cmbMedium", false) == 0 | Operators.CompareString(comboField.Name, "cmbMedium_p1", false) == 0 | Operators.CompareString(comboField.Name, "cmbMedium_m", false) == 0 | Operators.CompareString(comboField.Name, "cmb_100b_testedwith", false) == 0 | Operators.CompareString(comboField.Name, "cmb_y_testedwith", false) == 0 | Operators.CompareString(comboField.Name, "cmb_q_testedwith", false) == 0 | Operators.CompareString(comboField.Name, "cmb_r_testedwith", false) == 0 | Operators.CompareString(comboField.Name, "cmb_a_testedwith", false) == 0 | Operators.CompareString(comboField.Name, "cmb_x_testedwith", false) == 0 | Operators.CompareString(comboField.Name, "cmb_6_testedwith", false) == 0 | Operators.CompareString(comboField.Name, "cmb_w_testedwith", false) == 0 | Operators.CompareString(comboField.Name, "cmb_4_testedwith", false) == 0)
                        cmd.Parameters.AddWithValue("@stypes", "TESTED WITH");
                    // The cmbPressure boxes and their _p1 and _m copies take the TESTED TO list.
                    // Only the boxes listed in the next check take PRESSURE.
                    if (Operators.CompareString(comboField.Name, "cmb_100b_m_testedto", false) == 0 | Operators.CompareString(comboField.Name, "cmbPressure", false) == 0 | Operators.CompareString(comboField.Name, "cmbPressure_p1", false) == 0 | Operators.CompareString(comboField.Name, "cmbPressure_m", false) == 0 | Operators.CompareString(comboField.Name, "cmb_100b_testedto", false) == 0 | Operators.CompareString(comboField.Name, "cmb_y_testedto", false) == 0 | Operators.CompareString(comboField.Name, "cmb_q_testedto", false) == 0 | Operators.CompareString(comboField.Name, "cmb_r_testedto", false) == 0 | Operators.CompareString(comboField.Name, "cmb_x_testedto", false) == 0 | Operators.CompareString(comboField.Name, "cmb_6_testedto", false) == 0 | Operators.CompareString(comboField.Name, "cmb_w_testedto", false) == 0 | Operators.CompareString(comboField.Name, "cmb_4_testedto", false) == 0)
                        cmd.Parameters.AddWithValue("@stypes", "TESTED TO");
                    // These city boxes include the five that cmb_l_city_Leave reads as TOWN_NM
                    // when it calls get_premiseno_CITY for the 100- and 200-block forms.
                    if (Operators.CompareString(comboField.Name, "cmb_100b_m_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_200b_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_200b_city_p1", false) == 0 | Operators.CompareString(comboField.Name, "cmb_200b_city_m", false) == 0 | Operators.CompareString(comboField.Name, "cmb_100b_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_y_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_l_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_q_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_r_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_a_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_x_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_9_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_8_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_7_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_6_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_w_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_3_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_4_city", false) == 0 | Operators.CompareString(comboField.Name, "cmb_5_city", false) == 0)
                        cmd.Parameters.AddWithValue("@stypes", "CITY");
                    // PRESSURE covers six boxes: the two 100-block ones and those with the y, w, 3
                    // and 4 prefixes.
                    if (Operators.CompareString(comboField.Name, "cmb_100b_m_pressure", false) == 0 | Operators.CompareString(comboField.Name, "cmb_100b_pressure", false) == 0 | Operators.CompareString(comboField.Name, "cmb_y_pressure", false) == 0 | Operators.CompareString(comboField.Name, "cmb_w_pressure", false) == 0 | Operators.CompareString(comboField.Name, "cmb_3_pressure", false) == 0 | Operators.CompareString(comboField.Name, "cmb_4_pressure", false) == 0)
                        cmd.Parameters.AddWithValue("@stypes", "PRESSURE");
                    // The categories from here on are written in mixed case with underscores,
                    // unlike the upper-case ones above. Each value is sent exactly as written.
                    if (Operators.CompareString(comboField.Name, "cmb_q_coating", false) == 0 | Operators.CompareString(comboField.Name, "cmb_x_coating", false) == 0 | Operators.CompareString(comboField.Name, "cmb_9_coating", false) == 0 | Operators.CompareString(comboField.Name, "cmb_8_coating", false) == 0 | Operators.CompareString(comboField.Name, "cmb_7_coating", false) == 0)
                        cmd.Parameters.AddWithValue("@stypes", "Type_of_coating");
                    // Each remaining category serves a single box, so only that exact control name
                    // selects it.
                    if (Operators.CompareString(comboField.Name, "cmb_r_connection_data", false) == 0)
                        cmd.Parameters.AddWithValue("@stypes", "connection_data");
                    if (Operators.CompareString(comboField.Name, "cmb_a_reasonabandon", false) == 0)
                        cmd.Parameters.AddWithValue("@stypes", "Reason_of_abandon");
                    if (Operators.CompareString(comboField.Name, "cmb_l_misCtype", false) == 0)
                        cmd.Parameters.AddWithValue("@stypes", "Misc_Card_Type");
                    if (Operators.CompareString(comboField.Name, "cmb_7_naturework", false) == 0)
                        cmd.Parameters.AddWithValue("@stypes", "Nature_of_work");
                    if (Operators.CompareString(comboField.Name, "cmb_7_kindjoint", false) == 0)
                        cmd.Parameters.AddWithValue("@stypes", "Kind_of_joint");
                }
                // This block is independent of the one above, and a cmdText matching neither adds
                // no parameters. The address comes from the form chosen in cmb_formtype, not from
                // comboField, so the box being filled has no effect on which address is sent.
                if (Operators.CompareString(cmdText, "SO_FrmQagettownname", false) == 0)
                {
                    // Every part starts empty, and division is set only inside a branch, so an
                    // unmatched form type sends six empty strings.
                    string housenumber, addrpre_1, addrpre_2, streetname, addrsuffix, streetsuffix, division;
                    housenumber = "";
                    addrpre_1 = "";
                    addrpre_2 = "";
                    streetname = "";
                    addrsuffix = "";
                    streetsuffix = "";
                    division = "";
                    // The form type text is trimmed and then matched exactly, so "Yellow" matches
                    // but "YELLOW" does not. Control texts are read untrimmed and sent as they
                    // are.
                    if (Operators.CompareString(cmb_formtype.Text.Trim(), "FORM-100BLK", false) == 0)
                    {
                        // In the 100-block layout, the _add1 text box is the house number, add2
                        // and add2_1 are the two prefixes, add3 is the street name and add4 is the
                        // street suffix.
                        housenumber = txt_100b_add1.Text;
                        addrpre_1 = cmb_100b_add2.Text;
                        addrpre_2 = cmb_100b_add2_1.Text;
                        streetname = cmb_100b_add3.Text;
                        addrsuffix = cmb_100b_add4_1.Text;
                        streetsuffix = cmb_100b_add4.Text;
                        // division comes from the shared txt_div box in every branch, not from a
                        // per-form control.
                        division = txt_div.Text;
                    }
                    else if (Operators.CompareString(cmb_formtype.Text.Trim(), "FORM-100BLK-MISC", false) == 0)
                    {
                        // FORM-100BLK-MISC reads the _100b_m_ controls in the same positions as
                        // the branch above.
                        housenumber = txt_100b_m_add1.Text;
                        addrpre_1 = cmb_100b_m_add2.Text;
                        addrpre_2 = cmb_100b_m_add2_1.Text;
                        streetname = cmb_100b_m_add3.Text;
                        addrsuffix = cmb_100b_m_add4_1.Text;
                        streetsuffix = cmb_100b_m_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Operators.CompareString(cmb_formtype.Text.Trim(), "FORM-200BLK", false) == 0)
                    {
                        // The 200-block layouts use other control names. Here cmbsuffix22 is sent
                        // as the street suffix, just as cmb_l_city_Leave passes it to
                        // get_premiseno_CITY.
                        housenumber = txthouseNo1.Text;
                        addrpre_1 = cmbPrefix11.Text;
                        addrpre_2 = cmbPrefix22.Text;
                        streetname = cmbStreetname1.Text;
                        addrsuffix = cmbsuffix12.Text;
                        streetsuffix = cmbsuffix22.Text;
                        division = txt_div.Text;
                    }
                    else if (Operators.CompareString(cmb_formtype.Text.Trim(), "FORM-200BLK-MISC", false) == 0)
                    {
                        // FORM-200BLK-MISC reads the _m controls, in the same positions as the
                        // FORM-200BLK branch.
                        housenumber = txthouseNo_m.Text;
                        addrpre_1 = cmbPrefix1_m.Text;
                        addrpre_2 = cmbPrefix2_m.Text;
                        streetname = cmbStreetname_m.Text;
                        addrsuffix = cmbsuffix1_m.Text;
                        streetsuffix = cmbsuffix2_m.Text;
                        division = txt_div.Text;
                    }
                    else if (Operators.CompareString(cmb_formtype.Text.Trim(), "FORM-200BLK-PAGE1", false) == 0)
                    {
                        // FORM-200BLK-PAGE1 reads the base-named controls, such as txthouseNo,
                        // cmbPrefix1 and cmbStreetname, with neither the extra 1 nor the _m
                        // ending.
                        housenumber = txthouseNo.Text;
                        addrpre_1 = cmbPrefix1.Text;
                        addrpre_2 = cmbPrefix2.Text;
                        streetname = cmbStreetname.Text;
                        addrsuffix = cmbsuffix1.Text;
                        streetsuffix = cmbsuffix2.Text;
                        division = txt_div.Text;
                    }
                    else if (Operators.CompareString(cmb_formtype.Text.Trim(), "Yellow", false) == 0)
                    {
                        // The remaining form types follow one pattern: txt_<p>_add1 and
                        // cmb_<p>_add2, add2_1, add3, add4_1 and add4. Here <p> is the prefix tied
                        // to the form type, such as y for Yellow and q for ORIGINAL.
                        housenumber = txt_y_add1.Text;
                        addrpre_1 = cmb_y_add2.Text;
                        addrpre_2 = cmb_y_add2_1.Text;
                        streetname = cmb_y_add3.Text;
                        addrsuffix = cmb_y_add4_1.Text;
                        streetsuffix = cmb_y_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Operators.CompareString(cmb_formtype.Text.Trim(), "ORIGINAL", false) == 0)
                    {
                        housenumber = txt_q_add1.Text;
                        addrpre_1 = cmb_q_add2.Text;
                        addrpre_2 = cmb_q_add2_1.Text;
                        streetname = cmb_q_add3.Text;
                        addrsuffix = cmb_q_add4_1.Text;
                        streetsuffix = cmb_q_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Operators.CompareString(cmb_formtype.Text.Trim(), "MISC", false) == 0)
                    {
                        housenumber = txt_l_add1.Text;
                        addrpre_1 = cmb_l_add2.Text;
                        addrpre_2 = cmb_l_add2_1.Text;
                        streetname = cmb_l_add3.Text;
                        addrsuffix = cmb_l_add4_1.Text;
                        streetsuffix = cmb_l_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Operators.CompareString(cmb_formtype.Text.Trim(), "ORIGINAL-R", false) == 0)
                    {
                        // ORIGINAL-R (prefix r) is a separate match from ORIGINAL (prefix q). The
                        // comparison is on the whole string, so neither catches the other.
                        housenumber = txt_r_add1.Text;
                        addrpre_1 = cmb_r_add2.Text;
                        addrpre_2 = cmb_r_add2_1.Text;
                        streetname = cmb_r_add3.Text;
                        addrsuffix = cmb_r_add4_1.Text;
                        streetsuffix = cmb_r_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Operators.CompareString(cmb_formtype.Text.Trim(), "ABANDON-II", false) == 0)
                    {
                        housenumber = txt_a_add1.Text;
                        addrpre_1 = cmb_a_add2.Text;
                        addrpre_2 = cmb_a_add2_1.Text;
                        streetname = cmb_a_add3.Text;
                        addrsuffix = cmb_a_add4_1.Text;
                        streetsuffix = cmb_a_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Operators.CompareString(cmb_formtype.Text.Trim(), "Form-X", false) == 0)
                    {
                        housenumber = txt_x_add1.Text;
                        addrpre_1 = cmb_x_add2.Text;
                        addrpre_2 = cmb_x_add2_1.Text;
                        streetname = cmb_x_add3.Text;
                        addrsuffix = cmb_x_add4_1.Text;
                        streetsuffix = cmb_x_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Operators.CompareString(cmb_formtype.Text.Trim(), "FORM-IX", false) == 0)
                    {
                        // FORM-IX reads the 9 controls and Form-954 below reads the 7 controls.
                        housenumber = txt_9_add1.Text;
                        addrpre_1 = cmb_9_add2.Text;
                        addrpre_2 = cmb_9_add2_1.Text;
                        streetname = cmb_9_add3.Text;
                        addrsuffix = cmb_9_add4_1.Text;
                        streetsuffix = cmb_9_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Operators.CompareString(cmb_formtype.Text.Trim(), "Form-954", false) == 0)
                    {
                        housenumber = txt_7_add1.Text;
                        addrpre_1 = cmb_7_add2.Text;
                        addrpre_2 = cmb_7_add2_1.Text;
                        streetname = cmb_7_add3.Text;
                        addrsuffix = cmb_7_add4_1.Text;
                        streetsuffix = cmb_7_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Operators.CompareString(cmb_formtype.Text.Trim(), "ABANDON-I", false) == 0)
                    {
                        // ABANDON-I reads the 8 controls, while ABANDON-II above reads the a
                        // controls.
                        housenumber = txt_8_add1.Text;
                        addrpre_1 = cmb_8_add2.Text;
                        addrpre_2 = cmb_8_add2_1.Text;
                        streetname = cmb_8_add3.Text;
                        addrsuffix = cmb_8_add4_1.Text;
                        streetsuffix = cmb_8_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Operators.CompareString(cmb_formtype.Text.Trim(), "Form-80I", false) == 0)
                    {
                        housenumber = txt_6_add1.Text;
                        addrpre_1 = cmb_6_add2.Text;
                        addrpre_2 = cmb_6_add2_1.Text;
                        streetname = cmb_6_add3.Text;
                        addrsuffix = cmb_6_add4_1.Text;
                        streetsuffix = cmb_6_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Operators.CompareString(cmb_formtype.Text.Trim(), "OD-9-6-38", false) == 0)
                    {
                        // OD-9-6-38 reads the 5 controls and Form235-B-702 below reads the 4
                        // controls.
                        housenumber = txt_5_add1.Text;
                        addrpre_1 = cmb_5_add2.Text;
                        addrpre_2 = cmb_5_add2_1.Text;
                        streetname = cmb_5_add3.Text;
                        addrsuffix = cmb_5_add4_1.Text;
                        streetsuffix = cmb_5_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Operators.CompareString(cmb_formtype.Text.Trim(), "Form235-B-702", false) == 0)
                    {
                        housenumber = txt_4_add1.Text;
                        addrpre_1 = cmb_4_add2.Text;
                        addrpre_2 = cmb_4_add2_1.Text;
                        streetname = cmb_4_add3.Text;
                        addrsuffix = cmb_4_add4_1.Text;
                        streetsuffix = cmb_4_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Operators.CompareString(cmb_formtype.Text.Trim(), "White", false) == 0)
                    {
                        // White reads the w controls and Orange below reads the 3 controls. The
                        // form-type names must match with exactly the casing written here.
                        housenumber = txt_w_add1.Text;
                        addrpre_1 = cmb_w_add2.Text;
                        addrpre_2 = cmb_w_add2_1.Text;
                        streetname = cmb_w_add3.Text;
                        addrsuffix = cmb_w_add4_1.Text;
                        streetsuffix = cmb_w_add4.Text;
                        division = txt_div.Text;
                    }
                    else if (Operators.CompareString(cmb_formtype.Text.Trim(), "Orange", false) == 0)
                    {
                        housenumber = txt_3_add1.Text;
                        addrpre_1 = cmb_3_add2.Text;
                        addrpre_2 = cmb_3_add2_1.Text;
                        streetname = cmb_3_add3.Text;
                        addrsuffix = cmb_3_add4_1.Text;
                        streetsuffix = cmb_3_add4.Text;
                        division = txt_div.Text;
                    }
                    // A blank house number is still sent here as an empty string. Unlike
                    // get_premiseno_CITY, nothing skips the call when it is blank.
                    cmd.Parameters.AddWithValue("@HOUSE_NO", housenumber);
                    cmd.Parameters.AddWithValue("@ADDR_PREFIX_1", addrpre_1);
                    cmd.Parameters.AddWithValue("@ADDR_PREFIX_2", addrpre_2);
                    cmd.Parameters.AddWithValue("@STREET_NM", streetname);
                    // streetsuffix comes from the add4 control or its 200-block counterpart, the
                    // same one that cmb_l_city_Leave sends as STREET_SUFFIX_CD.
                    cmd.Parameters.AddWithValue("@STREET_SUFFIX_CD", streetsuffix);
                    // @divison is spelled the same way as in the parameter list that
                    // get_premiseno_CITY builds.
                    cmd.Parameters.AddWithValue("@divison", division);
                }
                // conn1 is opened only when fully closed, and an already open connection is
                // reused. The finally block closes it anyway, so a caller that had it open loses
                // it.
                if (conn1.State == ConnectionState.Closed)
                    conn1.Open();
                // A new DataSet is made on each call, so nothing from an earlier load carries
                // over.
                DataSet dset1 = new DataSet();
                dset1.Tables.Clear();
                // Because the connection is already open, Fill runs the command and leaves the
                // connection open. The finally block then closes it.
                SqlDataAdapter sda2 = new SqlDataAdapter(cmd);
                sda2.Fill(dset1);
                // Tables[0] is the first result set. If the procedure returns none, this throws
                // before DataSource changes, so the box keeps its previous items and the error is
                // shown.
                comboField.DataSource = dset1.Tables[0];
                // Both members use the t_values column, so SelectedValue equals the shown text. A
                // result without that column makes the ValueMember assignment throw.
                comboField.DisplayMember = "t_values";
                comboField.ValueMember = "t_values";
                // Binding selects the first row by default. Setting -1 clears that, so the box
                // starts blank until the user picks an item.
                comboField.SelectedIndex = -1;
            }
            catch (Exception ex)
            {
                // SetProjectError and ClearProjectError keep the Visual Basic Err object in step
                // with the exception. The message box is the only feedback.
                ProjectData.SetProjectError(ex);
                Exception e = ex;
                // The form's own caption is the message box title, and the icon is the stop sign.
                MessageBox.Show(e.Message, this.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand);
                ProjectData.ClearProjectError();
            }
            finally
            {
                // This runs on success and failure alike, so conn1 is always closed when the
                // method returns.
                conn1.Close();
                // Clearing the field again means code that reads cmd later sees null rather than
                // this procedure's command.
                cmd = null;
            }
        }
    }
}
