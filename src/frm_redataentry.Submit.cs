/*
 * Saves the data-entry work on a form that walks through image files by id, using a button whose
 * caption picks one of two modes. In SUBMIT mode it asks for confirmation and lets add_data store
 * the entry. If that succeeds, it marks the current file id through update_fileid_status and loads
 * the next id that getnext_fileid reports, using getfiledetail. In UPDATE mode it asks for
 * confirmation, copies the controls of whichever layout cmb_formtype names into local values,
 * passes all of them to the Update_ReData stored procedure, and then marks the file. Both modes
 * work through the conn field, which the handler opens on entry and closes only on paths that run
 * to its last statement.
 */
using System;
using System.Windows.Forms;
using System.Data;
using System.Data.SqlClient;
using System.Drawing;

namespace Service_Order_DRATAVIO
{
    using VBStrings = global::Microsoft.VisualBasic.Strings;
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using Microsoft.Win32;


    public partial class frm_redataentry : System.Windows.Forms.Form
    {
        /// <summary>
        /// Click handler for the single action button. Its caption decides whether to insert and
        /// move to the next file, or to rewrite the record of the file shown.
        /// </summary>
        private void btn_submit_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            // Holds the answer from the confirmation box. Both branches reuse it, and only Cancel
            // is tested, so any other answer lets the save go ahead.
            MsgBoxResult result;
            // Declared once for both catch blocks. Each block assigns the caught exception here
            // only to show its Message.
            Exception ex;

            // One shared connection serves both branches. It is opened here if closed and closed
            // at the end of the handler, but only on the paths that reach the end.
            if (conn.State == ConnectionState.Closed)
                conn.Open();

