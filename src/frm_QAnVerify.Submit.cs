/*
 * Saves the service card currently on screen when the submit button reads UPDATE, then moves to
 * the next card. Cards already flagged as submitted are refused, and the user must confirm with OK
 * before anything is written. If the mismatch radio button is checked, a separate status procedure
 * runs first. The handler copies the fields of whichever card layout cmb_formtype shows into
 * locals, sends all of them to the Update_Data stored procedure, marks the file status, and loads
 * the next file id or reports that none remain. All database work goes through the form's shared
 * conn, which is opened when closed and closed at the end when open.
 */
#pragma warning disable 109
namespace Service_Order_DRATAVIO {
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using System;
    using System.Data;
    using System.Data.SqlClient;
    using System.Windows.Forms;

    public partial class frm_QAnVerify {

        /// <summary>
        /// Runs on the click of btn_submit and returns nothing; its only effects are database
        /// writes, message boxes and loading the next card. Every card layout sends the same full
        /// parameter list. Each layout fills only the parameters it has on screen, and the rest
        /// keep the defaults set at the start of the try block. txt_fileid must hold integer text,
        /// because it is converted with Conversions.ToInteger at several points, one of them before
        /// the try block.
        /// </summary>
        private void btn_submit_Click(Object sender, System.EventArgs e) {
            // Holds the answer from the OK/Cancel confirmation box. Only Cancel stops the update;
            // OK lets the handler go on to the mismatch step and the save.
            DialogResult myresult = default;
            // Receives the stored procedure name "Update_Data" inside the try block. It is used as
            // the command text of a StoredProcedure command, so it must name a procedure and not a
            // SQL statement.
            string Query = null;
            string file_name = null;
            string file_type = null;
            // The six address parts are read from controls that belong to the chosen layout, not
            // from shared ones. For example, 100BLK reads txt_100b_add1 and Yellow reads
            // txt_y_add1. add_suffix and street_suffix_cd come from the "_4_1" and "_4" combos of
            // each layout, in that order.
            string add_streetno = null;
            string add_prefix = null;
            string add_prefix_2 = null;
            string add_streetname = null;
            string add_suffix = null;
            string street_suffix_cd = null;
            // No layout branch assigns a control to name. After the reset block it is always sent
            // to @name as an empty string.
            string name = null;
            // Dates are kept and sent as raw text from the boxes. Nothing here parses or checks
            // them, so whatever the user typed reaches @date_installed and @DATE_ABANDON
            // unchanged.
            string date_installed = null;
            string city = null;
            string subdivision = null;
            string service_wo_no = null;
            string pipe_size = null;
            string pipe_type = null;
            string pressure = null;
            string size_of_tap = null;
            // Lengths are stored as separate feet and inch integers and are never combined. A run
            // of 12 ft 6 in therefore goes out as 12 in the _ft parameter and 6 in the _in
            // parameter, not as 150 inches. A layout that has no box for a given length leaves it
            // at 0.
            int length_main_to_curb_valve_ft = 0;
            int length_main_to_curb_valve_in = 0;
            int length_curb_valve_to_property_line_ft = 0;
            int length_curb_valve_to_property_line_in = 0;
            int length_main_to_property_line_ft = 0;
            int length_main_to_property_line_in = 0;
            int length_property_line_to_meter_ft = 0;
            int length_property_line_to_meter_in = 0;
            string size_of_main = null;
            string type_of_main = null;
            string depth_of_main = null;
            string tested_with = null;
            string tested_to = null;
            string psig_for_minutes = null;
            string installed_by_contractor = null;
            string foreman = null;
            string remark = null;
            string PREMISE_NO = null;
            // The seven work-type flags from f_stub to f_replace are read in every layout branch
            // from the same shared check boxes, chk_stub through chk_replace (the leak box is
            // named ckh_leak). They therefore carry whatever is ticked, whichever card layout is
            // on screen.
            bool f_stub = false;
            bool f_inserted = false;
            bool f_retired = false;
            bool f_leak = false;
            bool f_split = false;
            bool f_relocate = false;
            bool f_replace = false;
            string STREET_LOCATION_1_CD = null;
            string STREET_LOCATION_2_CD = null;
            string DATE_ABANDON = null;
            string reason_of_abandon = null;
            // These flags are not reset in the try block. They start false here and are only set
            // by the layouts that show the matching boxes. gassource, tappingtee and linesealed
            // are set only by ABANDON-II. defcoatcor, serstop, cathodpro, insulated and anoderiser
            // are set by ORIGINAL and ORIGINAL-R. tee, taptee and galvanized are set by ORIGINAL
            // only.
            bool f_gassource = false;
            bool f_tappingtee = false;
            bool f_linesealed = false;
            bool f_defcoatcor = false;
            bool f_serstop = false;
            bool f_cathodpro = false;
            bool f_tee = false;
            bool f_taptee = false;
            bool f_galvanized = false;
            // The tapping-tee size, inlet and outlet are free text. They are filled only by the
            // ORIGINAL and ORIGINAL-R layouts, and every other layout sends them as empty strings.
            string tap_t_size = null;
            string tap_t_inlet = null;
            string tap_t_outlet = null;
            bool f_insulated = false;
            bool f_anoderiser = false;
            string otheranode_lbs = null;
            string pipe_condition = null;
            string connection_data = null;
            string misc_card_type = null;
            // Integer length that is sent under the parameter name @lenmtrtomain, not under its
            // own name. Most layouts fill it from a "lenmtrtomain" box, but the 200BLK family
            // fills it from the pipe-size length box.
            int length_main_to_main = 0;
            // Sent as @type_coating. It is filled by ORIGINAL, Form-X, FORM-IX, Form-954 and
            // ABANDON-I, each from its own coating combo.
            string coating_as_found = null;
            string sceginspect = null;
            string nature_of_work = null;
            string kind_of_joint = null;
            string split_sleeve = null;
            string loc_of_cock = null;
            string kind_of_box = null;
            string main_year_installed = null;
            // a_ps_reading is filled by the two 100BLK layouts and the three 200BLK layouts. The
            // other fields in this group (installed year, anode totals, lr and inches_wc) come
            // only from the two 100BLK layouts.
            string a_ps_reading = null;
            string total_anodes_1 = null;
            string total_anodes_17 = null;
            string lr = null;
            string inches_wc = null;
            // The four retired-pipe values are text. Only the three 200BLK layouts fill them, from
            // their cmbRetiredSize, txtUnitsRetired, txtLengthRetired and txtRetiredQnty controls.
            string RetiredSize = null;
            string UnitsRetired = null;
            string LengthRetired = null;
            string RetiredQty = null;
            // Sent as @f_noblow. It is set only by ORIGINAL, ORIGINAL-R and ABANDON-II; every
            // other layout sends its initial false.
            bool noblow = false;
            // This is a string, unlike the other flags. ORIGINAL stores
            // chk_q_multimeter.Checked.ToString(), which is "True" or "False", and every other
            // layout sends the empty string from the reset block to @f_multimeter.
            string multimeter = null;
            // Sent as @2LbSystem. It is set only by the three 200BLK layouts, each from its own
            // chk2lbSystem box; every other layout sends false.
            bool f2LbSystem = false;

            // Opens the shared connection only when it is closed, so a connection that is already
            // open is reused rather than opened twice. The matching close is at the end of the
            // handler.
            if (conn.State == ConnectionState.Closed)
                conn.Open();

            // Work happens only when the trimmed caption is exactly "UPDATE", compared
            // case-sensitively. Any other caption skips straight to the closing step at the end of
            // the handler.
            if (btn_submit.Text.Trim() == "UPDATE") {
                // checking whether it is submitted or not
                if (Operators.ConditionalCompareObjectEqual(get_submitted_flag(Conversions.ToInteger(txt_fileid.Text.Trim())), true, false)) {

                    // get_submitted_flag is called with the integer file id, and its object result
                    // is compared with true. When it matches, the card counts as submitted and is
                    // shown as read-only.
                    MessageBox.Show("Scraping Data for this service card has been submitted. i.e. with Prinorix now.", "Data could not be updated any more.",
                    MessageBoxButtons.OK, MessageBoxIcon.Information);
                    // Leaves before the confirmation box, so neither the mismatch procedure nor
                    // Update_Data runs for a card that has been submitted.
                    return;
                }
                // Repeats the open check. Because State is tested first, this does nothing when
                // the connection is already open.
                if (conn.State == ConnectionState.Closed)
                    conn.Open();

                // A MessageBox with OKCancel buttons returns Cancel when the user presses Esc or
                // closes the box. Those actions stop the update just as the Cancel button does.
                myresult = MessageBox.Show("Are you sure, you want to update the record?", "Data Entry", MessageBoxButtons.OKCancel);

                if (myresult == DialogResult.Cancel) {
                    return;
                }
                // When the mismatch option is chosen, SO_FrmQaMissmatchStatusupdate runs before
                // any field is read. It sits outside the try block, so an exception it throws is
                // not shown by the catch below. The status call has already executed by the time
                // Update_Data is built.
                if (radbtnmissmatch.Checked) {
                    SqlCommand cmn = default;
                    string sqlMissmatchStatusupdate = "SO_FrmQaMissmatchStatusupdate";
                    cmn = new SqlCommand(sqlMissmatchStatusupdate, conn);
                    cmn.CommandType = CommandType.StoredProcedure;
                    // The file id goes to this procedure as its trimmed text, while Update_Data
                    // later receives it as an int converted from the same text box.
                    cmn.Parameters.AddWithValue("@fileid", txt_fileid.Text.Trim());
                    if (conn.State == ConnectionState.Closed)
                        conn.Open();
                    // The rows-affected count returned by ExecuteNonQuery is ignored, and the
                    // handler carries on to the main update either way.
                    cmn.ExecuteNonQuery();
                }

                // The try block covers the field reading, the number conversions, the Update_Data
                // call, the status update and the loading of the next card. If any of these
                // throws, the work still pending is skipped and the catch reports the message.
                try {
                // Name of the stored procedure that writes every card field. SqlCommand treats it
                // as a procedure name because CommandType is set to StoredProcedure below.
                Query = "Update_Data";
                // Resets every string parameter to an empty string and the lengths to 0 before the
                // layout is read. Parameters that the chosen layout does not fill are then sent as
                // "" rather than left null. If no layout branch matches, even file_name and
                // file_type go out empty.
                file_name = "";
                file_type = "";
                add_streetno = "";
                add_prefix = "";
                add_prefix_2 = "";
                add_streetname = "";
                add_suffix = "";
                street_suffix_cd = "";
                name = "";
                date_installed = "";
                city = "";
                subdivision = "";
                service_wo_no = "";
                pipe_size = "";
                pipe_type = "";
                pressure = "";
                size_of_tap = "";
                length_main_to_curb_valve_ft = 0;
                length_main_to_curb_valve_in = 0;
                length_curb_valve_to_property_line_ft = 0;
                length_curb_valve_to_property_line_in = 0;
                length_main_to_property_line_ft = 0;
                length_main_to_property_line_in = 0;
                length_property_line_to_meter_ft = 0;
                length_property_line_to_meter_in = 0;
                size_of_main = "";
                type_of_main = "";
                depth_of_main = "";
                tested_with = "";
                tested_to = "";
                psig_for_minutes = "";
                installed_by_contractor = "";
                foreman = "";
                remark = "";
                PREMISE_NO = "";
                f_stub = false;
                f_inserted = false;
                f_retired = false;
                f_leak = false;
                f_split = false;
                f_relocate = false;
                f_replace = false;
                pipe_condition = "";
                sceginspect = "";
                nature_of_work = "";
                kind_of_joint = "";
                split_sleeve = "";
                loc_of_cock = "";
                kind_of_box = "";
                coating_as_found = "";
                DATE_ABANDON = "";
                reason_of_abandon = "";
                multimeter = "";
                tap_t_size = "";
                tap_t_inlet = "";
                tap_t_outlet = "";
                otheranode_lbs = "";
                connection_data = "";
                misc_card_type = "";
                STREET_LOCATION_1_CD = "";
                STREET_LOCATION_2_CD = "";
                // The integer file id is parsed inside the try block. If the text does not
                // convert, the InvalidCastException reaches the catch before any layout is read.
                int fileid = Conversions.ToInteger(txt_fileid.Text.Trim());
                main_year_installed = "";
                a_ps_reading = "";
                total_anodes_1 = "";
                total_anodes_17 = "";
                lr = "";
                inches_wc = "";
                RetiredSize = "";
                UnitsRetired = "";
                LengthRetired = "";
                RetiredQty = "";

                // The layout branches are separate if statements, not else-if. Each compares
                // cmb_formtype.Text against one exact, case-sensitive literal, so at most one
                // branch can match. Form-954 and ABANDON-I compare the trimmed text; all the
                // others compare it as it stands.
                if (cmb_formtype.Text == "FORM-100BLK") {
                    // The file description and layout name are copied the same way in every
                    // branch. file_type keeps the untrimmed combo text.
                    file_name = txt_filedesc.Text;
                    file_type = cmb_formtype.Text;
                    add_streetno = txt_100b_add1.Text;
                    add_prefix = cmb_100b_add2.Text;
                    add_prefix_2 = cmb_100b_add2_1.Text;
                    add_streetname = cmb_100b_add3.Text;
                    add_suffix = cmb_100b_add4_1.Text;
                    street_suffix_cd = cmb_100b_add4.Text;
                    city = cmb_100b_city.Text;
                    date_installed = txt_100b_dated.Text;
                    DATE_ABANDON = txt_100b_dateabandon.Text;
                    pipe_size = cmb_100b_pipesize.Text;
                    // The null check keeps pipe_size a string for AddWithValue. The same pattern
                    // is repeated for the other combo and free-text fields throughout the
                    // branches.
                    if (pipe_size == null)
                        pipe_size = "";
                    pipe_type = cmb_100b_pipekind.Text;
                    pressure = cmb_100b_pressure.Text;
                    size_of_tap = cmb_100b_tapsize.Text;
                    if (size_of_tap == null)
                        size_of_tap = "";
                    // Each apostrophe in the box is doubled before Conversions.ToInteger parses
                    // the text. A box holding "45" becomes 45, while a blank or non-numeric box
                    // throws InvalidCastException into the catch, and then nothing is saved. This
                    // layout keeps its inch values at 0.
                    length_main_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_100b_mainln_ft.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_property_line_to_meter_ft = Conversions.ToInteger(Strings.Replace(txt_100b_propln_ft.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    // The meter-to-main length comes from txt_100b_lenmtrtomain and is later sent
                    // as @lenmtrtomain.
                    length_main_to_main = Conversions.ToInteger(Strings.Replace(txt_100b_lenmtrtomain.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    size_of_main = cmb_100b_mainsize.Text;
                    if (size_of_main == null)
                        size_of_main = "";
                    type_of_main = cmb_100b_maintype.Text;
                    if (type_of_main == null)
                        type_of_main = "";
                    depth_of_main = txt_100b_deptmain.Text;
                    tested_with = cmb_100b_testedwith.Text;
                    tested_to = cmb_100b_testedto.Text;
                    psig_for_minutes = txt_100b_psigmin.Text;
                    remark = txt_100b_remark.Text;
                    if (remark == null)
                        remark = "";
                    PREMISE_NO = txt_100b_premiseno.Text;

                    // These shared check boxes are read the same way in every branch, so their
                    // order relative to the other assignments has no effect.
                    f_stub = chk_stub.Checked;
                    f_inserted = chk_inserted.Checked;
                    f_retired = chk_retired.Checked;
                    f_leak = ckh_leak.Checked;
                    f_split = chk_split.Checked;
                    f_relocate = chk_relocate.Checked;
                    f_replace = chk_replace.Checked;
                    // The two street-location codes come from the shared cmb_loccd_1 and
                    // txt_loccd_2 controls in every layout, not from layout-specific boxes.
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";
                    // These six fields appear only on the 100BLK cards. They are copied here and
                    // in the 100BLK-MISC branch, and all other layouts send them as empty strings.
                    main_year_installed = txt_100b_installedyear.Text;
                    a_ps_reading = txt_100b_a_ps_reading.Text;
                    total_anodes_1 = txt_100b_tot_anodes_1.Text;
                    total_anodes_17 = txt_100b_tot_anodes_17.Text;
                    lr = txt_100b_lr.Text;
                    inches_wc = txt_100b_incheswc.Text;
                }

                // The 100BLK-MISC branch reads the same set of fields as 100BLK, but from the
                // controls with the "_m_" infix. The parameter values therefore line up one for
                // one between the two cards.
                if (cmb_formtype.Text == "FORM-100BLK-MISC") {
                    file_name = txt_filedesc.Text;
                    file_type = cmb_formtype.Text;
                    add_streetno = txt_100b_m_add1.Text;
                    add_prefix = cmb_100b_m_add2.Text;
                    add_prefix_2 = cmb_100b_m_add2_1.Text;
                    add_streetname = cmb_100b_m_add3.Text;
                    add_suffix = cmb_100b_m_add4_1.Text;
                    street_suffix_cd = cmb_100b_m_add4.Text;
                    city = cmb_100b_m_city.Text;
                    date_installed = txt_100b_m_dated.Text;
                    DATE_ABANDON = txt_100b_m_dateabandon.Text;
                    pipe_size = cmb_100b_m_pipesize.Text;
                    if (pipe_size == null)
                        pipe_size = "";
                    pipe_type = cmb_100b_m_pipekind.Text;
                    pressure = cmb_100b_m_pressure.Text;
                    size_of_tap = cmb_100b_m_tapsize.Text;
                    if (size_of_tap == null)
                        size_of_tap = "";
                    // Three feet-only lengths are read here, just as in 100BLK. A blank box throws
                    // InvalidCastException and ends the save in the catch.
                    length_main_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_100b_m_mainln_ft.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_property_line_to_meter_ft = Conversions.ToInteger(Strings.Replace(txt_100b_m_propln_ft.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_main_to_main = Conversions.ToInteger(Strings.Replace(txt_100b_m_lenmtrtomain.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    size_of_main = cmb_100b_m_mainsize.Text;
                    if (size_of_main == null)
                        size_of_main = "";
                    type_of_main = cmb_100b_m_maintype.Text;
                    if (type_of_main == null)
                        type_of_main = "";
                    depth_of_main = txt_100b_m_deptmain.Text;
                    tested_with = cmb_100b_m_testedwith.Text;
                    tested_to = cmb_100b_m_testedto.Text;
                    psig_for_minutes = txt_100b_m_psigmin.Text;
                    remark = txt_100b_m_remark.Text;
                    if (remark == null)
                        remark = "";
                    PREMISE_NO = txt_100b_m_premiseno.Text;

                    f_stub = chk_stub.Checked;
                    f_inserted = chk_inserted.Checked;
                    f_retired = chk_retired.Checked;
                    f_leak = ckh_leak.Checked;
                    f_split = chk_split.Checked;
                    f_relocate = chk_relocate.Checked;
                    f_replace = chk_replace.Checked;
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";
                    main_year_installed = txt_100b_m_installedyear.Text;
                    a_ps_reading = txt_100b_m_a_ps_reading.Text;
                    total_anodes_1 = txt_100b_m_tot_anodes_1.Text;
                    total_anodes_17 = txt_100b_m_tot_anodes_17.Text;
                    lr = txt_100b_m_lr.Text;
                    inches_wc = txt_100b_m_incheswc.Text;
                }

                // The 200BLK family maps its controls differently. The cmbPressure combo is sent
                // as tested_to while pressure keeps its empty default, and txt_length1 fills
                // psig_for_minutes.
                if (cmb_formtype.Text == "FORM-200BLK") {
                    file_name = txt_filedesc.Text;
                    file_type = cmb_formtype.Text;
                    add_streetno = txthouseNo1.Text;
                    add_prefix = cmbPrefix11.Text;
                    add_prefix_2 = cmbPrefix22.Text;
                    add_streetname = cmbStreetname1.Text;
                    add_suffix = cmbsuffix12.Text;
                    street_suffix_cd = cmbsuffix22.Text;
                    city = cmb_200b_city.Text;
                    date_installed = txtDate1.Text;
                    DATE_ABANDON = txt_Retired_date.Text;
                    pipe_size = cmb_pipe_size.Text;
                    if (pipe_size == null)
                        pipe_size = "";
                    pipe_type = cmb_typeofservice.Text;
                    tested_to = cmbPressure.Text;
                    size_of_main = cmb_main_size.Text;
                    if (size_of_main == null)
                        size_of_main = "";
                    type_of_main = cmb_main_type.Text;
                    if (type_of_main == null)
                        type_of_main = "";
                    size_of_tap = cmbTapSize.Text;
                    if (size_of_tap == null)
                        size_of_tap = "";
                    depth_of_main = txtDepthMain.Text;
                    tested_with = cmbMedium.Text;
                    psig_for_minutes = txt_length1.Text;
                    remark = txt_Remarks.Text;
                    if (remark == null)
                        remark = "";
                    PREMISE_NO = txt_200b_premiseno.Text;

                    // f2LbSystem is set only in the three 200BLK branches; in every other layout
                    // it keeps its initial false.
                    f2LbSystem = chk2lbSystem.Checked;
                    f_stub = chk_stub.Checked;
                    f_inserted = chk_inserted.Checked;
                    f_retired = chk_retired.Checked;
                    f_leak = ckh_leak.Checked;
                    f_split = chk_split.Checked;
                    f_relocate = chk_relocate.Checked;
                    f_replace = chk_replace.Checked;
                    // The main-to-back-of-curb box fills length_main_to_curb_valve_ft, and
                    // txt_pipesize_length fills the meter-to-main length. Both go through the same
                    // apostrophe doubling and integer conversion as in the other layouts.
                    length_main_to_curb_valve_ft = Conversions.ToInteger(Strings.Replace(txtmainToBackOfCurb.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_main_to_main = Conversions.ToInteger(Strings.Replace(txt_pipesize_length.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    a_ps_reading = txtPS_Reading.Text;
                    // The retired-pipe size, units, length and quantity are stored as text without
                    // any numeric conversion.
                    RetiredSize = cmbRetiredSize.Text;
                    UnitsRetired = txtUnitsRetired.Text;
                    LengthRetired = txtLengthRetired.Text;
                    RetiredQty = txtRetiredQnty.Text;
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";
                }

                // The 200BLK-MISC branch mirrors 200BLK using the controls with the "_m" suffix.
                // It sets f2LbSystem before PREMISE_NO, but because each value goes to its own
                // variable, that order has no effect.
                if (cmb_formtype.Text == "FORM-200BLK-MISC") {
                    file_name = txt_filedesc.Text;
                    file_type = cmb_formtype.Text;
                    add_streetno = txthouseNo_m.Text;
                    add_prefix = cmbPrefix1_m.Text;
                    add_prefix_2 = cmbPrefix2_m.Text;
                    add_streetname = cmbStreetname_m.Text;
                    add_suffix = cmbsuffix1_m.Text;
                    street_suffix_cd = cmbsuffix2_m.Text;
                    city = cmb_200b_city_m.Text;
                    date_installed = txtDate_m.Text;
                    DATE_ABANDON = txt_Retired_date_m.Text;
                    pipe_size = cmb_pipe_size_m.Text;
                    if (pipe_size == null)
                        pipe_size = "";
                    pipe_type = cmb_typeofservice_m.Text;
                    tested_to = cmbPressure_m.Text;
                    size_of_main = cmb_main_size_m.Text;
                    if (size_of_main == null)
                        size_of_main = "";
                    type_of_main = cmb_main_type_m.Text;
                    if (type_of_main == null)
                        type_of_main = "";
                    size_of_tap = cmbTapSize_m.Text;
                    if (size_of_tap == null)
                        size_of_tap = "";
                    depth_of_main = txtDepthMain_m.Text;
                    tested_with = cmbMedium_m.Text;
                    psig_for_minutes = txt_length1_m.Text;
                    remark = txt_Remarks_m.Text;
                    if (remark == null)
                        remark = "";
                    f2LbSystem = chk2lbSystem_m.Checked;
                    PREMISE_NO = txt_200b_premiseno_m.Text;

                    f_stub = chk_stub.Checked;
                    f_inserted = chk_inserted.Checked;
                    f_retired = chk_retired.Checked;
                    f_leak = ckh_leak.Checked;
                    f_split = chk_split.Checked;
                    f_relocate = chk_relocate.Checked;
                    f_replace = chk_replace.Checked;
                    length_main_to_curb_valve_ft = Conversions.ToInteger(Strings.Replace(txtmainToBackOfCurb_m.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_main_to_main = Conversions.ToInteger(Strings.Replace(txt_pipesize_length_m.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    a_ps_reading = txtPS_Reading_m.Text;
                    RetiredSize = cmbRetiredSize_m.Text;
                    UnitsRetired = txtUnitsRetired_m.Text;
                    LengthRetired = txtLengthRetired_m.Text;
                    RetiredQty = txtRetiredQnty_m.Text;
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";
                }
                // The 200BLK-PAGE1 branch takes its address from the unsuffixed txthouseNo,
                // cmbPrefix1/2, cmbStreetname and cmbsuffix1/2 controls. Its remaining fields come
                // from the "_p1" controls.
                if (cmb_formtype.Text == "FORM-200BLK-PAGE1") {
                    file_name = txt_filedesc.Text;
                    file_type = cmb_formtype.Text;
                    add_streetno = txthouseNo.Text;
                    add_prefix = cmbPrefix1.Text;
                    add_prefix_2 = cmbPrefix2.Text;
                    add_streetname = cmbStreetname.Text;
                    add_suffix = cmbsuffix1.Text;
                    street_suffix_cd = cmbsuffix2.Text;
                    city = cmb_200b_city_p1.Text;
                    date_installed = txtDate_p1.Text;
                    DATE_ABANDON = txt_Retired_date_p1.Text;
                    pipe_size = cmb_pipe_size_p1.Text;
                    if (pipe_size == null)
                        pipe_size = "";
                    pipe_type = cmb_typeofservice_p1.Text;
                    tested_to = cmbPressure_p1.Text;
                    size_of_main = cmb_main_size_p1.Text;
                    if (size_of_main == null)
                        size_of_main = "";
                    type_of_main = cmb_main_type_p1.Text;
                    if (type_of_main == null)
                        type_of_main = "";
                    size_of_tap = cmbTapSize_p1.Text;
                    if (size_of_tap == null)
                        size_of_tap = "";
                    depth_of_main = txtDepthMain_p1.Text;
                    tested_with = cmbMedium_p1.Text;
                    psig_for_minutes = txt_length1_p1.Text;
                    remark = txt_Remarks_p1.Text;
                    if (remark == null)
                        remark = "";
                    f2LbSystem = chk2lbSystem_p1.Checked;
                    PREMISE_NO = txt_200b_premiseno_p1.Text;

                    f_stub = chk_stub.Checked;
                    f_inserted = chk_inserted.Checked;
                    f_retired = chk_retired.Checked;
                    f_leak = ckh_leak.Checked;
                    f_split = chk_split.Checked;
                    f_relocate = chk_relocate.Checked;
                    f_replace = chk_replace.Checked;
                    length_main_to_curb_valve_ft = Conversions.ToInteger(Strings.Replace(txtmainToBackOfCurb_p1.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_main_to_main = Conversions.ToInteger(Strings.Replace(txt_pipesize_length_p1.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    a_ps_reading = txtPS_Reading_p1.Text;
                    RetiredSize = cmbRetiredSize_p1.Text;
                    UnitsRetired = txtUnitsRetired_p1.Text;
                    LengthRetired = txtLengthRetired_p1.Text;
                    RetiredQty = txtRetiredQnty_p1.Text;
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";
                }

                // Yellow is the only layout that fills all eight feet and inch lengths. It also
                // sets subdivision, service work-order number, contractor and foreman.
                if (cmb_formtype.Text == "Yellow") {
                    file_name = txt_filedesc.Text;
                    file_type = cmb_formtype.Text;
                    add_streetno = txt_y_add1.Text;
                    add_prefix = cmb_y_add2.Text;
                    add_prefix_2 = cmb_y_add2_1.Text;
                    add_streetname = cmb_y_add3.Text;
                    add_suffix = cmb_y_add4_1.Text;
                    street_suffix_cd = cmb_y_add4.Text;
                    date_installed = txt_y_dated.Text;
                    city = cmb_y_city.Text;
                    subdivision = txt_y_subdiv.Text;
                    service_wo_no = txt_y_serno.Text;
                    pipe_size = cmb_y_pipesize.Text;
                    if (pipe_size == null)
                        pipe_size = "";
                    pipe_type = cmb_y_pipekind.Text;
                    pressure = cmb_y_pressure.Text;
                    size_of_tap = cmb_y_tapzize.Text;
                    if (size_of_tap == null)
                        size_of_tap = "";
                    // The feet and inch boxes are converted separately. For example, "12" and "6"
                    // give 12 and 6, which are sent to @length_main_to_curb_valve_ft and
                    // @length_main_to_curb_valve_in.
                    length_main_to_curb_valve_ft = Conversions.ToInteger(Strings.Replace(txt_y_ser_ft.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_main_to_curb_valve_in = Conversions.ToInteger(Strings.Replace(txt_y_ser_in.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_curb_valve_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_y_depser_ft.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_curb_valve_to_property_line_in = Conversions.ToInteger(Strings.Replace(txt_y_depser_in.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_main_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_y_mainln_ft.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_main_to_property_line_in = Conversions.ToInteger(Strings.Replace(txt_y_mainln_in.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_property_line_to_meter_ft = Conversions.ToInteger(Strings.Replace(txt_y_propln_ft.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_property_line_to_meter_in = Conversions.ToInteger(Strings.Replace(txt_y_propln_in.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    size_of_main = cmb_y_mainsize.Text;
                    if (size_of_main == null)
                        size_of_main = "";
                    type_of_main = cmb_y_maintype.Text;
                    if (type_of_main == null)
                        type_of_main = "";
                    depth_of_main = txt_y_deptmain.Text;
                    tested_with = cmb_y_testedwith.Text;
                    tested_to = cmb_y_testedto.Text;
                    psig_for_minutes = txt_y_psigmin.Text;
                    installed_by_contractor = txt_y_installedby.Text;
                    foreman = txt_y_foreman.Text;
                    remark = txt_y_remark.Text;
                    if (remark == null)
                        remark = "";
                    PREMISE_NO = txt_y_premiseno.Text;

                    f_stub = chk_stub.Checked;
                    f_inserted = chk_inserted.Checked;
                    f_retired = chk_retired.Checked;
                    f_leak = ckh_leak.Checked;
                    f_split = chk_split.Checked;
                    f_relocate = chk_relocate.Checked;
                    f_replace = chk_replace.Checked;
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";
                }

                // The ORIGINAL card has no pressure or depth fields. It adds coating, the no-blow
                // flag, the inspection flags and the tapping-tee text.
                if (cmb_formtype.Text == "ORIGINAL") {
                    file_name = txt_filedesc.Text;
                    file_type = cmb_formtype.Text;
                    add_streetno = txt_q_add1.Text;
                    add_prefix = cmb_q_add2.Text;
                    add_prefix_2 = cmb_q_add2_1.Text;
                    add_streetname = cmb_q_add3.Text;
                    add_suffix = cmb_q_add4_1.Text;
                    street_suffix_cd = cmb_q_add4.Text;
                    date_installed = txt_q_dated.Text;
                    city = cmb_q_city.Text;
                    pipe_size = cmb_q_pipesize.Text;
                    if (pipe_size == null)
                        pipe_size = "";
                    pipe_type = cmb_q_pipekind.Text;
                    size_of_main = cmb_q_mainsize.Text;
                    if (size_of_main == null)
                        size_of_main = "";
                    type_of_main = cmb_q_maintype.Text;
                    if (type_of_main == null)
                        type_of_main = "";
                    tested_with = cmb_q_testedwith.Text;
                    tested_to = cmb_q_testedto.Text;
                    psig_for_minutes = txt_q_psigmin.Text;
                    remark = txt_q_remark.Text;
                    if (remark == null)
                        remark = "";
                    PREMISE_NO = txt_q_premiseno.Text;

                    f_stub = chk_stub.Checked;
                    f_inserted = chk_inserted.Checked;
                    f_retired = chk_retired.Checked;
                    f_leak = ckh_leak.Checked;
                    f_split = chk_split.Checked;
                    f_relocate = chk_relocate.Checked;
                    f_replace = chk_replace.Checked;
                    coating_as_found = cmb_q_coating.Text;
                    if (coating_as_found == null)
                        coating_as_found = "";
                    length_main_to_main = Conversions.ToInteger(Strings.Replace(txt_q_lenmtrtomain.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    noblow = chk_q_noblow.Checked;
                    f_defcoatcor = chk_q_defcoatcor.Checked;
                    // Stores the box state as the text "True" or "False", and the result goes to
                    // @f_multimeter.
                    multimeter = chk_q_multimeter.Checked.ToString();
                    f_serstop = chk_q_serstop.Checked;
                    f_cathodpro = chk_q_cathodpro.Checked;
                    f_tee = chk_q_tee.Checked;
                    f_taptee = chk_q_taptee.Checked;
                    f_galvanized = chk_q_galvanized.Checked;
                    tap_t_size = txt_q_ttsize.Text;
                    if (tap_t_size == null)
                        tap_t_size = "";
                    tap_t_inlet = txt_q_ttinlet.Text;
                    if (tap_t_inlet == null)
                        tap_t_inlet = "";
                    tap_t_outlet = txt_q_ttoutlet.Text;
                    if (tap_t_outlet == null)
                        tap_t_outlet = "";
                    f_insulated = chk_q_insulated.Checked;
                    f_anoderiser = chk_q_anoderiser.Checked;
                    otheranode_lbs = txt_q_otheranode.Text;
                    if (otheranode_lbs == null)
                        otheranode_lbs = "";
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";
                }

                // The MISC card carries only address, city, remark, premise number, the shared
                // flags and a card type. Because it has no length boxes, no integer conversion can
                // fail in this branch.
                if (cmb_formtype.Text == "MISC") {
                    file_name = txt_filedesc.Text;
                    file_type = cmb_formtype.Text;
                    add_streetno = txt_l_add1.Text;
                    add_prefix = cmb_l_add2.Text;
                    add_prefix_2 = cmb_l_add2_1.Text;
                    add_streetname = cmb_l_add3.Text;
                    add_suffix = cmb_l_add4_1.Text;
                    street_suffix_cd = cmb_l_add4.Text;
                    city = cmb_l_city.Text;
                    remark = txt_l_remark.Text;
                    if (remark == null)
                        remark = "";
                    PREMISE_NO = txt_l_premiseno.Text;

                    f_stub = chk_stub.Checked;
                    f_inserted = chk_inserted.Checked;
                    f_retired = chk_retired.Checked;
                    f_leak = ckh_leak.Checked;
                    f_split = chk_split.Checked;
                    f_relocate = chk_relocate.Checked;
                    f_replace = chk_replace.Checked;
                    // misc_card_type is set only by this branch; every other layout sends it as an
                    // empty string.
                    misc_card_type = cmb_l_misCtype.Text;
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";
                }

                // ORIGINAL-R follows ORIGINAL, but it has no coating, tee, tap tee, galvanized or
                // multimeter values and adds connection_data from its own combo.
                if (cmb_formtype.Text == "ORIGINAL-R") {
                    file_name = txt_filedesc.Text;
                    file_type = cmb_formtype.Text;
                    add_streetno = txt_r_add1.Text;
                    add_prefix = cmb_r_add2.Text;
                    add_prefix_2 = cmb_r_add2_1.Text;
                    add_streetname = cmb_r_add3.Text;
                    add_suffix = cmb_r_add4_1.Text;
                    street_suffix_cd = cmb_r_add4.Text;
                    date_installed = txt_r_dated.Text;
                    city = cmb_r_city.Text;
                    pipe_size = cmb_r_pipesize.Text;
                    if (pipe_size == null)
                        pipe_size = "";
                    pipe_type = cmb_r_pipekind.Text;
                    size_of_main = cmb_r_mainsize.Text;
                    if (size_of_main == null)
                        size_of_main = "";
                    type_of_main = cmb_r_maintype.Text;
                    if (type_of_main == null)
                        type_of_main = "";
                    tested_with = cmb_r_testedwith.Text;
                    tested_to = cmb_r_testedto.Text;
                    psig_for_minutes = txt_r_psigmin.Text;
                    remark = txt_r_remark.Text;
                    if (remark == null)
                        remark = "";
                    PREMISE_NO = txt_r_premiseno.Text;

                    f_stub = chk_stub.Checked;
                    f_inserted = chk_inserted.Checked;
                    f_retired = chk_retired.Checked;
                    f_leak = ckh_leak.Checked;
                    f_split = chk_split.Checked;
                    f_relocate = chk_relocate.Checked;
                    f_replace = chk_replace.Checked;
                    length_main_to_main = Conversions.ToInteger(Strings.Replace(txt_r_lenmtrtomain.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    noblow = chk_r_noblow.Checked;
                    f_defcoatcor = chk_r_defcoatcor.Checked;
                    f_serstop = chk_r_serstop.Checked;
                    f_cathodpro = chk_r_cathodpro.Checked;
                    tap_t_size = txt_r_ttsize.Text;
                    if (tap_t_size == null)
                        tap_t_size = "";
                    tap_t_inlet = txt_r_ttinlet.Text;
                    if (tap_t_inlet == null)
                        tap_t_inlet = "";
                    tap_t_outlet = txt_r_ttoutlet.Text;
                    if (tap_t_outlet == null)
                        tap_t_outlet = "";
                    f_insulated = chk_r_insulated.Checked;
                    f_anoderiser = chk_r_anoderiser.Checked;
                    otheranode_lbs = txt_r_otheranode.Text;
                    if (otheranode_lbs == null)
                        otheranode_lbs = "";
                    // connection_data is read only by the ORIGINAL-R layout.
                    connection_data = cmb_r_connection_data.Text;
                    if (connection_data == null)
                        connection_data = "";
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";
                }

                // The ABANDON-II card has no installed date or pipe fields. It sends DATE_ABANDON,
                // the reason for abandonment and its three gas-source flags.
                if (cmb_formtype.Text == "ABANDON-II") {
                    file_name = txt_filedesc.Text;
                    file_type = cmb_formtype.Text;
                    add_streetno = txt_a_add1.Text;
                    add_prefix = cmb_a_add2.Text;
                    add_prefix_2 = cmb_a_add2_1.Text;
                    add_streetname = cmb_a_add3.Text;
                    add_suffix = cmb_a_add4_1.Text;
                    street_suffix_cd = cmb_a_add4.Text;
                    city = cmb_a_city.Text;
                    size_of_main = cmb_a_mainsize.Text;
                    if (size_of_main == null)
                        size_of_main = "";
                    type_of_main = cmb_a_maintype.Text;
                    if (type_of_main == null)
                        type_of_main = "";
                    depth_of_main = txt_y_deptmain.Text;
                    tested_with = cmb_a_testedwith.Text;
                    installed_by_contractor = txt_a_installedby.Text;
                    remark = txt_a_remark.Text;
                    if (remark == null)
                        remark = "";
                    PREMISE_NO = txt_a_premiseno.Text;

                    f_stub = chk_stub.Checked;
                    f_inserted = chk_inserted.Checked;
                    f_retired = chk_retired.Checked;
                    f_leak = ckh_leak.Checked;
                    f_split = chk_split.Checked;
                    f_relocate = chk_relocate.Checked;
                    f_replace = chk_replace.Checked;
                    // The abandonment date is copied as raw text, just like the installed dates in
                    // the other layouts.
                    DATE_ABANDON = txt_a_dateabandon.Text;
                    noblow = chk_a_noblow.Checked;
                    f_gassource = chk_a_gassource.Checked;
                    f_tappingtee = chk_a_tappingtee.Checked;
                    f_linesealed = chk_a_linesealed.Checked;
                    length_main_to_main = Conversions.ToInteger(Strings.Replace(txt_a_lenmtrtomain.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    // reason_of_abandon is filled only here; every other layout sends it as an
                    // empty string.
                    reason_of_abandon = cmb_a_reasonabandon.Text;
                    if (reason_of_abandon == null)
                        reason_of_abandon = "";
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";
                }
                // The Form-X card fills the main-to-property and property-to-meter lengths in feet
                // and inches, plus coating and the contractor. It has no tap size or pressure
                // field.
                if (cmb_formtype.Text == "Form-X") {
                    file_name = txt_filedesc.Text;
                    file_type = cmb_formtype.Text;
                    add_streetno = txt_x_add1.Text;
                    add_prefix = cmb_x_add2.Text;
                    add_prefix_2 = cmb_x_add2_1.Text;
                    add_streetname = cmb_x_add3.Text;
                    add_suffix = cmb_x_add4_1.Text;
                    street_suffix_cd = cmb_x_add4.Text;
                    date_installed = txt_x_dated.Text;
                    city = cmb_x_city.Text;
                    pipe_size = cmb_x_pipesize.Text;
                    if (pipe_size == null)
                        pipe_size = "";
                    pipe_type = cmb_x_pipekind.Text;
                    length_main_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_x_mainln_ft.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_main_to_property_line_in = Conversions.ToInteger(Strings.Replace(txt_x_mainln_in.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_property_line_to_meter_ft = Conversions.ToInteger(Strings.Replace(txt_x_propln_ft.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_property_line_to_meter_in = Conversions.ToInteger(Strings.Replace(txt_x_propln_in.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    size_of_main = cmb_x_mainsize.Text;
                    if (size_of_main == null)
                        size_of_main = "";
                    type_of_main = cmb_x_maintype.Text;
                    if (type_of_main == null)
                        type_of_main = "";
                    tested_with = cmb_x_testedwith.Text;
                    tested_to = cmb_x_testedto.Text;
                    installed_by_contractor = txt_x_installedby.Text;
                    remark = txt_x_remark.Text;
                    if (remark == null)
                        remark = "";
                    PREMISE_NO = txt_x_premiseno.Text;

                    f_stub = chk_stub.Checked;
                    f_inserted = chk_inserted.Checked;
                    f_retired = chk_retired.Checked;
                    f_leak = ckh_leak.Checked;
                    f_split = chk_split.Checked;
                    f_relocate = chk_relocate.Checked;
                    f_replace = chk_replace.Checked;
                    coating_as_found = cmb_x_coating.Text;
                    if (coating_as_found == null)
                        coating_as_found = "";
                    length_main_to_main = Conversions.ToInteger(Strings.Replace(txt_x_lenmtrtomain.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";
                }

                // The FORM-IX card has a service work-order number and a foreman but no lengths
                // other than the meter-to-main length.
                if (cmb_formtype.Text == "FORM-IX") {
                    file_name = txt_filedesc.Text;
                    file_type = cmb_formtype.Text;
                    add_streetno = txt_9_add1.Text;
                    add_prefix = cmb_9_add2.Text;
                    add_prefix_2 = cmb_9_add2_1.Text;
                    add_streetname = cmb_9_add3.Text;
                    add_suffix = cmb_9_add4_1.Text;
                    street_suffix_cd = cmb_9_add4.Text;
                    date_installed = txt_9_dated.Text;
                    city = cmb_9_city.Text;
                    service_wo_no = txt_9_serno.Text;
                    pipe_size = cmb_9_pipesize.Text;
                    if (pipe_size == null)
                        pipe_size = "";
                    pipe_type = cmb_9_pipekind.Text;
                    size_of_tap = cmb_9_tapzize.Text;
                    if (size_of_tap == null)
                        size_of_tap = "";
                    size_of_main = cmb_9_mainsize.Text;
                    if (size_of_main == null)
                        size_of_main = "";
                    type_of_main = cmb_9_maintype.Text;
                    if (type_of_main == null)
                        type_of_main = "";
                    foreman = txt_9_foreman.Text;
                    remark = txt_9_remark.Text;
                    if (remark == null)
                        remark = "";
                    PREMISE_NO = txt_9_premiseno.Text;

                    f_stub = chk_stub.Checked;
                    f_inserted = chk_inserted.Checked;
                    f_retired = chk_retired.Checked;
                    f_leak = ckh_leak.Checked;
                    f_split = chk_split.Checked;
                    f_relocate = chk_relocate.Checked;
                    f_replace = chk_replace.Checked;
                    length_main_to_main = Conversions.ToInteger(Strings.Replace(txt_9_lenmtrtomain.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    coating_as_found = cmb_9_coating.Text;
                    if (coating_as_found == null)
                        coating_as_found = "";
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";
                }

                // This comparison trims the combo text, so text with leading or trailing spaces
                // around Form-954 still matches, while file_type keeps the untrimmed text.
                if (cmb_formtype.Text.Trim() == "Form-954") {
                    file_name = txt_filedesc.Text;
                    file_type = cmb_formtype.Text;
                    add_streetno = txt_7_add1.Text;
                    add_prefix = cmb_7_add2.Text;
                    add_prefix_2 = cmb_7_add2_1.Text;
                    add_streetname = cmb_7_add3.Text;
                    add_suffix = cmb_7_add4_1.Text;
                    street_suffix_cd = cmb_7_add4.Text;
                    date_installed = txt_7_dated.Text;
                    city = cmb_7_city.Text;
                    pipe_size = cmb_7_pipesize.Text;
                    if (pipe_size == null)
                        pipe_size = "";
                    pipe_type = cmb_7_pipekind.Text;
                    size_of_tap = cmb_7_tapzize.Text;
                    if (size_of_tap == null)
                        size_of_tap = "";
                    length_main_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_7_mainln_ft.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_main_to_property_line_in = Conversions.ToInteger(Strings.Replace(txt_7_mainln_in.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    size_of_main = cmb_7_mainsize.Text;
                    if (size_of_main == null)
                        size_of_main = "";
                    type_of_main = cmb_7_maintype.Text;
                    if (type_of_main == null)
                        type_of_main = "";
                    remark = txt_7_remark.Text;
                    if (remark == null)
                        remark = "";
                    PREMISE_NO = txt_7_premiseno.Text;

                    f_stub = chk_stub.Checked;
                    f_inserted = chk_inserted.Checked;
                    f_retired = chk_retired.Checked;
                    f_leak = ckh_leak.Checked;
                    f_split = chk_split.Checked;
                    f_relocate = chk_relocate.Checked;
                    f_replace = chk_replace.Checked;
                    length_main_to_main = Conversions.ToInteger(Strings.Replace(txt_7_lenmtrtomain.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    // The nature of work, kind of joint, split sleeve, cock location and kind of
                    // box appear only on Form-954. Every other layout sends these fields as empty
                    // strings.
                    nature_of_work = cmb_7_naturework.Text;
                    if (nature_of_work == null)
                        nature_of_work = "";
                    kind_of_joint = cmb_7_kindjoint.Text;
                    if (kind_of_joint == null)
                        kind_of_joint = "";
                    split_sleeve = txt_7_splitsleeve.Text;
                    if (split_sleeve == null)
                        split_sleeve = "";
                    loc_of_cock = txt_7_loccock.Text;
                    if (loc_of_cock == null)
                        loc_of_cock = "";
                    kind_of_box = txt_7_kindbox.Text;
                    if (kind_of_box == null)
                        kind_of_box = "";
                    coating_as_found = cmb_7_coating.Text;
                    if (coating_as_found == null)
                        coating_as_found = "";
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";
                }

                // The Orange card has feet-only lengths for all four runs. Appending "" to the
                // description leaves its value unchanged.
                if (cmb_formtype.Text == "Orange") {
                    file_name = txt_filedesc.Text + "";

                    file_type = cmb_formtype.Text;
                    add_streetno = txt_3_add1.Text;
                    add_prefix = cmb_3_add2.Text;
                    add_prefix_2 = cmb_3_add2_1.Text;
                    add_streetname = cmb_3_add3.Text;
                    add_suffix = cmb_3_add4_1.Text;
                    street_suffix_cd = cmb_3_add4.Text;
                    city = cmb_3_city.Text;
                    date_installed = txt_3_dated.Text;
                    service_wo_no = txt_3_serno.Text;
                    pipe_size = cmb_3_pipesize.Text;
                    if (pipe_size == null)
                        pipe_size = "";
                    pipe_type = cmb_3_pipekind.Text;
                    if (pipe_type == null)
                        pipe_type = "";
                    pressure = cmb_3_pressure.Text;
                    size_of_tap = cmb_3_tapzize.Text;
                    if (size_of_tap == null)
                        size_of_tap = "";
                    length_main_to_curb_valve_ft = Conversions.ToInteger(Strings.Replace(txt_3_ser_ft.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_curb_valve_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_3_depser_ft.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_main_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_3_mainln_ft.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_property_line_to_meter_ft = Conversions.ToInteger(Strings.Replace(txt_3_propln_ft.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    size_of_main = cmb_3_mainsize.Text;
                    if (size_of_main == null)
                        size_of_main = "";
                    type_of_main = cmb_3_maintype.Text;
                    if (type_of_main == null)
                        type_of_main = "";
                    installed_by_contractor = txt_3_installedby.Text;
                    remark = txt_3_remark.Text;
                    if (remark == null)
                        remark = "";
                    PREMISE_NO = txt_3_premiseno.Text;

                    f_stub = chk_stub.Checked;
                    f_inserted = chk_inserted.Checked;
                    f_retired = chk_retired.Checked;
                    f_leak = ckh_leak.Checked;
                    f_split = chk_split.Checked;
                    f_relocate = chk_relocate.Checked;
                    f_replace = chk_replace.Checked;
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";
                }

                // The White card has feet and inches only for main-to-curb; curb-to-property is in
                // feet only. It also fills subdivision, work order, depth, contractor and foreman.
                if (cmb_formtype.Text == "White") {
                    file_name = txt_filedesc.Text;
                    file_type = cmb_formtype.Text;
                    add_streetno = txt_w_add1.Text;
                    add_prefix = cmb_w_add2.Text;
                    add_prefix_2 = cmb_w_add2_1.Text;
                    add_streetname = cmb_w_add3.Text;
                    add_suffix = cmb_w_add4_1.Text;
                    street_suffix_cd = cmb_w_add4.Text;
                    date_installed = txt_w_dated.Text;
                    city = cmb_w_city.Text;
                    subdivision = txt_w_subdiv.Text;
                    service_wo_no = txt_w_serno.Text;
                    pipe_size = cmb_w_pipesize.Text;
                    if (pipe_size == null)
                        pipe_size = "";
                    pipe_type = cmb_w_pipekind.Text;
                    if (pipe_type == null)
                        pipe_type = "";
                    pressure = cmb_w_pressure.Text;
                    size_of_tap = cmb_w_tapzize.Text;
                    if (size_of_tap == null)
                        size_of_tap = "";
                    length_main_to_curb_valve_ft = Conversions.ToInteger(Strings.Replace(txt_w_ser_ft.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_main_to_curb_valve_in = Conversions.ToInteger(Strings.Replace(txt_w_ser_in.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_curb_valve_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_w_depser_ft.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    size_of_main = cmb_w_mainsize.Text;
                    if (size_of_main == null)
                        size_of_main = "";
                    type_of_main = cmb_w_maintype.Text;
                    if (type_of_main == null)
                        type_of_main = "";
                    depth_of_main = txt_w_deptmain.Text;
                    if (depth_of_main == null)
                        depth_of_main = "";
                    tested_with = cmb_w_testedwith.Text;
                    tested_to = cmb_w_testedto.Text;
                    psig_for_minutes = txt_w_psigmin.Text;
                    installed_by_contractor = txt_w_installedby.Text;
                    foreman = txt_w_foreman.Text;
                    remark = txt_w_remark.Text;
                    if (remark == null)
                        remark = "";
                    PREMISE_NO = txt_w_premiseno.Text;

                    f_stub = chk_stub.Checked;
                    f_inserted = chk_inserted.Checked;
                    f_retired = chk_retired.Checked;
                    f_leak = ckh_leak.Checked;
                    f_split = chk_split.Checked;
                    f_relocate = chk_relocate.Checked;
                    f_replace = chk_replace.Checked;
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";
                }

                // The Form235-B-702 card is the only layout that sets pipe_condition and
                // sceginspect.
                if (cmb_formtype.Text == "Form235-B-702") {
                    file_name = txt_filedesc.Text;
                    file_type = cmb_formtype.Text;
                    add_streetno = txt_4_add1.Text;
                    add_prefix = cmb_4_add2.Text;
                    add_prefix_2 = cmb_4_add2_1.Text;
                    add_streetname = cmb_4_add3.Text;
                    add_suffix = cmb_4_add4_1.Text;
                    street_suffix_cd = cmb_4_add4.Text;
                    date_installed = txt_4_dated.Text;
                    city = cmb_4_city.Text;
                    pipe_size = cmb_4_pipesize.Text;
                    if (pipe_size == null)
                        pipe_size = "";
                    pipe_type = cmb_4_pipekind.Text;
                    pressure = cmb_4_pressure.Text;
                    size_of_main = cmb_4_mainsize.Text;
                    if (size_of_main == null)
                        size_of_main = "";
                    type_of_main = cmb_4_maintype.Text;
                    if (type_of_main == null)
                        type_of_main = "";
                    depth_of_main = txt_4_deptmain.Text;
                    tested_with = cmb_4_testedwith.Text;
                    tested_to = cmb_4_testedto.Text;
                    psig_for_minutes = txt_4_psigmin.Text;
                    installed_by_contractor = txt_4_installedby.Text;
                    foreman = txt_4_foreman.Text;
                    remark = txt_4_remark.Text;
                    if (remark == null)
                        remark = "";
                    PREMISE_NO = txt_4_premiseno.Text;

                    f_stub = chk_stub.Checked;
                    f_inserted = chk_inserted.Checked;
                    f_retired = chk_retired.Checked;
                    f_leak = ckh_leak.Checked;
                    f_split = chk_split.Checked;
                    f_relocate = chk_relocate.Checked;
                    f_replace = chk_replace.Checked;
                    pipe_condition = cmb_4_condition.Text;
                    if (pipe_condition == null)
                        pipe_condition = "";
                    length_main_to_main = Conversions.ToInteger(Strings.Replace(txt_4_lenmtrtomain.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    sceginspect = txt_4_sceginspect.Text;
                    if (sceginspect == null)
                        sceginspect = "";
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";
                }

                // The OD-9-6-38 card has three feet-only lengths and no main size, main type or
                // test fields.
                if (cmb_formtype.Text == "OD-9-6-38") {
                    file_name = txt_filedesc.Text;
                    file_type = cmb_formtype.Text;
                    add_streetno = txt_5_add1.Text;
                    add_prefix = cmb_5_add2.Text;
                    add_prefix_2 = cmb_5_add2_1.Text;
                    add_streetname = cmb_5_add3.Text;
                    add_suffix = cmb_5_add4_1.Text;
                    street_suffix_cd = cmb_5_add4.Text;
                    date_installed = txt_5_dated.Text;
                    city = cmb_5_city.Text;
                    service_wo_no = txt_5_serno.Text;
                    pipe_size = cmb_5_pipesize.Text;
                    if (pipe_size == null)
                        pipe_size = "";
                    pipe_type = cmb_5_pipekind.Text;
                    length_main_to_curb_valve_ft = Conversions.ToInteger(Strings.Replace(txt_5_ser_ft.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_curb_valve_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_5_depser_ft.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_property_line_to_meter_ft = Conversions.ToInteger(Strings.Replace(txt_5_propln_ft.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    remark = txt_5_remark.Text;
                    if (remark == null)
                        remark = "";
                    PREMISE_NO = txt_5_premiseno.Text;

                    f_stub = chk_stub.Checked;
                    f_inserted = chk_inserted.Checked;
                    f_retired = chk_retired.Checked;
                    f_leak = ckh_leak.Checked;
                    f_split = chk_split.Checked;
                    f_relocate = chk_relocate.Checked;
                    f_replace = chk_replace.Checked;
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";
                }

                // The Form-80I card has feet and inches for both main-to-curb and
                // curb-to-property, plus the meter-to-main length.
                if (cmb_formtype.Text == "Form-80I") {
                    file_name = txt_filedesc.Text;
                    file_type = cmb_formtype.Text;
                    add_streetno = txt_6_add1.Text;
                    add_prefix = cmb_6_add2.Text;
                    add_prefix_2 = cmb_6_add2_1.Text;
                    add_streetname = cmb_6_add3.Text;
                    add_suffix = cmb_6_add4_1.Text;
                    street_suffix_cd = cmb_6_add4.Text;
                    date_installed = txt_6_dated.Text;
                    city = cmb_6_city.Text;
                    pipe_size = cmb_6_pipesize.Text;
                    if (pipe_size == null)
                        pipe_size = "";
                    pipe_type = cmb_6_pipekind.Text;
                    length_main_to_curb_valve_ft = Conversions.ToInteger(Strings.Replace(txt_6_ser_ft.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_main_to_curb_valve_in = Conversions.ToInteger(Strings.Replace(txt_6_ser_in.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_curb_valve_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_6_depser_ft.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    length_curb_valve_to_property_line_in = Conversions.ToInteger(Strings.Replace(txt_6_depser_in.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    size_of_main = cmb_6_mainsize.Text;
                    if (size_of_main == null)
                        size_of_main = "";
                    type_of_main = cmb_6_maintype.Text;
                    if (type_of_main == null)
                        type_of_main = "";
                    depth_of_main = txt_6_deptmain.Text;
                    tested_with = cmb_6_testedwith.Text;
                    tested_to = cmb_6_testedto.Text;
                    psig_for_minutes = txt_6_psigmin.Text;
                    remark = txt_6_remark.Text;
                    if (remark == null)
                        remark = "";
                    PREMISE_NO = txt_6_premiseno.Text;

                    f_stub = chk_stub.Checked;
                    f_inserted = chk_inserted.Checked;
                    f_retired = chk_retired.Checked;
                    f_leak = ckh_leak.Checked;
                    f_split = chk_split.Checked;
                    f_relocate = chk_relocate.Checked;
                    f_replace = chk_replace.Checked;
                    length_main_to_main = Conversions.ToInteger(Strings.Replace(txt_6_lenmtrtomain.Text, "'", "''", 1, -1, Constants.vbBinaryCompare));
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";
                }

                // The ABANDON-I comparison is trimmed, like the one for Form-954. This card sends
                // the installed date, the abandonment date and coating, but no lengths.
                if (cmb_formtype.Text.Trim() == "ABANDON-I") {
                    file_name = txt_filedesc.Text;
                    file_type = cmb_formtype.Text;
                    add_streetno = txt_8_add1.Text;
                    add_prefix = cmb_8_add2.Text;
                    add_prefix_2 = cmb_8_add2_1.Text;
                    add_streetname = cmb_8_add3.Text;
                    add_suffix = cmb_8_add4_1.Text;
                    street_suffix_cd = cmb_8_add4.Text;
                    date_installed = txt_8_dated.Text;
                    city = cmb_8_city.Text;
                    size_of_main = cmb_8_mainsize.Text;
                    if (size_of_main == null)
                        size_of_main = "";
                    type_of_main = cmb_8_maintype.Text;
                    if (type_of_main == null)
                        type_of_main = "";
                    remark = txt_8_remark.Text;
                    if (remark == null)
                        remark = "";
                    PREMISE_NO = txt_8_premiseno.Text;

                    f_stub = chk_stub.Checked;
                    f_inserted = chk_inserted.Checked;
                    f_retired = chk_retired.Checked;
                    f_leak = ckh_leak.Checked;
                    f_split = chk_split.Checked;
                    f_relocate = chk_relocate.Checked;
                    f_replace = chk_replace.Checked;
                    DATE_ABANDON = txt_8_dateabandon.Text;
                    coating_as_found = cmb_8_coating.Text;
                    if (coating_as_found == null)
                        coating_as_found = "";
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";
                }

                // command for update table
                SqlCommand cmd = new SqlCommand(Query, conn);
                // Parameters of a StoredProcedure command are matched by name, so every name here
                // must match the procedure's parameter names, while their order does not matter.
                // AddWithValue infers the SQL type from the .NET value: string becomes nvarchar,
                // int becomes int and bool becomes bit.
                cmd.CommandType = CommandType.StoredProcedure;
                // The file id goes out as the int parsed in the reset block, unlike the text value
                // passed to the mismatch procedure.
                cmd.Parameters.AddWithValue("@file_id", fileid);
                cmd.Parameters.AddWithValue("@file_name", file_name);
                cmd.Parameters.AddWithValue("@file_type", file_type);
                cmd.Parameters.AddWithValue("@add_streetno", add_streetno);
                cmd.Parameters.AddWithValue("@add_prefix", add_prefix);
                cmd.Parameters.AddWithValue("@add_prefix_2", add_prefix_2);
                cmd.Parameters.AddWithValue("@add_streetname", add_streetname);
                cmd.Parameters.AddWithValue("@add_suffix", add_suffix);
                cmd.Parameters.AddWithValue("@street_suffix_cd", street_suffix_cd);
                // Always an empty string, because no layout fills name.
                cmd.Parameters.AddWithValue("@name", name);
                cmd.Parameters.AddWithValue("@date_installed", date_installed);
                cmd.Parameters.AddWithValue("@city", city);
                cmd.Parameters.AddWithValue("@subdivision", subdivision);
                cmd.Parameters.AddWithValue("@service_wo_no", service_wo_no);
                cmd.Parameters.AddWithValue("@pipe_size", pipe_size);
                cmd.Parameters.AddWithValue("@pipe_type", pipe_type);
                cmd.Parameters.AddWithValue("@pressure", pressure);
                cmd.Parameters.AddWithValue("@size_of_tap", size_of_tap);
                // The eight length parameters are ints. Each is 0 when the layout has no box for
                // it, and any that a layout does have on screen cannot be blank, because
                // conversion of a blank box stops the save before this point.
                cmd.Parameters.AddWithValue("@length_main_to_curb_valve_ft", length_main_to_curb_valve_ft);
                cmd.Parameters.AddWithValue("@length_main_to_curb_valve_in", length_main_to_curb_valve_in);
                cmd.Parameters.AddWithValue("@length_curb_valve_to_property_line_ft", length_curb_valve_to_property_line_ft);
                cmd.Parameters.AddWithValue("@length_curb_valve_to_property_line_in", length_curb_valve_to_property_line_in);
                cmd.Parameters.AddWithValue("@length_main_to_property_line_ft", length_main_to_property_line_ft);
                cmd.Parameters.AddWithValue("@length_main_to_property_line_in", length_main_to_property_line_in);
                cmd.Parameters.AddWithValue("@length_property_line_to_meter_ft", length_property_line_to_meter_ft);
                cmd.Parameters.AddWithValue("@length_property_line_to_meter_in", length_property_line_to_meter_in);
                cmd.Parameters.AddWithValue("@size_of_main", size_of_main);
                cmd.Parameters.AddWithValue("@type_of_main", type_of_main);
                cmd.Parameters.AddWithValue("@depth_of_main", depth_of_main);
                cmd.Parameters.AddWithValue("@tested_with", tested_with);
                cmd.Parameters.AddWithValue("@tested_to", tested_to);
                cmd.Parameters.AddWithValue("@psig_for_minutes", psig_for_minutes);
                cmd.Parameters.AddWithValue("@installed_by_contractor", installed_by_contractor);
                cmd.Parameters.AddWithValue("@foreman", foreman);
                cmd.Parameters.AddWithValue("@remark", remark);
                cmd.Parameters.AddWithValue("@PREMISE_NO", PREMISE_NO);
                // The flag parameters are sent as bit values; unticked boxes and layouts without a
                // given box both send false.
                cmd.Parameters.AddWithValue("@f_stub", f_stub);
                cmd.Parameters.AddWithValue("@f_inserted", f_inserted);
                cmd.Parameters.AddWithValue("@f_retired", f_retired);
                cmd.Parameters.AddWithValue("@f_leak", f_leak);
                cmd.Parameters.AddWithValue("@f_split", f_split);
                cmd.Parameters.AddWithValue("@pipe_condition", pipe_condition);
                // The meter-to-main length goes under @lenmtrtomain, not under its variable name.
                cmd.Parameters.AddWithValue("@lenmtrtomain", length_main_to_main);
                cmd.Parameters.AddWithValue("@sceginspect", sceginspect);
                cmd.Parameters.AddWithValue("@nature_of_work", nature_of_work);
                cmd.Parameters.AddWithValue("@kind_of_joint", kind_of_joint);
                cmd.Parameters.AddWithValue("@split_sleeve", split_sleeve);
                cmd.Parameters.AddWithValue("@loc_of_cock", loc_of_cock);
                cmd.Parameters.AddWithValue("@kind_of_box", kind_of_box);
                // The coating variable is sent under the name @type_coating.
                cmd.Parameters.AddWithValue("@type_coating", coating_as_found);
                cmd.Parameters.AddWithValue("@DATE_ABANDON", DATE_ABANDON);
                cmd.Parameters.AddWithValue("@reason_of_abandon", reason_of_abandon);
                cmd.Parameters.AddWithValue("@f_noblow", noblow);
                cmd.Parameters.AddWithValue("@f_gassource", f_gassource);
                cmd.Parameters.AddWithValue("@f_tappingtee", f_tappingtee);
                cmd.Parameters.AddWithValue("@f_linesealed", f_linesealed);
                cmd.Parameters.AddWithValue("@f_defcoatcor", f_defcoatcor);
                // Unlike the other @f_ parameters, this one is a string: "True" or "False" from
                // ORIGINAL, or an empty string from every other layout.
                cmd.Parameters.AddWithValue("@f_multimeter", multimeter);
                cmd.Parameters.AddWithValue("@f_serstop", f_serstop);
                cmd.Parameters.AddWithValue("@f_cathodpro", f_cathodpro);
                cmd.Parameters.AddWithValue("@f_tee", f_tee);
                cmd.Parameters.AddWithValue("@f_taptee", f_taptee);
                cmd.Parameters.AddWithValue("@f_galvanized", f_galvanized);
                cmd.Parameters.AddWithValue("@tap_t_size", tap_t_size);
                cmd.Parameters.AddWithValue("@tap_t_inlet", tap_t_inlet);
                cmd.Parameters.AddWithValue("@tap_t_outlet", tap_t_outlet);
                cmd.Parameters.AddWithValue("@f_insulated", f_insulated);
                cmd.Parameters.AddWithValue("@f_anoderiser", f_anoderiser);
                cmd.Parameters.AddWithValue("@otheranode_lbs", otheranode_lbs);
                cmd.Parameters.AddWithValue("@connection_data", connection_data);
                cmd.Parameters.AddWithValue("@misc_card_type", misc_card_type);
                cmd.Parameters.AddWithValue("@f_relocate", f_relocate);
                cmd.Parameters.AddWithValue("@f_replace", f_replace);
                cmd.Parameters.AddWithValue("@STREET_LOCATION_1_CD", STREET_LOCATION_1_CD);
                cmd.Parameters.AddWithValue("@STREET_LOCATION_2_CD", STREET_LOCATION_2_CD);
                cmd.Parameters.AddWithValue("@main_year_installed", main_year_installed);
                cmd.Parameters.AddWithValue("@a_ps_reading", a_ps_reading);
                cmd.Parameters.AddWithValue("@total_anodes_1", total_anodes_1);
                cmd.Parameters.AddWithValue("@total_anodes_17", total_anodes_17);
                cmd.Parameters.AddWithValue("@lr", lr);
                cmd.Parameters.AddWithValue("@inches_wc", inches_wc);
                cmd.Parameters.AddWithValue("@RetiredSize", RetiredSize);
                cmd.Parameters.AddWithValue("@UnitsRetired", UnitsRetired);
                cmd.Parameters.AddWithValue("@LengthRetired", LengthRetired);
                cmd.Parameters.AddWithValue("@RetiredQty", RetiredQty);
                // The parameter name starts with a digit, as @2LbSystem, and carries the 200BLK
                // flag.
                cmd.Parameters.AddWithValue("@2LbSystem", f2LbSystem);
                // Runs the update and ignores the affected-row count. If it throws, the status
                // update and the load of the next card below are skipped.
                cmd.ExecuteNonQuery();
                // The status update is reached only after Update_Data returns without an error,
                // and it is passed the trimmed file id text.
                update_fileid_status(txt_fileid.Text.Trim());
                // getting next image ID
                if (Operators.ConditionalCompareObjectGreater(getnext_fileid(Conversions.ToInteger(txt_fileid.Text.Trim())), 0, false))
                    getfiledetail(Conversions.ToInteger(getnext_fileid(Conversions.ToInteger(txt_fileid.Text.Trim()))));
                else {
                    // Shown when getnext_fileid for the current id does not return a value above
                    // 0. The saved card stays on screen.
                    MessageBox.Show("No More image files available.", "Next Image", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
                } catch (Exception ex) {
                    // A box that does not convert or a failed save: the card stays on screen.
                    MessageBox.Show(ex.Message, "Data Entry", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }

            // Closes the shared connection after a completed save, after an error shown by the
            // catch, or when the caption is not UPDATE. The State check makes a second close
            // impossible.
            if (conn.State == ConnectionState.Open)
                conn.Close();
        }
    }
}
