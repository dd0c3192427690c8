/*
 * Loads the choice lists of the combo boxes belonging to whichever form type is named in
 * cmb_formtype, and loads each form type's set at most once while that type's add2 box holds
 * items. Fill_All_ComboBoxes compares the trimmed form-type text against fourteen fixed strings in
 * an if/else-if chain. For the matching type it passes each of that type's combo boxes to
 * Fill_ComboFields together with a string argument. Most boxes of one form type share the letter
 * or digit after cmb_, such as y, q or 9. The only state read here is cmb_formtype's text and the
 * item count of each type's add2 box.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Data.SqlClient;
using System.Windows.Forms;
using Service_Order_DRATAVIO;
namespace Service_Order_DRATAVIO
{
  public partial class frm_redataentry : Form
  {
    /// <summary>
    /// Returns without filling anything when the form-type text matches none of the fourteen
    /// strings, which includes empty or whitespace-only text.
    /// </summary>
    private void Fill_All_ComboBoxes()
    {
		// C# string == is ordinal and case-sensitive, so only surrounding whitespace is forgiven:
		// " Yellow " matches, but "yellow" or "YELLOW" passes every branch and nothing is filled.
		// Trim is applied again in each else-if condition.
		if (cmb_formtype.Text.Trim() == "Yellow")
		{
			// The add2 box acts as the loaded flag for the whole Yellow group. If it already holds
			// items, none of the Yellow boxes are refilled, even one that is empty. If a call
			// earlier in the block throws before cmb_y_add2 is filled, its count stays zero and
			// the next call runs the whole block again.
			if (cmb_y_add2.Items.Count == 0)
			{
				// Every lookup box passes the same string, so the lists these boxes end up with
				// can differ only through what Fill_ComboFields does with the combo box it is
				// given.
				Fill_ComboFields(cmb_y_pipesize, "SO_frmQaGetcombovalue");
				Fill_ComboFields(cmb_y_pipekind, "SO_frmQaGetcombovalue");
				Fill_ComboFields(cmb_y_tapzize, "SO_frmQaGetcombovalue");
				Fill_ComboFields(cmb_y_mainsize, "SO_frmQaGetcombovalue");
				Fill_ComboFields(cmb_y_maintype, "SO_frmQaGetcombovalue");
				Fill_ComboFields(cmb_y_testedwith, "SO_frmQaGetcombovalue");
				Fill_ComboFields(cmb_y_testedto, "SO_frmQaGetcombovalue");
				Fill_ComboFields(cmb_y_city, "SO_frmQaGetcombovalue");
				Fill_ComboFields(cmb_y_pressure, "SO_frmQaGetcombovalue");
				// The four address boxes each get their own string, and the same four strings
				// appear in every branch, so changing one of them means editing it in all fourteen
				// branches.
				Fill_ComboFields(cmb_y_add2, "SO_FrmQaADDR_PREFIX_1");
				Fill_ComboFields(cmb_y_add2_1, "SO_FrmQaADDR_PREFIX_2");
				Fill_ComboFields(cmb_y_add4_1, "SO_FrmQaADDR_SUFFIX_CD");
				Fill_ComboFields(cmb_y_add4, "SO_FrmQaSTREET_SUFFIX_CD");
			}
		}

		else if (cmb_formtype.Text.Trim() == "MISC")
		{
			// MISC follows the same guard scheme with cmb_l_add2 as its flag, filling only two
			// lookup boxes before the four address boxes.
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

		else if (cmb_formtype.Text.Trim() == "ORIGINAL")
		{
			// ORIGINAL's group is guarded only by cmb_q_add2, so the contents of other form types'
			// boxes have no effect on whether it loads.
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
				
		else if (cmb_formtype.Text.Trim() == "ORIGINAL-R")
		{
			// ORIGINAL-R's boxes are filled only while cmb_r_add2 is empty, so a second call with
			// the same form type does nothing.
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

		else if (cmb_formtype.Text.Trim() == "ABANDON-II")
		{
			// For ABANDON-II the flag is cmb_a_add2, and nine boxes are filled: five lookups and
			// four address parts.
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

		else if (cmb_formtype.Text.Trim() == "Form-X")
		{
			// The literal "Form-X" is in mixed case while "FORM-IX" below is all capitals. Each
			// literal must match the trimmed text of cmb_formtype exactly.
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

		else if (cmb_formtype.Text.Trim() == "FORM-IX")
		{
			// FORM-IX fills eleven boxes behind the cmb_9_add2 guard, seven lookups followed by
			// the four address parts.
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

		else if (cmb_formtype.Text.Trim() == "ABANDON-I")
		{
			// "ABANDON-I" and "ABANDON-II" differ by one trailing character, but == compares whole
			// strings. Because of that, "ABANDON-II" never reaches this branch, and the order of
			// these two branches in the chain does not matter.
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

		else if (cmb_formtype.Text.Trim() == "Form-954")
		{
			// Form-954 fills thirteen boxes behind the cmb_7_add2 guard, nine lookups and four
			// address parts.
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

		else if (cmb_formtype.Text.Trim() == "Form-80I")
		{
			// Form-80I is guarded by cmb_6_add2 and fills eleven boxes. The seven lookups all pass
			// the shared lookup string.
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

		else if (cmb_formtype.Text.Trim() == "White")
		{
			// White fills thirteen boxes once, guarded by cmb_w_add2. As elsewhere, the address
			// boxes are filled last in the block.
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

		else if (cmb_formtype.Text.Trim() == "Orange")
		{
			// Orange is guarded by cmb_3_add2 and fills eleven boxes: seven lookups and four
			// address parts.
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

		else if (cmb_formtype.Text.Trim() == "Form235-B-702")
		{
			// Form235-B-702 fills twelve boxes behind cmb_4_add2. The literal includes hyphens and
			// digits, so it matches only when the combo text is exactly this string once
			// surrounding spaces are trimmed.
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

		else if (cmb_formtype.Text.Trim() == "OD-9-6-38")
		{
			// OD-9-6-38 is the last branch and has the smallest group, seven boxes with three
			// lookups. Text that matches no literal in the chain leaves every combo box unchanged.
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
