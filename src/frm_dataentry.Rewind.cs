/*
 * Copies into the current form the values that SO_FrmDataentry_Rewind returns for the user's card
 * before the current one. The previous id comes from getprev_fileid using the id in txt_fileid.
 * One row is then read, and its column 2, the card type, goes into cmb_formtype and picks which
 * set of controls receives the other columns. Column positions are shared across types: 3 to 8
 * hold the address parts, 10 the main date, 11 the city, 34 the remark and 35 the premise number,
 * and the non-block types also fill the shared location codes from 73 and 74. txt_fileid, the
 * description and the PDF are not changed, and nothing is cleared first, so any control a branch
 * does not write keeps its value.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
namespace Service_Order_DRATAVIO
{
	public partial class frm_dataentry : System.Windows.Forms.Form
	{

		private void btn_rewind_Click(object sender, System.EventArgs e)
		{
			// txt_fileid is read as the current id, so a card must be loaded. getprev_fileid
			// closes conn through its reader, which is why conn is reopened below.
			int prevFileId = Conversions.ToInteger(getprev_fileid(Conversions.ToInteger(txt_fileid.Text.Trim())));
			// 0 means the user has no card before this one; only a message is shown and the form
			// is untouched.
			if (prevFileId == 0)
			{
				Interaction.MsgBox("No Previous Record available.", MsgBoxStyle.Information, "Rewind Data");
			}
			else
			{
				if (conn.State == System.Data.ConnectionState.Closed)
				{
					conn.Open();
				}
				System.Data.SqlClient.SqlDataReader dr = null;
				// Only the previous id is sent; unlike the navigation procedures, the user id is
				// not passed.
				cmd = new System.Data.SqlClient.SqlCommand("SO_FrmDataentry_Rewind", conn);
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				cmd.Parameters.AddWithValue("@fileid", prevFileId);
				// Because of CloseConnection, closing the reader in the finally also closes conn,
				// whichever branch runs or throws.
				dr = cmd.ExecuteReader(System.Data.CommandBehavior.CloseConnection);
				try
				{
				// Only the first row is used. With no row nothing is written, not even the form
				// type.
				if (dr.Read())
				{
					// The form type is set before branching. The branches below match the column
					// text exactly and case-sensitively, so an unlisted type changes only
					// cmb_formtype.
					cmb_formtype.Text = dr[2].ToString();

					if (Operators.CompareString(dr[2].ToString(), "FORM-100BLK", false) == 0)
					{
						// FORM-100BLK: columns 3 to 8 go in as house number, prefix 1, prefix 2,
						// street name, suffix code and street type, in the same order the
						// address-assist handlers use.
						txt_100b_add1.Text = dr[3].ToString();
						cmb_100b_add2.Text = dr[4].ToString();
						cmb_100b_add2_1.Text = dr[5].ToString();
						cmb_100b_add3.Text = dr[6].ToString();
						cmb_100b_add4_1.Text = dr[7].ToString();
						cmb_100b_add4.Text = dr[8].ToString();
						// Column 10 is converted from its text. A value equal to 1 January 1900 is
						// shown as a blank box; any other is formatted MM/dd/yyyy, so 2003-05-07
						// becomes "05/07/2003". Text that does not convert throws, and the finally
						// still closes the reader.
						if ((DateTime.Compare(Conversions.ToDate(dr[10].ToString()), new System.DateTime(1900, 1, 1)) == 0))
							txt_100b_dated.Text = "";
						else
						{
							txt_100b_dated.Text = Strings.Format(dr[10], "MM/dd/yyyy");
						}
						// Column 50, the abandon date, gets the same 1900-as-blank rule.
						if ((DateTime.Compare(Conversions.ToDate(dr[50].ToString()), new System.DateTime(1900, 1, 1)) == 0))
							txt_100b_dateabandon.Text = "";
						else
						{
							txt_100b_dateabandon.Text = Strings.Format(dr[50], "MM/dd/yyyy");
						}
						cmb_100b_city.Text = dr[11].ToString();
						// SelectedValue picks the bound list item whose value equals the column
						// text, so these combos must already have their lists bound for a value to
						// show.
						cmb_100b_pipesize.SelectedValue = dr[14].ToString();
						cmb_100b_pipekind.SelectedValue = dr[15].ToString();
						cmb_100b_pressure.SelectedValue = dr[16].ToString();
						cmb_100b_tapsize.SelectedValue = dr[17].ToString();
						// The foot values of the main and property lengths, columns 22 and 24, are
						// read; the inch columns 23 and 25 are not.
						txt_100b_mainln_ft.Text = dr[22].ToString();
						txt_100b_propln_ft.Text = dr[24].ToString();
						cmb_100b_mainsize.SelectedValue = dr[26].ToString();
						cmb_100b_maintype.SelectedValue = dr[27].ToString();
						txt_100b_deptmain.Text = dr[28].ToString();
						cmb_100b_testedwith.SelectedValue = dr[29].ToString();
						cmb_100b_testedto.SelectedValue = dr[30].ToString();
						txt_100b_psigmin.Text = dr[31].ToString();
						txt_100b_remark.Text = dr[34].ToString();
						txt_100b_premiseno.Text = dr[35].ToString();
						txt_100b_lenmtrtomain.Text = dr[42].ToString();
						// Column 75 is the year installed, the same box the Get In Year link fills
						// from the date.
						txt_100b_installedyear.Text = dr[75].ToString();
						txt_100b_a_ps_reading.Text = dr[76].ToString();
						txt_100b_tot_anodes_1.Text = dr[77].ToString();
						txt_100b_tot_anodes_17.Text = dr[78].ToString();
						txt_100b_lr.Text = dr[79].ToString();
						txt_100b_incheswc.Text = dr[85].ToString();
						// Focus goes to the first address box of the filled panel; the non-block
						// types below set no focus.
						txt_100b_add1.Focus();

					}
					else if (Operators.CompareString(dr[2].ToString(), "FORM-100BLK-MISC", false) == 0)
					{
						// FORM-100BLK-MISC uses the same column layout as FORM-100BLK, written to
						// the _m_ controls.
						txt_100b_m_add1.Text = dr[3].ToString();
						cmb_100b_m_add2.Text = dr[4].ToString();
						cmb_100b_m_add2_1.Text = dr[5].ToString();
						cmb_100b_m_add3.Text = dr[6].ToString();
						cmb_100b_m_add4_1.Text = dr[7].ToString();
						cmb_100b_m_add4.Text = dr[8].ToString();
						if ((DateTime.Compare(Conversions.ToDate(dr[10].ToString()), new System.DateTime(1900, 1, 1)) == 0))
							txt_100b_m_dated.Text = "";
						else
						{
							txt_100b_m_dated.Text = Strings.Format(dr[10], "MM/dd/yyyy");
						}
						if ((DateTime.Compare(Conversions.ToDate(dr[50].ToString()), new System.DateTime(1900, 1, 1)) == 0))
							txt_100b_m_dateabandon.Text = "";
						else
						{
							txt_100b_m_dateabandon.Text = Strings.Format(dr[50], "MM/dd/yyyy");
						}
						cmb_100b_m_city.Text = dr[11].ToString();
						cmb_100b_m_pipesize.SelectedValue = dr[14].ToString();
						cmb_100b_m_pipekind.SelectedValue = dr[15].ToString();
						cmb_100b_m_pressure.SelectedValue = dr[16].ToString();
						cmb_100b_m_tapsize.SelectedValue = dr[17].ToString();
						txt_100b_m_mainln_ft.Text = dr[22].ToString();
						txt_100b_m_propln_ft.Text = dr[24].ToString();
						cmb_100b_m_mainsize.SelectedValue = dr[26].ToString();
						cmb_100b_m_maintype.SelectedValue = dr[27].ToString();
						txt_100b_m_deptmain.Text = dr[28].ToString();
						cmb_100b_m_testedwith.SelectedValue = dr[29].ToString();
						cmb_100b_m_testedto.SelectedValue = dr[30].ToString();
						txt_100b_m_psigmin.Text = dr[31].ToString();
						txt_100b_m_remark.Text = dr[34].ToString();
						txt_100b_m_premiseno.Text = dr[35].ToString();
						txt_100b_m_lenmtrtomain.Text = dr[42].ToString();
						txt_100b_m_installedyear.Text = dr[75].ToString();
						txt_100b_m_a_ps_reading.Text = dr[76].ToString();
						txt_100b_m_tot_anodes_1.Text = dr[77].ToString();
						txt_100b_m_tot_anodes_17.Text = dr[78].ToString();
						txt_100b_m_lr.Text = dr[79].ToString();
						txt_100b_m_incheswc.Text = dr[85].ToString();
						txt_100b_m_add1.Focus(); 
					}
					else if (Operators.CompareString(dr[2].ToString(), "FORM-200BLK", false) == 0)
					{
						// The FORM-200BLK types read some columns differently from the FORM-100BLK
						// ones. Column 15 is the type of service, 18 the main-to-curb distance, 29
						// the medium and 30 the pressure, while 16, 22 and 24 are not read.
						txthouseNo1.Text = dr[3].ToString();
						cmbPrefix11.Text = dr[4].ToString();
						cmbPrefix22.Text = dr[5].ToString();
						cmbStreetname1.Text = dr[6].ToString();
						cmbsuffix12.Text = dr[7].ToString();
						cmbsuffix22.Text = dr[8].ToString();
						// Columns 10 and 50 get the same 1900-as-blank rule, here for the date and
						// the retired date.
						if ((DateTime.Compare(Conversions.ToDate(dr[10].ToString()), new System.DateTime(1900, 1, 1)) == 0))
							txtDate1.Text = "";
						else
						{
							txtDate1.Text = Strings.Format(dr[10], "MM/dd/yyyy");
						}
						if ((DateTime.Compare(Conversions.ToDate(dr[50].ToString()), new System.DateTime(1900, 1, 1)) == 0))
							txt_Retired_date.Text = "";
						else
						{
							txt_Retired_date.Text = Strings.Format(dr[50], "MM/dd/yyyy");
						}
						cmb_200b_city.Text = dr[11].ToString();
						cmb_pipe_size.SelectedValue = dr[14].ToString();
						cmb_typeofservice.SelectedValue = dr[15].ToString();
						cmbTapSize.SelectedValue = dr[17].ToString();
						txtmainToBackOfCurb.Text = dr[18].ToString();
						cmb_main_size.SelectedValue = dr[26].ToString();
						cmb_main_type.SelectedValue = dr[27].ToString();
						txtDepthMain.Text = dr[28].ToString();
						cmbMedium.SelectedValue = dr[29].ToString();
						cmbPressure.SelectedValue = dr[30].ToString();
						txt_length1.Text = dr[31].ToString();
						txt_Remarks.Text = dr[34].ToString();
						txt_200b_premiseno.Text = dr[35].ToString();
						txt_pipesize_length.Text = dr[42].ToString();
						// Column 80 must hold text that ToBoolean accepts, such as "True", "False"
						// or a number (non-zero is true). Anything else, including the empty text
						// of a null, throws.
						chk2lbSystem.Checked = Conversions.ToBoolean(dr[80].ToString());
						txtPS_Reading.Text = dr[76].ToString();
						// Columns 81 to 84 carry the retired size, units, length and quantity.
						cmbRetiredSize.SelectedValue = dr[81].ToString();
						txtUnitsRetired.Text = dr[82].ToString();
						txtLengthRetired.Text = dr[83].ToString();
						txtRetiredQnty.Text = dr[84].ToString();
						txthouseNo1.Focus();
					}
					else if (Operators.CompareString(dr[2].ToString(), "FORM-200BLK-MISC", false) == 0)
					{
						// FORM-200BLK-MISC uses the same layout as FORM-200BLK, written to the _m
						// controls.
						txthouseNo_m.Text = dr[3].ToString();
						cmbPrefix1_m.Text = dr[4].ToString();
						cmbPrefix2_m.Text = dr[5].ToString();
						cmbStreetname_m.Text = dr[6].ToString();
						cmbsuffix1_m.Text = dr[7].ToString();
						cmbsuffix2_m.Text = dr[8].ToString();
						if ((DateTime.Compare(Conversions.ToDate(dr[10].ToString()), new System.DateTime(1900, 1, 1)) == 0))
							txtDate_m.Text = "";
						else
						{
							txtDate_m.Text = Strings.Format(dr[10], "MM/dd/yyyy");
						}
						if ((DateTime.Compare(Conversions.ToDate(dr[50].ToString()), new System.DateTime(1900, 1, 1)) == 0))
							txt_Retired_date_m.Text = "";
						else
						{
							txt_Retired_date_m.Text = Strings.Format(dr[50], "MM/dd/yyyy");
						}
						cmb_200b_city_m.Text = dr[11].ToString();
						cmb_pipe_size_m.SelectedValue = dr[14].ToString();
						cmb_typeofservice_m.SelectedValue = dr[15].ToString();
						cmbTapSize_m.SelectedValue = dr[17].ToString();
						txtmainToBackOfCurb_m.Text = dr[18].ToString();
						cmb_main_size_m.SelectedValue = dr[26].ToString();
						cmb_main_type_m.SelectedValue = dr[27].ToString();
						txtDepthMain_m.Text = dr[28].ToString();
						cmbMedium_m.SelectedValue = dr[29].ToString();
						cmbPressure_m.SelectedValue = dr[30].ToString();
						txt_length1_m.Text = dr[31].ToString();
						txt_Remarks_m.Text = dr[34].ToString();
						txt_200b_premiseno_m.Text = dr[35].ToString();
						txt_pipesize_length_m.Text = dr[42].ToString();
						chk2lbSystem_m.Checked = Conversions.ToBoolean(dr[80].ToString());
						txtPS_Reading_m.Text = dr[76].ToString();
						cmbRetiredSize_m.SelectedValue = dr[81].ToString();
						txtUnitsRetired_m.Text = dr[82].ToString();
						txtLengthRetired_m.Text = dr[83].ToString();
						txtRetiredQnty_m.Text = dr[84].ToString();
						txthouseNo_m.Focus();
					}
					else if (Operators.CompareString(dr[2].ToString(), "FORM-200BLK-PAGE1", false) == 0)
					{
						// Page 1 fills the boxes the address-assist handlers read, so lookups
						// triggered later from these boxes use the restored values.
						txthouseNo.Text = dr[3].ToString();
						cmbPrefix1.Text = dr[4].ToString();
						cmbPrefix2.Text = dr[5].ToString();
						cmbStreetname.Text = dr[6].ToString();
						cmbsuffix1.Text = dr[7].ToString();
						cmbsuffix2.Text = dr[8].ToString();
						// The page-1 date boxes get the same 1900 rule; later edits to them are
						// checked by testdate on Leave.
						if ((DateTime.Compare(Conversions.ToDate(dr[10].ToString()), new System.DateTime(1900, 1, 1)) == 0))
							txtDate_p1.Text = "";
						else
						{
							txtDate_p1.Text = Strings.Format(dr[10], "MM/dd/yyyy");
						}
						if ((DateTime.Compare(Conversions.ToDate(dr[50].ToString()), new System.DateTime(1900, 1, 1)) == 0))
							txt_Retired_date_p1.Text = "";
						else
						{
							txt_Retired_date_p1.Text = Strings.Format(dr[50], "MM/dd/yyyy");
						}
						cmb_200b_city_p1.Text = dr[11].ToString();
						cmb_pipe_size_p1.SelectedValue = dr[14].ToString();
						cmb_typeofservice_p1.SelectedValue = dr[15].ToString();
						cmbTapSize_p1.SelectedValue = dr[17].ToString();
						txtmainToBackOfCurb_p1.Text = dr[18].ToString();
						cmb_main_size_p1.SelectedValue = dr[26].ToString();
						cmb_main_type_p1.SelectedValue = dr[27].ToString();
						txtDepthMain_p1.Text = dr[28].ToString();
						cmbMedium_p1.SelectedValue = dr[29].ToString();
						cmbPressure_p1.SelectedValue = dr[30].ToString();
						txt_length1_p1.Text = dr[31].ToString();
						txt_Remarks_p1.Text = dr[34].ToString();
						// Column 35 lands in the premise box that cmb_l_city_Leave can overwrite
						// from the address lookup.
						txt_200b_premiseno_p1.Text = dr[35].ToString();
						txt_pipesize_length_p1.Text = dr[42].ToString();
						chk2lbSystem_p1.Checked = Conversions.ToBoolean(dr[80].ToString());
						txtPS_Reading_p1.Text = dr[76].ToString();
						cmbRetiredSize_p1.SelectedValue = dr[81].ToString();
						txtUnitsRetired_p1.Text = dr[82].ToString();
						txtLengthRetired_p1.Text = dr[83].ToString();
						txtRetiredQnty_p1.Text = dr[84].ToString();
						// Focus goes to the house number box; moving on through prefix 2 and the
						// street box then runs the street-name lookups.
						txthouseNo.Focus();
					}
					else if (Operators.CompareString(dr[2].ToString(), "Yellow", false) == 0)
					{
						// Yellow also reads the subdivision and serial from 12 and 13, and the
						// foot/inch pairs from 18 to 25.
						txt_y_add1.Text = dr[3].ToString();
						cmb_y_add2.Text = dr[4].ToString();
						cmb_y_add2_1.Text = dr[5].ToString();
						cmb_y_add3.Text = dr[6].ToString();
						cmb_y_add4_1.Text = dr[7].ToString();
						cmb_y_add4.Text = dr[8].ToString();
						// From here on, dates are formatted with no 1900 test, so a stored 1
						// January 1900 shows as "01/01/1900" rather than blank.
						txt_y_dated.Text = Strings.Format(dr[10], "MM/dd/yyyy");
						cmb_y_city.Text = dr[11].ToString();
						txt_y_subdiv.Text = dr[12].ToString();
						txt_y_serno.Text = dr[13].ToString();
						cmb_y_pipesize.SelectedValue = dr[14].ToString();
						cmb_y_pipekind.SelectedValue = dr[15].ToString();
						cmb_y_pressure.SelectedValue = dr[16].ToString();
						cmb_y_tapzize.SelectedValue = dr[17].ToString();
						txt_y_ser_ft.Text = dr[18].ToString();
						txt_y_ser_in.Text = dr[19].ToString();
						txt_y_depser_ft.Text = dr[20].ToString();
						txt_y_depser_in.Text = dr[21].ToString();
						txt_y_mainln_ft.Text = dr[22].ToString();
						txt_y_mainln_in.Text = dr[23].ToString();
						txt_y_propln_ft.Text = dr[24].ToString();
						txt_y_propln_in.Text = dr[25].ToString();
						cmb_y_mainsize.SelectedValue = dr[26].ToString();
						cmb_y_maintype.SelectedValue = dr[27].ToString();
						txt_y_deptmain.Text = dr[28].ToString();
						cmb_y_testedwith.SelectedValue = dr[29].ToString();
						cmb_y_testedto.SelectedValue = dr[30].ToString();
						txt_y_psigmin.Text = dr[31].ToString();
						txt_y_installedby.Text = dr[32].ToString();
						txt_y_foreman.Text = dr[33].ToString();
						txt_y_remark.Text = dr[34].ToString();
						txt_y_premiseno.Text = dr[35].ToString();
						// The location codes go to the shared boxes outside the panels, which
						// resetfiledata clears.
						cmb_loccd_1.Text = dr[73].ToString();
						txt_loccd_2.Text = dr[74].ToString();
					}
					else if (Operators.CompareString(dr[2].ToString(), "ORIGINAL", false) == 0)
					{
						// ORIGINAL also reads the coating text from 49 and check boxes from 52 and
						// 56 to 67, each of which must convert with ToBoolean.
						txt_q_add1.Text = dr[3].ToString();
						cmb_q_add2.Text = dr[4].ToString();
						cmb_q_add2_1.Text = dr[5].ToString();
						cmb_q_add3.Text = dr[6].ToString();
						cmb_q_add4_1.Text = dr[7].ToString();
						cmb_q_add4.Text = dr[8].ToString();
						txt_q_dated.Text = Strings.Format(dr[10], "MM/dd/yyyy");
						cmb_q_city.Text = dr[11].ToString();
						cmb_q_pipesize.SelectedValue = dr[14].ToString();
						cmb_q_pipekind.SelectedValue = dr[15].ToString();
						cmb_q_mainsize.SelectedValue = dr[26].ToString();
						cmb_q_maintype.SelectedValue = dr[27].ToString();
						cmb_q_testedwith.SelectedValue = dr[29].ToString();
						cmb_q_testedto.SelectedValue = dr[30].ToString();
						txt_q_psigmin.Text = dr[31].ToString();
						txt_q_remark.Text = dr[34].ToString();
						txt_q_premiseno.Text = dr[35].ToString();
						txt_q_lenmtrtomain.Text = dr[42].ToString();
						cmb_q_coating.Text = dr[49].ToString();
						chk_q_noblow.Checked = Conversions.ToBoolean(dr[52].ToString());
						chk_q_defcoatcor.Checked = Conversions.ToBoolean(dr[56].ToString());
						chk_q_multimeter.Checked = Conversions.ToBoolean(dr[57].ToString());
						chk_q_serstop.Checked = Conversions.ToBoolean(dr[58].ToString());
						chk_q_cathodpro.Checked = Conversions.ToBoolean(dr[59].ToString());
						chk_q_tee.Checked = Conversions.ToBoolean(dr[60].ToString());
						chk_q_taptee.Checked = Conversions.ToBoolean(dr[61].ToString());
						chk_q_galvanized.Checked = Conversions.ToBoolean(dr[62].ToString());
						txt_q_ttsize.Text = dr[63].ToString();
						txt_q_ttinlet.Text = dr[64].ToString();
						txt_q_ttoutlet.Text = dr[65].ToString();
						chk_q_insulated.Checked = Conversions.ToBoolean(dr[66].ToString());
						chk_q_anoderiser.Checked = Conversions.ToBoolean(dr[67].ToString());
						txt_q_otheranode.Text = dr[68].ToString();
						cmb_loccd_1.Text = dr[73].ToString();
						txt_loccd_2.Text = dr[74].ToString();
					}
					else if (Operators.CompareString(dr[2].ToString(), "MISC", false) == 0)
					{
						// MISC has no date: only the address, city, remark, premise number,
						// cmb_l_misCtype from 70 and the location codes.
						txt_l_add1.Text = dr[3].ToString();
						cmb_l_add2.Text = dr[4].ToString();
						cmb_l_add2_1.Text = dr[5].ToString();
						cmb_l_add3.Text = dr[6].ToString();
						cmb_l_add4_1.Text = dr[7].ToString();
						cmb_l_add4.Text = dr[8].ToString();
						cmb_l_city.Text = dr[11].ToString();
						txt_l_remark.Text = dr[34].ToString();
						txt_l_premiseno.Text = dr[35].ToString();
						cmb_l_misCtype.Text = dr[70].ToString();
						cmb_loccd_1.Text = dr[73].ToString();
						txt_loccd_2.Text = dr[74].ToString();
					}
					else if (Operators.CompareString(dr[2].ToString(), "ORIGINAL-R", false) == 0)
					{
						// ORIGINAL-R follows ORIGINAL on the _r_ controls but skips 49, 57 and 60
						// to 62, and adds the connection data from 69.
						txt_r_add1.Text = dr[3].ToString();
						cmb_r_add2.Text = dr[4].ToString();
						cmb_r_add2_1.Text = dr[5].ToString();
						cmb_r_add3.Text = dr[6].ToString();
						cmb_r_add4_1.Text = dr[7].ToString();
						cmb_r_add4.Text = dr[8].ToString();
						txt_r_dated.Text = Strings.Format(dr[10], "MM/dd/yyyy");
						cmb_r_city.Text = dr[11].ToString();
						cmb_r_pipesize.SelectedValue = dr[14].ToString();
						cmb_r_pipekind.SelectedValue = dr[15].ToString();
						cmb_r_mainsize.SelectedValue = dr[26].ToString();
						cmb_r_maintype.SelectedValue = dr[27].ToString();
						cmb_r_testedwith.SelectedValue = dr[29].ToString();
						cmb_r_testedto.SelectedValue = dr[30].ToString();
						txt_r_psigmin.Text = dr[31].ToString();
						txt_r_remark.Text = dr[34].ToString();
						txt_r_premiseno.Text = dr[35].ToString();
						txt_r_lenmtrtomain.Text = dr[42].ToString();
						chk_r_noblow.Checked = Conversions.ToBoolean(dr[52].ToString());
						chk_r_defcoatcor.Checked = Conversions.ToBoolean(dr[56].ToString());
						chk_r_serstop.Checked = Conversions.ToBoolean(dr[58].ToString());
						chk_r_cathodpro.Checked = Conversions.ToBoolean(dr[59].ToString());
						txt_r_ttsize.Text = dr[63].ToString();
						txt_r_ttinlet.Text = dr[64].ToString();
						txt_r_ttoutlet.Text = dr[65].ToString();
						chk_r_insulated.Checked = Conversions.ToBoolean(dr[66].ToString());
						chk_r_anoderiser.Checked = Conversions.ToBoolean(dr[67].ToString());
						txt_r_otheranode.Text = dr[68].ToString();
						cmb_r_connection_data.Text = dr[69].ToString();
						cmb_loccd_1.Text = dr[73].ToString();
						txt_loccd_2.Text = dr[74].ToString();
					}
					else if (Operators.CompareString(dr[2].ToString(), "ABANDON-II", false) == 0)
					{
						// ABANDON-II has no main date; its date is the abandon date in column 50,
						// alongside the reason from 51 and flags from 52 to 55.
						txt_a_add1.Text = dr[3].ToString();
						cmb_a_add2.Text = dr[4].ToString();
						cmb_a_add2_1.Text = dr[5].ToString();
						cmb_a_add3.Text = dr[6].ToString();
						cmb_a_add4_1.Text = dr[7].ToString();
						cmb_a_add4.Text = dr[8].ToString();
						cmb_a_city.Text = dr[11].ToString();
						cmb_a_mainsize.SelectedValue = dr[26].ToString();
						cmb_a_maintype.SelectedValue = dr[27].ToString();
						cmb_a_testedwith.SelectedValue = dr[29].ToString();
						txt_a_installedby.Text = dr[32].ToString();
						txt_a_remark.Text = dr[34].ToString();
						txt_a_premiseno.Text = dr[35].ToString();
						txt_a_lenmtrtomain.Text = dr[42].ToString();
						txt_a_dateabandon.Text = Strings.Format(dr[50], "MM/dd/yyyy");
						cmb_a_reasonabandon.SelectedValue = dr[51].ToString();
						chk_a_noblow.Checked = Conversions.ToBoolean(dr[52].ToString());
						chk_a_gassource.Checked = Conversions.ToBoolean(dr[53].ToString());
						chk_a_tappingtee.Checked = Conversions.ToBoolean(dr[54].ToString());
						chk_a_linesealed.Checked = Conversions.ToBoolean(dr[55].ToString());
						cmb_loccd_1.Text = dr[73].ToString();
						txt_loccd_2.Text = dr[74].ToString();
					}
					else if (Operators.CompareString(dr[2].ToString(), "Form-X", false) == 0)
					{
						// Form-X reads the foot/inch main and property lengths from 22 to 25, the
						// installer from 32 and the coating text from 49.
						txt_x_add1.Text = dr[3].ToString();
						cmb_x_add2.Text = dr[4].ToString();
						cmb_x_add2_1.Text = dr[5].ToString();
						cmb_x_add3.Text = dr[6].ToString();
						cmb_x_add4_1.Text = dr[7].ToString();
						cmb_x_add4.Text = dr[8].ToString();
						txt_x_dated.Text = Strings.Format(dr[10], "MM/dd/yyyy");
						cmb_x_city.Text = dr[11].ToString();
						cmb_x_pipesize.SelectedValue = dr[14].ToString();
						cmb_x_pipekind.SelectedValue = dr[15].ToString();
						txt_x_mainln_ft.Text = dr[22].ToString();
						txt_x_mainln_in.Text = dr[23].ToString();
						txt_x_propln_ft.Text = dr[24].ToString();
						txt_x_propln_in.Text = dr[25].ToString();
						cmb_x_mainsize.SelectedValue = dr[26].ToString();
						cmb_x_maintype.SelectedValue = dr[27].ToString();
						cmb_x_testedwith.SelectedValue = dr[29].ToString();
						cmb_x_testedto.SelectedValue = dr[30].ToString();
						txt_x_installedby.Text = dr[32].ToString();
						txt_x_remark.Text = dr[34].ToString();
						txt_x_premiseno.Text = dr[35].ToString();
						txt_x_lenmtrtomain.Text = dr[42].ToString();
						cmb_x_coating.Text = dr[49].ToString();
						cmb_loccd_1.Text = dr[73].ToString();
						txt_loccd_2.Text = dr[74].ToString();
					}
					else if (Operators.CompareString(dr[2].ToString(), "FORM-IX", false) == 0)
					{
						// FORM-IX also reads the serial number from 13 and the foreman from 33.
						txt_9_add1.Text = dr[3].ToString();
						cmb_9_add2.Text = dr[4].ToString();
						cmb_9_add2_1.Text = dr[5].ToString();
						cmb_9_add3.Text = dr[6].ToString();
						cmb_9_add4_1.Text = dr[7].ToString();
						cmb_9_add4.Text = dr[8].ToString();
						txt_9_dated.Text = Strings.Format(dr[10], "MM/dd/yyyy");
						cmb_9_city.Text = dr[11].ToString();
						txt_9_serno.Text = dr[13].ToString();
						cmb_9_pipesize.SelectedValue = dr[14].ToString();
						cmb_9_pipekind.SelectedValue = dr[15].ToString();
						cmb_9_tapzize.SelectedValue = dr[17].ToString();
						cmb_9_mainsize.SelectedValue = dr[26].ToString();
						cmb_9_maintype.SelectedValue = dr[27].ToString();
						txt_9_foreman.Text = dr[33].ToString();
						txt_9_remark.Text = dr[34].ToString();
						txt_9_premiseno.Text = dr[35].ToString();
						txt_9_lenmtrtomain.Text = dr[42].ToString();
						cmb_9_coating.Text = dr[49].ToString();
						cmb_loccd_1.Text = dr[73].ToString();
						txt_loccd_2.Text = dr[74].ToString();
					}
					else if (Operators.CompareString(cmb_formtype.Text.Trim(), "Form-954", false) == 0)
					{
						// This branch and ABANDON-I test the trimmed text of cmb_formtype, set
						// from column 2 above, instead of the column. They are reached only after
						// every earlier column test has failed. Form-954 also reads columns 44 to
						// 48.
						txt_7_add1.Text = dr[3].ToString();
						cmb_7_add2.Text = dr[4].ToString();
						cmb_7_add2_1.Text = dr[5].ToString();
						cmb_7_add3.Text = dr[6].ToString();
						cmb_7_add4_1.Text = dr[7].ToString();
						cmb_7_add4.Text = dr[8].ToString();
						txt_7_dated.Text = Strings.Format(dr[10], "MM/dd/yyyy");
						cmb_7_city.Text = dr[11].ToString();
						cmb_7_pipesize.SelectedValue = dr[14].ToString();
						cmb_7_pipekind.SelectedValue = dr[15].ToString();
						cmb_7_tapzize.SelectedValue = dr[17].ToString();
						txt_7_mainln_ft.Text = dr[22].ToString();
						txt_7_mainln_in.Text = dr[23].ToString();
						cmb_7_mainsize.SelectedValue = dr[26].ToString();
						cmb_7_maintype.SelectedValue = dr[27].ToString();
						txt_7_remark.Text = dr[34].ToString();
						txt_7_premiseno.Text = dr[35].ToString();
						txt_7_lenmtrtomain.Text = dr[42].ToString();
						cmb_7_naturework.SelectedValue = dr[44].ToString();
						cmb_7_kindjoint.SelectedValue = dr[45].ToString();
						txt_7_splitsleeve.Text = dr[46].ToString();
						txt_7_loccock.Text = dr[47].ToString();
						txt_7_kindbox.Text = dr[48].ToString();
						cmb_7_coating.Text = dr[49].ToString();
						cmb_loccd_1.Text = dr[73].ToString();
						txt_loccd_2.Text = dr[74].ToString();
					}
					else if (Operators.CompareString(cmb_formtype.Text.Trim(), "ABANDON-I", false) == 0)
					{
						// ABANDON-I sets the coating from 49 through SelectedValue, where other
						// types set coating through Text; column 50 is its abandon date.
						txt_8_add1.Text = dr[3].ToString();
						cmb_8_add2.Text = dr[4].ToString();
						cmb_8_add2_1.Text = dr[5].ToString();
						cmb_8_add3.Text = dr[6].ToString();
						cmb_8_add4_1.Text = dr[7].ToString();
						cmb_8_add4.Text = dr[8].ToString();
						txt_8_dated.Text = Strings.Format(dr[10], "MM/dd/yyyy");
						cmb_8_city.Text = dr[11].ToString();
						cmb_8_mainsize.SelectedValue = dr[26].ToString();
						cmb_8_maintype.SelectedValue = dr[27].ToString();
						txt_8_remark.Text = dr[34].ToString();
						txt_8_premiseno.Text = dr[35].ToString();
						cmb_8_coating.SelectedValue = dr[49].ToString();
						txt_8_dateabandon.Text = Strings.Format(dr[50], "MM/dd/yyyy");
						cmb_loccd_1.Text = dr[73].ToString();
						txt_loccd_2.Text = dr[74].ToString();
					}
					else if (Operators.CompareString(dr[2].ToString(), "Form-80I", false) == 0)
					{
						// Form-80I reads the service and depth foot/inch pairs from 18 to 21 and
						// the test columns 28 to 31.
						txt_6_add1.Text = dr[3].ToString();
						cmb_6_add2.Text = dr[4].ToString();
						cmb_6_add2_1.Text = dr[5].ToString();
						cmb_6_add3.Text = dr[6].ToString();
						cmb_6_add4_1.Text = dr[7].ToString();
						cmb_6_add4.Text = dr[8].ToString();
						txt_6_dated.Text = Strings.Format(dr[10], "MM/dd/yyyy");
						cmb_6_city.Text = dr[11].ToString();
						cmb_6_pipesize.SelectedValue = dr[14].ToString();
						cmb_6_pipekind.SelectedValue = dr[15].ToString();
						txt_6_ser_ft.Text = dr[18].ToString();
						txt_6_ser_in.Text = dr[19].ToString();
						txt_6_depser_ft.Text = dr[20].ToString();
						txt_6_depser_in.Text = dr[21].ToString();
						cmb_6_mainsize.SelectedValue = dr[26].ToString();
						cmb_6_maintype.SelectedValue = dr[27].ToString();
						txt_6_deptmain.Text = dr[28].ToString();
						cmb_6_testedwith.SelectedValue = dr[29].ToString();
						cmb_6_testedto.SelectedValue = dr[30].ToString();
						txt_6_psigmin.Text = dr[31].ToString();
						txt_6_remark.Text = dr[34].ToString();
						txt_6_premiseno.Text = dr[35].ToString();
						txt_6_lenmtrtomain.Text = dr[42].ToString();
						cmb_loccd_1.Text = dr[73].ToString();
						txt_loccd_2.Text = dr[74].ToString();
					}
					else if (Operators.CompareString(dr[2].ToString(), "OD-9-6-38", false) == 0)
					{
						// OD-9-6-38 reads only the foot values 18, 20 and 24 of the length pairs,
						// plus the serial number from 13.
						txt_5_add1.Text = dr[3].ToString();
						cmb_5_add2.Text = dr[4].ToString();
						cmb_5_add2_1.Text = dr[5].ToString();
						cmb_5_add3.Text = dr[6].ToString();
						cmb_5_add4_1.Text = dr[7].ToString();
						cmb_5_add4.Text = dr[8].ToString();
						txt_5_dated.Text = Strings.Format(dr[10], "MM/dd/yyyy");
						cmb_5_city.Text = dr[11].ToString();
						txt_5_serno.Text = dr[13].ToString();
						cmb_5_pipesize.SelectedValue = dr[14].ToString();
						cmb_5_pipekind.SelectedValue = dr[15].ToString();
						txt_5_ser_ft.Text = dr[18].ToString();
						txt_5_depser_ft.Text = dr[20].ToString();
						txt_5_propln_ft.Text = dr[24].ToString();
						txt_5_remark.Text = dr[34].ToString();
						txt_5_premiseno.Text = dr[35].ToString();
						cmb_loccd_1.Text = dr[73].ToString();
						txt_loccd_2.Text = dr[74].ToString();
					}
					else if (Operators.CompareString(dr[2].ToString(), "Form235-B-702", false) == 0)
					{
						// Form235-B-702 also fills cmb_4_condition from 41 and txt_4_sceginspect
						// from 43.
						txt_4_add1.Text = dr[3].ToString();
						cmb_4_add2.Text = dr[4].ToString();
						cmb_4_add2_1.Text = dr[5].ToString();
						cmb_4_add3.Text = dr[6].ToString();
						cmb_4_add4_1.Text = dr[7].ToString();
						cmb_4_add4.Text = dr[8].ToString();
						txt_4_dated.Text = Strings.Format(dr[10], "MM/dd/yyyy");
						cmb_4_city.Text = dr[11].ToString();
						cmb_4_pipesize.SelectedValue = dr[14].ToString();
						cmb_4_pipekind.SelectedValue = dr[15].ToString();
						cmb_4_pressure.SelectedValue = dr[16].ToString();
						cmb_4_mainsize.SelectedValue = dr[26].ToString();
						cmb_4_maintype.SelectedValue = dr[27].ToString();
						txt_4_deptmain.Text = dr[28].ToString();
						cmb_4_testedwith.SelectedValue = dr[29].ToString();
						cmb_4_testedto.SelectedValue = dr[30].ToString();
						txt_4_psigmin.Text = dr[31].ToString();
						txt_4_installedby.Text = dr[32].ToString();
						txt_4_foreman.Text = dr[33].ToString();
						txt_4_remark.Text = dr[34].ToString();
						txt_4_premiseno.Text = dr[35].ToString();
						cmb_4_condition.Text = dr[41].ToString();
						txt_4_lenmtrtomain.Text = dr[42].ToString();
						txt_4_sceginspect.Text = dr[43].ToString();
						cmb_loccd_1.Text = dr[73].ToString();
						txt_loccd_2.Text = dr[74].ToString();
					}
					else if (Operators.CompareString(dr[2].ToString(), "Orange", false) == 0)
					{
						// Orange reads only the foot values for lengths and none of the test
						// columns 29 to 31.
						txt_3_add1.Text = dr[3].ToString();
						cmb_3_add2.Text = dr[4].ToString();
						cmb_3_add2_1.Text = dr[5].ToString();
						cmb_3_add3.Text = dr[6].ToString();
						cmb_3_add4_1.Text = dr[7].ToString();
						cmb_3_add4.Text = dr[8].ToString();
						txt_3_dated.Text = Strings.Format(dr[10], "MM/dd/yyyy");
						cmb_3_city.Text = dr[11].ToString();
						txt_3_serno.Text = dr[13].ToString();
						cmb_3_pipesize.SelectedValue = dr[14].ToString();
						cmb_3_pipekind.SelectedValue = dr[15].ToString();
						cmb_3_pressure.SelectedValue = dr[16].ToString();
						cmb_3_tapzize.SelectedValue = dr[17].ToString();
						txt_3_ser_ft.Text = dr[18].ToString();
						txt_3_depser_ft.Text = dr[20].ToString();
						txt_3_mainln_ft.Text = dr[22].ToString();
						txt_3_propln_ft.Text = dr[24].ToString();
						cmb_3_mainsize.SelectedValue = dr[26].ToString();
						cmb_3_maintype.SelectedValue = dr[27].ToString();
						txt_3_installedby.Text = dr[32].ToString();
						txt_3_remark.Text = dr[34].ToString();
						txt_3_premiseno.Text = dr[35].ToString();
						cmb_loccd_1.Text = dr[73].ToString();
						txt_loccd_2.Text = dr[74].ToString();
					}
					else if (Operators.CompareString(dr[2].ToString(), "White", false) == 0)
					{
						// White is closest to Yellow but leaves out the depth inches in 21 and the
						// main and property lengths 22 to 25.
						txt_w_add1.Text = dr[3].ToString();
						cmb_w_add2.Text = dr[4].ToString();
						cmb_w_add2_1.Text = dr[5].ToString();
						cmb_w_add3.Text = dr[6].ToString();
						cmb_w_add4_1.Text = dr[7].ToString();
						cmb_w_add4.Text = dr[8].ToString();
						txt_w_dated.Text = Strings.Format(dr[10], "MM/dd/yyyy");
						cmb_w_city.Text = dr[11].ToString();
						txt_w_subdiv.Text = dr[12].ToString();
						txt_w_serno.Text = dr[13].ToString();
						cmb_w_pipesize.SelectedValue = dr[14].ToString();
						cmb_w_pipekind.SelectedValue = dr[15].ToString();
						cmb_w_pressure.SelectedValue = dr[16].ToString();
						cmb_w_tapzize.SelectedValue = dr[17].ToString();
						txt_w_ser_ft.Text = dr[18].ToString();
						txt_w_ser_in.Text = dr[19].ToString();
						txt_w_depser_ft.Text = dr[20].ToString();
						cmb_w_mainsize.SelectedValue = dr[26].ToString();
						cmb_w_maintype.SelectedValue = dr[27].ToString();
						txt_w_deptmain.Text = dr[28].ToString();
						cmb_w_testedwith.SelectedValue = dr[29].ToString();
						cmb_w_testedto.SelectedValue = dr[30].ToString();
						txt_w_psigmin.Text = dr[31].ToString();
						txt_w_installedby.Text = dr[32].ToString();
						txt_w_foreman.Text = dr[33].ToString();
						txt_w_remark.Text = dr[34].ToString();
						txt_w_premiseno.Text = dr[35].ToString();
						cmb_loccd_1.Text = dr[73].ToString();
						txt_loccd_2.Text = dr[74].ToString();
					}
				}
				}
				finally
				{
					// Runs on every path out of the branch chain, including a failed conversion;
					// with CloseConnection it also closes conn.
					dr.Close();
				}
			}
		}
	}
}
