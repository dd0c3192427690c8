/*
 * Fills the drop-down lists of whichever form layout is selected on the QA verify form, loading
 * each layout's lists only the first time they are needed. Fill_All_ComboBoxes reads the form type
 * from cmb_formtype and picks the one matching branch out of nineteen. That branch hands each of
 * the layout's combo boxes to Fill_ComboFields together with a lookup name. Every branch uses four
 * address lookups for its prefix and suffix lists, and passes the shared name
 * "SO_frmQaGetcombovalue" for all its other lists. The only state carried from one call to the
 * next is the items already held by the combo boxes, which is what each branch's emptiness guard
 * tests.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
namespace Service_Order_DRATAVIO
{
    public partial class frm_QAnVerify  : Form
    {
        /// <summary>
        /// Loads one group of combo boxes per call, chosen by the form type text. It returns
        /// without any change when the text matches none of the nineteen types, or when the guard
        /// combo of the matching type already has items. Because the guard is checked again on
        /// every call, the method can run each time the form type changes: a layout visited earlier
        /// is not loaded again when the user switches back to it, and only the selected layout's
        /// controls are touched.
        /// </summary>
        void Fill_All_ComboBoxes()
        {
            // CompareString with false does a binary comparison, so after Trim the match is exact
            // and case-sensitive. For example " FORM-100BLK " matches, but "form-100blk" does not,
            // and neither does "FORM-100BLK-X". Since only equality is tested, the order of
            // similar names in this chain, such as "FORM-100BLK" before "FORM-100BLK-MISC", has no
            // effect on which branch runs. Text.Trim() is evaluated again for each comparison, so
            // an unmatched type costs nineteen comparisons.
            if (Operators.CompareString(cmb_formtype.Text.Trim(), "FORM-100BLK", false) == 0)
            {
                // The address-prefix combo of this layout serves as the marker for the whole
                // group. Any item in it means all thirteen lists below count as loaded; none of
                // them is checked on its own. If this combo is still empty after a call, for
                // instance because its lookup added nothing, every later call with this type
                // selected goes through the whole group again.
                if (cmb_100b_add2.Items.Count == 0)
                {
                    // The marker is filled first in this group. Once this call has put items into
                    // it, later calls skip the group, even if one of the fills further down did
                    // not complete.
                    this.Fill_ComboFields(this.cmb_100b_add2, "SO_FrmQaADDR_PREFIX_1");
                    this.Fill_ComboFields(this.cmb_100b_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    this.Fill_ComboFields(this.cmb_100b_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    this.Fill_ComboFields(this.cmb_100b_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                    // Every combo from here to the end of the group gets the same lookup name.
                    // That string does not tell city, pipe size, pressure and the rest apart, so
                    // the combo passed in is the only argument that differs between these calls.
                    this.Fill_ComboFields(this.cmb_100b_city, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_100b_pipesize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_100b_pipekind, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_100b_tapsize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_100b_pressure, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_100b_testedto, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_100b_testedwith, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_100b_mainsize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_100b_maintype, "SO_frmQaGetcombovalue");
                }
            }
            else if (Operators.CompareString(cmb_formtype.Text.Trim(), "FORM-100BLK-MISC", false) == 0)
            {
                // This branch follows the same pattern as FORM-100BLK, but with the "_m" set of
                // controls and its own marker. Filling one of these two layouts leaves the other
                // layout's lists, and its marker, untouched.
                if ((cmb_100b_m_add2.Items.Count == 0))
                {
                    // As in the FORM-100BLK group, the marker is filled before the other twelve
                    // lists, so a failure further down does not cause a retry on the next call.
                    this.Fill_ComboFields(this.cmb_100b_m_add2, "SO_FrmQaADDR_PREFIX_1");
                    this.Fill_ComboFields(this.cmb_100b_m_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    this.Fill_ComboFields(this.cmb_100b_m_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    this.Fill_ComboFields(this.cmb_100b_m_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                    this.Fill_ComboFields(this.cmb_100b_m_city, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_100b_m_pipesize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_100b_m_pipekind, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_100b_m_tapsize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_100b_m_pressure, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_100b_m_testedto, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_100b_m_testedwith, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_100b_m_mainsize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_100b_m_maintype, "SO_frmQaGetcombovalue");
                }
            }
            else if (Operators.CompareString(cmb_formtype.Text.Trim(), "FORM-200BLK", false) == 0)
            {
                // Here the marker is cmbPrefix11, and it is filled only tenth, after the nine
                // general lists. If the group stops before that call, the marker stays empty, and
                // the next call passes all thirteen combos to Fill_ComboFields again, including
                // the ones already handled. Every later branch fills its marker after its general
                // lists, so the same holds for them.
                if ((cmbPrefix11.Items.Count == 0))
                {
                    // The nine general lists of this layout all share the single lookup name, and
                    // the combo passed in is the only argument that differs between them.
                    this.Fill_ComboFields(this.cmb_typeofservice, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_pipe_size, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_main_type, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_main_size, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmbTapSize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmbMedium, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmbPressure, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_200b_city, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmbRetiredSize, "SO_frmQaGetcombovalue");
                    // If this call leaves cmbPrefix11 without items, each call made while
                    // FORM-200BLK is selected repeats all thirteen fills.
                    this.Fill_ComboFields(this.cmbPrefix11, "SO_FrmQaADDR_PREFIX_1");
                    this.Fill_ComboFields(this.cmbPrefix22, "SO_FrmQaADDR_PREFIX_2");
                    this.Fill_ComboFields(this.cmbsuffix12, "SO_FrmQaADDR_SUFFIX_CD");
                    this.Fill_ComboFields(this.cmbsuffix22, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }
            else if (Operators.CompareString(cmb_formtype.Text.Trim(), "FORM-200BLK-MISC", false) == 0)
            {
                // FORM-200BLK-MISC uses its own "_m" controls and is guarded by cmbPrefix1_m.
                // Leaving out "this." on these calls does not change which members are used.
                if ((cmbPrefix1_m.Items.Count == 0))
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
                    // The marker is filled tenth here as well, so an unfinished group is tried
                    // again in full on the next call.
                    Fill_ComboFields(cmbPrefix1_m, "SO_FrmQaADDR_PREFIX_1");
                    Fill_ComboFields(cmbPrefix2_m, "SO_FrmQaADDR_PREFIX_2");
                    Fill_ComboFields(cmbsuffix1_m, "SO_FrmQaADDR_SUFFIX_CD");
                    Fill_ComboFields(cmbsuffix2_m, "SO_FrmQaSTREET_SUFFIX_CD");
                }

            }
            else if (Operators.CompareString(cmb_formtype.Text.Trim(), "FORM-200BLK-PAGE1", false) == 0)
            {
                // The PAGE1 layout's general lists carry "_p1", but its marker is cmbPrefix1, a
                // control separate from the cmbPrefix11 used by FORM-200BLK. The two layouts
                // therefore track their loaded state independently.
                if ((cmbPrefix1.Items.Count == 0))
                {
                    this.Fill_ComboFields(this.cmb_typeofservice_p1, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_pipe_size_p1, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_main_type_p1, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_main_size_p1, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmbTapSize_p1, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmbMedium_p1, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmbPressure_p1, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_200b_city_p1, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmbRetiredSize_p1, "SO_frmQaGetcombovalue");
                    // Filling cmbPrefix1 here is what makes later calls with FORM-200BLK-PAGE1
                    // selected skip this group.
                    this.Fill_ComboFields(this.cmbPrefix1, "SO_FrmQaADDR_PREFIX_1");
                    this.Fill_ComboFields(this.cmbPrefix2, "SO_FrmQaADDR_PREFIX_2");
                    this.Fill_ComboFields(this.cmbsuffix1, "SO_FrmQaADDR_SUFFIX_CD");
                    this.Fill_ComboFields(this.cmbsuffix2, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }
            else if (Operators.CompareString(cmb_formtype.Text.Trim(), "Yellow", false) == 0)
            {
                // From this branch onward, each layout's marker is its "add2" combo. In every
                // branch, the "add2", "add2_1", "add4_1" and "add4" combos receive the prefix 1,
                // prefix 2, address suffix and street suffix lookups, in that pairing.
                if ((cmb_y_add2.Items.Count == 0))
                {
                    // The Yellow layout loads nine general lists before its four address lists.
                    this.Fill_ComboFields(this.cmb_y_pipesize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_y_pipekind, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_y_tapzize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_y_mainsize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_y_maintype, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_y_testedwith, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_y_testedto, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_y_city, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_y_pressure, "SO_frmQaGetcombovalue");
                    // The marker for the Yellow layout is filled here, tenth of thirteen.
                    this.Fill_ComboFields(this.cmb_y_add2, "SO_FrmQaADDR_PREFIX_1");
                    this.Fill_ComboFields(this.cmb_y_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    this.Fill_ComboFields(this.cmb_y_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    this.Fill_ComboFields(this.cmb_y_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }
            else if (Operators.CompareString(cmb_formtype.Text.Trim(), "MISC", false) == 0)
            {
                // Only the exact text "MISC" reaches this branch. "FORM-100BLK-MISC" and
                // "FORM-200BLK-MISC" are matched by their own branches above. This layout has only
                // two general lists, city and misCtype, and its marker is filled third.
                if ((cmb_l_add2.Items.Count == 0))
                {
                    this.Fill_ComboFields(this.cmb_l_city, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_l_misCtype, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_l_add2, "SO_FrmQaADDR_PREFIX_1");
                    this.Fill_ComboFields(this.cmb_l_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    this.Fill_ComboFields(this.cmb_l_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    this.Fill_ComboFields(this.cmb_l_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }

            else if (Operators.CompareString(cmb_formtype.Text.Trim(), "ORIGINAL", false) == 0)
            {
                // This branch needs the exact text "ORIGINAL". "ORIGINAL-R" is a different string,
                // so it falls through to the next branch. The guard here is cmb_q_add2.
                if ((cmb_q_add2.Items.Count == 0))
                {
                    this.Fill_ComboFields(this.cmb_q_pipesize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_q_pipekind, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_y_tapzize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_q_mainsize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_q_maintype, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_q_testedwith, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_q_testedto, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_q_city, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_q_coating, "SO_frmQaGetcombovalue");
                    // The marker for the ORIGINAL layout is filled after its nine general lists.
                    this.Fill_ComboFields(this.cmb_q_add2, "SO_FrmQaADDR_PREFIX_1");
                    this.Fill_ComboFields(this.cmb_q_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    this.Fill_ComboFields(this.cmb_q_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    this.Fill_ComboFields(this.cmb_q_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }
            else if (Operators.CompareString(cmb_formtype.Text.Trim(), "ORIGINAL-R", false) == 0)
            {
                // ORIGINAL-R passes twelve combos and includes cmb_r_connection_data among its
                // general lists. It is guarded by cmb_r_add2.
                if ((cmb_r_add2.Items.Count == 0))
                {
                    this.Fill_ComboFields(this.cmb_r_pipesize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_r_pipekind, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_r_mainsize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_r_maintype, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_r_testedwith, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_r_testedto, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_r_city, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_r_connection_data, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_r_add2, "SO_FrmQaADDR_PREFIX_1");
                    this.Fill_ComboFields(this.cmb_r_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    this.Fill_ComboFields(this.cmb_r_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    this.Fill_ComboFields(this.cmb_r_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }

            else if (Operators.CompareString(cmb_formtype.Text.Trim(), "ABANDON-II", false) == 0)
            {
                // ABANDON-II is tested before ABANDON-I, but because matching is by equality,
                // neither name can capture the other. This group has nine combos, including the
                // reason-abandon list.
                if ((cmb_a_add2.Items.Count == 0))
                {
                    this.Fill_ComboFields(this.cmb_a_mainsize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_a_maintype, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_a_testedwith, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_a_city, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_a_reasonabandon, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_a_add2, "SO_FrmQaADDR_PREFIX_1");
                    this.Fill_ComboFields(this.cmb_a_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    this.Fill_ComboFields(this.cmb_a_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    this.Fill_ComboFields(this.cmb_a_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }

            else if (Operators.CompareString(cmb_formtype.Text.Trim(), "Form-X", false) == 0)
            {
                // "Form-X" is written in mixed case. Because the comparison is case-sensitive, the
                // text "FORM-X" would match no branch at all. The group has twelve combos and is
                // guarded by cmb_x_add2.
                if ((cmb_x_add2.Items.Count == 0))
                {
                    this.Fill_ComboFields(this.cmb_x_pipesize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_x_pipekind, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_x_mainsize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_x_maintype, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_x_testedwith, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_x_testedto, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_x_city, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_x_coating, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_x_add2, "SO_FrmQaADDR_PREFIX_1");
                    this.Fill_ComboFields(this.cmb_x_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    this.Fill_ComboFields(this.cmb_x_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    this.Fill_ComboFields(this.cmb_x_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                }
            }
            else if (Operators.CompareString(cmb_formtype.Text.Trim(), "FORM-IX", false) == 0)
            {
                // "FORM-IX" is written entirely in upper case, unlike "Form-X" above. It loads
                // eleven combos and is guarded by cmb_9_add2.
                if ((cmb_9_add2.Items.Count == 0))
                {
                    this.Fill_ComboFields(this.cmb_9_pipesize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_9_pipekind, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_9_tapzize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_9_mainsize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_9_maintype, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_9_city, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_9_coating, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_9_add2, "SO_FrmQaADDR_PREFIX_1");
                    this.Fill_ComboFields(this.cmb_9_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    this.Fill_ComboFields(this.cmb_9_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    this.Fill_ComboFields(this.cmb_9_add4, "SO_FrmQaSTREET_SUFFIX_CD");
                }

            }

            else if (Operators.CompareString(cmb_formtype.Text.Trim(), "ABANDON-I", false) == 0)
            {
                // ABANDON-I loads only eight combos: four general lists and the four address
                // lists. It is guarded by cmb_8_add2.
                if ((cmb_8_add2.Items.Count == 0))
                {
                    this.Fill_ComboFields(this.cmb_8_mainsize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_8_maintype, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_8_city, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_8_coating, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_8_add2, "SO_FrmQaADDR_PREFIX_1");
                    this.Fill_ComboFields(this.cmb_8_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    this.Fill_ComboFields(this.cmb_8_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    this.Fill_ComboFields(this.cmb_8_add4, "SO_FrmQaSTREET_SUFFIX_CD");

                }
            }

            else if (Operators.CompareString(cmb_formtype.Text.Trim(), "Form-954", false) == 0)
            {
                // Form-954 loads thirteen combos. Its naturework and kindjoint lists use the same
                // shared lookup name as its size and type lists.
                if ((cmb_7_add2.Items.Count == 0))
                {
                    this.Fill_ComboFields(this.cmb_7_pipesize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_7_pipekind, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_7_tapzize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_7_mainsize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_7_maintype, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_7_city, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_7_coating, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_7_naturework, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_7_kindjoint, "SO_frmQaGetcombovalue");
                    // The marker for the Form-954 layout is filled here, after all nine of its
                    // general lists.
                    this.Fill_ComboFields(this.cmb_7_add2, "SO_FrmQaADDR_PREFIX_1");
                    this.Fill_ComboFields(this.cmb_7_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    this.Fill_ComboFields(this.cmb_7_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    this.Fill_ComboFields(this.cmb_7_add4, "SO_FrmQaSTREET_SUFFIX_CD");

                }
            }

            else if (Operators.CompareString(cmb_formtype.Text.Trim(), "Form-80I", false) == 0)
            {
                // Form-80I loads eleven combos and is guarded by cmb_6_add2.
                if ((cmb_6_add2.Items.Count == 0))
                {
                    this.Fill_ComboFields(this.cmb_6_pipesize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_6_pipekind, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_6_mainsize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_6_maintype, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_6_testedwith, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_6_testedto, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_6_city, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_6_add2, "SO_FrmQaADDR_PREFIX_1");
                    this.Fill_ComboFields(this.cmb_6_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    this.Fill_ComboFields(this.cmb_6_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    this.Fill_ComboFields(this.cmb_6_add4, "SO_FrmQaSTREET_SUFFIX_CD");

                }
            }

            else if (Operators.CompareString(cmb_formtype.Text.Trim(), "White", false) == 0)
            {
                // White loads thirteen combos and is guarded by cmb_w_add2. The extra space after
                // "this." on the cmb_w_add2_1 call has no effect on the code.
                if ((cmb_w_add2.Items.Count == 0))
                {
                    this.Fill_ComboFields(this.cmb_w_pipesize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_w_pipekind, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_w_tapzize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_w_mainsize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_w_maintype, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_w_testedwith, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_w_testedto, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_w_pressure, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_w_city, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_w_add2, "SO_FrmQaADDR_PREFIX_1");
                    this.Fill_ComboFields(this.  cmb_w_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    this.Fill_ComboFields(this.cmb_w_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    this.Fill_ComboFields(this.cmb_w_add4, "SO_FrmQaSTREET_SUFFIX_CD");

                }
            }

            else if (Operators.CompareString(cmb_formtype.Text.Trim(), "Orange", false) == 0)
            {
                // Orange loads eleven combos and is guarded by cmb_3_add2.
                if ((cmb_3_add2.Items.Count == 0))
                {
                    this.Fill_ComboFields(this.cmb_3_pipesize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_3_pipekind, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_3_tapzize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_3_mainsize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_3_maintype, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_3_pressure, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_3_city, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_3_add2, "SO_FrmQaADDR_PREFIX_1");
                    this.Fill_ComboFields(this.cmb_3_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    this.Fill_ComboFields(this.cmb_3_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    this.Fill_ComboFields(this.cmb_3_add4, "SO_FrmQaSTREET_SUFFIX_CD");

                }
            }

            else if (Operators.CompareString(cmb_formtype.Text.Trim(), "Form235-B-702", false) == 0)
            {
                // Form235-B-702 loads twelve combos and is guarded by cmb_4_add2.
                if ((cmb_4_add2.Items.Count == 0))
                {
                    this.Fill_ComboFields(this.cmb_4_pipesize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_4_pipekind, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_4_mainsize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_4_maintype, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_4_testedwith, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_4_testedto, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_4_city, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_4_pressure, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_4_add2, "SO_FrmQaADDR_PREFIX_1");
                    this.Fill_ComboFields(this.cmb_4_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    this.Fill_ComboFields(this.cmb_4_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    this.Fill_ComboFields(this.cmb_4_add4, "SO_FrmQaSTREET_SUFFIX_CD");

                }
            }

            else if (Operators.CompareString(cmb_formtype.Text.Trim(), "OD-9-6-38", false) == 0)
            {
                // OD-9-6-38 is the last branch and has the smallest group: seven combos, three of
                // them general lists. When the form type matches none of the nineteen strings,
                // control passes this branch and the method returns having filled nothing.
                if ((cmb_5_add2.Items.Count == 0))
                {
                    this.Fill_ComboFields(this.cmb_5_pipesize, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_5_pipekind, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_5_city, "SO_frmQaGetcombovalue");
                    this.Fill_ComboFields(this.cmb_5_add2, "SO_FrmQaADDR_PREFIX_1");
                    this.Fill_ComboFields(this.cmb_5_add2_1, "SO_FrmQaADDR_PREFIX_2");
                    this.Fill_ComboFields(this.cmb_5_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
                    this.Fill_ComboFields(this.cmb_5_add4, "SO_FrmQaSTREET_SUFFIX_CD");

                }
            }
        }
    }
}