            // The button caption selects the mode. "SUBMIT" inserts a new record and moves to the
            // next file, "UPDATE" rewrites the current file's record, and any other caption does
            // nothing besides opening and closing the connection.
            if (btn_submit.Text.Trim() == "SUBMIT")
            {
                // The try starts before the confirmation prompt, so an exception from add_data,
                // the status update or either getnext_fileid call is shown in a message box.
                // Control then continues to the connection close at the end of the handler.
                try
                {
                    // With OkCancel the box returns OK or Cancel. Dismissing it with Esc also
                    // gives Cancel, which takes the early return below.
                    result = Interaction.MsgBox("Are you sure, you want to store the record?", MsgBoxStyle.OkCancel, "Data Entry");
                    if (result == MsgBoxResult.Cancel)
                    {
                        // Returning here skips the close at the end of the handler, so the
                        // connection opened above stays open.
                        return;
                    }
                    // add_data returning false means the record was not stored. The handler
                    // returns before the status update and navigation, and also before the
                    // connection-close step at the end.
                    if (Convert.ToBoolean(add_data()) == false)
                    {
                        return;
                    }

                    // The status of the current file is updated only after add_data has reported
                    // success. If add_data fails, the file stays unmarked and the screen stays on
                    // it.
                    update_fileid_status(txt_fileid.Text.Trim());

                    // getnext_fileid is called twice: once to test for a next file and once to
                    // load it. Both calls use the current id, which has already been marked by
                    // update_fileid_status.
                    if (Conversions.ToInteger(getnext_fileid(Conversions.ToInteger(txt_fileid.Text.Trim()))) > 0)
                        getfiledetail(Conversions.ToInteger(getnext_fileid(Conversions.ToInteger(txt_fileid.Text.Trim()))));
                    else
                        Interaction.MsgBox("No More image files available.", MsgBoxStyle.Information, "Next Image");
                }
                catch (Exception ex1)
                {
                    // Errors from add_data, the status update or the next-file lookup end here.
                    // Whatever step had already succeeded, such as the insert, is not undone.
                    ex = ex1;
                    // Only the exception's Message is shown. The catch does not return, so after
                    // the user dismisses the box the handler still reaches the close step. For
                    // example, if add_data stored the entry but update_fileid_status then threw,
                    // the user sees the error, the stored entry stays, and the screen stays on the
                    // same file.
                    Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly);
                }
            }
            else if (btn_submit.Text.Trim() == "UPDATE")
            {
                // The connection was already opened above. This check only matters if something
                // between the two checks closed it.
                if (conn.State == ConnectionState.Closed)
                    conn.Open();

                // Unlike the SUBMIT branch, this prompt comes before the try and before any
                // control is read. Cancelling here therefore sends nothing to the database and
                // converts no box.
                result = Interaction.MsgBox("Are you sure, you want to update the record?", MsgBoxStyle.OkCancel, "Data Entry");
                // Only Cancel stops the update. OK falls through to the field reads below.
                if (result == MsgBoxResult.Cancel)
                {
                    // Cancelling returns before the close at the end of the handler, so the
                    // connection stays open.
                    return;
                }

                // Every text local starts as "". A field that the matched layout does not assign
                // therefore reaches the procedure as an empty string. AddWithValue given a null
                // value sends the parameter with no value, which is why many assignments below are
                // followed by a null check that puts "" back.
                string str_file_name = "", str_file_type = "", str_add_streetname = "", str_add_prefix = "", str_add_prefix_2 = "",
                    str_add_streetno = "", str_add_suffix = "", str_name = "", str_date_installed = "", str_date_abandon = "",
                    str_city = "", str_subdivision = "", str_service_wo_no = "", str_pipe_size = "", str_pipe_type = "",
                    str_pressure = "", str_size_of_tap = "", str_size_of_main = "", str_type_of_main = "", str_depth_of_main = "",
                    str_tested_with = "", str_tested_to = "", str_psig_for_minutes = "", str_installed_by_contractor = "",
                    str_foreman = "", str_remark = "", str_PREMISE_NO = "", str_misc_card_type = "", str_string_output = "",
                    str_pipe_condition = "", str_nature_of_work = "", str_kind_of_joint = "", str_split_sleeve = "",
                    str_loc_of_cock = "", str_kind_of_box = "", str_type_coating = "";
                // These locals are filled by only a few layouts each. str_NEXT_DAY_PROCEDURE
                // carries the other-anode text, str_multimeter holds a checkbox state as text, and
                // the tap-tee sizes, connection data and sceginspect text stay "" for every layout
                // that does not read them.
                string str_street_suffix_cd = "", str_multimeter = "", str_tap_t_size = "", str_tap_t_inlet = "", str_tap_t_outlet = "",
                    str_NEXT_DAY_PROCEDURE = "", str_connection_data = "", str_sceginspect = "";

                // The lengths are kept as separate foot and inch integers and sent as separate
                // parameters, with no conversion between them. For example, 12 ft 7 in is sent as
                // 12 and 7, not as 151 inches. int_lenmtrtomain is a single integer with no foot
                // and inch split.
                int int_file_id = 0, int_length_main_to_curb_valve_ft = 0, int_length_main_to_curb_valve_in = 0,
                    int_length_curb_valve_to_property_line_ft = 0, int_length_curb_valve_to_property_line_in = 0, int_length_main_to_property_line_ft = 0,
                    int_length_main_to_property_line_in = 0, int_length_property_line_to_meter_ft = 0, int_length_property_line_to_meter_in = 0,
                    int_lenmtrtomain = 0;

                // The two street-location codes come from controls shared by all layouts. They
                // stay "" only when no layout block matches.
                string str_STREET_LOCATION_1_CD = "", str_STREET_LOCATION_2_CD = "";
                // All flags start false. The seven read from chk_stub through chk_replace are
                // copied in every layout block. The rest are set only by layouts with their own
                // checkbox: bool_gassource, bool_tappingtee and bool_linesealed only by
                // ABANDON-II, and bool_tee, bool_taptee and bool_galvanized only by ORIGINAL.
                bool bool_stub = false, bool_inserted = false, bool_retired = false, bool_leak = false, bool_split = false, bool_noblow = false,
                     bool_defcoatcor = false, bool_serstop = false, bool_cathodpro = false, bool_tee = false,
                     bool_taptee = false, bool_galvanized = false, bool_insulated = false, bool_anoderiser = false, bool_gassource = false,
                     bool_tappingtee = false, bool_linesealed = false, bool_relocate = false, bool_replace = false;

                // This is the stored procedure name. It is passed as the command text with
                // CommandType.StoredProcedure, so the parameters below are bound by name.
                string strsql = "Update_ReData";
                // A blank or non-numeric id throws here, and the catch block below shows the
                // error without attempting the update.
                try
                {
                // The id box is trimmed before conversion, so " 42 " becomes 42, the value sent as
                // @file_id. It is read before any layout field, so a bad id stops the update
                // before any length box is converted.
                int_file_id = Conversions.ToInteger(txt_fileid.Text.Trim());

                // The layout comparisons are ordinal, so they are case-sensitive and exact:
                // "yellow" matches no block. Only Form-954 and ABANDON-I trim the combo text
                // first, so a trailing space makes the other layouts match nothing. If no block
                // matches, only the file id is taken from the form and everything else is sent as
                // defaults.
                if (string.Equals(cmb_formtype.Text, "Yellow", StringComparison.Ordinal))
                {
                    // The file description and the combo text are copied in each layout block. The
                    // layout name itself is saved as @file_type, taken exactly as the combo shows
                    // it.
                    str_file_name = txt_filedesc.Text;
                    str_file_type = cmb_formtype.Text;
                    // The street number, the two prefixes and the street name come from the
                    // controls of the Yellow layout.
                    str_add_streetno = txt_y_add1.Text;
                    str_add_prefix = cmb_y_add2.Text;
                    str_add_prefix_2 = cmb_y_add2_1.Text;
                    str_add_streetname = cmb_y_add3.Text;
                    // The control ending add4_1 fills str_add_suffix, and the one ending add4
                    // fills str_street_suffix_cd. Every layout that reads these controls pairs
                    // them the same way.
                    str_add_suffix = cmb_y_add4_1.Text;
                    str_street_suffix_cd = cmb_y_add4.Text;
                    // The installed date is kept as typed, with no parsing or format check here.
                    // Whatever text the user entered reaches @date_installed as a string.
                    str_date_installed = txt_y_dated.Text;
                    str_city = cmb_y_city.Text;
                    str_subdivision = txt_y_subdiv.Text;
                    str_service_wo_no = txt_y_serno.Text;
                    str_pipe_size = cmb_y_pipesize.Text;
                    // Only some combo values get a null check. Those that are checked always reach
                    // the procedure as a string.
                    if (str_pipe_size == null) str_pipe_size = "";
                    str_pipe_type = cmb_y_pipekind.Text;
                    // Pressure is read only by the Yellow, Orange, White and Form235-B-702
                    // layouts. It is "" for all others.
                    str_pressure = cmb_y_pressure.Text;
                    str_size_of_tap = cmb_y_tapzize.Text;
                    if (str_size_of_tap == null) str_size_of_tap = "";
                    // Conversions.ToInteger throws on blank or non-numeric text, and the catch
                    // block below then shows the error without saving. The quote replacement runs
                    // first, so any apostrophe in the box also causes a throw.
                    int_length_main_to_curb_valve_ft = Conversions.ToInteger(Strings.Replace(txt_y_ser_ft.Text, "'", "''", 1));
                    // Conversions.ToInteger parses the text as a number and rounds it rather than
                    // rejecting a fraction, with halves going to the even neighbour. So "6.5"
                    // becomes 6 and "7.5" becomes 8. A value beyond the Int32 range throws, and
                    // that exception lands in the catch below.
                    int_length_main_to_curb_valve_in = Conversions.ToInteger(Strings.Replace(txt_y_ser_in.Text, "'", "''", 1));
                    int_length_curb_valve_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_y_depser_ft.Text, "'", "''", 1));
                    int_length_curb_valve_to_property_line_in = Conversions.ToInteger(Strings.Replace(txt_y_depser_in.Text, "'", "''", 1));
                    // Yellow is the only layout that fills all eight foot and inch values. Every
                    // other layout leaves some of them at 0.
                    int_length_main_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_y_mainln_ft.Text, "'", "''", 1));
                    int_length_main_to_property_line_in = Conversions.ToInteger(Strings.Replace(txt_y_mainln_in.Text, "'", "''", 1));
                    int_length_property_line_to_meter_ft = Conversions.ToInteger(Strings.Replace(txt_y_propln_ft.Text, "'", "''", 1));
                    int_length_property_line_to_meter_in = Conversions.ToInteger(Strings.Replace(txt_y_propln_in.Text, "'", "''", 1));
                    // Size and type of main are read by every layout except MISC and OD-9-6-38,
                    // and each read is followed by a null check.
                    str_size_of_main = cmb_y_mainsize.Text;
                    if (str_size_of_main == null) str_size_of_main = "";
                    str_type_of_main = cmb_y_maintype.Text;
                    if (str_type_of_main == null) str_type_of_main = "";
                    // Yellow takes the depth of main as raw text with no null check. Among all the
                    // layouts, only White adds a null check for it.
                    str_depth_of_main = txt_y_deptmain.Text;
                    // Tested-with, tested-to and the psig-for-minutes value are all kept as free
                    // text. None of them is converted to a number.
                    str_tested_with = cmb_y_testedwith.Text;
                    str_tested_to = cmb_y_testedto.Text;
                    str_psig_for_minutes = txt_y_psigmin.Text;
                    // The installed-by text is read by Yellow, ABANDON-II, Form-X, Orange, White
                    // and Form235-B-702. The foreman text is read only by Yellow, FORM-IX, White
                    // and Form235-B-702.
                    str_installed_by_contractor = txt_y_installedby.Text;
                    str_foreman = txt_y_foreman.Text;
                    str_remark = txt_y_remark.Text;
                    if (str_remark == null) str_remark = "";
                    // The premise number is copied as raw text in every layout, with no null
                    // check.
                    str_PREMISE_NO = txt_y_premiseno.Text;
                    // These shared checkboxes are read only inside a layout block. When no layout
                    // matches, @f_stub through @f_replace go out as false even if the boxes are
                    // ticked.
                    bool_stub = chk_stub.Checked;
                    bool_inserted = chk_inserted.Checked;
                    bool_retired = chk_retired.Checked;
                    bool_leak = ckh_leak.Checked;
                    bool_split = chk_split.Checked;
                    bool_relocate = chk_relocate.Checked;
                    bool_replace = chk_replace.Checked;
                    // Both street-location codes are read from shared controls, the same ones in
                    // every layout.
                    str_STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (str_STREET_LOCATION_1_CD == null) str_STREET_LOCATION_1_CD = "";
                    str_STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (str_STREET_LOCATION_2_CD == null) str_STREET_LOCATION_2_CD = "";
                }

                // Each layout block reads its own set of controls, identified by a letter or digit
                // in the control names. The chk_stub through chk_replace flags and the two
                // street-location code controls are shared by all layouts.
                if (string.Equals(cmb_formtype.Text, "ORIGINAL", StringComparison.Ordinal))
                {
                    // ORIGINAL reads no subdivision, service number, pressure, tap size or foot
                    // and inch lengths, so those go out as "" or 0. It adds coating, tap-tee
                    // details, the other-anode text and the main-to-meter length.
                    str_file_name = txt_filedesc.Text;
                    str_file_type = cmb_formtype.Text;
                    str_add_streetno = txt_q_add1.Text;
                    str_add_prefix = cmb_q_add2.Text;
                    str_add_prefix_2 = cmb_q_add2_1.Text;
                    str_add_streetname = cmb_q_add3.Text;
                    str_add_suffix = cmb_q_add4_1.Text;
                    str_street_suffix_cd = cmb_q_add4.Text;
                    str_date_installed = txt_q_dated.Text;
                    str_city = cmb_q_city.Text;
                    str_pipe_size = cmb_q_pipesize.Text;
                    if (str_pipe_size == null) str_pipe_size = "";
                    str_pipe_type = cmb_q_pipekind.Text;
                    str_size_of_main = cmb_q_mainsize.Text;
                    if (str_size_of_main == null) str_size_of_main = "";
                    str_type_of_main = cmb_q_maintype.Text;
                    if (str_type_of_main == null) str_type_of_main = "";
                    str_tested_with = cmb_q_testedwith.Text;
                    str_tested_to = cmb_q_testedto.Text;
                    str_psig_for_minutes = txt_q_psigmin.Text;
                    str_remark = txt_q_remark.Text;
                    if (str_remark == null) str_remark = "";
                    str_PREMISE_NO = txt_q_premiseno.Text;
                    bool_stub = chk_stub.Checked;
                    bool_inserted = chk_inserted.Checked;
                    bool_retired = chk_retired.Checked;
                    bool_leak = ckh_leak.Checked;
                    bool_split = chk_split.Checked;
                    bool_relocate = chk_relocate.Checked;
                    bool_replace = chk_replace.Checked;
                    // Coating is read by only five layouts: ORIGINAL, Form-X, FORM-IX, Form-954
                    // and ABANDON-I. It is "" for the rest.
                    str_type_coating = cmb_q_coating.Text;
                    if (str_type_coating == null) str_type_coating = "";
                    // int_lenmtrtomain follows the same integer rule: a blank box throws before
                    // the save.
                    int_lenmtrtomain = Conversions.ToInteger(Strings.Replace(txt_q_lenmtrtomain.Text, "'", "''", 1));
                    // The no-blow flag is read by ORIGINAL, ORIGINAL-R and ABANDON-II, each from
                    // its own checkbox.
                    bool_noblow = chk_q_noblow.Checked;
                    bool_defcoatcor = chk_q_defcoatcor.Checked;
                    // The multimeter flag is kept as the text "True" or "False" rather than a
                    // bool. It reaches @f_multimeter as a string parameter.
                    str_multimeter = chk_q_multimeter.Checked.ToString();
                    // Service-stop and cathodic flags are read only by ORIGINAL and ORIGINAL-R.
                    // Tee, tap-tee and galvanized flags are read only by ORIGINAL.
                    bool_serstop = chk_q_serstop.Checked;
                    bool_cathodpro = chk_q_cathodpro.Checked;
                    bool_tee = chk_q_tee.Checked;
                    bool_taptee = chk_q_taptee.Checked;
                    bool_galvanized = chk_q_galvanized.Checked;
                    // The tap-tee size, inlet and outlet texts are read only by ORIGINAL and
                    // ORIGINAL-R. Each gets a null check.
                    str_tap_t_size = txt_q_ttsize.Text;
                    if (str_tap_t_size == null) str_tap_t_size = "";
                    str_tap_t_inlet = txt_q_ttinlet.Text;
                    if (str_tap_t_inlet == null) str_tap_t_inlet = "";
                    str_tap_t_outlet = txt_q_ttoutlet.Text;
                    if (str_tap_t_outlet == null) str_tap_t_outlet = "";
                    bool_insulated = chk_q_insulated.Checked;
                    bool_anoderiser = chk_q_anoderiser.Checked;
                    str_NEXT_DAY_PROCEDURE = txt_q_otheranode.Text;
                    if (str_NEXT_DAY_PROCEDURE == null) str_NEXT_DAY_PROCEDURE = "";
                    str_STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (str_STREET_LOCATION_1_CD == null) str_STREET_LOCATION_1_CD = "";
                    str_STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (str_STREET_LOCATION_2_CD == null) str_STREET_LOCATION_2_CD = "";
                }

                // MISC reads the fewest fields: the address, city, remark, premise number, misc
                // card type and the shared flags. No date, pipe, main or length value is read, so
                // all of those go out as "" or 0.
                if (string.Equals(cmb_formtype.Text, "MISC", StringComparison.Ordinal))
                {
                    str_file_name = txt_filedesc.Text;
                    str_file_type = cmb_formtype.Text;
                    str_add_streetno = txt_l_add1.Text;
                    str_add_prefix = cmb_l_add2.Text;
                    str_add_prefix_2 = cmb_l_add2_1.Text;
                    str_add_streetname = cmb_l_add3.Text;
                    str_add_suffix = cmb_l_add4_1.Text;
                    str_street_suffix_cd = cmb_l_add4.Text;
                    // MISC has no installed-date box, so @date_installed goes out as "" for this
                    // layout.
                    str_city = cmb_l_city.Text;
                    str_remark = txt_l_remark.Text;
                    if (str_remark == null) str_remark = "";
                    str_PREMISE_NO = txt_l_premiseno.Text;
                    bool_stub = chk_stub.Checked;
                    bool_inserted = chk_inserted.Checked;
                    bool_retired = chk_retired.Checked;
                    bool_leak = ckh_leak.Checked;
                    bool_split = chk_split.Checked;
                    bool_relocate = chk_relocate.Checked;
                    bool_replace = chk_replace.Checked;
                    // The misc card type is set only for MISC. Other layouts send "" for
                    // @misc_card_type.
                    str_misc_card_type = cmb_l_misCtype.Text;
                    str_STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (str_STREET_LOCATION_1_CD == null) str_STREET_LOCATION_1_CD = "";
                    str_STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (str_STREET_LOCATION_2_CD == null) str_STREET_LOCATION_2_CD = "";
                }

                // ORIGINAL-R mirrors ORIGINAL with its own controls, with some differences. It
                // reads no coating, multimeter, tee, tap-tee or galvanized value, and it adds the
                // connection-data combo.
                if (string.Equals(cmb_formtype.Text, "ORIGINAL-R", StringComparison.Ordinal))
                {
                    str_file_name = txt_filedesc.Text;
                    str_file_type = cmb_formtype.Text;
                    str_add_streetno = txt_r_add1.Text;
                    str_add_prefix = cmb_r_add2.Text;
                    str_add_prefix_2 = cmb_r_add2_1.Text;
                    str_add_streetname = cmb_r_add3.Text;
                    str_add_suffix = cmb_r_add4_1.Text;
                    str_street_suffix_cd = cmb_r_add4.Text;
                    str_date_installed = txt_r_dated.Text;
                    str_city = cmb_r_city.Text;
                    str_pipe_size = cmb_r_pipesize.Text;
                    if (str_pipe_size == null) str_pipe_size = "";
                    str_pipe_type = cmb_r_pipekind.Text;
                    str_size_of_main = cmb_r_mainsize.Text;
                    if (str_size_of_main == null) str_size_of_main = "";
                    str_type_of_main = cmb_r_maintype.Text;
                    if (str_type_of_main == null) str_type_of_main = "";
                    str_tested_with = cmb_r_testedwith.Text;
                    str_tested_to = cmb_r_testedto.Text;
                    str_psig_for_minutes = txt_r_psigmin.Text;
                    str_remark = txt_r_remark.Text;
                    if (str_remark == null) str_remark = "";
                    str_PREMISE_NO = txt_r_premiseno.Text;
                    bool_stub = chk_stub.Checked;
                    bool_inserted = chk_inserted.Checked;
                    bool_retired = chk_retired.Checked;
                    bool_leak = ckh_leak.Checked;
                    bool_split = chk_split.Checked;
                    bool_relocate = chk_relocate.Checked;
                    bool_replace = chk_replace.Checked;
                    // This uses the same integer conversion and rounding as the other length
                    // boxes. A non-numeric value stops the whole update before the procedure is
                    // called.
                    int_lenmtrtomain = Conversions.ToInteger(Strings.Replace(txt_r_lenmtrtomain.Text, "'", "''", 1));
                    bool_noblow = chk_r_noblow.Checked;
                    bool_defcoatcor = chk_r_defcoatcor.Checked;
                    bool_serstop = chk_r_serstop.Checked;
                    bool_cathodpro = chk_r_cathodpro.Checked;
                    str_tap_t_size = txt_r_ttsize.Text;
                    if (str_tap_t_size == null) str_tap_t_size = "";
                    str_tap_t_inlet = txt_r_ttinlet.Text;
                    if (str_tap_t_inlet == null) str_tap_t_inlet = "";
                    str_tap_t_outlet = txt_r_ttoutlet.Text;
                    if (str_tap_t_outlet == null) str_tap_t_outlet = "";
                    bool_insulated = chk_r_insulated.Checked;
                    bool_anoderiser = chk_r_anoderiser.Checked;
                    str_NEXT_DAY_PROCEDURE = txt_r_otheranode.Text;
                    if (str_NEXT_DAY_PROCEDURE == null) str_NEXT_DAY_PROCEDURE = "";
                    // Connection data is set only for ORIGINAL-R.
                    str_connection_data = cmb_r_connection_data.Text;
                    if (str_connection_data == null) str_connection_data = "";
                    str_STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (str_STREET_LOCATION_1_CD == null) str_STREET_LOCATION_1_CD = "";
                    str_STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (str_STREET_LOCATION_2_CD == null) str_STREET_LOCATION_2_CD = "";
                }

                // The test is exact and untrimmed. "ABANDON-II " with a trailing space fails here,
                // and after trimming it still differs from "ABANDON-I", so no layout block runs
                // for it.
                if (string.Equals(cmb_formtype.Text, "ABANDON-II", StringComparison.Ordinal))
                {
                    str_file_name = txt_filedesc.Text;
                    str_file_type = cmb_formtype.Text;
                    str_add_streetno = txt_a_add1.Text;
                    str_add_prefix = cmb_a_add2.Text;
                    str_add_prefix_2 = cmb_a_add2_1.Text;
                    str_add_streetname = cmb_a_add3.Text;
                    str_add_suffix = cmb_a_add4_1.Text;
                    str_street_suffix_cd = cmb_a_add4.Text;
                    str_city = cmb_a_city.Text;
                    str_size_of_main = cmb_a_mainsize.Text;
                    if (str_size_of_main == null) str_size_of_main = "";
                    str_type_of_main = cmb_a_maintype.Text;
                    if (str_type_of_main == null) str_type_of_main = "";
                    // This reads the Yellow layout's depth-of-main box while the ABANDON-II layout
                    // is selected.
                    str_depth_of_main = txt_y_deptmain.Text;
                    // ABANDON-II reads tested-with but not tested-to, so @tested_to goes out as
                    // "".
                    str_tested_with = cmb_a_testedwith.Text;
                    str_installed_by_contractor = txt_a_installedby.Text;
                    str_remark = txt_a_remark.Text;
                    if (str_remark == null) str_remark = "";
                    str_PREMISE_NO = txt_a_premiseno.Text;
                    bool_stub = chk_stub.Checked;
                    bool_inserted = chk_inserted.Checked;
                    bool_retired = chk_retired.Checked;
                    bool_leak = ckh_leak.Checked;
                    bool_split = chk_split.Checked;
                    bool_relocate = chk_relocate.Checked;
                    bool_replace = chk_replace.Checked;
                    // The abandon date is taken as raw text. Only ABANDON-II and ABANDON-I set it.
                    str_date_abandon = txt_a_dateabandon.Text;
                    // The gas-source, tapping-tee and line-sealed flags are read only by this
                    // layout.
                    bool_noblow = chk_a_noblow.Checked;
                    bool_gassource = chk_a_gassource.Checked;
                    bool_tappingtee = chk_a_tappingtee.Checked;
                    bool_linesealed = chk_a_linesealed.Checked;
                    int_lenmtrtomain = Conversions.ToInteger(Strings.Replace(txt_a_lenmtrtomain.Text, "'", "''", 1));
                    str_string_output = cmb_a_reasonabandon.Text;
                    if (str_string_output == null) str_string_output = "";
                    str_STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (str_STREET_LOCATION_1_CD == null) str_STREET_LOCATION_1_CD = "";
                    str_STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (str_STREET_LOCATION_2_CD == null) str_STREET_LOCATION_2_CD = "";
                }

                // Form-X is compared in mixed case, while FORM-IX below is compared in upper case.
                // Each name must be typed exactly as written here.
                if (string.Equals(cmb_formtype.Text, "Form-X", StringComparison.Ordinal))
                {
                    str_file_name = txt_filedesc.Text;
                    str_file_type = cmb_formtype.Text;
                    str_add_streetno = txt_x_add1.Text;
                    str_add_prefix = cmb_x_add2.Text;
                    str_add_prefix_2 = cmb_x_add2_1.Text;
                    str_add_streetname = cmb_x_add3.Text;
                    str_add_suffix = cmb_x_add4_1.Text;
                    str_street_suffix_cd = cmb_x_add4.Text;
                    str_date_installed = txt_x_dated.Text;
                    str_city = cmb_x_city.Text;
                    str_pipe_size = cmb_x_pipesize.Text;
                    if (str_pipe_size == null) str_pipe_size = "";
                    str_pipe_type = cmb_x_pipekind.Text;
                    // Form-X sets only the main-to-property-line and property-line-to-meter
                    // lengths. The main-to-curb-valve lengths stay 0.
                    int_length_main_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_x_mainln_ft.Text, "'", "''", 1));
                    int_length_main_to_property_line_in = Conversions.ToInteger(Strings.Replace(txt_x_mainln_in.Text, "'", "''", 1));
                    int_length_property_line_to_meter_ft = Conversions.ToInteger(Strings.Replace(txt_x_propln_ft.Text, "'", "''", 1));
                    int_length_property_line_to_meter_in = Conversions.ToInteger(Strings.Replace(txt_x_propln_in.Text, "'", "''", 1));
                    // Size and type of main come from this layout's own combos, each followed by a
                    // null check.
                    str_size_of_main = cmb_x_mainsize.Text;
                    if (str_size_of_main == null) str_size_of_main = "";
                    str_type_of_main = cmb_x_maintype.Text;
                    if (str_type_of_main == null) str_type_of_main = "";
                    str_tested_with = cmb_x_testedwith.Text;
                    str_tested_to = cmb_x_testedto.Text;
                    // Form-X reads installed-by, tested-with and tested-to, but no
                    // psig-for-minutes, so that field goes out as "".
                    str_installed_by_contractor = txt_x_installedby.Text;
                    str_remark = txt_x_remark.Text;
                    if (str_remark == null) str_remark = "";
                    str_PREMISE_NO = txt_x_premiseno.Text;
                    bool_stub = chk_stub.Checked;
                    bool_inserted = chk_inserted.Checked;
                    bool_retired = chk_retired.Checked;
                    bool_leak = ckh_leak.Checked;
                    bool_split = chk_split.Checked;
                    bool_relocate = chk_relocate.Checked;
                    bool_replace = chk_replace.Checked;
                    // Coating and the main-to-meter length are the only extra fields that Form-X
                    // adds beyond the common address and pipe values.
                    str_type_coating = cmb_x_coating.Text;
                    if (str_type_coating == null) str_type_coating = "";
                    int_lenmtrtomain = Conversions.ToInteger(Strings.Replace(txt_x_lenmtrtomain.Text, "'", "''", 1));
                    str_STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (str_STREET_LOCATION_1_CD == null) str_STREET_LOCATION_1_CD = "";
                    str_STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (str_STREET_LOCATION_2_CD == null) str_STREET_LOCATION_2_CD = "";
                }

                // The match is exact, so "Form-IX" or "FORM-IX " selects no layout and only the
                // file id reaches the procedure.
                if (string.Equals(cmb_formtype.Text, "FORM-IX", StringComparison.Ordinal))
                {
                    str_file_name = txt_filedesc.Text;
                    str_file_type = cmb_formtype.Text;
                    str_add_streetno = txt_9_add1.Text;
                    str_add_prefix = cmb_9_add2.Text;
                    str_add_prefix_2 = cmb_9_add2_1.Text;
                    str_add_streetname = cmb_9_add3.Text;
                    str_add_suffix = cmb_9_add4_1.Text;
                    str_street_suffix_cd = cmb_9_add4.Text;
                    str_date_installed = txt_9_dated.Text;
                    str_city = cmb_9_city.Text;
                    // The service number is read by five layouts: Yellow, FORM-IX, Orange, White
                    // and OD-9-6-38.
                    str_service_wo_no = txt_9_serno.Text;
                    str_pipe_size = cmb_9_pipesize.Text;
                    if (str_pipe_size == null) str_pipe_size = "";
                    str_pipe_type = cmb_9_pipekind.Text;
                    // Tap size is read by Yellow, FORM-IX, Form-954, Orange and White. Each read
                    // is followed by a null check.
                    str_size_of_tap = cmb_9_tapzize.Text;
                    if (str_size_of_tap == null) str_size_of_tap = "";
                    str_size_of_main = cmb_9_mainsize.Text;
                    if (str_size_of_main == null) str_size_of_main = "";
                    str_type_of_main = cmb_9_maintype.Text;
                    if (str_type_of_main == null) str_type_of_main = "";
                    // FORM-IX reads the foreman text but no installed-by, tested-with, tested-to
                    // or depth value.
                    str_foreman = txt_9_foreman.Text;
                    str_remark = txt_9_remark.Text;
                    if (str_remark == null) str_remark = "";
                    str_PREMISE_NO = txt_9_premiseno.Text;
                    bool_stub = chk_stub.Checked;
                    bool_inserted = chk_inserted.Checked;
                    bool_retired = chk_retired.Checked;
                    bool_leak = ckh_leak.Checked;
                    bool_split = chk_split.Checked;
                    bool_relocate = chk_relocate.Checked;
                    bool_replace = chk_replace.Checked;
                    int_lenmtrtomain = Conversions.ToInteger(Strings.Replace(txt_9_lenmtrtomain.Text, "'", "''", 1));
                    str_type_coating = cmb_9_coating.Text;
                    if (str_type_coating == null) str_type_coating = "";
                    str_STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (str_STREET_LOCATION_1_CD == null) str_STREET_LOCATION_1_CD = "";
                    str_STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (str_STREET_LOCATION_2_CD == null) str_STREET_LOCATION_2_CD = "";
                }

                // Trim is applied here, so "Form-954 " still matches this layout.
                if (string.Equals(cmb_formtype.Text.Trim(), "Form-954", StringComparison.Ordinal))
                {
                    str_file_name = txt_filedesc.Text;
                    // The layout match trims the combo text, but this copy does not. If the combo
                    // reads "Form-954 ", the saved file type keeps the trailing space.
                    str_file_type = cmb_formtype.Text;
                    str_add_streetno = txt_7_add1.Text;
                    str_add_prefix = cmb_7_add2.Text;
                    str_add_prefix_2 = cmb_7_add2_1.Text;
                    str_add_streetname = cmb_7_add3.Text;
                    str_add_suffix = cmb_7_add4_1.Text;
                    str_street_suffix_cd = cmb_7_add4.Text;
                    str_date_installed = txt_7_dated.Text;
                    str_city = cmb_7_city.Text;
                    str_pipe_size = cmb_7_pipesize.Text;
                    if (str_pipe_size == null) str_pipe_size = "";
                    str_pipe_type = cmb_7_pipekind.Text;
                    str_size_of_tap = cmb_7_tapzize.Text;
                    if (str_size_of_tap == null) str_size_of_tap = "";
                    // Form-954 sets only the main-to-property-line length, in feet and inches.
                    int_length_main_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_7_mainln_ft.Text, "'", "''", 1));
                    int_length_main_to_property_line_in = Conversions.ToInteger(Strings.Replace(txt_7_mainln_in.Text, "'", "''", 1));
                    str_size_of_main = cmb_7_mainsize.Text;
                    if (str_size_of_main == null) str_size_of_main = "";
                    str_type_of_main = cmb_7_maintype.Text;
                    if (str_type_of_main == null) str_type_of_main = "";
                    str_remark = txt_7_remark.Text;
                    if (str_remark == null) str_remark = "";
                    str_PREMISE_NO = txt_7_premiseno.Text;
                    bool_stub = chk_stub.Checked;
                    bool_inserted = chk_inserted.Checked;
                    bool_retired = chk_retired.Checked;
                    bool_leak = ckh_leak.Checked;
                    bool_split = chk_split.Checked;
                    bool_relocate = chk_relocate.Checked;
                    bool_replace = chk_replace.Checked;
                    int_lenmtrtomain = Conversions.ToInteger(Strings.Replace(txt_7_lenmtrtomain.Text, "'", "''", 1));
                    // The nature-of-work, joint, sleeve, cock-location and box fields are filled
                    // only by Form-954.
                    str_nature_of_work = cmb_7_naturework.Text;
                    if (str_nature_of_work == null) str_nature_of_work = "";
                    str_kind_of_joint = cmb_7_kindjoint.Text;
                    if (str_kind_of_joint == null) str_kind_of_joint = "";
                    str_split_sleeve = txt_7_splitsleeve.Text;
                    if (str_split_sleeve == null) str_split_sleeve = "";
                    str_loc_of_cock = txt_7_loccock.Text;
                    if (str_loc_of_cock == null) str_loc_of_cock = "";
                    str_kind_of_box = txt_7_kindbox.Text;
                    if (str_kind_of_box == null) str_kind_of_box = "";
                    str_type_coating = cmb_7_coating.Text;
                    if (str_type_coating == null) str_type_coating = "";
                    str_STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (str_STREET_LOCATION_1_CD == null) str_STREET_LOCATION_1_CD = "";
                    str_STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (str_STREET_LOCATION_2_CD == null) str_STREET_LOCATION_2_CD = "";
                }

                // Orange reads no second prefix, so @add_prefix_2 goes out as "" even if that
                // combo holds text. Orange also reads no tested-with, tested-to, psig, depth or
                // foreman value.
                if (string.Equals(cmb_formtype.Text, "Orange", StringComparison.Ordinal))
                {
                    // Appending "" turns a null Text into an empty string. The other layouts
                    // assign txt_filedesc.Text directly.
                    str_file_name = txt_filedesc.Text + "";
                    str_file_type = cmb_formtype.Text;
                    str_add_streetno = txt_3_add1.Text;
                    str_add_prefix = cmb_3_add2.Text;
                    str_add_streetname = cmb_3_add3.Text;
                    str_add_suffix = cmb_3_add4_1.Text;
                    str_street_suffix_cd = cmb_3_add4.Text;
                    str_city = cmb_3_city.Text;
                    // The date is read after the city here, unlike the other layouts. Nothing
                    // depends on that order, because each statement copies one control into one
                    // local.
                    str_date_installed = txt_3_dated.Text;
                    str_service_wo_no = txt_3_serno.Text;
                    str_pipe_size = cmb_3_pipesize.Text;
                    if (str_pipe_size == null) str_pipe_size = "";
                    str_pipe_type = cmb_3_pipekind.Text;
                    if (str_pipe_type == null) str_pipe_type = "";
                    // Pressure is copied without a null check, as in the other layouts that read
                    // it.
                    str_pressure = cmb_3_pressure.Text;
                    str_size_of_tap = cmb_3_tapzize.Text;
                    if (str_size_of_tap == null) str_size_of_tap = "";
                    // The Orange layout sets only the foot parts of the four lengths. The inch
                    // parts stay 0.
                    int_length_main_to_curb_valve_ft = Conversions.ToInteger(Strings.Replace(txt_3_ser_ft.Text, "'", "''", 1));
                    int_length_curb_valve_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_3_depser_ft.Text, "'", "''", 1));
                    int_length_main_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_3_mainln_ft.Text, "'", "''", 1));
                    int_length_property_line_to_meter_ft = Conversions.ToInteger(Strings.Replace(txt_3_propln_ft.Text, "'", "''", 1));
                    str_size_of_main = cmb_3_mainsize.Text;
                    if (str_size_of_main == null) str_size_of_main = "";
                    str_type_of_main = cmb_3_maintype.Text;
                    if (str_type_of_main == null) str_type_of_main = "";
                    // Orange reads installed-by but no foreman text.
                    str_installed_by_contractor = txt_3_installedby.Text;
                    str_remark = txt_3_remark.Text;
                    if (str_remark == null) str_remark = "";
                    str_PREMISE_NO = txt_3_premiseno.Text;
                    bool_stub = chk_stub.Checked;
                    bool_inserted = chk_inserted.Checked;
                    bool_retired = chk_retired.Checked;
                    bool_leak = ckh_leak.Checked;
                    bool_split = chk_split.Checked;
                    bool_relocate = chk_relocate.Checked;
                    bool_replace = chk_replace.Checked;
                    str_STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (str_STREET_LOCATION_1_CD == null) str_STREET_LOCATION_1_CD = "";
                    str_STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (str_STREET_LOCATION_2_CD == null) str_STREET_LOCATION_2_CD = "";
                }

                // White is one of only two layouts, with Yellow, that read a subdivision.
                if (string.Equals(cmb_formtype.Text, "White", StringComparison.Ordinal))
                {
                    str_file_name = txt_filedesc.Text;
                    str_file_type = cmb_formtype.Text;
                    str_add_streetno = txt_w_add1.Text;
                    str_add_prefix = cmb_w_add2.Text;
                    str_add_prefix_2 = cmb_w_add2_1.Text;
                    str_add_streetname = cmb_w_add3.Text;
                    str_add_suffix = cmb_w_add4_1.Text;
                    str_street_suffix_cd = cmb_w_add4.Text;
                    str_date_installed = txt_w_dated.Text;
                    str_city = cmb_w_city.Text;
                    str_subdivision = txt_w_subdiv.Text;
                    str_service_wo_no = txt_w_serno.Text;
                    str_pipe_size = cmb_w_pipesize.Text;
                    if (str_pipe_size == null) str_pipe_size = "";
                    str_pipe_type = cmb_w_pipekind.Text;
                    if (str_pipe_type == null) str_pipe_type = "";
                    str_pressure = cmb_w_pressure.Text;
                    str_size_of_tap = cmb_w_tapzize.Text;
                    if (str_size_of_tap == null) str_size_of_tap = "";
                    // White sets the inch part for main-to-curb-valve but only the foot part for
                    // curb-valve-to-property-line.
                    int_length_main_to_curb_valve_ft = Conversions.ToInteger(Strings.Replace(txt_w_ser_ft.Text, "'", "''", 1));
                    int_length_main_to_curb_valve_in = Conversions.ToInteger(Strings.Replace(txt_w_ser_in.Text, "'", "''", 1));
                    int_length_curb_valve_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_w_depser_ft.Text, "'", "''", 1));
                    str_size_of_main = cmb_w_mainsize.Text;
                    if (str_size_of_main == null) str_size_of_main = "";
                    str_type_of_main = cmb_w_maintype.Text;
                    if (str_type_of_main == null) str_type_of_main = "";
                    // White is the only layout that adds a null check after the depth of main.
                    str_depth_of_main = txt_w_deptmain.Text;
                    if (str_depth_of_main == null) str_depth_of_main = "";
                    str_tested_with = cmb_w_testedwith.Text;
                    str_tested_to = cmb_w_testedto.Text;
                    str_psig_for_minutes = txt_w_psigmin.Text;
                    str_installed_by_contractor = txt_w_installedby.Text;
                    str_foreman = txt_w_foreman.Text;
                    str_remark = txt_w_remark.Text;
                    if (str_remark == null) str_remark = "";
                    str_PREMISE_NO = txt_w_premiseno.Text;
                    bool_stub = chk_stub.Checked;
                    bool_inserted = chk_inserted.Checked;
                    bool_retired = chk_retired.Checked;
                    bool_leak = ckh_leak.Checked;
                    bool_split = chk_split.Checked;
                    bool_relocate = chk_relocate.Checked;
                    bool_replace = chk_replace.Checked;
                    str_STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (str_STREET_LOCATION_1_CD == null) str_STREET_LOCATION_1_CD = "";
                    str_STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (str_STREET_LOCATION_2_CD == null) str_STREET_LOCATION_2_CD = "";
                }

                // Form235-B-702 reads no service number, tap size or foot and inch lengths. It
                // adds pipe condition, the sceginspect text and the main-to-meter length.
                if (string.Equals(cmb_formtype.Text, "Form235-B-702", StringComparison.Ordinal))
                {
                    str_file_name = txt_filedesc.Text;
                    str_file_type = cmb_formtype.Text;
                    str_add_streetno = txt_4_add1.Text;
                    str_add_prefix = cmb_4_add2.Text;
                    str_add_prefix_2 = cmb_4_add2_1.Text;
                    str_add_streetname = cmb_4_add3.Text;
                    str_add_suffix = cmb_4_add4_1.Text;
                    str_street_suffix_cd = cmb_4_add4.Text;
                    str_date_installed = txt_4_dated.Text;
                    str_city = cmb_4_city.Text;
                    str_pipe_size = cmb_4_pipesize.Text;
                    if (str_pipe_size == null) str_pipe_size = "";
                    str_pipe_type = cmb_4_pipekind.Text;
                    str_pressure = cmb_4_pressure.Text;
                    str_size_of_main = cmb_4_mainsize.Text;
                    if (str_size_of_main == null) str_size_of_main = "";
                    str_type_of_main = cmb_4_maintype.Text;
                    if (str_type_of_main == null) str_type_of_main = "";
                    // Depth of main is read by Yellow, ABANDON-II, White, Form235-B-702 and
                    // Form-80I.
                    str_depth_of_main = txt_4_deptmain.Text;
                    str_tested_with = cmb_4_testedwith.Text;
                    str_tested_to = cmb_4_testedto.Text;
                    str_psig_for_minutes = txt_4_psigmin.Text;
                    str_installed_by_contractor = txt_4_installedby.Text;
                    str_foreman = txt_4_foreman.Text;
                    str_remark = txt_4_remark.Text;
                    if (str_remark == null) str_remark = "";
                    str_PREMISE_NO = txt_4_premiseno.Text;
                    bool_stub = chk_stub.Checked;
                    bool_inserted = chk_inserted.Checked;
                    bool_retired = chk_retired.Checked;
                    bool_leak = ckh_leak.Checked;
                    bool_split = chk_split.Checked;
                    bool_relocate = chk_relocate.Checked;
                    bool_replace = chk_replace.Checked;
                    // Pipe condition and the sceginspect text are sent only from this layout.
                    // Every other layout leaves them as "".
                    str_pipe_condition = cmb_4_condition.Text;
                    if (str_pipe_condition == null) str_pipe_condition = "";
                    int_lenmtrtomain = Conversions.ToInteger(Strings.Replace(txt_4_lenmtrtomain.Text, "'", "''", 1));
                    str_sceginspect = txt_4_sceginspect.Text;
                    if (str_sceginspect == null) str_sceginspect = "";
                    str_STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (str_STREET_LOCATION_1_CD == null) str_STREET_LOCATION_1_CD = "";
                    str_STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (str_STREET_LOCATION_2_CD == null) str_STREET_LOCATION_2_CD = "";
                }

                // OD-9-6-38 reads no size or type of main and no tested or psig values. Those
                // parameters go out as "".
                if (string.Equals(cmb_formtype.Text, "OD-9-6-38", StringComparison.Ordinal))
                {
                    str_file_name = txt_filedesc.Text;
                    str_file_type = cmb_formtype.Text;
                    str_add_streetno = txt_5_add1.Text;
                    str_add_prefix = cmb_5_add2.Text;
                    str_add_prefix_2 = cmb_5_add2_1.Text;
                    str_add_streetname = cmb_5_add3.Text;
                    str_add_suffix = cmb_5_add4_1.Text;
                    str_street_suffix_cd = cmb_5_add4.Text;
                    str_date_installed = txt_5_dated.Text;
                    str_city = cmb_5_city.Text;
                    str_service_wo_no = txt_5_serno.Text;
                    str_pipe_size = cmb_5_pipesize.Text;
                    if (str_pipe_size == null) str_pipe_size = "";
                    str_pipe_type = cmb_5_pipekind.Text;
                    // This layout fills three foot lengths. All inch lengths and the
                    // main-to-property-line length stay 0.
                    int_length_main_to_curb_valve_ft = Conversions.ToInteger(Strings.Replace(txt_5_ser_ft.Text, "'", "''", 1));
                    int_length_curb_valve_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_5_depser_ft.Text, "'", "''", 1));
                    int_length_property_line_to_meter_ft = Conversions.ToInteger(Strings.Replace(txt_5_propln_ft.Text, "'", "''", 1));
                    // Besides the address, date, city, service number, pipe fields and three
                    // lengths, this layout reads only the remark and premise number.
                    str_remark = txt_5_remark.Text;
                    if (str_remark == null) str_remark = "";
                    str_PREMISE_NO = txt_5_premiseno.Text;
                    bool_stub = chk_stub.Checked;
                    bool_inserted = chk_inserted.Checked;
                    bool_retired = chk_retired.Checked;
                    bool_leak = ckh_leak.Checked;
                    bool_split = chk_split.Checked;
                    bool_relocate = chk_relocate.Checked;
                    bool_replace = chk_replace.Checked;
                    str_STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (str_STREET_LOCATION_1_CD == null) str_STREET_LOCATION_1_CD = "";
                    str_STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (str_STREET_LOCATION_2_CD == null) str_STREET_LOCATION_2_CD = "";
                }

                // Form-80I reads the tested and psig fields and the depth of main, but no service
                // number, pressure or tap size.
                if (string.Equals(cmb_formtype.Text, "Form-80I", StringComparison.Ordinal))
                {
                    str_file_name = txt_filedesc.Text;
                    str_file_type = cmb_formtype.Text;
                    str_add_streetno = txt_6_add1.Text;
                    str_add_prefix = cmb_6_add2.Text;
                    str_add_prefix_2 = cmb_6_add2_1.Text;
                    str_add_streetname = cmb_6_add3.Text;
                    str_add_suffix = cmb_6_add4_1.Text;
                    str_street_suffix_cd = cmb_6_add4.Text;
                    str_date_installed = txt_6_dated.Text;
                    str_city = cmb_6_city.Text;
                    str_pipe_size = cmb_6_pipesize.Text;
                    if (str_pipe_size == null) str_pipe_size = "";
                    str_pipe_type = cmb_6_pipekind.Text;
                    // Form-80I sets the main-to-curb-valve and curb-valve-to-property-line
                    // lengths, in feet and inches.
                    int_length_main_to_curb_valve_ft = Conversions.ToInteger(Strings.Replace(txt_6_ser_ft.Text, "'", "''", 1));
                    int_length_main_to_curb_valve_in = Conversions.ToInteger(Strings.Replace(txt_6_ser_in.Text, "'", "''", 1));
                    int_length_curb_valve_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_6_depser_ft.Text, "'", "''", 1));
                    int_length_curb_valve_to_property_line_in = Conversions.ToInteger(Strings.Replace(txt_6_depser_in.Text, "'", "''", 1));
                    str_size_of_main = cmb_6_mainsize.Text;
                    if (str_size_of_main == null) str_size_of_main = "";
                    str_type_of_main = cmb_6_maintype.Text;
                    if (str_type_of_main == null) str_type_of_main = "";
                    // Depth of main is copied as raw text here, without the null check that White
                    // applies.
                    str_depth_of_main = txt_6_deptmain.Text;
                    str_tested_with = cmb_6_testedwith.Text;
                    str_tested_to = cmb_6_testedto.Text;
                    str_psig_for_minutes = txt_6_psigmin.Text;
                    str_remark = txt_6_remark.Text;
                    if (str_remark == null) str_remark = "";
                    str_PREMISE_NO = txt_6_premiseno.Text;
                    bool_stub = chk_stub.Checked;
                    bool_inserted = chk_inserted.Checked;
                    bool_retired = chk_retired.Checked;
                    bool_leak = ckh_leak.Checked;
                    bool_split = chk_split.Checked;
                    bool_relocate = chk_relocate.Checked;
                    bool_replace = chk_replace.Checked;
                    int_lenmtrtomain = Conversions.ToInteger(Strings.Replace(txt_6_lenmtrtomain.Text, "'", "''", 1));
                    str_STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (str_STREET_LOCATION_1_CD == null) str_STREET_LOCATION_1_CD = "";
                    str_STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (str_STREET_LOCATION_2_CD == null) str_STREET_LOCATION_2_CD = "";
                }

                // Trim is applied here too. Because the comparison is ordinal and exact,
                // "ABANDON-I" and "ABANDON-II" cannot both match.
                if (string.Equals(cmb_formtype.Text.Trim(), "ABANDON-I", StringComparison.Ordinal))
                {
                    str_file_name = txt_filedesc.Text;
                    str_file_type = cmb_formtype.Text;
                    str_add_streetno = txt_8_add1.Text;
                    str_add_prefix = cmb_8_add2.Text;
                    str_add_prefix_2 = cmb_8_add2_1.Text;
                    str_add_streetname = cmb_8_add3.Text;
                    str_add_suffix = cmb_8_add4_1.Text;
                    str_street_suffix_cd = cmb_8_add4.Text;
                    // ABANDON-I reads both an installed date and an abandon date. ABANDON-II reads
                    // only the abandon date.
                    str_date_installed = txt_8_dated.Text;
                    str_city = cmb_8_city.Text;
                    str_size_of_main = cmb_8_mainsize.Text;
                    if (str_size_of_main == null) str_size_of_main = "";
                    str_type_of_main = cmb_8_maintype.Text;
                    if (str_type_of_main == null) str_type_of_main = "";
                    str_remark = txt_8_remark.Text;
                    if (str_remark == null) str_remark = "";
                    str_PREMISE_NO = txt_8_premiseno.Text;
                    bool_stub = chk_stub.Checked;
                    bool_inserted = chk_inserted.Checked;
                    bool_retired = chk_retired.Checked;
                    bool_leak = ckh_leak.Checked;
                    bool_split = chk_split.Checked;
                    bool_relocate = chk_relocate.Checked;
                    bool_replace = chk_replace.Checked;
                    str_date_abandon = txt_8_dateabandon.Text;
                    // ABANDON-I reads coating but no pipe fields, lengths or abandon flags. Those
                    // keep their defaults.
                    str_type_coating = cmb_8_coating.Text;
                    if (str_type_coating == null) str_type_coating = "";
                    str_STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (str_STREET_LOCATION_1_CD == null) str_STREET_LOCATION_1_CD = "";
                    str_STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (str_STREET_LOCATION_2_CD == null) str_STREET_LOCATION_2_CD = "";
                }

                // Every layout sends the same full parameter list. Fields a layout does not set
                // keep their defaults ("" for text, 0 for lengths, false for flags), so
                // Update_ReData receives those defaults for them.
                    SqlCommand sqlCommand = new SqlCommand(strsql, conn);
                    // With StoredProcedure, SqlClient binds each parameter by its name. A name the
                    // procedure does not declare, or a required one that is left out, makes the
                    // call raise a SqlException, which the catch below shows.
                    sqlCommand.CommandType = CommandType.StoredProcedure;

                    // AddWithValue takes the SQL type from the .NET type of each value. An int
                    // becomes Int, a string becomes NVarChar, and a bool becomes Bit.
                    sqlCommand.Parameters.AddWithValue("@file_id", int_file_id);
                    sqlCommand.Parameters.AddWithValue("@file_name", str_file_name);
                    sqlCommand.Parameters.AddWithValue("@file_type", str_file_type);
                    sqlCommand.Parameters.AddWithValue("@add_streetno", str_add_streetno);
                    sqlCommand.Parameters.AddWithValue("@add_prefix", str_add_prefix);
                    sqlCommand.Parameters.AddWithValue("@add_prefix_2", str_add_prefix_2);
                    sqlCommand.Parameters.AddWithValue("@add_streetname", str_add_streetname);
                    sqlCommand.Parameters.AddWithValue("@add_suffix", str_add_suffix);
                    sqlCommand.Parameters.AddWithValue("@street_suffix_cd", str_street_suffix_cd);
                    // str_name is never assigned in this handler, so @name is always sent as an
                    // empty string.
                    sqlCommand.Parameters.AddWithValue("@name", str_name);
                    // The date is sent as text. Any conversion to a date type happens inside the
                    // procedure, not here.
                    sqlCommand.Parameters.AddWithValue("@date_installed", str_date_installed);
                    sqlCommand.Parameters.AddWithValue("@city", str_city);
                    sqlCommand.Parameters.AddWithValue("@subdivision", str_subdivision);
                    sqlCommand.Parameters.AddWithValue("@service_wo_no", str_service_wo_no);
                    sqlCommand.Parameters.AddWithValue("@pipe_size", str_pipe_size);
                    sqlCommand.Parameters.AddWithValue("@pipe_type", str_pipe_type);
                    sqlCommand.Parameters.AddWithValue("@pressure", str_pressure);
                    sqlCommand.Parameters.AddWithValue("@size_of_tap", str_size_of_tap);
                    // All eight length values are sent even when the layout set none of them. In
                    // that case each one is 0.
                    sqlCommand.Parameters.AddWithValue("@length_main_to_curb_valve_ft", int_length_main_to_curb_valve_ft);
                    sqlCommand.Parameters.AddWithValue("@length_main_to_curb_valve_in", int_length_main_to_curb_valve_in);
                    sqlCommand.Parameters.AddWithValue("@length_curb_valve_to_property_line_ft", int_length_curb_valve_to_property_line_ft);
                    sqlCommand.Parameters.AddWithValue("@length_curb_valve_to_property_line_in", int_length_curb_valve_to_property_line_in);
                    sqlCommand.Parameters.AddWithValue("@length_main_to_property_line_ft", int_length_main_to_property_line_ft);
                    sqlCommand.Parameters.AddWithValue("@length_main_to_property_line_in", int_length_main_to_property_line_in);
                    sqlCommand.Parameters.AddWithValue("@length_property_line_to_meter_ft", int_length_property_line_to_meter_ft);
                    sqlCommand.Parameters.AddWithValue("@length_property_line_to_meter_in", int_length_property_line_to_meter_in);
                    sqlCommand.Parameters.AddWithValue("@size_of_main", str_size_of_main);
                    sqlCommand.Parameters.AddWithValue("@type_of_main", str_type_of_main);
                    sqlCommand.Parameters.AddWithValue("@depth_of_main", str_depth_of_main);
                    sqlCommand.Parameters.AddWithValue("@tested_with", str_tested_with);
                    sqlCommand.Parameters.AddWithValue("@tested_to", str_tested_to);
                    sqlCommand.Parameters.AddWithValue("@psig_for_minutes", str_psig_for_minutes);
                    sqlCommand.Parameters.AddWithValue("@installed_by_contractor", str_installed_by_contractor);
                    sqlCommand.Parameters.AddWithValue("@foreman", str_foreman);
                    sqlCommand.Parameters.AddWithValue("@remark", str_remark);
                    sqlCommand.Parameters.AddWithValue("@PREMISE_NO", str_PREMISE_NO);
                    // Each bool is sent as a Bit: true as 1 and false as 0.
                    sqlCommand.Parameters.AddWithValue("@f_stub", bool_stub);
                    sqlCommand.Parameters.AddWithValue("@f_inserted", bool_inserted);
                    sqlCommand.Parameters.AddWithValue("@f_retired", bool_retired);
                    sqlCommand.Parameters.AddWithValue("@f_leak", bool_leak);
                    sqlCommand.Parameters.AddWithValue("@f_split", bool_split);
                    // Pipe condition and sceginspect are "" except for Form235-B-702.
                    sqlCommand.Parameters.AddWithValue("@pipe_condition", str_pipe_condition);
                    sqlCommand.Parameters.AddWithValue("@lenmtrtomain", int_lenmtrtomain);
                    sqlCommand.Parameters.AddWithValue("@sceginspect", str_sceginspect);
                    sqlCommand.Parameters.AddWithValue("@nature_of_work", str_nature_of_work);
                    sqlCommand.Parameters.AddWithValue("@kind_of_joint", str_kind_of_joint);
                    sqlCommand.Parameters.AddWithValue("@split_sleeve", str_split_sleeve);
                    sqlCommand.Parameters.AddWithValue("@loc_of_cock", str_loc_of_cock);
                    sqlCommand.Parameters.AddWithValue("@kind_of_box", str_kind_of_box);
                    sqlCommand.Parameters.AddWithValue("@type_coating", str_type_coating);
                    // The abandon date is raw text and is "" for every layout except ABANDON-II
                    // and ABANDON-I.
                    sqlCommand.Parameters.AddWithValue("@DATE_ABANDON", str_date_abandon);
                    // @reason_of_abandon takes str_string_output. Only ABANDON-II sets it, from
                    // the reason-for-abandon combo.
                    sqlCommand.Parameters.AddWithValue("@reason_of_abandon", str_string_output);
                    // The no-blow, gas-source, tapping-tee and line-sealed flags keep false for
                    // any layout that did not read them.
                    sqlCommand.Parameters.AddWithValue("@f_noblow", bool_noblow);
                    sqlCommand.Parameters.AddWithValue("@f_gassource", bool_gassource);
                    sqlCommand.Parameters.AddWithValue("@f_tappingtee", bool_tappingtee);
                    sqlCommand.Parameters.AddWithValue("@f_linesealed", bool_linesealed);
                    sqlCommand.Parameters.AddWithValue("@f_defcoatcor", bool_defcoatcor);
                    // Because this value is text, ORIGINAL sends "True" or "False", while every
                    // other layout sends "". An unchecked ORIGINAL box therefore differs from
                    // another layout's value.
                    sqlCommand.Parameters.AddWithValue("@f_multimeter", str_multimeter);
                    sqlCommand.Parameters.AddWithValue("@f_serstop", bool_serstop);
                    sqlCommand.Parameters.AddWithValue("@f_cathodpro", bool_cathodpro);
                    sqlCommand.Parameters.AddWithValue("@f_tee", bool_tee);
                    sqlCommand.Parameters.AddWithValue("@f_taptee", bool_taptee);
                    sqlCommand.Parameters.AddWithValue("@f_galvanized", bool_galvanized);
                    // The tap-tee texts are "" unless the layout is ORIGINAL or ORIGINAL-R.
                    sqlCommand.Parameters.AddWithValue("@tap_t_size", str_tap_t_size);
                    sqlCommand.Parameters.AddWithValue("@tap_t_inlet", str_tap_t_inlet);
                    sqlCommand.Parameters.AddWithValue("@tap_t_outlet", str_tap_t_outlet);
                    sqlCommand.Parameters.AddWithValue("@f_insulated", bool_insulated);
                    sqlCommand.Parameters.AddWithValue("@f_anoderiser", bool_anoderiser);
                    // @otheranode_lbs is filled from the variable str_NEXT_DAY_PROCEDURE. Only the
                    // ORIGINAL and ORIGINAL-R layouts set it, from their other-anode text boxes.
                    sqlCommand.Parameters.AddWithValue("@otheranode_lbs", str_NEXT_DAY_PROCEDURE);
                    // Connection data is non-empty only for ORIGINAL-R, and the misc card type
                    // only for MISC.
                    sqlCommand.Parameters.AddWithValue("@connection_data", str_connection_data);
                    sqlCommand.Parameters.AddWithValue("@misc_card_type", str_misc_card_type);
                    // The relocate and replace flags are read by every layout, like the other
                    // shared checkboxes.
                    sqlCommand.Parameters.AddWithValue("@f_relocate", bool_relocate);
                    sqlCommand.Parameters.AddWithValue("@f_replace", bool_replace);
                    // The street-location codes are sent last. Their position does not matter,
                    // because parameters are bound by name.
                    sqlCommand.Parameters.AddWithValue("@STREET_LOCATION_1_CD", str_STREET_LOCATION_1_CD);
                    sqlCommand.Parameters.AddWithValue("@STREET_LOCATION_2_CD", str_STREET_LOCATION_2_CD);

                    // update_fileid_status runs only after ExecuteNonQuery returns without
                    // throwing. A failed update leaves the file's status unchanged and shows the
                    // error message.
                    sqlCommand.ExecuteNonQuery();

                    // The file is marked with the trimmed id text. Unlike SUBMIT, UPDATE does not
                    // load the next file, so the same record stays on screen after a successful
                    // save.
                    update_fileid_status(txt_fileid.Text.Trim());
                }
                catch (Exception ex2)
                {
                    // An error from a box that does not convert, the procedure call or the status
                    // update lands here. The form keeps its entered values, so the user can
                    // correct them and press UPDATE again.
                    ex = ex2;
                    // After the user dismisses the box, control falls through to the close step.
                    // If the procedure call succeeded but the status update threw, the record
                    // stays changed while the file stays unmarked.
                    Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly);
                }
            }

            // The connection is closed only when control reaches this point. Early returns and
            // exceptions thrown outside the try blocks skip this close.
            if (conn.State == ConnectionState.Open)
                conn.Close();
        }
    }
}
