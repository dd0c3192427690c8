/*
 * Stores a scanned service-card record from the data-entry form in one of two modes, chosen by the
 * submit button's caption. In SUBMIT mode it asks the user to confirm, lets add_data write the
 * record, calls update_fileid_status and then hands the next id from getnext_fileid to
 * getfiledetail. In UPDATE mode it refuses cards that get_submitted_flag reports as submitted.
 * Otherwise it copies the controls of the panel named by cmb_formtype into locals and passes them
 * as 86 parameters to the Update_Data stored procedure. Both modes share the form's connection
 * conn, opened at the start and closed at the end, and the current id held in txt_fileid.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data;
using System.Data.SqlClient;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace Service_Order_DRATAVIO
{
    public partial class frm_dataentry : Form
    {
        /// <summary>
        /// Click handler for btn_submit. The trimmed caption picks the path: exactly "SUBMIT" takes
        /// the insert path and exactly "UPDATE" takes the edit path. Any other caption only opens
        /// and then closes the connection. Exceptions raised inside the two try blocks are shown in
        /// a message box and not rethrown, so the form stays usable after a failed save.
        /// </summary>
        void btn_submit_Click(object sender, EventArgs e)
        {

            // Opening a SqlConnection that is already open throws, so the state is tested first. A
            // connection left open by an earlier click is reused as it is.
            if (conn.State == ConnectionState.Closed) conn.Open();

            // The comparison is case-sensitive and runs after Trim, so a caption of "Submit" or
            // "Update" would match neither branch and nothing would be stored.
            if (btn_submit.Text.Trim() == "SUBMIT")
            {

                // Covers the confirmation, the insert and the move to the next file, so a failure
                // in any of these is reported in a message box instead of leaving the click
                // handler.
                try
                {
                    // Interaction.MsgBox returns a MsgBoxResult. Casting it to DialogResult works
                    // for the test below because both enums give OK the value 1 and Cancel the
                    // value 2.
                    DialogResult res = (DialogResult)Interaction.MsgBox("Are you sure, you want to store the record?",
                    MsgBoxStyle.OkCancel, "Data Entry");

                    // Choosing Cancel leaves before add_data runs, so nothing is stored, no status
                    // call is made and the current record stays loaded.
                    if (res == DialogResult.Cancel)
                    {
                        // Returning here also skips the connection check at the end of the
                        // handler.
                        return;

                    }

                    // add_data's result is compared with VB late-bound rules and binary text
                    // comparison, so a result equal to False, such as a Boolean false, stops the
                    // handler here. The file id is then neither passed to update_fileid_status nor
                    // advanced, and the user stays on the same record to correct it.
                    if (Operators.ConditionalCompareObjectEqual(add_data(), false, false))
                    {
                        // Leaving here keeps the entered values on screen, because getfiledetail
                        // is not called.
                        return;
                    }

                    // Reached only when add_data did not report false. The trimmed id text is
                    // passed as a string, so this call always follows a stored record and never a
                    // cancelled or rejected one.
                    update_fileid_status(txt_fileid.Text.Trim());
                    // getnext_fileid is called twice with the same current id: first to test the
                    // result against 0, then again to get the id passed to getfiledetail. With
                    // txt_fileid holding "1040" and a result of 1041, the test 1041 > 0 passes and
                    // file 1041 is loaded. A result of 0 or below leads to the "No More image
                    // files" message instead, and the form keeps showing file 1040.
                    if (Operators.ConditionalCompareObjectGreater(getnext_fileid(Conversions.ToInteger(txt_fileid.Text.Trim())), 0, false))
                        getfiledetail(Conversions.ToInteger(getnext_fileid(Conversions.ToInteger(txt_fileid.Text.Trim()))));
                    else
                        Interaction.MsgBox("No More image files available.", MsgBoxStyle.Information, "Next Image");
                }
                catch (Exception ex)
                {
                    // SetProjectError records the exception in VB's Err object. ClearProjectError
                    // resets it after the message is shown, so a later check of Err does not see
                    // this failure.
                    ProjectData.SetProjectError(ex);
                    Exception exp = ex;
                    // Only the exception's Message text reaches the user. No retry is made and the
                    // record may be partly processed, depending on which call threw.
                    Interaction.MsgBox(exp.Message, MsgBoxStyle.OkOnly);
                    ProjectData.ClearProjectError();
                }
            }
            else if (btn_submit.Text.Trim() == "UPDATE")
            {
                // Runs before the try block below, so a non-numeric txt_fileid or an exception
                // from get_submitted_flag is not turned into a message box by this handler. The
                // late-bound comparison treats a Boolean true result as "already submitted".
                if (Operators.ConditionalCompareObjectEqual(get_submitted_flag(Conversions.ToInteger(txt_fileid.Text.Trim())), true, false))
                {
                    // Informs the user that the card can no longer be changed and stops before any
                    // confirmation or write, so a submitted card's data is left as it is.
                    Interaction.MsgBox("Scraping Data for this service card has been submitted. i.e. with Prinorix now.", MsgBoxStyle.Information, "Data could not be updated any more");
                    // Leaves without running the stored procedure and without reaching the
                    // connection check at the end.
                    return;

                }

                // The state is checked again after get_submitted_flag, so the stored procedure
                // call below starts on an open connection whatever state that call left conn in.
                if (conn.State == ConnectionState.Closed) conn.Open();

                // Same cast from MsgBoxResult to DialogResult as in the SUBMIT path; the shared
                // numeric value of Cancel makes the comparison below valid.
                DialogResult res = (DialogResult)Interaction.MsgBox("Are you sure, you want to update the record?",
                MsgBoxStyle.OkCancel, "Data Entry");

                // Cancel ends the update before any control is read, so nothing is sent to the
                // database.
                if (res == DialogResult.Cancel)
                {
                    return;

                }

                // Every flag starts false, and each form branch below assigns only the flags its
                // panel shows. A flag that the chosen form does not set is therefore sent to the
                // procedure as false. The seven flags f_stub, f_inserted, f_retired, f_leak,
                // f_split, f_relocate and f_replace are read in every branch from the same shared
                // checkboxes.
                bool f_anoderiser = false;
                bool f_cathodpro = false;
                bool f_defcoatcor = false;
                bool f_galvanized = false;
                bool f_gassource = false;
                bool f_inserted = false;
                bool f_insulated = false;
                bool f_leak = false;
                bool f_linesealed = false;
                bool f_noblow = false;
                bool f_relocate = false;
                bool f_replace = false;
                bool f_retired = false;
                bool f_serstop = false;
                bool f_split = false;
                bool f_stub = false;
                bool f_tappingtee = false;
                bool f_taptee = false;
                bool f_tee = false;
                // Set only by the three FORM-200BLK branches, from chk2lbSystem, chk2lbSystem_m or
                // chk2lbSystem_p1. It is sent as @2LbSystem.
                bool f_2lbsystem = false;
                // Lengths are held as separate whole-foot and inch integers, and each starts at 0.
                // A form without a given measurement sends 0 for it, and most forms fill only the
                // foot part. For example, Orange sets four foot values and no inch values.
                int length_main_to_curb_valve_ft = 0;
                int length_main_to_curb_valve_in = 0;
                int length_curb_valve_to_property_line_ft = 0;
                int length_curb_valve_to_property_line_in = 0;
                int length_main_to_property_line_ft = 0;
                int length_main_to_property_line_in = 0;
                int length_property_line_to_meter_ft = 0;
                int length_property_line_to_meter_in = 0;
                // lenmtrtomain is left at 0 by the Yellow, MISC, Orange, White, OD-9-6-38 and
                // ABANDON-I branches. Every other form converts its own length box into it.
                int lenmtrtomain = 0;
                // These string locals have no initial value here. C# definite assignment requires
                // each to be given a value before it is passed to AddWithValue, which the run of
                // empty-string assignments below provides.
                string added_by;
                string file_type;
                string street_suffix_cd;
                string add_streetno;
                string add_prefix;
                string add_prefix_2;
                string add_streetname;
                string add_suffix;
                string connection_data;
                string name;
                string remark;
                string file_name;
                string city;
                string subdivision;
                string service_wo_no;
                string pipe_size;
                string pipe_type;
                string pressure;
                string type_coating;
                string secinspected;
                string misc_card_type;
                string nature_of_work;
                string kind_of_joint;
                string split_sleeve;
                string loc_of_cock;
                string kind_of_box;
                string type_of_main;
                string foreman;
                string pipe_condition;
                string reason_of_abandon;
                string otheranode_lbs;
                // Despite the flag-style name, this is a string. Only the ORIGINAL branch fills
                // it, with the checkbox state converted to text.
                string f_multimeter;
                string size_of_tap;
                string size_of_main;
                string tap_t_size;
                string tap_t_inlet;
                string tap_t_outlet;
                string depth_of_main;
                string tested_with;
                string tested_to;
                string psig_for_minutes;
                string installed_by_contractor;
                string DATE_ABANDON;
                string date_installed;
                string main_year_installed;
                string PREMISE_NO;
                string STREET_LOCATION_2_CD;
                string STREET_LOCATION_1_CD;
                string a_ps_reading;
                string total_anodes_1;
                string total_anodes_17;
                string lr;
                string inches_wc;
                string RetiredSize;
                string UnitsRetired;
                string LengthRetired;
                string RetiredQty;

                // Every string starts empty, so a field the chosen form does not fill is sent as
                // an empty string. If cmb_formtype matches no branch, all of them, including
                // file_name and file_type, are sent empty along with the file id.
                file_name = "";
                file_type = "";
                add_streetno = "";
                add_prefix = "";
                add_prefix_2 = "";
                add_streetname = "";
                add_suffix = "";
                connection_data = "";
                // name is not assigned anywhere else in this path, so @name always receives an
                // empty string from an update.
                name = "";
                type_coating = "";
                remark = "";
                city = "";
                subdivision = "";
                service_wo_no = "";
                pipe_size = "";
                pipe_type = "";
                pressure = "";
                size_of_tap = "";
                size_of_main = "";
                type_of_main = "";
                depth_of_main = "";
                tested_with = "";
                tested_to = "";
                psig_for_minutes = "";
                installed_by_contractor = "";
                foreman = "";
                f_multimeter = "";
                tap_t_size = "";
                tap_t_inlet = "";
                tap_t_outlet = "";
                street_suffix_cd = "";
                kind_of_joint = "";
                split_sleeve = "";
                loc_of_cock = "";
                kind_of_box = "";
                pipe_condition = "";
                otheranode_lbs = "";
                reason_of_abandon = "";
                misc_card_type = "";
                DATE_ABANDON = "";
                date_installed = "";
                main_year_installed = "";
                PREMISE_NO = "";
                STREET_LOCATION_1_CD = "";
                STREET_LOCATION_2_CD = "";
                nature_of_work = "";
                secinspected = "";
                a_ps_reading = "";
                total_anodes_1 = "";
                total_anodes_17 = "";
                lr = "";
                inches_wc = "";
                RetiredSize = "";
                UnitsRetired = "";
                LengthRetired = "";
                RetiredQty = "";

                // Despite its name, added_by holds the name of the stored procedure that the
                // command below runs. It is not a user name.
                added_by = "Update_Data";

                // Covers reading the controls, every integer conversion, and the stored procedure
                // call. A bad number in any box ends the update in the catch below, before
                // anything is sent.
                try
                {
                // The id is converted once here and then reused for the @file_id parameter. Text
                // such as "1040" becomes 1040. Non-numeric text throws InvalidCastException and an
                // out-of-range number throws OverflowException, and both are shown by the catch.
                int file_id = Conversions.ToInteger(txt_fileid.Text.Trim());

                // Each form type has its own block of controls, and the caption of cmb_formtype
                // picks which block to read. The tests are separate ifs rather than else-ifs, but
                // the literals all differ, so at most one block runs. Most tests compare the
                // untrimmed caption, so extra spaces make no block match.
                if ((cmb_formtype.Text == "FORM-100BLK"))
                {
                    // file_name and file_type are set the same way in every branch: from the
                    // description box and from the form-type caption that was just matched.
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
                    // Falls back to an empty string if the control yields null, so AddWithValue
                    // always receives a string for this parameter. The same guard is repeated for
                    // many of the combo and text values below.
                    if (pipe_size == null)
                        pipe_size = "";
                    pipe_type = cmb_100b_pipekind.Text;
                    pressure = cmb_100b_pressure.Text;
                    size_of_tap = cmb_100b_tapsize.Text;
                    if (size_of_tap == null)
                        size_of_tap = "";
                    // Each single quote is doubled before Conversions.ToInteger parses the text.
                    // "25" stays "25" and becomes 25, while "25'" becomes "25''", which fails to
                    // parse and lands in the catch. An empty box also throws. Decimal text is
                    // rounded to even: "12.5" gives 12 and "13.5" gives 14.
                    length_main_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_100b_mainln_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    length_property_line_to_meter_ft = Conversions.ToInteger(Strings.Replace(txt_100b_propln_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    // lenmtrtomain is a third length that this form fills, next to the two foot
                    // values above. It goes to the @lenmtrtomain parameter.
                    lenmtrtomain = Conversions.ToInteger(Strings.Replace(txt_100b_lenmtrtomain.Text, "'", "''", 1, -1, CompareMethod.Binary));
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
                    // These seven checkboxes are shared by all form panels, so every branch copies
                    // them in the same way. Their values do not depend on which form type is
                    // selected.
                    f_stub = chk_stub.Checked;
                    f_inserted = chk_inserted.Checked;
                    f_retired = chk_retired.Checked;
                    f_leak = ckh_leak.Checked;
                    f_split = chk_split.Checked;
                    f_relocate = chk_relocate.Checked;
                    f_replace = chk_replace.Checked;
                    // The two street location codes also come from shared controls, cmb_loccd_1
                    // and txt_loccd_2, and are null-guarded the same way in every branch.
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";
                    // The installed year, the a_ps reading, the two anode totals, lr and inches_wc
                    // are filled only by the two FORM-100BLK variants; a_ps_reading is also filled
                    // by the three FORM-200BLK variants. Every other form sends these as empty
                    // strings.
                    main_year_installed = txt_100b_installedyear.Text;
                    a_ps_reading = txt_100b_a_ps_reading.Text;
                    total_anodes_1 = txt_100b_tot_anodes_1.Text;
                    total_anodes_17 = txt_100b_tot_anodes_17.Text;
                    lr = txt_100b_lr.Text;
                    inches_wc = txt_100b_incheswc.Text;



                }

                // Mirrors the FORM-100BLK branch field for field but reads the _m copies of its
                // controls. The only exceptions are the shared checkboxes and location codes.
                if ((cmb_formtype.Text == "FORM-100BLK-MISC"))
                {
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
                    // The same quote-doubling integer conversion applies, so a non-numeric entry
                    // in any of these three boxes stops the update.
                    length_main_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_100b_m_mainln_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    length_property_line_to_meter_ft = Conversions.ToInteger(Strings.Replace(txt_100b_m_propln_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    lenmtrtomain = Conversions.ToInteger(Strings.Replace(txt_100b_m_lenmtrtomain.Text, "'", "''", 1, -1, CompareMethod.Binary));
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

                // The FORM-200BLK panels use their own control names. The pressure combo is stored
                // in tested_to, which leaves pressure empty for this form, and the test medium
                // combo is stored in tested_with.
                if ((cmb_formtype.Text == "FORM-200BLK"))
                {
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
                    // The retired date on this panel is what these forms send as @DATE_ABANDON.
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
                    // psig_for_minutes is taken from txt_length1 on this panel, so
                    // @psig_for_minutes carries that box's text for the FORM-200BLK forms.
                    psig_for_minutes = txt_length1.Text;
                    remark = txt_Remarks.Text;
                    if (remark == null)
                        remark = "";
                    PREMISE_NO = txt_200b_premiseno.Text;
                    // The 2 lb system flag is the only panel-specific checkbox read in this
                    // branch.
                    f_2lbsystem = chk2lbSystem.Checked;
                    f_stub = chk_stub.Checked;
                    f_inserted = chk_inserted.Checked;
                    f_retired = chk_retired.Checked;
                    f_leak = ckh_leak.Checked;
                    f_split = chk_split.Checked;
                    f_relocate = chk_relocate.Checked;
                    f_replace = chk_replace.Checked;
                    // Only the main-to-curb foot length is filled here; the other three foot
                    // values and all the inch values stay 0.
                    length_main_to_curb_valve_ft = Conversions.ToInteger(Strings.Replace(txtmainToBackOfCurb.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    // Unlike the other length boxes, this one is converted without quote doubling.
                    // An empty or non-numeric entry still throws and is reported by the catch.
                    lenmtrtomain = Conversions.ToInteger(txt_pipesize_length.Text);
                    a_ps_reading = txtPS_Reading.Text;
                    // The four retired values are read only by the FORM-200BLK branches and are
                    // sent as text, without conversion.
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

                // Same layout as FORM-200BLK, read from the _m copies of its controls, with the
                // same mapping of pressure into tested_to and of txt_length1_m into
                // psig_for_minutes.
                if ((cmb_formtype.Text == "FORM-200BLK-MISC"))
                {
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
                    PREMISE_NO = txt_200b_premiseno_m.Text;
                    f_2lbsystem = chk2lbSystem_m.Checked;
                    f_stub = chk_stub.Checked;
                    f_inserted = chk_inserted.Checked;
                    f_retired = chk_retired.Checked;
                    f_leak = ckh_leak.Checked;
                    f_split = chk_split.Checked;
                    f_relocate = chk_relocate.Checked;
                    f_replace = chk_replace.Checked;
                    // A number is required here, because an empty main-to-back-of-curb box throws
                    // during conversion.
                    length_main_to_curb_valve_ft = Conversions.ToInteger(Strings.Replace(txtmainToBackOfCurb_m.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    lenmtrtomain = Conversions.ToInteger(txt_pipesize_length_m.Text);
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

                // The page-one variant of FORM-200BLK. It reads the unsuffixed address controls
                // and the _p1 copies of the rest, with the same field mapping as the other two
                // 200BLK branches.
                if ((cmb_formtype.Text == "FORM-200BLK-PAGE1"))
                {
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
                    PREMISE_NO = txt_200b_premiseno_p1.Text;
                    f_2lbsystem = chk2lbSystem_p1.Checked;
                    f_stub = chk_stub.Checked;
                    f_inserted = chk_inserted.Checked;
                    f_retired = chk_retired.Checked;
                    f_leak = ckh_leak.Checked;
                    f_split = chk_split.Checked;
                    f_relocate = chk_relocate.Checked;
                    f_replace = chk_replace.Checked;
                    length_main_to_curb_valve_ft = Conversions.ToInteger(Strings.Replace(txtmainToBackOfCurb_p1.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    lenmtrtomain = Conversions.ToInteger(txt_pipesize_length_p1.Text);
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

                // The Yellow card is the only form that fills all eight foot and inch lengths, and
                // one of two, with White, that fills subdivision. It also sets installer and
                // foreman. It does not fill lenmtrtomain, which stays 0.
                if ((cmb_formtype.Text == "Yellow"))
                {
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
                    // Each pair of boxes feeds one measured span. For example, 12 in the foot box
                    // and 6 in the inch box give length_main_to_curb_valve_ft = 12 and
                    // length_main_to_curb_valve_in = 6, sent as separate integers.
                    length_main_to_curb_valve_ft = Conversions.ToInteger(Strings.Replace(txt_y_ser_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    length_main_to_curb_valve_in = Conversions.ToInteger(Strings.Replace(txt_y_ser_in.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    length_curb_valve_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_y_depser_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    length_curb_valve_to_property_line_in = Conversions.ToInteger(Strings.Replace(txt_y_depser_in.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    length_main_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_y_mainln_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    length_main_to_property_line_in = Conversions.ToInteger(Strings.Replace(txt_y_mainln_in.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    length_property_line_to_meter_ft = Conversions.ToInteger(Strings.Replace(txt_y_propln_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    length_property_line_to_meter_in = Conversions.ToInteger(Strings.Replace(txt_y_propln_in.Text, "'", "''", 1, -1, CompareMethod.Binary));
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
                    // installed_by_contractor and foreman are plain text and carry no null guard.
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

                // ORIGINAL reads the largest set of checkboxes of any form: tee, tap tee,
                // galvanized and multimeter appear only here, together with the coating, tap-tee
                // sizes and anode fields it shares with ORIGINAL-R. Pressure, tap size and depth
                // are not read and stay empty.
                if ((cmb_formtype.Text == "ORIGINAL"))
                {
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
                    // The coating type is filled only by ORIGINAL, Form-X, FORM-IX, Form-954 and
                    // ABANDON-I.
                    type_coating = cmb_q_coating.Text;
                    if (type_coating == null)
                        type_coating = "";
                    lenmtrtomain = Conversions.ToInteger(Strings.Replace(txt_q_lenmtrtomain.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    f_noblow = chk_q_noblow.Checked;
                    f_defcoatcor = chk_q_defcoatcor.Checked;
                    // bool.ToString gives "True" or "False", so @f_multimeter is sent as text. For
                    // every other form it stays an empty string rather than false.
                    f_multimeter = chk_q_multimeter.Checked.ToString();
                    f_serstop = chk_q_serstop.Checked;
                    f_cathodpro = chk_q_cathodpro.Checked;
                    f_tee = chk_q_tee.Checked;
                    f_taptee = chk_q_taptee.Checked;
                    f_galvanized = chk_q_galvanized.Checked;
                    // The three tap-tee values are text boxes and are copied as text. Each falls
                    // back to an empty string when null.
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
                    // The insulated and anode-riser flags plus the other-anode text are filled
                    // only by ORIGINAL and ORIGINAL-R.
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

                // The MISC card holds only an address, remark, premise number, card type and the
                // shared checkboxes and codes. It converts no numbers, so none of its boxes can
                // make the conversion throw.
                if ((cmb_formtype.Text == "MISC"))
                {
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
                    // misc_card_type is filled only here and has no null guard.
                    misc_card_type = cmb_l_misCtype.Text;
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";

                }

                // ORIGINAL-R repeats most of ORIGINAL's fields without the tee, tap-tee,
                // galvanized and multimeter checkboxes, and adds the connection-data combo.
                if ((cmb_formtype.Text == "ORIGINAL-R"))
                {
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
                    lenmtrtomain = Conversions.ToInteger(Strings.Replace(txt_r_lenmtrtomain.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    f_noblow = chk_r_noblow.Checked;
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
                    // Only this branch fills connection_data; every other form sends it empty.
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

                // ABANDON-II records the abandonment: the abandon date, the reason, and the
                // no-blow, gas-source, tapping-tee and line-sealed flags. It also fills the main
                // size, type and installer.
                if ((cmb_formtype.Text == "ABANDON-II"))
                {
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
                    DATE_ABANDON = txt_a_dateabandon.Text;
                    f_noblow = chk_a_noblow.Checked;
                    // The gas-source, tapping-tee and line-sealed flags are set only in this
                    // branch and are false for every other form.
                    f_gassource = chk_a_gassource.Checked;
                    f_tappingtee = chk_a_tappingtee.Checked;
                    f_linesealed = chk_a_linesealed.Checked;
                    lenmtrtomain = Conversions.ToInteger(Strings.Replace(txt_a_lenmtrtomain.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    // The abandonment reason comes from a combo and falls back to an empty string
                    // when null.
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

                // Form-X fills the main-to-property-line and property-line-to-meter spans in both
                // feet and inches, and also the coating and lenmtrtomain. All six of these boxes
                // must hold numbers.
                if ((cmb_formtype.Text == "Form-X"))
                {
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
                    length_main_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_x_mainln_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    length_main_to_property_line_in = Conversions.ToInteger(Strings.Replace(txt_x_mainln_in.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    length_property_line_to_meter_ft = Conversions.ToInteger(Strings.Replace(txt_x_propln_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    length_property_line_to_meter_in = Conversions.ToInteger(Strings.Replace(txt_x_propln_in.Text, "'", "''", 1, -1, CompareMethod.Binary));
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
                    type_coating = cmb_x_coating.Text;
                    if (type_coating == null)
                        type_coating = "";
                    lenmtrtomain = Conversions.ToInteger(Strings.Replace(txt_x_lenmtrtomain.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";
                }

                // FORM-IX fills the service work order number, tap size, foreman and coating, and
                // has no length pairs apart from lenmtrtomain.
                if ((cmb_formtype.Text == "FORM-IX"))
                {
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
                    lenmtrtomain = Conversions.ToInteger(Strings.Replace(txt_9_lenmtrtomain.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    type_coating = cmb_9_coating.Text;
                    if (type_coating == null)
                        type_coating = "";
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";



                }

                // The caption is trimmed for this test, unlike most others, so trailing spaces
                // around "Form-954" still select this branch.
                if ((cmb_formtype.Text.Trim() == "Form-954"))
                {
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
                    length_main_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_7_mainln_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    length_main_to_property_line_in = Conversions.ToInteger(Strings.Replace(txt_7_mainln_in.Text, "'", "''", 1, -1, CompareMethod.Binary));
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
                    lenmtrtomain = Conversions.ToInteger(Strings.Replace(txt_7_lenmtrtomain.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    // The nature of work, joint kind, split sleeve, cock location and box kind are
                    // filled only by Form-954, and each is null-guarded.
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
                    type_coating = cmb_7_coating.Text;
                    if (type_coating == null)
                        type_coating = "";
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";
                }

                // Appending an empty string leaves the description unchanged. This panel has no
                // second prefix box, so add_prefix_2 keeps its empty default.
                if ((cmb_formtype.Text == "Orange"))
                {
                    file_name = txt_filedesc.Text + "";
                    file_type = cmb_formtype.Text;
                    add_streetno = txt_3_add1.Text;
                    add_prefix = cmb_3_add2.Text;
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
                    // Orange and White null-guard pipe_type, which the other branches copy without
                    // a check.
                    if (pipe_type == null)
                        pipe_type = "";
                    pressure = cmb_3_pressure.Text;
                    size_of_tap = cmb_3_tapzize.Text;
                    if (size_of_tap == null)
                        size_of_tap = "";
                    // Four foot lengths are read and their inch parts stay 0, so each of these
                    // boxes must hold a whole number.
                    length_main_to_curb_valve_ft = Conversions.ToInteger(Strings.Replace(txt_3_ser_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    length_curb_valve_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_3_depser_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    length_main_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_3_mainln_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    length_property_line_to_meter_ft = Conversions.ToInteger(Strings.Replace(txt_3_propln_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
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

                // White fills subdivision and service number like Yellow, but only three of the
                // length values: two main-to-curb values and one curb-to-property-line foot value.
                // It leaves lenmtrtomain at 0.
                if ((cmb_formtype.Text == "White"))
                {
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
                    length_main_to_curb_valve_ft = Conversions.ToInteger(Strings.Replace(txt_w_ser_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    length_main_to_curb_valve_in = Conversions.ToInteger(Strings.Replace(txt_w_ser_in.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    length_curb_valve_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_w_depser_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    size_of_main = cmb_w_mainsize.Text;
                    if (size_of_main == null)
                        size_of_main = "";
                    type_of_main = cmb_w_maintype.Text;
                    if (type_of_main == null)
                        type_of_main = "";
                    // depth_of_main is null-guarded only in this branch; other branches copy it as
                    // is.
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

                // Form235-B-702 is the only form that fills pipe_condition and the inspection
                // text, which is sent under the parameter name @sceginspect.
                if ((cmb_formtype.Text == "Form235-B-702"))
                {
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
                    lenmtrtomain = Conversions.ToInteger(Strings.Replace(txt_4_lenmtrtomain.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    // Comes from txt_4_sceginspect and is null-guarded like pipe_condition above.
                    secinspected = txt_4_sceginspect.Text;
                    if (secinspected == null)
                        secinspected = "";
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";
                }

                // OD-9-6-38 reads three foot lengths but no main size, main type, depth, test
                // values or lenmtrtomain, so these go to the procedure empty or as 0.
                if ((cmb_formtype.Text == "OD-9-6-38"))
                {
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
                    length_main_to_curb_valve_ft = Conversions.ToInteger(Strings.Replace(txt_5_ser_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    length_curb_valve_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_5_depser_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    length_property_line_to_meter_ft = Conversions.ToInteger(Strings.Replace(txt_5_propln_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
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

                // Form-80I fills the main-to-curb and curb-to-property-line spans in feet and
                // inches, plus the main and test fields and lenmtrtomain.
                if ((cmb_formtype.Text == "Form-80I"))
                {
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
                    length_main_to_curb_valve_ft = Conversions.ToInteger(Strings.Replace(txt_6_ser_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    length_main_to_curb_valve_in = Conversions.ToInteger(Strings.Replace(txt_6_ser_in.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    length_curb_valve_to_property_line_ft = Conversions.ToInteger(Strings.Replace(txt_6_depser_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    length_curb_valve_to_property_line_in = Conversions.ToInteger(Strings.Replace(txt_6_depser_in.Text, "'", "''", 1, -1, CompareMethod.Binary));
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
                    lenmtrtomain = Conversions.ToInteger(Strings.Replace(txt_6_lenmtrtomain.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";
                }

                // Also matched on the trimmed caption. ABANDON-I fills the abandon date and the
                // coating but none of the abandon-reason or gas-source flags that ABANDON-II uses.
                if ((cmb_formtype.Text.Trim() == "ABANDON-I"))
                {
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
                    // This form's abandon date is what gets sent as @DATE_ABANDON.
                    DATE_ABANDON = txt_8_dateabandon.Text;
                    type_coating = cmb_8_coating.Text;
                    if (type_coating == null)
                        type_coating = "";
                    STREET_LOCATION_1_CD = cmb_loccd_1.Text;
                    if (STREET_LOCATION_1_CD == null)
                        STREET_LOCATION_1_CD = "";
                    STREET_LOCATION_2_CD = txt_loccd_2.Text;
                    if (STREET_LOCATION_2_CD == null)
                        STREET_LOCATION_2_CD = "";


                }



                    // Builds a stored-procedure call named by added_by on the shared connection.
                    // Every value gathered above is then attached by parameter name.
                    SqlCommand dcmd = new SqlCommand(added_by, conn);
                    dcmd.CommandType = CommandType.StoredProcedure;
                    // AddWithValue infers each SQL type from the C# value: int values are sent as
                    // Int, bool as Bit and string as NVarChar. Stored-procedure parameters are
                    // matched by name, so the order of these lines does not affect the call.
                    dcmd.Parameters.AddWithValue("@file_id", file_id);
                    dcmd.Parameters.AddWithValue("@file_name", file_name);
                    dcmd.Parameters.AddWithValue("@file_type", file_type);
                    dcmd.Parameters.AddWithValue("@add_streetno", add_streetno);
                    dcmd.Parameters.AddWithValue("@add_prefix", add_prefix);
                    dcmd.Parameters.AddWithValue("@add_prefix_2", add_prefix_2);
                    dcmd.Parameters.AddWithValue("@add_streetname", add_streetname);
                    dcmd.Parameters.AddWithValue("@add_suffix", add_suffix);
                    dcmd.Parameters.AddWithValue("@street_suffix_cd", street_suffix_cd);
                    // Always an empty string in this path, because no branch assigns name.
                    dcmd.Parameters.AddWithValue("@name", name);
                    dcmd.Parameters.AddWithValue("@date_installed", date_installed);
                    dcmd.Parameters.AddWithValue("@city", city);
                    dcmd.Parameters.AddWithValue("@subdivision", subdivision);
                    dcmd.Parameters.AddWithValue("@service_wo_no", service_wo_no);
                    dcmd.Parameters.AddWithValue("@pipe_size", pipe_size);
                    dcmd.Parameters.AddWithValue("@pipe_type", pipe_type);
                    dcmd.Parameters.AddWithValue("@pressure", pressure);
                    dcmd.Parameters.AddWithValue("@size_of_tap", size_of_tap);
                    // The eight ft and in values go out as separate integers, so the Yellow
                    // example above arrives as 12 and 6 rather than as a combined length.
                    dcmd.Parameters.AddWithValue("@length_main_to_curb_valve_ft", length_main_to_curb_valve_ft);
                    dcmd.Parameters.AddWithValue("@length_main_to_curb_valve_in", length_main_to_curb_valve_in);
                    dcmd.Parameters.AddWithValue("@length_curb_valve_to_property_line_ft", length_curb_valve_to_property_line_ft);
                    dcmd.Parameters.AddWithValue("@length_curb_valve_to_property_line_in", length_curb_valve_to_property_line_in);
                    dcmd.Parameters.AddWithValue("@length_main_to_property_line_ft", length_main_to_property_line_ft);
                    dcmd.Parameters.AddWithValue("@length_main_to_property_line_in", length_main_to_property_line_in);
                    dcmd.Parameters.AddWithValue("@length_property_line_to_meter_ft", length_property_line_to_meter_ft);
                    dcmd.Parameters.AddWithValue("@length_property_line_to_meter_in", length_property_line_to_meter_in);
                    dcmd.Parameters.AddWithValue("@size_of_main", size_of_main);
                    dcmd.Parameters.AddWithValue("@type_of_main", type_of_main);
                    dcmd.Parameters.AddWithValue("@depth_of_main", depth_of_main);
                    dcmd.Parameters.AddWithValue("@tested_with", tested_with);
                    dcmd.Parameters.AddWithValue("@tested_to", tested_to);
                    dcmd.Parameters.AddWithValue("@psig_for_minutes", psig_for_minutes);
                    dcmd.Parameters.AddWithValue("@installed_by_contractor", installed_by_contractor);
                    dcmd.Parameters.AddWithValue("@foreman", foreman);
                    dcmd.Parameters.AddWithValue("@remark", remark);
                    dcmd.Parameters.AddWithValue("@PREMISE_NO", PREMISE_NO);
                    // The shared checkbox flags are sent for every form; the form-specific flags
                    // further down arrive as false unless their branch set them.
                    dcmd.Parameters.AddWithValue("@f_stub", f_stub);
                    dcmd.Parameters.AddWithValue("@f_inserted", f_inserted);
                    dcmd.Parameters.AddWithValue("@f_retired", f_retired);
                    dcmd.Parameters.AddWithValue("@f_leak", f_leak);
                    dcmd.Parameters.AddWithValue("@f_split", f_split);
                    dcmd.Parameters.AddWithValue("@pipe_condition", pipe_condition);
                    dcmd.Parameters.AddWithValue("@lenmtrtomain", lenmtrtomain);
                    // The parameter is named @sceginspect while the local is secinspected. Only
                    // Form235-B-702 gives it a non-empty value.
                    dcmd.Parameters.AddWithValue("@sceginspect", secinspected);
                    dcmd.Parameters.AddWithValue("@nature_of_work", nature_of_work);
                    dcmd.Parameters.AddWithValue("@kind_of_joint", kind_of_joint);
                    dcmd.Parameters.AddWithValue("@split_sleeve", split_sleeve);
                    dcmd.Parameters.AddWithValue("@loc_of_cock", loc_of_cock);
                    dcmd.Parameters.AddWithValue("@kind_of_box", kind_of_box);
                    dcmd.Parameters.AddWithValue("@type_coating", type_coating);
                    dcmd.Parameters.AddWithValue("@DATE_ABANDON", DATE_ABANDON);
                    dcmd.Parameters.AddWithValue("@reason_of_abandon", reason_of_abandon);
                    dcmd.Parameters.AddWithValue("@f_noblow", f_noblow);
                    dcmd.Parameters.AddWithValue("@f_gassource", f_gassource);
                    dcmd.Parameters.AddWithValue("@f_tappingtee", f_tappingtee);
                    dcmd.Parameters.AddWithValue("@f_linesealed", f_linesealed);
                    dcmd.Parameters.AddWithValue("@f_defcoatcor", f_defcoatcor);
                    // Sent as the text "True", "False" or "", unlike the other flags, which go out
                    // as bit values.
                    dcmd.Parameters.AddWithValue("@f_multimeter", f_multimeter);
                    dcmd.Parameters.AddWithValue("@f_serstop", f_serstop);
                    dcmd.Parameters.AddWithValue("@f_cathodpro", f_cathodpro);
                    dcmd.Parameters.AddWithValue("@f_tee", f_tee);
                    dcmd.Parameters.AddWithValue("@f_taptee", f_taptee);
                    dcmd.Parameters.AddWithValue("@f_galvanized", f_galvanized);
                    dcmd.Parameters.AddWithValue("@tap_t_size", tap_t_size);
                    dcmd.Parameters.AddWithValue("@tap_t_inlet", tap_t_inlet);
                    dcmd.Parameters.AddWithValue("@tap_t_outlet", tap_t_outlet);
                    dcmd.Parameters.AddWithValue("@f_insulated", f_insulated);
                    dcmd.Parameters.AddWithValue("@f_anoderiser", f_anoderiser);
                    dcmd.Parameters.AddWithValue("@otheranode_lbs", otheranode_lbs);
                    dcmd.Parameters.AddWithValue("@connection_data", connection_data);
                    dcmd.Parameters.AddWithValue("@misc_card_type", misc_card_type);
                    dcmd.Parameters.AddWithValue("@f_relocate", f_relocate);
                    dcmd.Parameters.AddWithValue("@f_replace", f_replace);
                    dcmd.Parameters.AddWithValue("@STREET_LOCATION_1_CD", STREET_LOCATION_1_CD);
                    dcmd.Parameters.AddWithValue("@STREET_LOCATION_2_CD", STREET_LOCATION_2_CD);
                    // Together with the next five, these are text values filled by the FORM-100BLK
                    // branches (a_ps_reading by FORM-200BLK too). They stay empty for other forms.
                    dcmd.Parameters.AddWithValue("@main_year_installed", main_year_installed);
                    dcmd.Parameters.AddWithValue("@a_ps_reading", a_ps_reading);
                    dcmd.Parameters.AddWithValue("@total_anodes_1", total_anodes_1);
                    dcmd.Parameters.AddWithValue("@total_anodes_17", total_anodes_17);
                    dcmd.Parameters.AddWithValue("@lr", lr);
                    dcmd.Parameters.AddWithValue("@inches_wc", inches_wc);
                    // The four retired values are filled only for the FORM-200BLK forms.
                    dcmd.Parameters.AddWithValue("@RetiredSize", RetiredSize);
                    dcmd.Parameters.AddWithValue("@UnitsRetired", UnitsRetired);
                    dcmd.Parameters.AddWithValue("@LengthRetired", LengthRetired);
                    dcmd.Parameters.AddWithValue("@RetiredQty", RetiredQty);
                    // The parameter name starts with a digit; the value is the f_2lbsystem flag.
                    dcmd.Parameters.AddWithValue("@2LbSystem", f_2lbsystem);

                    // The affected-row count is discarded. If the procedure raises an error, the
                    // exception skips update_fileid_status and is reported by the catch.
                    dcmd.ExecuteNonQuery();
                    // Runs only after the procedure call succeeded. Unlike the SUBMIT path, the
                    // update does not move on to the next file, so the edited record stays on
                    // screen.
                    update_fileid_status(txt_fileid.Text.Trim());

                }
                catch (Exception ex)
                {
                    // Conversion errors from any form box and database errors from the procedure
                    // call arrive here. The user sees only the message text, and no status update
                    // is made for a failed update.
                    ProjectData.SetProjectError(ex);
                    Exception exp = ex;
                    Interaction.MsgBox(exp.Message, MsgBoxStyle.OkOnly);
                    ProjectData.ClearProjectError();
                }
            }
            // Closes conn when the handler runs to its end along either path. A return taken
            // earlier in the handler leaves before this check.
            if (conn.State == ConnectionState.Open) conn.Close();
        }
    }
}
