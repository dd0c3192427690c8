/*
 * Clears the data-entry panel for the service-order form type currently chosen in cmb_formtype,
 * and records a status change for a file id through a stored procedure. resetfiledata first clears
 * the location code and work-type checkboxes that every form type shares. It then picks one panel
 * by comparing the trimmed form-type text against a fixed set of labels, so the panel that gets
 * cleared depends on cmb_formtype at the moment of the call. update_fileid_status uses the form's
 * conn, opens it only when it is closed and leaves it open afterwards.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;

namespace Service_Order_DRATAVIO
{
	public partial class frm_redataentry : Form
	{
		/// <summary>
		/// Each branch sets text boxes to empty, unselects combo boxes with SelectedIndex = -1 and
		/// unchecks checkboxes. Because the branch is chosen from cmb_formtype, changing the form
		/// type before calling this clears the new type's panel rather than the one that was
		/// showing.
		/// </summary>
		private void resetfiledata()
		{
			// These shared controls are cleared for every form type, including when cmb_formtype
			// matches none of the labels below.
			chk_stub.Checked = false;
			chk_inserted.Checked = false;
			chk_retired.Checked = false;
			ckh_leak.Checked = false;
			chk_split.Checked = false;
			chk_relocate.Checked = false;
			chk_replace.Checked = false;
			// The first location code combo is set to a single space rather than emptied, as are
			// the add2 and add2_1 address combos in every branch below; the other address fields
			// get an empty string.
			cmb_loccd_1.Text = " ";
			txt_loccd_2.Text = "";

			// Operators.CompareString with false as the last argument compares ordinally and
			// returns 0 on a match, so case matters: a typed "yellow" matches no branch. Only
			// surrounding spaces are forgiven, by the Trim.
			if (Operators.CompareString(cmb_formtype.Text.Trim(), "Yellow", false) == 0)
			{
				txt_y_add1.Text = "";
				cmb_y_add2.Text = " ";
				cmb_y_add2_1.Text = " ";
				cmb_y_add3.Text = "";
				cmb_y_add4_1.Text = "";
				cmb_y_add4.Text = "";
				txt_y_name.Text = "";
				txt_y_dated.Text = "";
				// SelectedIndex = -1 leaves the combo with no selected item, rather than pointing
				// at its first entry.
				cmb_y_city.SelectedIndex = -1;
				txt_y_subdiv.Text = "";
				txt_y_serno.Text = "";
				cmb_y_pipesize.SelectedIndex = -1;
				cmb_y_pipekind.SelectedIndex = -1;
				cmb_y_pressure.SelectedIndex = -1;
				cmb_y_tapzize.SelectedIndex = -1;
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
				txt_y_installedby.Text = "";
				txt_y_foreman.Text = "";
				txt_y_remark.Text = "";
				txt_y_premiseno.Text = "";
			}
			else if (Operators.CompareString(cmb_formtype.Text.Trim(), "ORIGINAL", false) == 0)
			{
				txt_q_add1.Text = "";
				cmb_q_add2.Text = " ";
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
				chk_q_noblow.Checked = false;
				chk_q_defcoatcor.Checked = false;
				chk_q_multimeter.Checked = false;
				chk_q_serstop.Checked = false;
				chk_q_cathodpro.Checked = false;
				chk_q_tee.Checked = false;
				chk_q_taptee.Checked = false;
				chk_q_galvanized.Checked = false;
				txt_q_ttsize.Text = "";
				txt_q_ttinlet.Text = "";
				txt_q_ttoutlet.Text = "";
				chk_q_insulated.Checked = false;
				chk_q_anoderiser.Checked = false;
				txt_q_otheranode.Text = "";
			}
			else if (Operators.CompareString(cmb_formtype.Text.Trim(), "MISC", false) == 0)
			{
				// MISC clears only address, remark, premise number and misc type; cmb_l_misCtype
				// is emptied through Text rather than through SelectedIndex.
				txt_l_add1.Text = "";
				cmb_l_add2.Text = " ";
				cmb_l_add2_1.Text = " ";
				cmb_l_add3.Text = "";
				cmb_l_add4_1.Text = "";
				cmb_l_add4.Text = "";
				txt_l_remark.Text = "";
				txt_l_premiseno.Text = "";
				cmb_l_misCtype.Text = "";
			}
			else if (Operators.CompareString(cmb_formtype.Text.Trim(), "ORIGINAL-R", false) == 0)
			{
				txt_r_add1.Text = "";
				cmb_r_add2.Text = " ";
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
				// Text is emptied before SelectedIndex is set to -1, so both the typed text and
				// the list selection end up cleared.
				cmb_r_connection_data.Text = "";
				cmb_r_connection_data.SelectedIndex = -1;
			}
			else if (Operators.CompareString(cmb_formtype.Text.Trim(), "ABANDON-II", false) == 0)
			{
				txt_a_add1.Text = "";
				cmb_a_add2.Text = " ";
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
				cmb_a_reasonabandon.SelectedIndex = -1;
				chk_a_noblow.Checked = false;
				chk_a_gassource.Checked = false;
				chk_a_tappingtee.Checked = false;
				chk_a_linesealed.Checked = false;
			}
			else if (Operators.CompareString(cmb_formtype.Text.Trim(), "Form-X", false) == 0)
			{
				// Form-X, FORM-IX and Form-954 differ in letter case, so each must match exactly
				// as written here.
				txt_x_add1.Text = "";
				cmb_x_add2.Text = " ";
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
				cmb_x_coating.SelectedIndex = -1;
			}
			else if (Operators.CompareString(cmb_formtype.Text.Trim(), "FORM-IX", false) == 0)
			{
				txt_9_add1.Text = "";
				cmb_9_add2.Text = " ";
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
			else if (Operators.CompareString(cmb_formtype.Text.Trim(), "Form-954", false) == 0)
			{
				txt_7_add1.Text = "";
				cmb_7_add2.Text = " ";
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
				cmb_7_naturework.SelectedIndex = -1;
				cmb_7_kindjoint.SelectedIndex = -1;
				txt_7_splitsleeve.Text = "";
				txt_7_loccock.Text = "";
				txt_7_kindbox.Text = "";
				cmb_7_coating.SelectedIndex = -1;
			}
			else if (Operators.CompareString(cmb_formtype.Text.Trim(), "ABANDON-I", false) == 0)
			{
				// ABANDON-I uses its own set of 8-named controls, separate from the a-named
				// controls cleared for ABANDON-II.
				txt_8_add1.Text = "";
				cmb_8_add2.Text = " ";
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
			else if (Operators.CompareString(cmb_formtype.Text.Trim(), "Form-80I", false) == 0)
			{
				txt_6_add1.Text = "";
				cmb_6_add2.Text = " ";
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
			else if (Operators.CompareString(cmb_formtype.Text.Trim(), "OD-9-6-38", false) == 0)
			{
				// The OD-9-6-38 panel has only foot fields for service, depth and proposed length,
				// with no inch boxes like those the Yellow panel resets.
				txt_5_add1.Text = "";
				cmb_5_add2.Text = " ";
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
			else if (Operators.CompareString(cmb_formtype.Text.Trim(), "Form235-B-702", false) == 0)
			{
				txt_4_add1.Text = "";
				cmb_4_add2.Text = " ";
				cmb_4_add2_1.Text = " ";
				cmb_4_add3.Text = "";
				cmb_4_add4_1.Text = "";
				cmb_4_add4.Text = "";
				txt_4_name.Text = "";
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
				txt_4_sceginspect.Text = "";
			}
			else if (Operators.CompareString(cmb_formtype.Text.Trim(), "White", false) == 0)
			{
				txt_w_add1.Text = "";
				cmb_w_add2.Text = " ";
				cmb_w_add2_1.Text = " ";
				cmb_w_add3.Text = "";
				cmb_w_add4_1.Text = "";
				cmb_w_add4.Text = "";
				txt_w_name.Text = "";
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
			else if (Operators.CompareString(cmb_formtype.Text.Trim(), "Orange", false) == 0)
			{
				txt_3_add1.Text = "";
				cmb_3_add2.Text = " ";
				cmb_3_add2_1.Text = " ";
				cmb_3_add3.Text = "";
				cmb_3_add4_1.Text = "";
				cmb_3_add4.Text = "";
				txt_3_dated.Text = "";
				cmb_3_city.SelectedIndex = -1;
				cmb_3_pipesize.SelectedIndex = -1;
				cmb_3_pipekind.SelectedIndex = -1;
				cmb_3_pressure.SelectedIndex = -1;
				cmb_3_tapzize.SelectedIndex = -1;
				txt_3_ser_ft.Text = "";
				txt_3_depser_ft.Text = "";
				txt_3_mainln_ft.Text = "";
				txt_3_propln_ft.Text = "";
				cmb_3_maintype.SelectedIndex = -1;
				cmb_3_mainsize.SelectedIndex = -1;
				txt_3_installedby.Text = "";
				txt_3_remark.Text = "";
				txt_3_premiseno.Text = "";
			}
		}
		private void update_fileid_status(string file_id)
		{
			// The connection is opened outside the try block, so a failure to open goes to the
			// caller instead of the message box. The connection is not closed here afterwards.
			if (conn.State == ConnectionState.Closed)
				conn.Open();

			try
			{
				SqlCommand cmdx;
				
				cmdx = new SqlCommand("SO_FrmReDataentry_Updatefileidstatus", conn);
				cmdx.CommandType = CommandType.StoredProcedure;
				// AddWithValue infers the parameter type from the .NET string, so the id is sent
				// to SQL Server as character data.
				cmdx.Parameters.AddWithValue("@fileid", file_id);
				cmdx.ExecuteNonQuery();
			}
			catch (Exception ex)
			{
				// SetProjectError and ClearProjectError keep the Visual Basic Err state in step
				// with the caught exception. The error is shown to the user with its full ToString
				// text, including the stack trace, and then swallowed, so the caller cannot tell
				// that the update failed.
				ProjectData.SetProjectError(ex);
				Exception ex2 = ex;

				Interaction.MsgBox(ex2.ToString(), MsgBoxStyle.OkOnly, null);
				ProjectData.ClearProjectError();
			}
		}
	}
}
