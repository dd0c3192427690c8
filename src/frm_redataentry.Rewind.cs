/*
 * Loads the previous file record into the data-entry panels, and wires address lookups for the
 * White and Yellow panels. btn_rewind_Click asks getprev_fileid for the id before the one in
 * txt_fileid and reads that row through a stored procedure. It sets cmb_formtype from column 2,
 * then copies columns by ordinal position into only the panel whose label matches. In every
 * branch, columns 3 to 8 hold the address parts, 10 the date, and 73 and 74 the shared location
 * codes. The address handlers chain lookups: entering the street name combo fills it, leaving it
 * fills the prefix combo, and leaving the last part computes the premise number.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data;
using System.Runtime.CompilerServices;
using System.Security.Cryptography;
using System.Windows.Forms;
namespace Service_Order_DRATAVIO
{
	public partial class frm_redataentry : System.Windows.Forms.Form
	{
		/// <summary>
		/// Steps back one record: the id in txt_fileid goes to getprev_fileid, and a result of 0
		/// means nothing earlier exists. Panel controls are written directly and resetfiledata is
		/// not called, so other panels and the shared work-type checkboxes keep what they held.
		/// </summary>
		private void btn_rewind_Click(System.Object sender, System.EventArgs e)
		{
			// Both conversions use Conversions.ToInteger, so txt_fileid must hold a whole number
			// after trimming. Text that is not numeric throws here, before any database work; for
			// example, " 120 " trims to 120 and getprev_fileid receives 120.
			int prev_fileid = Conversions.ToInteger(getprev_fileid(Conversions.ToInteger(txt_fileid.Text.Trim())));
			// Zero is the only value treated as "no previous record"; any other value, negative
			// included, goes on to the database query.
			if (prev_fileid == 0)
			{
				Interaction.MsgBox(("No Previous Record available."), MsgBoxStyle.Information, "Rewind Data");
			}
			else
			{
				// The connection is opened only when it is closed. The reader below uses
				// CommandBehavior.CloseConnection, so disposing it closes conn again, and the next
				// database call must reopen it the same way.
				if (conn.State == System.Data.ConnectionState.Closed)
					conn.Open();
				System.Data.SqlClient.SqlDataReader rs = null;
				// cmd is a field of the form, not a local, so this assignment replaces whatever
				// command it held before.
				cmd = new System.Data.SqlClient.SqlCommand("SO_FrmReDataentry_Rewind", conn);
				cmd.CommandType = CommandType.StoredProcedure;
				// The integer from getprev_fileid is passed as @fileid, and only the first
				// returned row is read.
				cmd.Parameters.AddWithValue("@fileid", prev_fileid);
				// The using block disposes the reader whether or not a row was found, and that
				// dispose closes the connection.
				using (rs = cmd.ExecuteReader(CommandBehavior.CloseConnection))
				if (rs.Read())
				{
					// Column 2 carries the form-type label. Setting cmb_formtype first matters:
					// the Form-954 and ABANDON-I branches below test the trimmed cmb_formtype text
					// rather than column 2, so they depend on this assignment.
					cmb_formtype.Text = rs[2].ToString();
					// Labels are compared ordinally and case-sensitively, the same labels
					// resetfiledata uses. A label that matches no branch changes only cmb_formtype
					// and leaves every panel as it was.
					if (Operators.CompareString(rs[2].ToString(), "Yellow", false) == 0)
					{
						txt_y_add1.Text = rs[3].ToString();
						cmb_y_add2.Text = rs[4].ToString();
						cmb_y_add2_1.Text = rs[5].ToString();
						cmb_y_add3.Text = rs[6].ToString();
						cmb_y_add4_1.Text = rs[7].ToString();
						cmb_y_add4.Text = rs[8].ToString();
						// Strings.Format applies the MM/dd/yyyy pattern to the date column, so
						// month and day come out zero-padded and the year has four digits.
						txt_y_dated.Text = Strings.Format(rs[10], "MM/dd/yyyy");
						// City is written through Text, while pipe size, kind, pressure and tap
						// size go through SelectedValue, which picks the list item by its bound
						// value rather than by its displayed text.
						cmb_y_city.Text = rs[11].ToString();
						txt_y_subdiv.Text = rs[12].ToString();
						txt_y_serno.Text = rs[13].ToString();
						cmb_y_pipesize.SelectedValue = rs[14].ToString();
						cmb_y_pipekind.SelectedValue = rs[15].ToString();
						cmb_y_pressure.SelectedValue = rs[16].ToString();
						cmb_y_tapzize.SelectedValue = rs[17].ToString();
						txt_y_ser_ft.Text = rs[18].ToString();
						txt_y_ser_in.Text = rs[19].ToString();
						txt_y_depser_ft.Text = rs[20].ToString();
						txt_y_depser_in.Text = rs[21].ToString();
						txt_y_mainln_ft.Text = rs[22].ToString();
						txt_y_mainln_in.Text = rs[23].ToString();
						txt_y_propln_ft.Text = rs[24].ToString();
						txt_y_propln_in.Text = rs[25].ToString();
						cmb_y_mainsize.SelectedValue = rs[26].ToString();
						cmb_y_maintype.SelectedValue = rs[27].ToString();
						txt_y_deptmain.Text = rs[28].ToString();
						cmb_y_testedwith.SelectedValue = rs[29].ToString();
						cmb_y_testedto.SelectedValue = rs[30].ToString();
						txt_y_psigmin.Text = rs[31].ToString();
						txt_y_installedby.Text = rs[32].ToString();
						txt_y_foreman.Text = rs[33].ToString();
						txt_y_remark.Text = rs[34].ToString();
						txt_y_premiseno.Text = rs[35].ToString();
						// Columns 73 and 74 fill the location code controls shared by all panels;
						// each branch repeats these two lines.
						cmb_loccd_1.Text = rs[73].ToString();
						txt_loccd_2.Text = rs[74].ToString();
					}
					else if (Operators.CompareString(rs[2].ToString(), "ORIGINAL", false) == 0)
					{
						txt_q_add1.Text = rs[3].ToString();
						cmb_q_add2.Text = rs[4].ToString();
						cmb_q_add2_1.Text = rs[5].ToString();
						cmb_q_add3.Text = rs[6].ToString();
						cmb_q_add4_1.Text = rs[7].ToString();
						cmb_q_add4.Text = rs[8].ToString();
						txt_q_dated.Text = Strings.Format(rs[10], "MM/dd/yyyy");
						cmb_q_city.Text = rs[11].ToString();
						cmb_q_pipesize.SelectedValue = rs[14].ToString();
						cmb_q_pipekind.SelectedValue = rs[15].ToString();
						cmb_q_mainsize.SelectedValue = rs[26].ToString();
						cmb_q_maintype.SelectedValue = rs[27].ToString();
						cmb_q_testedwith.SelectedValue = rs[29].ToString();
						cmb_q_testedto.SelectedValue = rs[30].ToString();
						txt_q_psigmin.Text = rs[31].ToString();
						txt_q_remark.Text = rs[34].ToString();
						txt_q_premiseno.Text = rs[35].ToString();
						txt_q_lenmtrtomain.Text = rs[42].ToString();
						// Coating is set through Text here, while the ABANDON-I branch sets its
						// coating combo from the same column 49 through SelectedValue.
						cmb_q_coating.Text = rs[49].ToString();
						// Flag columns are read as text and turned into booleans by
						// Conversions.ToBoolean, which accepts True/False and numeric strings. A
						// value in neither form throws and stops the load part-way through the
						// panel.
						chk_q_noblow.Checked = Conversions.ToBoolean(rs[52].ToString());
						chk_q_defcoatcor.Checked = Conversions.ToBoolean(rs[56].ToString());
						chk_q_multimeter.Checked = Conversions.ToBoolean(rs[57].ToString());
						chk_q_serstop.Checked = Conversions.ToBoolean(rs[58].ToString());
						chk_q_cathodpro.Checked = Conversions.ToBoolean(rs[59].ToString());
						chk_q_tee.Checked = Conversions.ToBoolean(rs[60].ToString());
						chk_q_taptee.Checked = Conversions.ToBoolean(rs[61].ToString());
						chk_q_galvanized.Checked = Conversions.ToBoolean(rs[62].ToString());
						txt_q_ttsize.Text = rs[63].ToString();
						txt_q_ttinlet.Text = rs[64].ToString();
						txt_q_ttoutlet.Text = rs[65].ToString();
						chk_q_insulated.Checked = Conversions.ToBoolean(rs[66].ToString());
						chk_q_anoderiser.Checked = Conversions.ToBoolean(rs[67].ToString());
						txt_q_otheranode.Text = rs[68].ToString();
						cmb_loccd_1.Text = rs[73].ToString();
						txt_loccd_2.Text = rs[74].ToString();
					}
					else if (Operators.CompareString(rs[2].ToString(), "MISC", false) == 0)
					{
						// MISC also sets cmb_l_city from column 11, a control resetfiledata does
						// not clear for this panel; column 70 holds the misc type.
						txt_l_add1.Text = rs[3].ToString();
						cmb_l_add2.Text = rs[4].ToString();
						cmb_l_add2_1.Text = rs[5].ToString();
						cmb_l_add3.Text = rs[6].ToString();
						cmb_l_add4_1.Text = rs[7].ToString();
						cmb_l_add4.Text = rs[8].ToString();
						cmb_l_city.Text = rs[11].ToString();
						txt_l_remark.Text = rs[34].ToString();
						txt_l_premiseno.Text = rs[35].ToString();
						cmb_l_misCtype.Text = rs[70].ToString();
						cmb_loccd_1.Text = rs[73].ToString();
						txt_loccd_2.Text = rs[74].ToString();
					}
					else if (Operators.CompareString(rs[2].ToString(), "ORIGINAL-R", false) == 0)
					{
						txt_r_add1.Text = rs[3].ToString();
						cmb_r_add2.Text = rs[4].ToString();
						cmb_r_add2_1.Text = rs[5].ToString();
						cmb_r_add3.Text = rs[6].ToString();
						cmb_r_add4_1.Text = rs[7].ToString();
						cmb_r_add4.Text = rs[8].ToString();
						txt_r_dated.Text = Strings.Format(rs[10], "MM/dd/yyyy");
						cmb_r_city.Text = rs[11].ToString();
						cmb_r_pipesize.SelectedValue = rs[14].ToString();
						cmb_r_pipekind.SelectedValue = rs[15].ToString();
						cmb_r_mainsize.SelectedValue = rs[26].ToString();
						cmb_r_maintype.SelectedValue = rs[27].ToString();
						cmb_r_testedwith.SelectedValue = rs[29].ToString();
						cmb_r_testedto.SelectedValue = rs[30].ToString();
						txt_r_psigmin.Text = rs[31].ToString();
						txt_r_remark.Text = rs[34].ToString();
						txt_r_premiseno.Text = rs[35].ToString();
						txt_r_lenmtrtomain.Text = rs[42].ToString();
						chk_r_noblow.Checked = Conversions.ToBoolean(rs[52].ToString());
						chk_r_defcoatcor.Checked = Conversions.ToBoolean(rs[56].ToString());
						chk_r_serstop.Checked = Conversions.ToBoolean(rs[58].ToString());
						chk_r_cathodpro.Checked = Conversions.ToBoolean(rs[59].ToString());
						txt_r_ttsize.Text = rs[63].ToString();
						txt_r_ttinlet.Text = rs[64].ToString();
						txt_r_ttoutlet.Text = rs[65].ToString();
						chk_r_insulated.Checked = Conversions.ToBoolean(rs[66].ToString());
						chk_r_anoderiser.Checked = Conversions.ToBoolean(rs[67].ToString());
						txt_r_otheranode.Text = rs[68].ToString();
						// Column 69 feeds the connection data combo and is read only for
						// ORIGINAL-R.
						cmb_r_connection_data.Text = rs[69].ToString();
						cmb_loccd_1.Text = rs[73].ToString();
						txt_loccd_2.Text = rs[74].ToString();
					}
					else if (Operators.CompareString(rs[2].ToString(), "ABANDON-II", false) == 0)
					{
						txt_a_add1.Text = rs[3].ToString();
						cmb_a_add2.Text = rs[4].ToString();
						cmb_a_add2_1.Text = rs[5].ToString();
						cmb_a_add3.Text = rs[6].ToString();
						cmb_a_add4_1.Text = rs[7].ToString();
						cmb_a_add4.Text = rs[8].ToString();
						cmb_a_city.Text = rs[11].ToString();
						cmb_a_mainsize.SelectedValue = rs[26].ToString();
						cmb_a_maintype.SelectedValue = rs[27].ToString();
						cmb_a_testedwith.SelectedValue = rs[29].ToString();
						txt_a_installedby.Text = rs[32].ToString();
						txt_a_remark.Text = rs[34].ToString();
						txt_a_premiseno.Text = rs[35].ToString();
						txt_a_lenmtrtomain.Text = rs[42].ToString();
						// ABANDON-II reads the abandon date from column 50, with the same
						// MM/dd/yyyy format, and the reason from column 51 by SelectedValue.
						// Columns 53 to 55 are flags read only for this panel.
						txt_a_dateabandon.Text = Strings.Format(rs[50], "MM/dd/yyyy");
						cmb_a_reasonabandon.SelectedValue = rs[51].ToString();
						chk_a_noblow.Checked = Conversions.ToBoolean(rs[52].ToString());
						chk_a_gassource.Checked = Conversions.ToBoolean(rs[53].ToString());
						chk_a_tappingtee.Checked = Conversions.ToBoolean(rs[54].ToString());
						chk_a_linesealed.Checked = Conversions.ToBoolean(rs[55].ToString());
						cmb_loccd_1.Text = rs[73].ToString();
						txt_loccd_2.Text = rs[74].ToString();
					}
					else if (Operators.CompareString(rs[2].ToString(), "Form-X", false) == 0)
					{
						txt_x_add1.Text = rs[3].ToString();
						cmb_x_add2.Text = rs[4].ToString();
						cmb_x_add2_1.Text = rs[5].ToString();
						cmb_x_add3.Text = rs[6].ToString();
						cmb_x_add4_1.Text = rs[7].ToString();
						cmb_x_add4.Text = rs[8].ToString();
						txt_x_dated.Text = Strings.Format(rs[10], "MM/dd/yyyy");
						cmb_x_city.Text = rs[11].ToString();
						cmb_x_pipesize.SelectedValue = rs[14].ToString();
						cmb_x_pipekind.SelectedValue = rs[15].ToString();
						// Form-X takes main and proposed line lengths in feet and inches from
						// columns 22 to 25, the same columns the Yellow branch reads.
						txt_x_mainln_ft.Text = rs[22].ToString();
						txt_x_mainln_in.Text = rs[23].ToString();
						txt_x_propln_ft.Text = rs[24].ToString();
						txt_x_propln_in.Text = rs[25].ToString();
						cmb_x_mainsize.SelectedValue = rs[26].ToString();
						cmb_x_maintype.SelectedValue = rs[27].ToString();
						cmb_x_testedwith.SelectedValue = rs[29].ToString();
						cmb_x_testedto.SelectedValue = rs[30].ToString();
						txt_x_installedby.Text = rs[32].ToString();
						txt_x_remark.Text = rs[34].ToString();
						txt_x_premiseno.Text = rs[35].ToString();
						txt_x_lenmtrtomain.Text = rs[42].ToString();
						cmb_x_coating.Text = rs[49].ToString();
						cmb_loccd_1.Text = rs[73].ToString();
						txt_loccd_2.Text = rs[74].ToString();
					}
					else if (Operators.CompareString(rs[2].ToString(), "FORM-IX", false) == 0)
					{
						txt_9_add1.Text = rs[3].ToString();
						cmb_9_add2.Text = rs[4].ToString();
						cmb_9_add2_1.Text = rs[5].ToString();
						cmb_9_add3.Text = rs[6].ToString();
						cmb_9_add4_1.Text = rs[7].ToString();
						cmb_9_add4.Text = rs[8].ToString();
						txt_9_dated.Text = Strings.Format(rs[10], "MM/dd/yyyy");
						cmb_9_city.Text = rs[11].ToString();
						txt_9_serno.Text = rs[13].ToString();
						cmb_9_pipesize.SelectedValue = rs[14].ToString();
						cmb_9_pipekind.SelectedValue = rs[15].ToString();
						cmb_9_tapzize.SelectedValue = rs[17].ToString();
						cmb_9_mainsize.SelectedValue = rs[26].ToString();
						cmb_9_maintype.SelectedValue = rs[27].ToString();
						txt_9_foreman.Text = rs[33].ToString();
						txt_9_remark.Text = rs[34].ToString();
						txt_9_premiseno.Text = rs[35].ToString();
						txt_9_lenmtrtomain.Text = rs[42].ToString();
						cmb_9_coating.Text = rs[49].ToString();
						cmb_loccd_1.Text = rs[73].ToString();
						txt_loccd_2.Text = rs[74].ToString();
					}
					else if (Operators.CompareString(cmb_formtype.Text.Trim(), "Form-954", false) == 0)
					{
						// This branch is reached by testing the trimmed cmb_formtype text set from
						// column 2, not column 2 itself. Columns 44 to 48 are read only here:
						// nature of work and kind of joint by SelectedValue, the rest as text.
						txt_7_add1.Text = rs[3].ToString();
						cmb_7_add2.Text = rs[4].ToString();
						cmb_7_add2_1.Text = rs[5].ToString();
						cmb_7_add3.Text = rs[6].ToString();
						cmb_7_add4_1.Text = rs[7].ToString();
						cmb_7_add4.Text = rs[8].ToString();
						txt_7_dated.Text = Strings.Format(rs[10], "MM/dd/yyyy");
						cmb_7_city.Text = rs[11].ToString();
						cmb_7_pipesize.SelectedValue = rs[14].ToString();
						cmb_7_pipekind.SelectedValue = rs[15].ToString();
						cmb_7_tapzize.SelectedValue = rs[17].ToString();
						txt_7_mainln_ft.Text = rs[22].ToString();
						txt_7_mainln_in.Text = rs[23].ToString();
						cmb_7_mainsize.SelectedValue = rs[26].ToString();
						cmb_7_maintype.SelectedValue = rs[27].ToString();
						txt_7_remark.Text = rs[34].ToString();
						txt_7_premiseno.Text = rs[35].ToString();
						txt_7_lenmtrtomain.Text = rs[42].ToString();
						cmb_7_naturework.SelectedValue = rs[44].ToString();
						cmb_7_kindjoint.SelectedValue = rs[45].ToString();
						txt_7_splitsleeve.Text = rs[46].ToString();
						txt_7_loccock.Text = rs[47].ToString();
						txt_7_kindbox.Text = rs[48].ToString();
						cmb_7_coating.Text = rs[49].ToString();
						cmb_loccd_1.Text = rs[73].ToString();
						txt_loccd_2.Text = rs[74].ToString();
					}
					else if (Operators.CompareString(cmb_formtype.Text.Trim(), "ABANDON-I", false) == 0)
					{
						// Also reached through cmb_formtype. Coating comes from column 49 through
						// SelectedValue, and the abandon date from column 50 in MM/dd/yyyy form.
						txt_8_add1.Text = rs[3].ToString();
						cmb_8_add2.Text = rs[4].ToString();
						cmb_8_add2_1.Text = rs[5].ToString();
						cmb_8_add3.Text = rs[6].ToString();
						cmb_8_add4_1.Text = rs[7].ToString();
						cmb_8_add4.Text = rs[8].ToString();
						txt_8_dated.Text = Strings.Format(rs[10], "MM/dd/yyyy");
						cmb_8_city.Text = rs[11].ToString();
						cmb_8_mainsize.SelectedValue = rs[26].ToString();
						cmb_8_maintype.SelectedValue = rs[27].ToString();
						txt_8_remark.Text = rs[34].ToString();
						txt_8_premiseno.Text = rs[35].ToString();
						cmb_8_coating.SelectedValue = rs[49].ToString();
						txt_8_dateabandon.Text = Strings.Format(rs[50], "MM/dd/yyyy");
						cmb_loccd_1.Text = rs[73].ToString();
						txt_loccd_2.Text = rs[74].ToString();
					}
					else if (Operators.CompareString(rs[2].ToString(), "Form-80I", false) == 0)
					{
						// Form-80I reads service and depth-of-service lengths in feet and inches
						// from columns 18 to 21, plus main depth from 28.
						txt_6_add1.Text = rs[3].ToString();
						cmb_6_add2.Text = rs[4].ToString();
						cmb_6_add2_1.Text = rs[5].ToString();
						cmb_6_add3.Text = rs[6].ToString();
						cmb_6_add4_1.Text = rs[7].ToString();
						cmb_6_add4.Text = rs[8].ToString();
						txt_6_dated.Text = Strings.Format(rs[10], "MM/dd/yyyy");
						cmb_6_city.Text = rs[11].ToString();
						cmb_6_pipesize.SelectedValue = rs[14].ToString();
						cmb_6_pipekind.SelectedValue = rs[15].ToString();
						txt_6_ser_ft.Text = rs[18].ToString();
						txt_6_ser_in.Text = rs[19].ToString();
						txt_6_depser_ft.Text = rs[20].ToString();
						txt_6_depser_in.Text = rs[21].ToString();
						cmb_6_mainsize.SelectedValue = rs[26].ToString();
						cmb_6_maintype.SelectedValue = rs[27].ToString();
						txt_6_deptmain.Text = rs[28].ToString();
						cmb_6_testedwith.SelectedValue = rs[29].ToString();
						cmb_6_testedto.SelectedValue = rs[30].ToString();
						txt_6_psigmin.Text = rs[31].ToString();
						txt_6_remark.Text = rs[34].ToString();
						txt_6_premiseno.Text = rs[35].ToString();
						txt_6_lenmtrtomain.Text = rs[42].ToString();
						cmb_loccd_1.Text = rs[73].ToString();
						txt_loccd_2.Text = rs[74].ToString();
					}
					else if (Operators.CompareString(rs[2].ToString(), "OD-9-6-38", false) == 0)
					{
						txt_5_add1.Text = rs[3].ToString();
						cmb_5_add2.Text = rs[4].ToString();
						cmb_5_add2_1.Text = rs[5].ToString();
						cmb_5_add3.Text = rs[6].ToString();
						cmb_5_add4_1.Text = rs[7].ToString();
						cmb_5_add4.Text = rs[8].ToString();
						txt_5_dated.Text = Strings.Format(rs[10], "MM/dd/yyyy");
						cmb_5_city.Text = rs[11].ToString();
						txt_5_serno.Text = rs[13].ToString();
						cmb_5_pipesize.SelectedValue = rs[14].ToString();
						cmb_5_pipekind.SelectedValue = rs[15].ToString();
						txt_5_ser_ft.Text = rs[18].ToString();
						txt_5_depser_ft.Text = rs[20].ToString();
						txt_5_propln_ft.Text = rs[24].ToString();
						txt_5_remark.Text = rs[34].ToString();
						txt_5_premiseno.Text = rs[35].ToString();
						cmb_loccd_1.Text = rs[73].ToString();
						txt_loccd_2.Text = rs[74].ToString();
					}
					else if (Operators.CompareString(rs[2].ToString(), "Form235-B-702", false) == 0)
					{
						txt_4_add1.Text = rs[3].ToString();
						cmb_4_add2.Text = rs[4].ToString();
						cmb_4_add2_1.Text = rs[5].ToString();
						cmb_4_add3.Text = rs[6].ToString();
						cmb_4_add4_1.Text = rs[7].ToString();
						cmb_4_add4.Text = rs[8].ToString();
						txt_4_dated.Text = Strings.Format(rs[10], "MM/dd/yyyy");
						cmb_4_city.Text = rs[11].ToString();
						cmb_4_pipesize.SelectedValue = rs[14].ToString();
						cmb_4_pipekind.SelectedValue = rs[15].ToString();
						cmb_4_pressure.SelectedValue = rs[16].ToString();
						cmb_4_mainsize.SelectedValue = rs[26].ToString();
						cmb_4_maintype.SelectedValue = rs[27].ToString();
						txt_4_deptmain.Text = rs[28].ToString();
						cmb_4_testedwith.SelectedValue = rs[29].ToString();
						cmb_4_testedto.SelectedValue = rs[30].ToString();
						txt_4_psigmin.Text = rs[31].ToString();
						txt_4_installedby.Text = rs[32].ToString();
						txt_4_foreman.Text = rs[33].ToString();
						txt_4_remark.Text = rs[34].ToString();
						txt_4_premiseno.Text = rs[35].ToString();
						// Columns 41 and 43 are read only by this Form235-B-702 branch; column 42
						// is the length-to-main value that several panels share.
						cmb_4_condition.Text = rs[41].ToString();
						txt_4_lenmtrtomain.Text = rs[42].ToString();
						txt_4_sceginspect.Text = rs[43].ToString();
						cmb_loccd_1.Text = rs[73].ToString();
						txt_loccd_2.Text = rs[74].ToString();
					}
					else if (Operators.CompareString(rs[2].ToString(), "Orange", false) == 0)
					{
						txt_3_add1.Text = rs[3].ToString();
						cmb_3_add2.Text = rs[4].ToString();
						cmb_3_add2_1.Text = rs[5].ToString();
						cmb_3_add3.Text = rs[6].ToString();
						cmb_3_add4_1.Text = rs[7].ToString();
						cmb_3_add4.Text = rs[8].ToString();
						txt_3_dated.Text = Strings.Format(rs[10], "MM/dd/yyyy");
						cmb_3_city.Text = rs[11].ToString();
						// The Orange branch also fills txt_3_serno from column 13, alongside the
						// foot-only length fields.
						txt_3_serno.Text = rs[13].ToString();
						cmb_3_pipesize.SelectedValue = rs[14].ToString();
						cmb_3_pipekind.SelectedValue = rs[15].ToString();
						cmb_3_pressure.SelectedValue = rs[16].ToString();
						cmb_3_tapzize.SelectedValue = rs[17].ToString();
						txt_3_ser_ft.Text = rs[18].ToString();
						txt_3_depser_ft.Text = rs[20].ToString();
						txt_3_mainln_ft.Text = rs[22].ToString();
						txt_3_propln_ft.Text = rs[24].ToString();
						cmb_3_mainsize.SelectedValue = rs[26].ToString();
						cmb_3_maintype.SelectedValue = rs[27].ToString();
						txt_3_installedby.Text = rs[32].ToString();
						txt_3_remark.Text = rs[34].ToString();
						txt_3_premiseno.Text = rs[35].ToString();
						cmb_loccd_1.Text = rs[73].ToString();
						txt_loccd_2.Text = rs[74].ToString();
					}
					else if (Operators.CompareString(rs[2].ToString(), "White", false) == 0)
					{
						// White is tested last. Its mapping matches Yellow's except that columns
						// 21 to 25, the depth-of-service inches and the main and proposed lengths,
						// are not read.
						txt_w_add1.Text = rs[3].ToString();
						cmb_w_add2.Text = rs[4].ToString();
						cmb_w_add2_1.Text = rs[5].ToString();
						cmb_w_add3.Text = rs[6].ToString();
						cmb_w_add4_1.Text = rs[7].ToString();
						cmb_w_add4.Text = rs[8].ToString();
						txt_w_dated.Text = Strings.Format(rs[10], "MM/dd/yyyy");
						cmb_w_city.Text = rs[11].ToString();
						txt_w_subdiv.Text = rs[12].ToString();
						txt_w_serno.Text = rs[13].ToString();
						cmb_w_pipesize.SelectedValue = rs[14].ToString();
						cmb_w_pipekind.SelectedValue = rs[15].ToString();
						cmb_w_pressure.SelectedValue = rs[16].ToString();
						cmb_w_tapzize.SelectedValue = rs[17].ToString();
						txt_w_ser_ft.Text = rs[18].ToString();
						txt_w_ser_in.Text = rs[19].ToString();
						txt_w_depser_ft.Text = rs[20].ToString();
						cmb_w_mainsize.SelectedValue = rs[26].ToString();
						cmb_w_maintype.SelectedValue = rs[27].ToString();
						txt_w_deptmain.Text = rs[28].ToString();
						cmb_w_testedwith.SelectedValue = rs[29].ToString();
						cmb_w_testedto.SelectedValue = rs[30].ToString();
						txt_w_psigmin.Text = rs[31].ToString();
						txt_w_installedby.Text = rs[32].ToString();
						txt_w_foreman.Text = rs[33].ToString();
						txt_w_remark.Text = rs[34].ToString();
						txt_w_premiseno.Text = rs[35].ToString();
						cmb_loccd_1.Text = rs[73].ToString();
						txt_loccd_2.Text = rs[74].ToString();
					}
					// With CloseConnection, this explicit close and the using block's later
					// dispose both end with conn closed.
					rs.Close();
				}
			}
		}

		/// <summary>
		/// Leaving the last White address part recomputes the premise number from add1, add2,
		/// add2_1, add3 and add4; add4_1 is not passed here, unlike in the prefix lookup.
		/// Conversions.ToString writes get_premiseno's result as text, whatever its type.
		/// </summary>
		private void cmb_w_add4_Leave(System.Object sender, System.EventArgs e)
		{
			this.txt_w_premiseno.Text = Conversions.ToString(get_premiseno(txt_w_add1.Text.Trim(), cmb_w_add2.Text.Trim(), cmb_w_add2_1.Text.Trim(), cmb_w_add3.Text.Trim(), cmb_w_add4.Text.Trim()));
		}

		/// <summary>
		/// Entering the White street-name combo refills its list from the three address parts
		/// before it, so changing those parts and coming back refreshes the choices.
		/// </summary>
		private void cmb_w_add3_Enter(System.Object sender, System.EventArgs e)
		{
			Fill_Streetname(cmb_w_add3, txt_w_add1.Text.Trim(), cmb_w_add2.Text.Trim(), cmb_w_add2_1.Text.Trim());
		}

		/// <summary>
		/// Leaving the street-name combo fills the White add4 combo from all five earlier parts,
		/// including the street name just chosen. The lookup runs on every leave, even if nothing
		/// changed.
		/// </summary>
		private void cmb_w_add3_Leave(System.Object sender, System.EventArgs e)
		{
			Fill_Streetprefix(cmb_w_add4, txt_w_add1.Text.Trim(), cmb_w_add2.Text.Trim(), cmb_w_add2_1.Text.Trim(), cmb_w_add3.Text.Trim(), cmb_w_add4_1.Text.Trim());
		}

		/// <summary>
		/// Same chain as the White handlers, using the Yellow panel's controls.
		/// </summary>
		private void cmb_y_add3_Leave(System.Object sender, System.EventArgs e)
		{
			Fill_Streetprefix(cmb_y_add4, txt_y_add1.Text.Trim(), cmb_y_add2.Text.Trim(), cmb_y_add2_1.Text.Trim(), cmb_y_add3.Text.Trim(), cmb_y_add4_1.Text.Trim());
		}

		private void cmb_y_add3_Enter(System.Object sender, System.EventArgs e)
		{
			Fill_Streetname(cmb_y_add3, txt_y_add1.Text.Trim(), cmb_y_add2.Text.Trim(), cmb_y_add2_1.Text.Trim());
		}

		/// <summary>
		/// Entering the Yellow add4 combo repeats the fill done when leaving add3, so an edit to
		/// add4_1 made after leaving add3 is included in the list.
		/// </summary>
		private void cmb_y_add4_Enter(System.Object sender, System.EventArgs e)
		{
			Fill_Streetprefix(cmb_y_add4, txt_y_add1.Text.Trim(), cmb_y_add2.Text.Trim(), cmb_y_add2_1.Text.Trim(), cmb_y_add3.Text.Trim(), cmb_y_add4_1.Text.Trim());
		}

	}
}
