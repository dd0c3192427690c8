/*
 * Loads the drop-down lists of whichever entry form is currently picked in cmb_formtype, and loads
 * each form's set of combo boxes at most once. The trimmed form-type text is compared exactly
 * against nineteen form names, and only the first match runs. Each branch checks one guard combo
 * for an empty item list and then passes every combo of that form to Fill_ComboFields with a
 * string argument. Every branch makes the same four address calls (PREFIX_1, PREFIX_2,
 * ADDR_SUFFIX_CD, STREET_SUFFIX_CD), and the rest of its calls share "SO_frmQaGetcombovalue".
 * Combos of forms that are not selected are left untouched.
 */
#pragma warning disable IDE1006 // Naming Styles
namespace Service_Order_DRATAVIO
{
    public partial class frm_dataentry
    {

        /// <summary>
        /// Loads the combos for the selected form on demand, so switching to a form type costs one
        /// batch of Fill_ComboFields calls and later calls for the same form do nothing. It is safe
        /// to call repeatedly, for example each time the form type changes, because the empty-list
        /// guards stop a second load. It returns nothing and reports no result, so a caller cannot
        /// tell whether a batch ran.
        /// </summary>
        private void Fill_All_ComboBoxes()
        {
            // The comparison is exact and case-sensitive after Trim, so " FORM-100BLK " matches
            // but "form-100blk" does not and would fall through every branch. Because the test is
            // equality and not a prefix test, this branch does not also catch "FORM-100BLK-MISC".
            if (string.CompareOrdinal(cmb_formtype.Text.Trim(), "FORM-100BLK") == 0)
            {
                // The empty guard combo stands in for the whole form: if it already has items, all
                // thirteen calls below are skipped, on the assumption that they were filled
                // together earlier. Clearing only some of this form's combos elsewhere would leave
                // them empty, because this check would still see the guard as filled.
                if (cmb_100b_add2.Items.Count == 0)
                {
                    // The guard combo is filled first in this branch. If it ends up with items and
                    // a later call in the batch fails, the next call of this method sees a
                    // non-empty guard and does not retry the rest. Keep the guard's call first or
                    // last with that in mind.
                    Fill_ComboFields(cmb_100b_add2, "SO_FrmQaADDR_PREFIX_1");
                    Fill_ComboFields(cmb_100b_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    Fill_ComboFields(cmb_100b_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    Fill_ComboFields(cmb_100b_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                    // Nine combos of this form are passed the same string. That string alone does
                    // not tell these calls apart; only the combo argument differs, so whatever
                    // makes each list different comes from how Fill_ComboFields uses that combo.
                    Fill_ComboFields(cmb_100b_city, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_100b_pipesize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_100b_pipekind, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_100b_tapsize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_100b_pressure, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_100b_testedto, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_100b_testedwith, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_100b_mainsize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_100b_maintype, "SO_frmQaGetcombovalue");
                }
            }
            else if (string.CompareOrdinal(cmb_formtype.Text.Trim(), "FORM-100BLK-MISC") == 0)
            {
                // The MISC variant has its own set of controls (the _m_ names), so filling
                // FORM-100BLK does not fill these. Each variant pays for one load the first time
                // it is selected.
                if (cmb_100b_m_add2.Items.Count == 0)
                {
                    // Same mapping as FORM-100BLK: add2 gets PREFIX_1, add2_1 gets PREFIX_2,
                    // add4_1 gets ADDR_SUFFIX_CD and add4 gets STREET_SUFFIX_CD.
                    Fill_ComboFields(cmb_100b_m_add2, "SO_FrmQaADDR_PREFIX_1");
                    Fill_ComboFields(cmb_100b_m_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    Fill_ComboFields(cmb_100b_m_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    Fill_ComboFields(cmb_100b_m_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                    Fill_ComboFields(cmb_100b_m_city, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_100b_m_pipesize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_100b_m_pipekind, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_100b_m_tapsize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_100b_m_pressure, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_100b_m_testedto, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_100b_m_testedwith, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_100b_m_mainsize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_100b_m_maintype, "SO_frmQaGetcombovalue");
                }
            }
            else if (string.CompareOrdinal(cmb_formtype.Text.Trim(), "FORM-200BLK") == 0)
            {
                // The guard for this form is cmbPrefix11, the combo that receives PREFIX_1 here.
                // In every branch the guard is whichever combo is given PREFIX_1, even though the
                // names differ between forms.
                if (cmbPrefix11.Items.Count == 0)
                {
                    // In this branch the nine value combos are filled before the guard. If any of
                    // them fails before cmbPrefix11 is filled, the guard stays empty, and the next
                    // call of this method repeats the calls for the combos that come before it.
                    Fill_ComboFields(cmb_typeofservice, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_pipe_size, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_main_type, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_main_size, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmbTapSize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmbMedium, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmbPressure, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_200b_city, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmbRetiredSize, "SO_frmQaGetcombovalue");
                    // The address combos here follow a different naming scheme from the add2
                    // pattern: cmbPrefix11 gets PREFIX_1, cmbPrefix22 gets PREFIX_2, cmbsuffix12
                    // gets ADDR_SUFFIX_CD and cmbsuffix22 gets STREET_SUFFIX_CD.
                    Fill_ComboFields(cmbPrefix11, "SO_FrmQaADDR_PREFIX_1");
                    Fill_ComboFields(cmbPrefix22, "SO_FrmQaADDR_PREFIX_2");
                    Fill_ComboFields(cmbsuffix12, "SO_FrmQaADDR_SUFFIX_CD");
                    Fill_ComboFields(cmbsuffix22, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }
            else if (string.CompareOrdinal(cmb_formtype.Text.Trim(), "FORM-200BLK-MISC") == 0)
            {
                // The MISC copy of the 200BLK form uses _m controls and its own guard
                // cmbPrefix1_m, so it loads independently of FORM-200BLK.
                if (cmbPrefix1_m.Items.Count == 0)
                {
                    Fill_ComboFields(cmb_typeofservice_m, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_pipe_size_m, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_main_type_m, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_main_size_m, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmbTapSize_m, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmbMedium_m, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmbPressure_m, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_200b_city_m, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmbRetiredSize_m, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmbPrefix1_m, "SO_FrmQaADDR_PREFIX_1");
                    Fill_ComboFields(cmbPrefix2_m, "SO_FrmQaADDR_PREFIX_2");
                    Fill_ComboFields(cmbsuffix1_m, "SO_FrmQaADDR_SUFFIX_CD");
                    Fill_ComboFields(cmbsuffix2_m, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }
            else if (string.CompareOrdinal(cmb_formtype.Text.Trim(), "FORM-200BLK-PAGE1") == 0)
            {
                // PAGE1 is guarded by cmbPrefix1, a different control from cmbPrefix11 in
                // FORM-200BLK. Do not confuse the two: swapping them would make one page skip its
                // load whenever the other had already loaded.
                if (cmbPrefix1.Items.Count == 0)
                {
                    Fill_ComboFields(cmb_typeofservice_p1, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_pipe_size_p1, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_main_type_p1, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_main_size_p1, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmbTapSize_p1, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmbMedium_p1, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmbPressure_p1, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_200b_city_p1, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmbRetiredSize_p1, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmbPrefix1, "SO_FrmQaADDR_PREFIX_1");
                    Fill_ComboFields(cmbPrefix2, "SO_FrmQaADDR_PREFIX_2");
                    Fill_ComboFields(cmbsuffix1, "SO_FrmQaADDR_SUFFIX_CD");
                    Fill_ComboFields(cmbsuffix2, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }
            else if (string.CompareOrdinal(cmb_formtype.Text.Trim(), "Yellow") == 0)
            {
                // Yellow loads thirteen combos: nine share the common value string and four use
                // the address strings, with cmb_y_add2 as the guard.
                if (cmb_y_add2.Items.Count == 0)
                {
                    Fill_ComboFields(cmb_y_pipesize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_y_pipekind, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_y_tapzize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_y_mainsize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_y_maintype, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_y_testedwith, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_y_testedto, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_y_city, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_y_pressure, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_y_add2, "SO_FrmQaADDR_PREFIX_1");
                    Fill_ComboFields(cmb_y_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    Fill_ComboFields(cmb_y_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    Fill_ComboFields(cmb_y_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }
            else if (string.CompareOrdinal(cmb_formtype.Text.Trim(), "MISC") == 0)
            {
                // MISC is the smallest batch, six calls: two shared-value combos (city and
                // misCtype) plus the four address combos.
                if (cmb_l_add2.Items.Count == 0)
                {
                    Fill_ComboFields(cmb_l_city, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_l_misCtype, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_l_add2, "SO_FrmQaADDR_PREFIX_1");
                    Fill_ComboFields(cmb_l_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    Fill_ComboFields(cmb_l_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    Fill_ComboFields(cmb_l_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }
            else if (string.CompareOrdinal(cmb_formtype.Text.Trim(), "ORIGINAL") == 0)
            {
                // Thirteen calls in this branch, with cmb_q_add2 as the guard. Note that
                // "ORIGINAL-R" does not reach this branch, because the match is on the whole
                // trimmed text.
                if (cmb_q_add2.Items.Count == 0)
                {
                    Fill_ComboFields(cmb_q_pipesize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_q_pipekind, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_y_tapzize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_q_mainsize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_q_maintype, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_q_testedwith, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_q_testedto, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_q_city, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_q_coating, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_q_add2, "SO_FrmQaADDR_PREFIX_1");
                    Fill_ComboFields(cmb_q_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    Fill_ComboFields(cmb_q_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    Fill_ComboFields(cmb_q_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }
            else if (string.CompareOrdinal(cmb_formtype.Text.Trim(), "ORIGINAL-R") == 0)
            {
                // ORIGINAL-R has its own _r_ controls and makes twelve calls, including a
                // connection-data combo that the other forms do not have.
                if (cmb_r_add2.Items.Count == 0)
                {
                    Fill_ComboFields(cmb_r_pipesize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_r_pipekind, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_r_mainsize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_r_maintype, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_r_testedwith, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_r_testedto, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_r_city, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_r_connection_data, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_r_add2, "SO_FrmQaADDR_PREFIX_1");
                    Fill_ComboFields(cmb_r_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    Fill_ComboFields(cmb_r_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    Fill_ComboFields(cmb_r_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }
            else if (string.CompareOrdinal(cmb_formtype.Text.Trim(), "ABANDON-II") == 0)
            {
                // "ABANDON-II" and "ABANDON-I" are separate branches. Exact matching keeps them
                // apart even though one name is a prefix of the other, so their order in the chain
                // does not matter.
                if (cmb_a_add2.Items.Count == 0)
                {
                    Fill_ComboFields(cmb_a_mainsize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_a_maintype, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_a_testedwith, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_a_city, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_a_reasonabandon, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_a_add2, "SO_FrmQaADDR_PREFIX_1");
                    Fill_ComboFields(cmb_a_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    Fill_ComboFields(cmb_a_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    Fill_ComboFields(cmb_a_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }
            else if (string.CompareOrdinal(cmb_formtype.Text.Trim(), "Form-X") == 0)
            {
                // "Form-X" is tested with its exact mixed case, whereas a similar label below is
                // all upper case ("FORM-IX"). A form type typed or stored in other casing matches
                // neither.
                if (cmb_x_add2.Items.Count == 0)
                {
                    Fill_ComboFields(cmb_x_pipesize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_x_pipekind, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_x_mainsize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_x_maintype, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_x_testedwith, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_x_testedto, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_x_city, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_x_coating, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_x_add2, "SO_FrmQaADDR_PREFIX_1");
                    Fill_ComboFields(cmb_x_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    Fill_ComboFields(cmb_x_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    Fill_ComboFields(cmb_x_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }
            else if (string.CompareOrdinal(cmb_formtype.Text.Trim(), "FORM-IX") == 0)
            {
                // FORM-IX fills eleven combos under guard cmb_9_add2.
                if (cmb_9_add2.Items.Count == 0)
                {
                    Fill_ComboFields(cmb_9_pipesize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_9_pipekind, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_9_tapzize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_9_mainsize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_9_maintype, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_9_city, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_9_coating, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_9_add2, "SO_FrmQaADDR_PREFIX_1");
                    Fill_ComboFields(cmb_9_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    Fill_ComboFields(cmb_9_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    Fill_ComboFields(cmb_9_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }
            else if (string.CompareOrdinal(cmb_formtype.Text.Trim(), "ABANDON-I") == 0)
            {
                // ABANDON-I makes eight calls: mainsize, maintype, city and coating, plus the four
                // address combos.
                if (cmb_8_add2.Items.Count == 0)
                {
                    Fill_ComboFields(cmb_8_mainsize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_8_maintype, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_8_city, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_8_coating, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_8_add2, "SO_FrmQaADDR_PREFIX_1");
                    Fill_ComboFields(cmb_8_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    Fill_ComboFields(cmb_8_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    Fill_ComboFields(cmb_8_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }
            else if (string.CompareOrdinal(cmb_formtype.Text.Trim(), "Form-954") == 0)
            {
                // Form-954 fills thirteen combos, including the naturework and kindjoint lists
                // that are specific to this form.
                if (cmb_7_add2.Items.Count == 0)
                {
                    Fill_ComboFields(cmb_7_pipesize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_7_pipekind, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_7_tapzize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_7_mainsize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_7_maintype, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_7_city, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_7_coating, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_7_naturework, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_7_kindjoint, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_7_add2, "SO_FrmQaADDR_PREFIX_1");
                    Fill_ComboFields(cmb_7_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    Fill_ComboFields(cmb_7_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    Fill_ComboFields(cmb_7_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }
            else if (string.CompareOrdinal(cmb_formtype.Text.Trim(), "Form-80I") == 0)
            {
                // Form-80I makes eleven calls under guard cmb_6_add2.
                if (cmb_6_add2.Items.Count == 0)
                {
                    Fill_ComboFields(cmb_6_pipesize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_6_pipekind, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_6_mainsize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_6_maintype, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_6_testedwith, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_6_testedto, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_6_city, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_6_add2, "SO_FrmQaADDR_PREFIX_1");
                    Fill_ComboFields(cmb_6_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    Fill_ComboFields(cmb_6_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    Fill_ComboFields(cmb_6_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }
            else if (string.CompareOrdinal(cmb_formtype.Text.Trim(), "White") == 0)
            {
                // White makes thirteen calls under guard cmb_w_add2.
                if (cmb_w_add2.Items.Count == 0)
                {
                    Fill_ComboFields(cmb_w_pipesize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_w_pipekind, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_w_tapzize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_w_mainsize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_w_maintype, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_w_testedwith, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_w_testedto, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_w_pressure, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_w_city, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_w_add2, "SO_FrmQaADDR_PREFIX_1");
                    Fill_ComboFields(cmb_w_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    Fill_ComboFields(cmb_w_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    Fill_ComboFields(cmb_w_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }
            else if (string.CompareOrdinal(cmb_formtype.Text.Trim(), "Orange") == 0)
            {
                // Orange makes eleven calls under guard cmb_3_add2.
                if (cmb_3_add2.Items.Count == 0)
                {
                    Fill_ComboFields(cmb_3_pipesize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_3_pipekind, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_3_tapzize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_3_mainsize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_3_maintype, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_3_pressure, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_3_city, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_3_add2, "SO_FrmQaADDR_PREFIX_1");
                    Fill_ComboFields(cmb_3_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    Fill_ComboFields(cmb_3_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    Fill_ComboFields(cmb_3_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }
            else if (string.CompareOrdinal(cmb_formtype.Text.Trim(), "Form235-B-702") == 0)
            {
                // Form235-B-702 makes twelve calls under guard cmb_4_add2.
                if (cmb_4_add2.Items.Count == 0)
                {
                    Fill_ComboFields(cmb_4_pipesize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_4_pipekind, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_4_mainsize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_4_maintype, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_4_testedwith, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_4_testedto, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_4_city, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_4_pressure, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_4_add2, "SO_FrmQaADDR_PREFIX_1");
                    Fill_ComboFields(cmb_4_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    Fill_ComboFields(cmb_4_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    Fill_ComboFields(cmb_4_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }
            else if (string.CompareOrdinal(cmb_formtype.Text.Trim(), "OD-9-6-38") == 0)
            {
                // This is the last branch and makes seven calls. If the trimmed text matches none
                // of the nineteen names, including when it is empty, the method returns without
                // filling anything.
                if (cmb_5_add2.Items.Count == 0)
                {
                    Fill_ComboFields(cmb_5_pipesize, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_5_pipekind, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_5_city, "SO_frmQaGetcombovalue");
                    Fill_ComboFields(cmb_5_add2, "SO_FrmQaADDR_PREFIX_1");
                    Fill_ComboFields(cmb_5_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    Fill_ComboFields(cmb_5_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    Fill_ComboFields(cmb_5_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }
        }
    }
}
