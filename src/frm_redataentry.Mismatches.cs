/*
 * Finds which columns differ between two rows that a stored procedure returns for one file id, and
 * records each difference through a second stored procedure. GetList runs SO_Getunmatcheddata with
 * the id typed in txt_fileid. It compares row 0 with row 1 column by column and builds a flat
 * ArrayList of the differing column names, each followed by row 1's value. Getdata calls GetList,
 * walks that list two entries at a time, and sends each pair to SO_InsertMismatchData with the
 * same id. Both methods share the form's conn and cmd fields and open conn when needed without
 * closing it.
 */
using System;
using System.Collections;
using System.Data;
using System.Data.SqlClient;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Service_Order_DRATAVIO
{
    public partial class frm_redataentry
    {
        /// <summary>
        /// Builds the mismatch list for the current file id from one DataSet fill, then runs a
        /// fixed sequence of column checks. Each check appends two entries when row 0 and row 1
        /// disagree. The result alternates column name and row 1 value, so its Count is always
        /// even, and a file whose rows match on every checked column yields an empty list. The
        /// first table must have at least two rows and every named column, or the indexers throw
        /// before anything is returned.
        /// </summary>
        ArrayList GetList()
        {
            string qrystring;
            SqlDataAdapter adap;
            var ds = new DataSet();
            var arlist = new ArrayList();
            // Opens the shared connection only when it is not already open; nothing here closes
            // it, so the later inserts in Getdata find it open.
            if (conn.State != ConnectionState.Open) conn.Open();
            qrystring = "SO_Getunmatcheddata";
            cmd = null;
            // cmd is the form-level command field, replaced here so this query starts with no
            // parameters from an earlier command; Getdata overwrites it again for every insert.
            cmd = new SqlCommand(qrystring, conn);
            cmd.CommandType = CommandType.StoredProcedure;
            // The id goes to the procedure as trimmed text, whereas Getdata converts the same text
            // box to an integer before sending it.
            cmd.Parameters.AddWithValue("@fileid", txt_fileid.Text.Trim());
            ds = new DataSet();
            adap = new SqlDataAdapter(cmd);
            // Fill runs the procedure and loads its first result set into ds.Tables[0]; only that
            // table is read below, and any rows beyond index 1 are ignored.
            adap.Fill(ds);
            // Every check follows this pattern: both cells are turned into strings with ToString,
            // where a DBNull cell becomes an empty string, then trimmed and compared
            // case-sensitively. So NULL against "   " counts as equal and "12 " against "12"
            // matches, while "Main" against "MAIN" is reported.
            if (ds.Tables[0].Rows[0]["add_streetno"].ToString().Trim() != ds.Tables[0].Rows[1]["add_streetno"].ToString().Trim())
            {
                // Name and value are always added together, name first; Getdata depends on this
                // order to read entries z and z + 1.
                arlist.Add("add_streetno");
                // The stored value is row 1's untrimmed text, so spaces from that row, ignored in
                // the comparison, are kept in the value written later.
                arlist.Add(ds.Tables[0].Rows[1]["add_streetno"].ToString());
            }

            // Each check is independent, so several columns can be reported for one file; for
            // example, file_type and city differing together give four entries in that order.
            if (ds.Tables[0].Rows[0]["file_type"].ToString().Trim() != ds.Tables[0].Rows[1]["file_type"].ToString().Trim())
            {
                arlist.Add("file_type");
                arlist.Add(ds.Tables[0].Rows[1]["file_type"].ToString());
            }

            if (ds.Tables[0].Rows[0]["add_prefix"].ToString().Trim() != ds.Tables[0].Rows[1]["add_prefix"].ToString().Trim())
            {
                arlist.Add("add_prefix");
                arlist.Add(ds.Tables[0].Rows[1]["add_prefix"].ToString());
            }

            if (ds.Tables[0].Rows[0]["add_prefix_2"].ToString().Trim() != ds.Tables[0].Rows[1]["add_prefix_2"].ToString().Trim())
            {
                arlist.Add("add_prefix_2");
                arlist.Add(ds.Tables[0].Rows[1]["add_prefix_2"].ToString());
            }

            if (ds.Tables[0].Rows[0]["add_streetname"].ToString().Trim() != ds.Tables[0].Rows[1]["add_streetname"].ToString().Trim())
            {
                arlist.Add("add_streetname");
                arlist.Add(ds.Tables[0].Rows[1]["add_streetname"].ToString());
            }

            if (ds.Tables[0].Rows[0]["add_suffix"].ToString().Trim() != ds.Tables[0].Rows[1]["add_suffix"].ToString().Trim())
            {
                arlist.Add("add_suffix");
                arlist.Add(ds.Tables[0].Rows[1]["add_suffix"].ToString());
            }

            // Unlike the other checks, street_suffix_cd is compared without Trim, so "ST " in one
            // row and "ST" in the other is reported as a mismatch.
            if (ds.Tables[0].Rows[0]["street_suffix_cd"].ToString() != ds.Tables[0].Rows[1]["street_suffix_cd"].ToString())
            {
                arlist.Add("street_suffix_cd");
                arlist.Add(ds.Tables[0].Rows[1]["street_suffix_cd"].ToString());
            }

            if (ds.Tables[0].Rows[0]["name"].ToString().Trim() != ds.Tables[0].Rows[1]["name"].ToString().Trim())
            {
                arlist.Add("name");
                arlist.Add(ds.Tables[0].Rows[1]["name"].ToString());
            }

            // If this column holds a date/time type, both cells are formatted to text with the
            // same culture before comparing, so any difference that shows in that text, including
            // the time of day, is reported.
            if (ds.Tables[0].Rows[0]["date_installed"].ToString().Trim() != ds.Tables[0].Rows[1]["date_installed"].ToString().Trim())
            {
                arlist.Add("date_installed");
                arlist.Add(ds.Tables[0].Rows[1]["date_installed"].ToString());
            }

            if (ds.Tables[0].Rows[0]["city"].ToString().Trim() != ds.Tables[0].Rows[1]["city"].ToString().Trim())
            {
                arlist.Add("city");
                arlist.Add(ds.Tables[0].Rows[1]["city"].ToString());
            }

            if (ds.Tables[0].Rows[0]["subdivision"].ToString().Trim() != ds.Tables[0].Rows[1]["subdivision"].ToString().Trim())
            {
                arlist.Add("subdivision");
                arlist.Add(ds.Tables[0].Rows[1]["subdivision"].ToString());
            }

            if (ds.Tables[0].Rows[0]["service_wo_no"].ToString().Trim() != ds.Tables[0].Rows[1]["service_wo_no"].ToString().Trim())
            {
                arlist.Add("service_wo_no");
                arlist.Add(ds.Tables[0].Rows[1]["service_wo_no"].ToString());
            }

            if (ds.Tables[0].Rows[0]["pipe_size"].ToString().Trim() != ds.Tables[0].Rows[1]["pipe_size"].ToString().Trim())
            {
                arlist.Add("pipe_size");
                arlist.Add(ds.Tables[0].Rows[1]["pipe_size"].ToString());
            }

            if (ds.Tables[0].Rows[0]["pipe_type"].ToString().Trim() != ds.Tables[0].Rows[1]["pipe_type"].ToString().Trim())
            {
                arlist.Add("pipe_type");
                arlist.Add(ds.Tables[0].Rows[1]["pipe_type"].ToString());
            }

            if (ds.Tables[0].Rows[0]["pressure"].ToString().Trim() != ds.Tables[0].Rows[1]["pressure"].ToString().Trim())
            {
                arlist.Add("pressure");
                arlist.Add(ds.Tables[0].Rows[1]["pressure"].ToString());
            }

            if (ds.Tables[0].Rows[0]["size_of_tap"].ToString().Trim() != ds.Tables[0].Rows[1]["size_of_tap"].ToString().Trim())
            {
                arlist.Add("size_of_tap");
                arlist.Add(ds.Tables[0].Rows[1]["size_of_tap"].ToString());
            }

            // Lengths are held as separate feet and inch columns, and each is checked on its own.
            // A run recorded as 1 ft 0 in in row 0 and 0 ft 12 in in row 1 therefore produces two
            // mismatch pairs rather than being treated as equal.
            if (ds.Tables[0].Rows[0]["length_main_to_curb_valve_ft"].ToString().Trim() != ds.Tables[0].Rows[1]["length_main_to_curb_valve_ft"].ToString().Trim())
            {
                arlist.Add("length_main_to_curb_valve_ft");
                arlist.Add(ds.Tables[0].Rows[1]["length_main_to_curb_valve_ft"].ToString());
            }

            if (ds.Tables[0].Rows[0]["length_main_to_curb_valve_in"].ToString().Trim() != ds.Tables[0].Rows[1]["length_main_to_curb_valve_in"].ToString().Trim())
            {
                arlist.Add("length_main_to_curb_valve_in");
                arlist.Add(ds.Tables[0].Rows[1]["length_main_to_curb_valve_in"].ToString());
            }

            if (ds.Tables[0].Rows[0]["length_curb_valve_to_property_line_ft"].ToString().Trim() != ds.Tables[0].Rows[1]["length_curb_valve_to_property_line_ft"].ToString().Trim())
            {
                arlist.Add("length_curb_valve_to_property_line_ft");
                arlist.Add(ds.Tables[0].Rows[1]["length_curb_valve_to_property_line_ft"].ToString());
            }

            if (ds.Tables[0].Rows[0]["length_curb_valve_to_property_line_in"].ToString().Trim() != ds.Tables[0].Rows[1]["length_curb_valve_to_property_line_in"].ToString().Trim())
            {
                arlist.Add("length_curb_valve_to_property_line_in");
                arlist.Add(ds.Tables[0].Rows[1]["length_curb_valve_to_property_line_in"].ToString());
            }

            if (ds.Tables[0].Rows[0]["length_main_to_property_line_ft"].ToString().Trim() != ds.Tables[0].Rows[1]["length_main_to_property_line_ft"].ToString().Trim())
            {
                arlist.Add("length_main_to_property_line_ft");
                arlist.Add(ds.Tables[0].Rows[1]["length_main_to_property_line_ft"].ToString());
            }

            if (ds.Tables[0].Rows[0]["length_main_to_property_line_in"].ToString().Trim() != ds.Tables[0].Rows[1]["length_main_to_property_line_in"].ToString().Trim())
            {
                arlist.Add("length_main_to_property_line_in");
                arlist.Add(ds.Tables[0].Rows[1]["length_main_to_property_line_in"].ToString());
            }

            if (ds.Tables[0].Rows[0]["length_property_line_to_meter_ft"].ToString().Trim() != ds.Tables[0].Rows[1]["length_property_line_to_meter_ft"].ToString().Trim())
            {
                arlist.Add("length_property_line_to_meter_ft");
                arlist.Add(ds.Tables[0].Rows[1]["length_property_line_to_meter_ft"].ToString());
            }

            if (ds.Tables[0].Rows[0]["length_property_line_to_meter_in"].ToString().Trim() != ds.Tables[0].Rows[1]["length_property_line_to_meter_in"].ToString().Trim())
            {
                arlist.Add("length_property_line_to_meter_in");
                arlist.Add(ds.Tables[0].Rows[1]["length_property_line_to_meter_in"].ToString());
            }

            if (ds.Tables[0].Rows[0]["size_of_main"].ToString().Trim() != ds.Tables[0].Rows[1]["size_of_main"].ToString().Trim())
            {
                arlist.Add("size_of_main");
                arlist.Add(ds.Tables[0].Rows[1]["size_of_main"].ToString());
            }

            if (ds.Tables[0].Rows[0]["type_of_main"].ToString().Trim() != ds.Tables[0].Rows[1]["type_of_main"].ToString().Trim())
            {
                arlist.Add("type_of_main");
                arlist.Add(ds.Tables[0].Rows[1]["type_of_main"].ToString());
            }

            if (ds.Tables[0].Rows[0]["depth_of_main"].ToString().Trim() != ds.Tables[0].Rows[1]["depth_of_main"].ToString().Trim())
            {
                arlist.Add("depth_of_main");
                arlist.Add(ds.Tables[0].Rows[1]["depth_of_main"].ToString());
            }

            if (ds.Tables[0].Rows[0]["tested_with"].ToString().Trim() != ds.Tables[0].Rows[1]["tested_with"].ToString().Trim())
            {
                arlist.Add("tested_with");
                arlist.Add(ds.Tables[0].Rows[1]["tested_with"].ToString());
            }

            if (ds.Tables[0].Rows[0]["tested_to"].ToString().Trim() != ds.Tables[0].Rows[1]["tested_to"].ToString().Trim())
            {
                arlist.Add("tested_to");
                arlist.Add(ds.Tables[0].Rows[1]["tested_to"].ToString());
            }

            if (ds.Tables[0].Rows[0]["psig_for_minutes"].ToString().Trim() != ds.Tables[0].Rows[1]["psig_for_minutes"].ToString().Trim())
            {
                arlist.Add("psig_for_minutes");
                arlist.Add(ds.Tables[0].Rows[1]["psig_for_minutes"].ToString());
            }

            if (ds.Tables[0].Rows[0]["foreman"].ToString().Trim() != ds.Tables[0].Rows[1]["foreman"].ToString().Trim())
            {
                arlist.Add("foreman");
                arlist.Add(ds.Tables[0].Rows[1]["foreman"].ToString());
            }

            if (ds.Tables[0].Rows[0]["PREMISE_NO"].ToString().Trim() != ds.Tables[0].Rows[1]["PREMISE_NO"].ToString().Trim())
            {
                arlist.Add("PREMISE_NO");
                arlist.Add(ds.Tables[0].Rows[1]["PREMISE_NO"].ToString());
            }

            // Columns beginning with f_ are also compared only as text with no normalising, so two
            // different spellings of a flag, such as "1" and "True", are reported as a mismatch.
            if (ds.Tables[0].Rows[0]["f_stub"].ToString().Trim() != ds.Tables[0].Rows[1]["f_stub"].ToString().Trim())
            {
                arlist.Add("f_stub");
                arlist.Add(ds.Tables[0].Rows[1]["f_stub"].ToString());
            }

            if (ds.Tables[0].Rows[0]["f_inserted"].ToString().Trim() != ds.Tables[0].Rows[1]["f_inserted"].ToString().Trim())
            {
                arlist.Add("f_inserted");
                arlist.Add(ds.Tables[0].Rows[1]["f_inserted"].ToString());
            }

            if (ds.Tables[0].Rows[0]["f_retired"].ToString().Trim() != ds.Tables[0].Rows[1]["f_retired"].ToString().Trim())
            {
                arlist.Add("f_retired");
                arlist.Add(ds.Tables[0].Rows[1]["f_retired"].ToString());
            }

            if (ds.Tables[0].Rows[0]["f_leak"].ToString().Trim() != ds.Tables[0].Rows[1]["f_leak"].ToString().Trim())
            {
                arlist.Add("f_leak");
                arlist.Add(ds.Tables[0].Rows[1]["f_leak"].ToString());
            }

            if (ds.Tables[0].Rows[0]["f_split"].ToString().Trim() != ds.Tables[0].Rows[1]["f_split"].ToString().Trim())
            {
                arlist.Add("f_split");
                arlist.Add(ds.Tables[0].Rows[1]["f_split"].ToString());
            }

            if (ds.Tables[0].Rows[0]["pipe_condition"].ToString().Trim() != ds.Tables[0].Rows[1]["pipe_condition"].ToString().Trim())
            {
                arlist.Add("pipe_condition");
                arlist.Add(ds.Tables[0].Rows[1]["pipe_condition"].ToString());
            }

            if (ds.Tables[0].Rows[0]["lenmtrtomain"].ToString().Trim() != ds.Tables[0].Rows[1]["lenmtrtomain"].ToString().Trim())
            {
                arlist.Add("lenmtrtomain");
                arlist.Add(ds.Tables[0].Rows[1]["lenmtrtomain"].ToString());
            }

            if (ds.Tables[0].Rows[0]["sceginspect"].ToString().Trim() != ds.Tables[0].Rows[1]["sceginspect"].ToString().Trim())
            {
                arlist.Add("sceginspect");
                arlist.Add(ds.Tables[0].Rows[1]["sceginspect"].ToString());
            }

            if (ds.Tables[0].Rows[0]["nature_of_work"].ToString().Trim() != ds.Tables[0].Rows[1]["nature_of_work"].ToString().Trim())
            {
                arlist.Add("nature_of_work");
                arlist.Add(ds.Tables[0].Rows[1]["nature_of_work"].ToString());
            }

            if (ds.Tables[0].Rows[0]["kind_of_joint"].ToString().Trim() != ds.Tables[0].Rows[1]["kind_of_joint"].ToString().Trim())
            {
                arlist.Add("kind_of_joint");
                arlist.Add(ds.Tables[0].Rows[1]["kind_of_joint"].ToString());
            }

            if (ds.Tables[0].Rows[0]["split_sleeve"].ToString().Trim() != ds.Tables[0].Rows[1]["split_sleeve"].ToString().Trim())
            {
                arlist.Add("split_sleeve");
                arlist.Add(ds.Tables[0].Rows[1]["split_sleeve"].ToString());
            }

            if (ds.Tables[0].Rows[0]["loc_of_cock"].ToString().Trim() != ds.Tables[0].Rows[1]["loc_of_cock"].ToString().Trim())
            {
                arlist.Add("loc_of_cock");
                arlist.Add(ds.Tables[0].Rows[1]["loc_of_cock"].ToString());
            }

            if (ds.Tables[0].Rows[0]["kind_of_box"].ToString().Trim() != ds.Tables[0].Rows[1]["kind_of_box"].ToString().Trim())
            {
                arlist.Add("kind_of_box");
                arlist.Add(ds.Tables[0].Rows[1]["kind_of_box"].ToString());
            }

            if (ds.Tables[0].Rows[0]["type_coating"].ToString().Trim() != ds.Tables[0].Rows[1]["type_coating"].ToString().Trim())
            {
                arlist.Add("type_coating");
                arlist.Add(ds.Tables[0].Rows[1]["type_coating"].ToString());
            }

            if (ds.Tables[0].Rows[0]["DATE_ABANDON"].ToString().Trim() != ds.Tables[0].Rows[1]["DATE_ABANDON"].ToString().Trim())
            {
                arlist.Add("DATE_ABANDON");
                arlist.Add(ds.Tables[0].Rows[1]["DATE_ABANDON"].ToString());
            }

            if (ds.Tables[0].Rows[0]["reason_of_abandon"].ToString().Trim() != ds.Tables[0].Rows[1]["reason_of_abandon"].ToString().Trim())
            {
                arlist.Add("reason_of_abandon");
                arlist.Add(ds.Tables[0].Rows[1]["reason_of_abandon"].ToString());
            }

            if (ds.Tables[0].Rows[0]["f_noblow"].ToString().Trim() != ds.Tables[0].Rows[1]["f_noblow"].ToString().Trim())
            {
                arlist.Add("f_noblow");
                arlist.Add(ds.Tables[0].Rows[1]["f_noblow"].ToString());
            }

            if (ds.Tables[0].Rows[0]["f_gassource"].ToString().Trim() != ds.Tables[0].Rows[1]["f_gassource"].ToString().Trim())
            {
                arlist.Add("f_gassource");
                arlist.Add(ds.Tables[0].Rows[1]["f_gassource"].ToString());
            }

            if (ds.Tables[0].Rows[0]["f_tappingtee"].ToString().Trim() != ds.Tables[0].Rows[1]["f_tappingtee"].ToString().Trim())
            {
                arlist.Add("f_tappingtee");
                arlist.Add(ds.Tables[0].Rows[1]["f_tappingtee"].ToString());
            }

            if (ds.Tables[0].Rows[0]["f_linesealed"].ToString().Trim() != ds.Tables[0].Rows[1]["f_linesealed"].ToString().Trim())
            {
                arlist.Add("f_linesealed");
                arlist.Add(ds.Tables[0].Rows[1]["f_linesealed"].ToString());
            }

            if (ds.Tables[0].Rows[0]["f_defcoatcor"].ToString().Trim() != ds.Tables[0].Rows[1]["f_defcoatcor"].ToString().Trim())
            {
                arlist.Add("f_defcoatcor");
                arlist.Add(ds.Tables[0].Rows[1]["f_defcoatcor"].ToString());
            }

            if (ds.Tables[0].Rows[0]["f_multimeter"].ToString().Trim() != ds.Tables[0].Rows[1]["f_multimeter"].ToString().Trim())
            {
                arlist.Add("f_multimeter");
                arlist.Add(ds.Tables[0].Rows[1]["f_multimeter"].ToString());
            }

            if (ds.Tables[0].Rows[0]["f_serstop"].ToString().Trim() != ds.Tables[0].Rows[1]["f_serstop"].ToString().Trim())
            {
                arlist.Add("f_serstop");
                arlist.Add(ds.Tables[0].Rows[1]["f_serstop"].ToString());
            }

            if (ds.Tables[0].Rows[0]["f_cathodpro"].ToString().Trim() != ds.Tables[0].Rows[1]["f_cathodpro"].ToString().Trim())
            {
                arlist.Add("f_cathodpro");
                arlist.Add(ds.Tables[0].Rows[1]["f_cathodpro"].ToString());
            }

            if (ds.Tables[0].Rows[0]["f_tee"].ToString().Trim() != ds.Tables[0].Rows[1]["f_tee"].ToString().Trim())
            {
                arlist.Add("f_tee");
                arlist.Add(ds.Tables[0].Rows[1]["f_tee"].ToString());
            }

            if (ds.Tables[0].Rows[0]["f_taptee"].ToString().Trim() != ds.Tables[0].Rows[1]["f_taptee"].ToString().Trim())
            {
                arlist.Add("f_taptee");
                arlist.Add(ds.Tables[0].Rows[1]["f_taptee"].ToString());
            }

            if (ds.Tables[0].Rows[0]["f_galvanized"].ToString().Trim() != ds.Tables[0].Rows[1]["f_galvanized"].ToString().Trim())
            {
                arlist.Add("f_galvanized");
                arlist.Add(ds.Tables[0].Rows[1]["f_galvanized"].ToString());
            }

            if (ds.Tables[0].Rows[0]["tap_t_size"].ToString().Trim() != ds.Tables[0].Rows[1]["tap_t_size"].ToString().Trim())
            {
                arlist.Add("tap_t_size");
                arlist.Add(ds.Tables[0].Rows[1]["tap_t_size"].ToString());
            }

            if (ds.Tables[0].Rows[0]["tap_t_inlet"].ToString().Trim() != ds.Tables[0].Rows[1]["tap_t_inlet"].ToString().Trim())
            {
                arlist.Add("tap_t_inlet");
                arlist.Add(ds.Tables[0].Rows[1]["tap_t_inlet"].ToString());
            }

            if (ds.Tables[0].Rows[0]["tap_t_outlet"].ToString().Trim() != ds.Tables[0].Rows[1]["tap_t_outlet"].ToString().Trim())
            {
                arlist.Add("tap_t_outlet");
                arlist.Add(ds.Tables[0].Rows[1]["tap_t_outlet"].ToString());
            }

            if (ds.Tables[0].Rows[0]["f_insulated"].ToString().Trim() != ds.Tables[0].Rows[1]["f_insulated"].ToString().Trim())
            {
                arlist.Add("f_insulated");
                arlist.Add(ds.Tables[0].Rows[1]["f_insulated"].ToString());
            }

            if (ds.Tables[0].Rows[0]["f_anoderiser"].ToString().Trim() != ds.Tables[0].Rows[1]["f_anoderiser"].ToString().Trim())
            {
                arlist.Add("f_anoderiser");
                arlist.Add(ds.Tables[0].Rows[1]["f_anoderiser"].ToString());
            }

            if (ds.Tables[0].Rows[0]["otheranode_lbs"].ToString().Trim() != ds.Tables[0].Rows[1]["otheranode_lbs"].ToString().Trim())
            {
                arlist.Add("otheranode_lbs");
                arlist.Add(ds.Tables[0].Rows[1]["otheranode_lbs"].ToString());
            }

            if (ds.Tables[0].Rows[0]["connection_data"].ToString().Trim() != ds.Tables[0].Rows[1]["connection_data"].ToString().Trim())
            {
                arlist.Add("connection_data");
                arlist.Add(ds.Tables[0].Rows[1]["connection_data"].ToString());
            }

            if (ds.Tables[0].Rows[0]["misc_card_type"].ToString().Trim() != ds.Tables[0].Rows[1]["misc_card_type"].ToString().Trim())
            {
                arlist.Add("misc_card_type");
                arlist.Add(ds.Tables[0].Rows[1]["misc_card_type"].ToString());
            }

            if (ds.Tables[0].Rows[0]["f_relocate"].ToString().Trim() != ds.Tables[0].Rows[1]["f_relocate"].ToString().Trim())
            {
                arlist.Add("f_relocate");
                arlist.Add(ds.Tables[0].Rows[1]["f_relocate"].ToString());
            }

            if (ds.Tables[0].Rows[0]["f_replace"].ToString().Trim() != ds.Tables[0].Rows[1]["f_replace"].ToString().Trim())
            {
                arlist.Add("f_replace");
                arlist.Add(ds.Tables[0].Rows[1]["f_replace"].ToString());
            }

            // STREET_LOCATION_2_CD is checked before STREET_LOCATION_1_CD, and the list keeps the
            // order of the checks, so when both differ, Getdata inserts the _2_ pair first.
            if (ds.Tables[0].Rows[0]["STREET_LOCATION_2_CD"].ToString().Trim() != ds.Tables[0].Rows[1]["STREET_LOCATION_2_CD"].ToString().Trim())
            {
                arlist.Add("STREET_LOCATION_2_CD");
                arlist.Add(ds.Tables[0].Rows[1]["STREET_LOCATION_2_CD"].ToString());
            }

            if (ds.Tables[0].Rows[0]["STREET_LOCATION_1_CD"].ToString().Trim() != ds.Tables[0].Rows[1]["STREET_LOCATION_1_CD"].ToString().Trim())
            {
                arlist.Add("STREET_LOCATION_1_CD");
                arlist.Add(ds.Tables[0].Rows[1]["STREET_LOCATION_1_CD"].ToString());
            }

            // Returns the flat pair list; when nothing differs, the caller receives an empty list.
            return arlist;
        }

        /// <summary>
        /// Sends every mismatch found by GetList to SO_InsertMismatchData, one call per column. It
        /// must run while txt_fileid still holds the id that GetList used, because both methods
        /// read the text box separately. Nothing is inserted when the list is empty.
        /// </summary>
        ArrayList Getdata()
        {
            ArrayList Read_OrginalData = default;
            string fieldname, values;
            int fileid;
            // GetList finishes its own query before any insert starts, so the inserts work from
            // the two rows as they were read at this point.
            var ar = GetList();
            fieldname = "";
            values = "";
            // With no mismatches the loop is skipped and the insert procedure is never called.
            if (ar.Count > 0)
            {
                int z = 0;
                // loopTo is the last index, and z advances by two per pass. With four entries (two
                // mismatches), z takes the values 0 and 2, reads pairs (0,1) and (2,3), then
                // reaches 4 and stops.
                int loopTo = ar.Count - 1;
                z = 0;
                while (z <= loopTo)
                {
                    // The id is converted again on each pass. Conversions.ToInteger throws when
                    // the trimmed text is not numeric, which ends the loop after any inserts
                    // already made.
                    fileid = Conversions.ToInteger(txt_fileid.Text.Trim());
                    // fieldname is the column name exactly as written in GetList, for example
                    // "pipe_size", and it is passed unchanged to the insert procedure.
                    fieldname = ar[z].ToString();
                    // ar[z + 1] exists because GetList always adds entries in pairs; a list with
                    // an odd Count would throw ArgumentOutOfRangeException here on the last pass.
                    values = ar[z + 1].ToString();
                    // First of the two increments per pass; together with the one after
                    // ExecuteNonQuery, it moves z past the name and value just read.
                    z = z + 1;
                    string qrystring;
                    qrystring = "SO_InsertMismatchData";
                    cmd = null;
                    // A new command is built for every pair, so each call carries exactly one set
                    // of the three parameters; adding them to one reused command would pile up
                    // duplicate parameter names.
                    cmd = new SqlCommand(qrystring, conn);
                    cmd.CommandType = CommandType.StoredProcedure;
                    cmd.Parameters.AddWithValue("@fileid", fileid);
                    cmd.Parameters.AddWithValue("@fieldname", fieldname);
                    cmd.Parameters.AddWithValue("@values", values);
                    // Checks only for Closed, unlike GetList, which opens whenever the state is
                    // anything but Open; after GetList the connection is normally already open
                    // here.
                    if (conn.State == ConnectionState.Closed)
                        conn.Open();
                    // Each pair is inserted by its own command with no transaction around the
                    // loop. If one call fails, the rows already inserted stay and the later pairs
                    // are never sent.
                    cmd.ExecuteNonQuery();
                    // Second increment, moving z onto the next column name.
                    z = z + 1;
                }
            }

            return Read_OrginalData;
        }
    }
}
