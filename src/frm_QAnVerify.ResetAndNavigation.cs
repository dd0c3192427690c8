/*
 * Clears the entry controls for one form type and steps through image records by id. resetfiledata
 * always resets a few shared check boxes and location fields, then clears only the panel whose
 * name equals the trimmed text of cmb_formtype. The three navigation handlers read the current id
 * from txt_fileid and ask getprev_fileid or getnext_fileid (or getfirst_fileid, after
 * confirmation) for a target id. A result above zero is passed to getfiledetail, and anything else
 * shows a message. The handlers depend on txt_fileid holding an integer, and resetfiledata depends
 * on cmb_formtype holding one of the exact type names it tests.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Drawing;
using System.Windows.Forms;

namespace Service_Order_DRATAVIO
{
    public partial class frm_QAnVerify : Form
    {

        /// <summary>
        /// Clears the entry fields for one form type only, chosen by cmb_formtype. The fields
        /// shared by all forms are cleared first, so they are reset even when the type matches no
        /// branch.
        /// </summary>
        private void resetfiledata()
        {
            // Setting Checked to false raises CheckedChanged only for a box that was checked, so
            // any handler attached to these boxes can run during the reset.
            chk_stub.Checked = false;
            chk_inserted.Checked = false;
            chk_retired.Checked = false;
            ckh_leak.Checked = false;
            chk_split.Checked = false;
            // The location combo is set to a single space, not an empty string. A check that calls
            // Trim() treats it as blank, but a direct comparison with "" does not.
            cmb_loccd_1.Text = " ";
            // The second location field is a text box and is cleared to an empty string, unlike
            // the location combo above it, which gets one space.
            txt_loccd_2.Text = "";
            // Only the panel whose name exactly matches the trimmed form type is cleared. The
            // comparison is case-sensitive, so a type that matches no branch resets only the
            // shared check boxes and location fields above.
            if (cmb_formtype.Text.Trim()== "FORM-100BLK")
            {
                // The first address part is a text box and is always cleared to an empty string.
                // The combos for the other address parts mix one space and empty strings.
                txt_100b_add1.Text = "";
                // Several address combos are set to one space while the others are set to an empty
                // string. Any code that reads these values must trim them before testing for
                // blank.
                cmb_100b_add2.Text = " ";
                cmb_100b_add2_1.Text = " ";
                // The remaining address combos are emptied outright, so either a trimmed check or
                // a direct comparison with "" sees them as blank.
                cmb_100b_add3.Text = "";
                cmb_100b_add4_1.Text = "";
                cmb_100b_add4.Text = "";
                // Date fields are cleared as plain text, so code that parses them after a reset
                // receives an empty string, not a default date.
                txt_100b_dated.Text = "";
                txt_100b_dateabandon.Text = "";
                // Setting SelectedIndex to -1 clears the list selection instead of writing text.
                // This keeps the combo from holding a value that is not in its list.
                cmb_100b_city.SelectedIndex = -1;
                // Setting SelectedIndex raises SelectedIndexChanged only when the index actually
                // changes, so combos that already had no selection fire no event here.
                cmb_100b_pipesize.SelectedIndex = -1;
                cmb_100b_pipekind.SelectedIndex = -1;
                cmb_100b_pressure.SelectedIndex = -1;
                cmb_100b_tapsize.SelectedIndex = -1;
                // The footage fields are left empty, not set to zero, so anything converting them
                // to numbers after a reset must handle an empty string.
                txt_100b_mainln_ft.Text = "";
                txt_100b_propln_ft.Text = "";
                txt_100b_lenmtrtomain.Text = "";
                cmb_100b_mainsize.SelectedIndex = -1;
                cmb_100b_maintype.SelectedIndex = -1;
                txt_100b_deptmain.Text = "";
                // Both tested-with and tested-to lists are cleared together, so neither keeps a
                // value from the previous record.
                cmb_100b_testedwith.SelectedIndex = -1;
                cmb_100b_testedto.SelectedIndex = -1;
                txt_100b_psigmin.Text = "";
                txt_100b_remark.Text = "";
                txt_100b_premiseno.Text = "";
                txt_100b_installedyear.Text = "";
                txt_100b_a_ps_reading.Text = "";
                // The two anode total fields are separate controls, and each must be cleared.
                txt_100b_tot_anodes_1.Text = "";
                txt_100b_tot_anodes_17.Text = "";
                txt_100b_lr.Text = "";
                txt_100b_incheswc.Text = "";
            }
            else if (cmb_formtype.Text.Trim() == "FORM-100BLK-MISC")
            {
                // The MISC variant of the 100BLK form mirrors the plain 100BLK branch field for
                // field, using controls with the _m_ infix. If a field is added to one branch, it
                // has to be added to the other as well.
                txt_100b_m_add1.Text = "";
                // As in the 100BLK branch, both add2 combos take a single space rather than an
                // empty string.
                cmb_100b_m_add2.Text = " ";
                cmb_100b_m_add2_1.Text = " ";
                cmb_100b_m_add3.Text = "";
                cmb_100b_m_add4_1.Text = "";
                cmb_100b_m_add4.Text = "";
                txt_100b_m_dated.Text = "";
                txt_100b_m_dateabandon.Text = "";
                cmb_100b_m_city.SelectedIndex = -1;
                cmb_100b_m_pipesize.SelectedIndex = -1;
                cmb_100b_m_pipekind.SelectedIndex = -1;
                cmb_100b_m_pressure.SelectedIndex = -1;
                cmb_100b_m_tapsize.SelectedIndex = -1;
                txt_100b_m_mainln_ft.Text = "";
                txt_100b_m_propln_ft.Text = "";
                txt_100b_m_lenmtrtomain.Text = "";
                cmb_100b_m_mainsize.SelectedIndex = -1;
                cmb_100b_m_maintype.SelectedIndex = -1;
                txt_100b_m_deptmain.Text = "";
                cmb_100b_m_testedwith.SelectedIndex = -1;
                cmb_100b_m_testedto.SelectedIndex = -1;
                txt_100b_m_psigmin.Text = "";
                txt_100b_m_remark.Text = "";
                txt_100b_m_premiseno.Text = "";
                txt_100b_m_installedyear.Text = "";
                txt_100b_m_a_ps_reading.Text = "";
                txt_100b_m_tot_anodes_1.Text = "";
                txt_100b_m_tot_anodes_17.Text = "";
                txt_100b_m_lr.Text = "";
                txt_100b_m_incheswc.Text = "";
            }
            else if (cmb_formtype.Text.Trim() == "FORM-200BLK")
            {
                // The 200BLK branch uses controls without a form prefix. Here the address controls
                // carry the suffixes 1, 11 and 22, which tell them apart from the PAGE1 copies
                // cleared in the next branch.
                txthouseNo1.Text = "";
                // The two prefix combos get one space, while the street name and suffix combos
                // below are emptied.
                cmbPrefix11.Text = " ";
                cmbPrefix22.Text = " ";
                cmbStreetname1.Text = "";
                cmbsuffix12.Text = "";
                cmbsuffix22.Text = "";
                txtDate1.Text = "";
                // The retired date is cleared together with the main date, so no retirement date
                // carries over to the next record.
                txt_Retired_date.Text = "";
                // This 200BLK city combo is cleared through Text, not SelectedIndex, unlike the
                // city combos on the 100BLK forms.
                cmb_200b_city.Text = "";
                cmb_pipe_size.SelectedIndex = -1;
                cmb_typeofservice.SelectedIndex = -1;
                cmbPressure.SelectedIndex = -1;
                cmb_main_size.SelectedIndex = -1;
                cmb_main_type.SelectedIndex = -1;
                cmbTapSize.SelectedIndex = -1;
                txtDepthMain.Text = "";
                cmbMedium.SelectedIndex = -1;
                txt_length1.Text = "";
                txt_Remarks.Text = "";
                // chk2lbSystem is reset inside this branch, not with the shared check boxes. Each
                // 200BLK variant therefore clears only its own copy of this box.
                chk2lbSystem.Checked = false;
                txt_200b_premiseno.Text = "";
                txtmainToBackOfCurb.Text = "";
                txt_pipesize_length.Text = "";
                txtPS_Reading.Text = "";
                // The retired-size list and the three retired quantity fields form one group, and
                // all four are cleared.
                cmbRetiredSize.SelectedIndex = -1;
                txtUnitsRetired.Text = "";
                txtLengthRetired.Text = "";
                txtRetiredQnty.Text = "";
            }
            else if (cmb_formtype.Text.Trim() == "FORM-200BLK-PAGE1")
            {
                // PAGE1 uses address controls with no suffix (txthouseNo, cmbPrefix1,
                // cmbStreetname) and _p1 on the rest. It shares no controls with the 200BLK branch
                // above.
                txthouseNo.Text = "";
                cmbPrefix1.Text = " ";
                cmbPrefix2.Text = " ";
                cmbStreetname.Text = "";
                cmbsuffix1.Text = "";
                cmbsuffix2.Text = "";
                txtDate_p1.Text = "";
                txt_Retired_date_p1.Text = "";
                // As in 200BLK, the city combo is emptied through Text rather than by clearing the
                // selection.
                cmb_200b_city_p1.Text = "";
                cmb_pipe_size_p1.SelectedIndex = -1;
                cmb_typeofservice_p1.SelectedIndex = -1;
                cmbPressure_p1.SelectedIndex = -1;
                cmb_main_size_p1.SelectedIndex = -1;
                cmb_main_type_p1.SelectedIndex = -1;
                cmbTapSize_p1.SelectedIndex = -1;
                txtDepthMain_p1.Text = "";
                cmbMedium_p1.SelectedIndex = -1;
                cmbPressure_p1.SelectedIndex = -1;
                txt_length1_p1.Text = "";
                txt_Remarks_p1.Text = "";
                // This is the PAGE1 copy of the system check box, cleared only when PAGE1 is the
                // selected type.
                chk2lbSystem_p1.Checked = false;
                txt_200b_premiseno_p1.Text = "";
                txtmainToBackOfCurb_p1.Text = "";
                txt_pipesize_length_p1.Text = "";
                txtPS_Reading_p1.Text = "";
                cmbRetiredSize_p1.SelectedIndex = -1;
                txtUnitsRetired_p1.Text = "";
                txtLengthRetired_p1.Text = "";
                txtRetiredQnty_p1.Text = "";
            }
            else if (cmb_formtype.Text.Trim() == "FORM-200BLK-MISC")
            {
                // The 200BLK MISC variant follows the same field list as PAGE1, with the _m suffix
                // on every control.
                txthouseNo_m.Text = "";
                cmbPrefix1_m.Text = " ";
                cmbPrefix2_m.Text = " ";
                cmbStreetname_m.Text = "";
                cmbsuffix1_m.Text = "";
                cmbsuffix2_m.Text = "";
                txtDate_m.Text = "";
                txt_Retired_date_m.Text = "";
                // The city combo is emptied through Text here too, in line with the other 200BLK
                // variants.
                cmb_200b_city_m.Text = "";
                cmb_pipe_size_m.SelectedIndex = -1;
                cmb_typeofservice_m.SelectedIndex = -1;
                cmbPressure_m.SelectedIndex = -1;
                cmb_main_size_m.SelectedIndex = -1;
                cmb_main_type_m.SelectedIndex = -1;
                cmbTapSize_m.SelectedIndex = -1;
                txtDepthMain_m.Text = "";
                cmbMedium_m.SelectedIndex = -1;
                cmbPressure_m.SelectedIndex = -1;
                txt_length1_m.Text = "";
                txt_Remarks_m.Text = "";
                chk2lbSystem_m.Checked = false;
                txt_200b_premiseno_m.Text = "";
                txtmainToBackOfCurb_m.Text = "";
                txt_pipesize_length_m.Text = "";
                txtPS_Reading_m.Text = "";
                cmbRetiredSize_m.SelectedIndex = -1;
                txtUnitsRetired_m.Text = "";
                txtLengthRetired_m.Text = "";
                txtRetiredQnty_m.Text = "";
            }
            else if (cmb_formtype.Text.Trim() == "Yellow")
            {
                // From this branch on, each form clears its first add2 combo to an empty string
                // and gives only add2_1 a single space. On the 100BLK forms, both add2 combos get
                // a space.
                txt_y_add1.Text = "";
                cmb_y_add2.Text = "";
                cmb_y_add2_1.Text = " ";
                cmb_y_add3.Text = "";
                cmb_y_add4_1.Text = "";
                cmb_y_add4.Text = "";
                txt_y_dated.Text = "";
                // The Yellow city combo is cleared by selection, unlike the 200BLK and Orange city
                // combos, which are cleared through Text.
                cmb_y_city.SelectedIndex = -1;
                txt_y_subdiv.Text = "";
                txt_y_serno.Text = "";
                cmb_y_pipesize.SelectedIndex = -1;
                cmb_y_pipekind.SelectedIndex = -1;
                cmb_y_pressure.SelectedIndex = -1;
                cmb_y_tapzize.SelectedIndex = -1;
                // Lengths and depths are kept as separate feet and inch fields, and both halves of
                // each pair are cleared.
                txt_y_ser_ft.Text = "";
                txt_y_ser_in.Text = "";
                txt_y_depser_ft.Text = "";
                txt_y_depser_in.Text = "";
                txt_y_mainln_ft.Text = "";
                txt_y_mainln_in.Text = "";
                txt_y_propln_ft.Text = "";
                txt_y_propln_in.Text = "";
                cmb_y_mainsize.SelectedIndex = -1;
                cmb_y_maintype.SelectedIndex = -1;
                txt_y_deptmain.Text = "";
                cmb_y_testedwith.SelectedIndex = -1;
                cmb_y_testedto.SelectedIndex = -1;
                txt_y_psigmin.Text = "";
                // The installer and foreman names are free text and are emptied with the other
                // entry fields.
                txt_y_installedby.Text = "";
                txt_y_foreman.Text = "";
                txt_y_remark.Text = "";
                txt_y_premiseno.Text = "";
            }
            else if (cmb_formtype.Text.Trim() == "ORIGINAL")
            {
                // The type test is an exact whole-string comparison, so "ORIGINAL" reaches only
                // this branch and never the ORIGINAL-R branch below.
                txt_q_add1.Text = "";
                cmb_q_add2.Text = "";
                cmb_q_add2_1.Text = " ";
                cmb_q_add3.Text = "";
                cmb_q_add4_1.Text = "";
                cmb_q_add4.Text = "";
                txt_q_dated.Text = "";
                cmb_q_city.SelectedIndex = -1;
                cmb_q_pipesize.SelectedIndex = -1;
                cmb_q_pipekind.SelectedIndex = -1;
                cmb_q_mainsize.SelectedIndex = -1;
                cmb_q_maintype.SelectedIndex = -1;
                cmb_q_testedwith.SelectedIndex = -1;
                cmb_q_testedto.SelectedIndex = -1;
                txt_q_psigmin.Text = "";
                txt_q_remark.Text = "";
                txt_q_premiseno.Text = "";
                txt_q_lenmtrtomain.Text = "";
                cmb_q_coating.SelectedIndex = -1;
                // The ORIGINAL form has a block of option check boxes. Every one of them is
                // unchecked, so no option from the previous record stays ticked.
                chk_q_noblow.Checked = false;
                chk_q_defcoatcor.Checked = false;
                chk_q_multimeter.Checked = false;
                chk_q_serstop.Checked = false;
                chk_q_cathodpro.Checked = false;
                chk_q_tee.Checked = false;
                chk_q_taptee.Checked = false;
                chk_q_galvanized.Checked = false;
                // The three tt fields are text boxes and are cleared to empty strings.
                txt_q_ttsize.Text = "";
                txt_q_ttinlet.Text = "";
                txt_q_ttoutlet.Text = "";
                chk_q_insulated.Checked = false;
                chk_q_anoderiser.Checked = false;
                txt_q_otheranode.Text = "";
            }
            else if (cmb_formtype.Text.Trim() == "MISC")
            {
                // This plain MISC type is separate from FORM-100BLK-MISC and FORM-200BLK-MISC.
                // Because the comparison is exact, only a type of exactly "MISC" clears these
                // controls.
                txt_l_add1.Text = "";
                cmb_l_add2.Text = "";
                cmb_l_add2_1.Text = " ";
                cmb_l_add3.Text = "";
                cmb_l_add4_1.Text = "";
                cmb_l_add4.Text = "";
                txt_l_remark.Text = "";
                txt_l_premiseno.Text = "";
                // The MISC type combo is cleared through Text, not by selection, so a list
                // selection it held may not be removed by this line.
                cmb_l_misCtype.Text = "";
            }
            else if (cmb_formtype.Text.Trim() == "ORIGINAL-R")
            {
                // ORIGINAL-R has its own _r_ controls. Its list of check boxes is shorter than
                // ORIGINAL's, with no multimeter, tee, tap tee or galvanized boxes.
                txt_r_add1.Text = "";
                cmb_r_add2.Text = "";
                cmb_r_add2_1.Text = " ";
                cmb_r_add3.Text = "";
                cmb_r_add4_1.Text = "";
                cmb_r_add4.Text = "";
                txt_r_dated.Text = "";
                cmb_r_city.SelectedIndex = -1;
                cmb_r_pipesize.SelectedIndex = -1;
                cmb_r_pipekind.SelectedIndex = -1;
                cmb_r_mainsize.SelectedIndex = -1;
                cmb_r_maintype.SelectedIndex = -1;
                cmb_r_testedwith.SelectedIndex = -1;
                cmb_r_testedto.SelectedIndex = -1;
                txt_r_psigmin.Text = "";
                txt_r_remark.Text = "";
                txt_r_premiseno.Text = "";
                txt_r_lenmtrtomain.Text = "";
                chk_r_noblow.Checked = false;
                chk_r_defcoatcor.Checked = false;
                chk_r_serstop.Checked = false;
                chk_r_cathodpro.Checked = false;
                txt_r_ttsize.Text = "";
                txt_r_ttinlet.Text = "";
                txt_r_ttoutlet.Text = "";
                chk_r_insulated.Checked = false;
                chk_r_anoderiser.Checked = false;
                txt_r_otheranode.Text = "";
                // Text is cleared first, and then the list selection is cleared as well, so
                // neither typed text nor a selected item stays in the combo.
                cmb_r_connection_data.Text = "";
                cmb_r_connection_data.SelectedIndex = -1;
            }
            else if (cmb_formtype.Text.Trim() == "ABANDON-II")
            {
                // ABANDON-II has no plain date field. Its abandon date is cleared separately
                // below.
                txt_a_add1.Text = "";
                cmb_a_add2.Text = "";
                cmb_a_add2_1.Text = " ";
                cmb_a_add3.Text = "";
                cmb_a_add4_1.Text = "";
                cmb_a_add4.Text = "";
                cmb_a_city.SelectedIndex = -1;
                cmb_a_mainsize.SelectedIndex = -1;
                cmb_a_maintype.SelectedIndex = -1;
                cmb_a_testedwith.SelectedIndex = -1;
                txt_a_installedby.Text = "";
                txt_a_remark.Text = "";
                txt_a_premiseno.Text = "";
                txt_a_lenmtrtomain.Text = "";
                txt_a_dateabandon.Text = "";
                // The reason-for-abandoning list is cleared by selection, so no reason stays
                // chosen for the next record.
                cmb_a_reasonabandon.SelectedIndex = -1;
                // All four ABANDON-II check boxes are unchecked here, because the shared reset at
                // the top does not cover them.
                chk_a_noblow.Checked = false;
                chk_a_gassource.Checked = false;
                chk_a_tappingtee.Checked = false;
                chk_a_linesealed.Checked = false;
            }
            else if (cmb_formtype.Text.Trim() == "Form-X")
            {
                // The type names use mixed case, and the comparison is case-sensitive. For
                // example, a type of "FORM-X" would match no branch, and only the shared fields
                // would be cleared.
                txt_x_add1.Text = "";
                cmb_x_add2.Text = "";
                cmb_x_add2_1.Text = " ";
                cmb_x_add3.Text = "";
                cmb_x_add4_1.Text = "";
                cmb_x_add4.Text = "";
                txt_x_dated.Text = "";
                cmb_x_city.SelectedIndex = -1;
                cmb_x_pipesize.SelectedIndex = -1;
                cmb_x_pipekind.SelectedIndex = -1;
                txt_x_mainln_ft.Text = "";
                txt_x_mainln_in.Text = "";
                txt_x_propln_ft.Text = "";
                txt_x_propln_in.Text = "";
                cmb_x_mainsize.SelectedIndex = -1;
                cmb_x_maintype.SelectedIndex = -1;
                cmb_x_testedwith.SelectedIndex = -1;
                cmb_x_testedto.SelectedIndex = -1;
                txt_x_installedby.Text = "";
                txt_x_remark.Text = "";
                txt_x_premiseno.Text = "";
                txt_x_lenmtrtomain.Text = "";
                // The coating list is cleared by selection, as it is in the ORIGINAL, FORM-IX,
                // Form-954 and ABANDON-I branches.
                cmb_x_coating.SelectedIndex = -1;
            }
            else if (cmb_formtype.Text.Trim() == "FORM-IX")
            {
                // FORM-IX is written in capitals here, while Form-X above is not. Each string must
                // match the combo text exactly.
                txt_9_add1.Text = "";
                cmb_9_add2.Text = "";
                cmb_9_add2_1.Text = " ";
                cmb_9_add3.Text = "";
                cmb_9_add4_1.Text = "";
                cmb_9_add4.Text = "";
                txt_9_dated.Text = "";
                cmb_9_city.SelectedIndex = -1;
                txt_9_serno.Text = "";
                cmb_9_pipesize.SelectedIndex = -1;
                cmb_9_pipekind.SelectedIndex = -1;
                cmb_9_tapzize.SelectedIndex = -1;
                cmb_9_mainsize.SelectedIndex = -1;
                cmb_9_maintype.SelectedIndex = -1;
                txt_9_foreman.Text = "";
                txt_9_remark.Text = "";
                txt_9_premiseno.Text = "";
                txt_9_lenmtrtomain.Text = "";
                cmb_9_coating.SelectedIndex = -1;
            }
            else if (cmb_formtype.Text.Trim() == "Form-954")
            {
                // Form-954 uses the _7_ controls and adds work, joint, sleeve, cock and box fields
                // that no other branch clears.
                txt_7_add1.Text = "";
                cmb_7_add2.Text = "";
                cmb_7_add2_1.Text = " ";
                cmb_7_add3.Text = "";
                cmb_7_add4_1.Text = "";
                cmb_7_add4.Text = "";
                txt_7_dated.Text = "";
                cmb_7_city.SelectedIndex = -1;
                cmb_7_pipesize.SelectedIndex = -1;
                cmb_7_pipekind.SelectedIndex = -1;
                cmb_7_tapzize.SelectedIndex = -1;
                txt_7_mainln_ft.Text = "";
                txt_7_mainln_in.Text = "";
                cmb_7_mainsize.SelectedIndex = -1;
                cmb_7_maintype.SelectedIndex = -1;
                txt_7_remark.Text = "";
                txt_7_premiseno.Text = "";
                txt_7_lenmtrtomain.Text = "";
                // These two lists are cleared by selection, while the three fields after them are
                // text boxes emptied through Text.
                cmb_7_naturework.SelectedIndex = -1;
                cmb_7_kindjoint.SelectedIndex = -1;
                txt_7_splitsleeve.Text = "";
                txt_7_loccock.Text = "";
                txt_7_kindbox.Text = "";
                cmb_7_coating.SelectedIndex = -1;
            }
            else if (cmb_formtype.Text.Trim() == "ABANDON-I")
            {
                // ABANDON-I uses the _8_ controls and clears both a plain date and an abandon
                // date.
                txt_8_add1.Text = "";
                cmb_8_add2.Text = "";
                cmb_8_add2_1.Text = " ";
                cmb_8_add3.Text = "";
                cmb_8_add4_1.Text = "";
                cmb_8_add4.Text = "";
                txt_8_dated.Text = "";
                cmb_8_city.SelectedIndex = -1;
                cmb_8_mainsize.SelectedIndex = -1;
                cmb_8_maintype.SelectedIndex = -1;
                txt_8_remark.Text = "";
                txt_8_premiseno.Text = "";
                txt_8_dateabandon.Text = "";
                cmb_8_coating.SelectedIndex = -1;
            }
            else if (cmb_formtype.Text.Trim() == "Form-80I")
            {
                // Form-80I uses the _6_ controls. Its service length and depth are kept as feet
                // and inch pairs.
                txt_6_add1.Text = "";
                cmb_6_add2.Text = "";
                cmb_6_add2_1.Text = " ";
                cmb_6_add3.Text = "";
                cmb_6_add4_1.Text = "";
                cmb_6_add4.Text = "";
                txt_6_dated.Text = "";
                cmb_6_city.SelectedIndex = -1;
                cmb_6_pipesize.SelectedIndex = -1;
                cmb_6_pipekind.SelectedIndex = -1;
                cmb_6_pipekind.SelectedIndex = -1;
                txt_6_ser_ft.Text = "";
                txt_6_ser_in.Text = "";
                txt_6_depser_ft.Text = "";
                txt_6_depser_in.Text = "";
                cmb_6_mainsize.SelectedIndex = -1;
                cmb_6_maintype.SelectedIndex = -1;
                txt_6_deptmain.Text = "";
                cmb_6_testedwith.SelectedIndex = -1;
                cmb_6_testedto.SelectedIndex = -1;
                txt_6_psigmin.Text = "";
                txt_6_remark.Text = "";
                txt_6_premiseno.Text = "";
                txt_6_lenmtrtomain.Text = "";
            }
            else if (cmb_formtype.Text.Trim() == "OD-9-6-38")
            {
                // OD-9-6-38 uses the _5_ controls and keeps only feet fields, with no inch fields.
                txt_5_add1.Text = "";
                cmb_5_add2.Text = "";
                cmb_5_add2_1.Text = " ";
                cmb_5_add3.Text = "";
                cmb_5_add4_1.Text = "";
                cmb_5_add4.Text = "";
                txt_5_dated.Text = "";
                cmb_5_city.SelectedIndex = -1;
                txt_5_serno.Text = "";
                cmb_5_pipesize.SelectedIndex = -1;
                cmb_5_pipekind.SelectedIndex = -1;
                txt_5_ser_ft.Text = "";
                txt_5_depser_ft.Text = "";
                txt_5_propln_ft.Text = "";
                txt_5_remark.Text = "";
                txt_5_premiseno.Text = "";
            }
            else if (cmb_formtype.Text.Trim() == "Form235-B-702")
            {
                // Form235-B-702 uses the _4_ controls. Its condition combo is cleared through
                // Text, while its other lists are cleared by selection.
                txt_4_add1.Text = "";
                cmb_4_add2.Text = "";
                cmb_4_add2_1.Text = " ";
                cmb_4_add3.Text = "";
                cmb_4_add4_1.Text = "";
                cmb_4_add4.Text = "";
                txt_4_dated.Text = "";
                cmb_4_city.SelectedIndex = -1;
                cmb_4_pipesize.SelectedIndex = -1;
                cmb_4_pipekind.SelectedIndex = -1;
                cmb_4_pressure.SelectedIndex = -1;
                cmb_4_mainsize.SelectedIndex = -1;
                cmb_4_maintype.SelectedIndex = -1;
                txt_4_deptmain.Text = "";
                cmb_4_testedwith.SelectedIndex = -1;
                cmb_4_testedto.SelectedIndex = -1;
                txt_4_psigmin.Text = "";
                txt_4_installedby.Text = "";
                txt_4_foreman.Text = "";
                txt_4_remark.Text = "";
                txt_4_premiseno.Text = "";
                cmb_4_condition.Text = "";
                txt_4_lenmtrtomain.Text = "";
                // This inspection field is last in the branch and is cleared like every other text
                // box here.
                txt_4_sceginspect.Text = "";
            }
            else if (cmb_formtype.Text.Trim() == "White")
            {
                // The White branch clears nearly the same fields as Yellow, using the _w_
                // controls. It has no main or proposed length fields.
                txt_w_add1.Text = "";
                cmb_w_add2.Text = "";
                cmb_w_add2_1.Text = " ";
                cmb_w_add3.Text = "";
                cmb_w_add4_1.Text = "";
                cmb_w_add4.Text = "";
                txt_w_dated.Text = "";
                cmb_w_city.SelectedIndex = -1;
                txt_w_subdiv.Text = "";
                txt_w_serno.Text = "";
                cmb_w_pipesize.SelectedIndex = -1;
                cmb_w_pipekind.SelectedIndex = -1;
                cmb_w_pressure.SelectedIndex = -1;
                cmb_w_tapzize.SelectedIndex = -1;
                txt_w_ser_ft.Text = "";
                txt_w_ser_in.Text = "";
                txt_w_depser_ft.Text = "";
                cmb_w_mainsize.SelectedIndex = -1;
                cmb_w_maintype.SelectedIndex = -1;
                txt_w_deptmain.Text = "";
                cmb_w_testedwith.SelectedIndex = -1;
                cmb_w_testedto.SelectedIndex = -1;
                txt_w_psigmin.Text = "";
                txt_w_installedby.Text = "";
                txt_w_foreman.Text = "";
                txt_w_remark.Text = "";
                txt_w_premiseno.Text = "";
            }
            else if (cmb_formtype.Text.Trim() == "Orange")
            {
                // Orange is the last branch tested. A type that reaches this point without
                // matching anything leaves every panel as it was.
                txt_3_add1.Text = "";
                cmb_3_add2.Text = "";
                cmb_3_add2_1.Text = " ";
                cmb_3_add3.Text = "";
                cmb_3_add4_1.Text = "";
                cmb_3_add4.Text = "";
                txt_3_dated.Text = "";
                // The Orange city combo is emptied through Text, so a list selection it held may
                // remain.
                cmb_3_city.Text = "";
                cmb_3_pipesize.SelectedIndex = -1;
                cmb_3_pipekind.SelectedIndex = -1;
                cmb_3_pressure.SelectedIndex = -1;
                cmb_3_tapzize.SelectedIndex = -1;
                txt_3_ser_ft.Text = "";
                txt_3_depser_ft.Text = "";
                txt_3_mainln_ft.Text = "";
                txt_3_propln_ft.Text = "";
                // Main type is cleared before main size here, the reverse of the other branches.
                // Each line sets a separate control, so the order has no effect on the result.
                cmb_3_maintype.SelectedIndex = -1;
                cmb_3_mainsize.SelectedIndex = -1;
                txt_3_installedby.Text = "";
                txt_3_remark.Text = "";
                txt_3_premiseno.Text = "";
            }
        }

        /// <summary>
        /// Jumps to the first image record, starting from the id currently shown. The user must
        /// confirm first, because the jump leaves the current position.
        /// </summary>
        private void btn_first_Click(object sender, EventArgs e)
        {
            // Interaction.MsgBox returns a MsgBoxResult, which is cast to DialogResult. OK and
            // Cancel have the same numeric values in both enums, so the Cancel test below still
            // holds after the cast.
            DialogResult MsgBoxResult = (DialogResult)Interaction.MsgBox("Are you sure, you want to go to first record?", MsgBoxStyle.OkCancel, "Data QA / Verification");
            // Only Cancel stops the jump. Closing the box with Esc or the close button also
            // returns Cancel, so nothing moves in that case either.
            if (MsgBoxResult == DialogResult.Cancel)
            {
            }
            else
            {
                // The current id is read from the text box each time, so an empty or non-numeric
                // value makes Conversions.ToInteger throw before any lookup happens. The lookup
                // returns an object, so a late-bound comparison is used. Any result of 0 or less
                // means there is no record to move to.
                if (Operators.ConditionalCompareObjectGreater(this.getfirst_fileid(Conversions.ToInteger(txt_fileid.Text.Trim())), 0, false))
                {
                    // The lookup runs a second time here rather than reusing the first result.
                    // Both calls must return the same id, otherwise the record loaded may differ
                    // from the one that passed the check above.
                    this.getfiledetail(Conversions.ToInteger(this.getfirst_fileid(Conversions.ToInteger(txt_fileid.Text.Trim()))));
                }
                else
                {
                    // Shown when the lookup returns 0 or less. The form keeps the current record
                    // and its fields.
                    Interaction.MsgBox("No More image files available.", MsgBoxStyle.Information, "First Image");
                }
            }
        }

        /// <summary>
        /// Moves to the previous image record, starting from the id currently shown in txt_fileid.
        /// </summary>
        private void btn_prev_Click(object sender, EventArgs e)
        {
            // Unlike the first-record button, stepping back asks for no confirmation. A result of
            // 0 or less means there is no earlier image, and the current record stays loaded.
            if (Operators.ConditionalCompareObjectGreater(this.getprev_fileid(Conversions.ToInteger(txt_fileid.Text.Trim())), 0, false))
            {
                // The previous id is looked up again here, so it must not change between this call
                // and the check above.
                this.getfiledetail(Conversions.ToInteger(this.getprev_fileid(Conversions.ToInteger(txt_fileid.Text.Trim()))));
            }
            else
            {
                // The message title names the direction, so the user can tell which button found
                // no record. txt_fileid still holds the same id, so pressing the button again
                // repeats the same lookup with the same input.
                Interaction.MsgBox("No More image files available.", MsgBoxStyle.Information, "Previous Image");
            }
        }

        /// <summary>
        /// Moves to the next image record, starting from the id currently shown in txt_fileid.
        /// </summary>
        private void btn_next_Click(object sender, EventArgs e)
        {
            // A result of 0 or less means there is no later image. In that case the form keeps
            // showing the current record and only the message appears.
            if (Operators.ConditionalCompareObjectGreater(this.getnext_fileid(Conversions.ToInteger(txt_fileid.Text.Trim())), 0, false))
            {
                // The next id is looked up again here, so it must not change between this call and
                // the check above.
                this.getfiledetail(Conversions.ToInteger(this.getnext_fileid(Conversions.ToInteger(txt_fileid.Text.Trim()))));
            }
            else
            {
                // For example, if getnext_fileid returns 0 for the id in txt_fileid, the check
                // above fails and only this box appears. The id and the fields stay unchanged.
                Interaction.MsgBox("No More image files available.", MsgBoxStyle.Information, "Next Image");
            }
        }
    }
}
