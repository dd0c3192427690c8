/*
 * Copies the fields of one card on the data-entry form into a flat set of locals and writes them
 * through one of two stored procedures. The text in cmb_formtype picks which panel's controls are
 * read. Every field that panel lacks keeps its reset value of empty text, zero or false, so each
 * save sends the same full parameter list. The caption of btn_submit then picks insert or update.
 * The form's conn field is opened on demand and is also used elsewhere in the form. The outcome is
 * shown in a message box and also returned to the caller as a boxed bool.
 */
namespace Service_Order_DRATAVIO {
    using System;
    using System.Windows.Forms;
    using System.Data.SqlClient;

    public partial class frm_dataentry : System.Windows.Forms.Form
    {
        /// <summary>
        /// Reads the panel that matches the selected card type and saves it through AddNew_Data or
        /// Update_Data. Returns a boxed bool: true only when ExecuteNonQuery finishes without an
        /// exception. Any failure, from a bad number in a box to a database error, is shown to the
        /// clerk and returns false.
        /// </summary>
        public object add_data() {
            // The method's only result. It is assigned true in one place, right after
            // ExecuteNonQuery returns, and the catch forces it to false. The boxed copy returned
            // at the end is what the caller receives, so a caller must cast the object back to
            // bool to test it.
            bool _bool = false;

            // Each str_ local carries one control's Text, untrimmed, into one named procedure
            // parameter. None holds a value here. All of them are given an empty string inside the
            // try before any card branch runs, which also meets the compiler's definite-assignment
            // check at the parameter list.
            string str_filedesc;
            string str_frmtype;
            // The six address parts are paired with parameters this way: str_add1 to
            // @add_streetno, str_add2 to @add_prefix, str_add2_1 to @add_prefix_2, str_add3 to
            // @add_streetname, str_add4_1 to @add_suffix and str_add4 to @street_suffix_cd. The _1
            // suffix does not mark the first of a pair in the same way for prefix and suffix.
            string str_add1;
            string str_add2;
            string str_add2_1;
            string str_add3;
            string str_add4_1;
            string str_add4;
            string str_city;
            string str_name;
            // Holds the card's dated box and is bound to @date_installed as plain text. No branch
            // converts it to a date, so whatever the box holds is passed on unchecked.
            string str_filedated;
            // Filled by both 100BLK cards, the three 200BLK variants, ABANDON-II and ABANDON-I,
            // each from its own panel. It is the only source of @DATE_ABANDON.
            string str_abandondate;
            string str_yellowsubdiv;
            // Filled from the serial number boxes of the Yellow, FORM-IX, Orange, White and
            // OD-9-6-38 cards and bound to @service_wo_no.
            string str_firstinsertdate;
            string str_pipesize;
            string str_pipetype;
            // Read only by FORM-100BLK, FORM-100BLK-MISC, Yellow, Orange, White and Form235-B-702.
            // The 200BLK variants put their pressure combo into str_testedto, so for them
            // @pressure is empty.
            string str_pressure;
            string str_tapsize;
            string str_mainsize;
            string str_maintype;
            // Depth of main is carried as text and never parsed. Unlike the length fields, a
            // non-numeric entry here cannot make the save fail.
            string str_dptofmain;
            string str_testedwith;
            string str_testedto;
            // Sent as text to @psig_for_minutes. Both 100BLK cards, Yellow, ORIGINAL, ORIGINAL-R,
            // White, Form235-B-702 and Form-80I read a psig box into it, and the 200BLK variants
            // read a length box.
            string str_psigmin;
            // The installer is read by Yellow, ABANDON-II, Form-X, Orange, White and
            // Form235-B-702. The foreman is read by Yellow, FORM-IX, White and Form235-B-702.
            // Every other card sends these two as empty strings.
            string str_installedby_cntrctr;
            string str_foreman;
            string str_remark;
            string str_premiseno;
            string str_pipecondition;
            string str_selectinspect;
            string str_d_wrk_nat;
            string str_d_kind;
            string str_d_split;
            string str_d_lock;
            string str_d_box;
            // Bound to @type_coating. It is set by ORIGINAL, Form-X, FORM-IX, Form-954 and
            // ABANDON-I, each from its own coating combo. ORIGINAL-R has no coating control here,
            // so it sends an empty string.
            string str_d_coate;
            string str_reasonabndon;
            string str_multimeter;
            // The tap tee size, inlet and outlet and the other-anode weight are read only by
            // ORIGINAL and ORIGINAL-R. All four go as text without conversion.
            string str_qttsize;
            string str_d_tee_inlet;
            string str_d_tee_outlet;
            string str_d_anode_lbs;
            string str_connectiondata;
            string str_300misc_cardtype;
            // Every branch reads both location codes from the same two shared controls. If no card
            // type matches, no branch runs and these are sent empty too.
            string str_loccd1;
            string str_loccd2;
            // Text like the str_ locals despite the missing prefix. It is bound to
            // @main_year_installed and never converted to a number.
            string mainyear;
            string str_a_ps_reading;
            string str_a_1;
            string str_a_17;
            string str_d_lr;
            string str_e_incheswc;
            // The retired size, units, length and quantity are filled only by the 200BLK variants.
            // Unlike the two length boxes on those cards, they are sent as text without
            // conversion, so a non-numeric quantity does not fail the save.
            string str_200retsize;
            string str_200units;
            string str_200length;
            string str_200qty;
            // Only two values are ever assigned: AddNew_Data or Update_Data.
            string str_procname;

            // Measurement fields start at 0 and the flags start at false. A card type that has no
            // box for a value therefore sends 0 or false, not null.
            int int_distmaintocurb = 0;
            // Each int pairs with one length parameter: int_distmaintocurb and int_de_in with the
            // main-to-curb-valve feet and inches, int_deptsrvline and int_depmain_in with the
            // curb-valve-to-property-line feet and inches, and the remaining pairs as their
            // parameter names show. Feet and inches travel as two separate ints and nothing
            // combines or normalises them, so an entry of 14 inches is sent as 14, not as 1 foot 2
            // inches.
            int int_de_in = 0;
            int int_deptsrvline = 0;
            int int_depmain_in = 0;
            int int_distmaintopropty = 0;
            int int_distmaintopropty_in = 0;
            int int_distproptmeter = 0;
            int int_distproptmeter_in = 0;
            // Set by FORM-100BLK, FORM-100BLK-MISC, the three 200BLK variants, ORIGINAL,
            // ORIGINAL-R, ABANDON-II, Form-X, FORM-IX, Form-954, Form235-B-702 and Form-80I. The
            // 200BLK variants take it from their pipe size length box. Yellow, MISC, Orange,
            // White, OD-9-6-38 and ABANDON-I leave it at 0.
            int int_lenmainmeter = 0;

            // The seven shared flags from stub to replace are overwritten in every matching
            // branch. The flags below them stay false unless the selected card has its own
            // checkbox for them.
            bool b_stub = false;
            bool b_inserted = false;
            bool b_retired = false;
            bool b_leak = false;
            bool b_split = false;
            bool b_relocate = false;
            bool b_replace = false;
            // Set by ORIGINAL, ORIGINAL-R and ABANDON-II, each from the no-blow checkbox on its
            // own panel.
            bool b_notblow = false;
            bool b_gastest = false;
            bool b_tapfitting = false;
            bool b_sealed = false;
            // Set only by ORIGINAL and ORIGINAL-R, from their coating-defect checkboxes.
            bool b_defect = false;
            // This flag is assigned only in the ORIGINAL branch. Outside that branch it is never
            // read; only its text form is sent.
            bool b_multimeter;
            // The service stop, cathodic protection, insulated and anode riser flags are read only
            // by ORIGINAL and ORIGINAL-R. Each of those two cards has its own checkbox for each
            // flag.
            bool b_serstop = false;
            bool b_cpcs = false;
            bool b_tee = false;
            bool b_tp_t = false;
            bool b_galvanized = false;
            bool b_insulated = false;
            bool b_anoderiser = false;
            bool b_2lb = false;

            // Assigned before any card branch runs, so every path that reaches the command has a
            // file id.
            int int_fileid;
            // Built only after every box conversion has succeeded. A conversion that throws leaves
            // the command unbuilt, so no database call is made for that attempt.
            SqlCommand job;
            try {
                // The connection is opened only when it is Closed. After a failed save it stays
                // open, and the next call reuses it without reopening.
                if (conn.State == System.Data.ConnectionState.Closed)
                {
                    // If Open throws, the catch shows the error and returns false before any field
                    // is read. When the state is Connecting or Broken, Open is skipped.
                    // ExecuteNonQuery then throws because the connection is not open, and that
                    // lands in the same catch.
                    conn.Open();
                }
                // Every text field is reset to an empty string. Fields the selected card does not
                // fill go to the procedure as empty strings, never as null or as text left from a
                // previous save.
                str_filedesc = "";
                str_frmtype = "";
                str_a_ps_reading = "";
                str_add2 = "";
                str_add2_1 = "";
                str_add3 = "";
                str_add1 = "";
                str_add4_1 = "";
                str_add4 = "";
                str_name = "";
                str_filedated = "";
                str_city = "";
                str_yellowsubdiv = "";
                str_firstinsertdate = "";
                str_pipesize = "";
                str_pipetype = "";
                str_pressure = "";
                str_tapsize = "";
                str_mainsize = "";
                str_maintype = "";
                str_dptofmain = "";
                str_testedwith = "";
                str_testedto = "";
                str_psigmin = "";
                str_installedby_cntrctr = "";
                str_foreman = "";
                str_remark = "";
                str_premiseno = "";
                str_pipecondition = "";
                str_selectinspect = "";
                str_d_wrk_nat = "";
                str_d_kind = "";
                str_d_split = "";
                str_d_lock = "";
                str_d_box = "";
                str_d_coate = "";
                str_abandondate = "";
                str_reasonabndon = "";
                str_multimeter = "";
                str_qttsize = "";
                str_d_tee_inlet = "";
                str_d_tee_outlet = "";
                str_d_anode_lbs = "";
                str_connectiondata = "";
                str_300misc_cardtype = "";
                str_loccd1 = "";
                str_loccd2 = "";
                mainyear = "";
                str_a_1 = "";
                str_a_17 = "";
                str_d_lr = "";
                str_e_incheswc = "";
                str_200retsize = "";
                str_200units = "";
                str_200length = "";
                str_200qty = "";
                // Stays empty only until the SUBMIT check below picks the procedure.
                str_procname = "";

                // The file id is converted first. An empty or non-numeric id throws here, before
                // any card is read, and the catch reports it as a failed save.
                int_fileid = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(txt_fileid.Text.Trim());

                // CompareString with false is a case-sensitive, binary comparison of the untrimmed
                // combo text. "form-100blk", or the name with a trailing space, matches no branch.
                if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text, "FORM-100BLK", false) == 0)
                {
                    // Every card branch copies the file description and card type from the same
                    // two shared controls. Only the address and detail boxes come from the card's
                    // own panel.
                    str_filedesc = txt_filedesc.Text;
                    // @file_type receives the combo text itself, so the stored type is the exact
                    // string that matched, here FORM-100BLK. Form-954 and ABANDON-I work
                    // differently because they match on trimmed text.
                    str_frmtype = cmb_formtype.Text;
                    // Only the street number is a text box. The other five address parts are combo
                    // boxes, and their Text is taken as typed or selected, with no check that it
                    // is one of the list items.
                    str_add1 = txt_100b_add1.Text;
                    str_add2 = cmb_100b_add2.Text;
                    str_add2_1 = cmb_100b_add2_1.Text;
                    str_add3 = cmb_100b_add3.Text;
                    str_add4_1 = cmb_100b_add4_1.Text;
                    str_add4 = cmb_100b_add4.Text;
                    str_city = cmb_100b_city.Text;
                    // Goes to @date_installed as entered. The abandon date below goes to
                    // @DATE_ABANDON the same way.
                    str_filedated = txt_100b_dated.Text;
                    str_abandondate = txt_100b_dateabandon.Text;
                    // Pipe size goes to @pipe_size and the pipe kind combo to @pipe_type.
                    str_pipesize = cmb_100b_pipesize.Text;
                    str_pipetype = cmb_100b_pipekind.Text;
                    str_pressure = cmb_100b_pressure.Text;
                    str_tapsize = cmb_100b_tapsize.Text;
                    // The replace runs before the conversion, so a box holding a quote fails to
                    // convert and aborts the whole save. ToInteger also throws on an empty box, so
                    // every length box on this card must hold a number. A decimal is rounded to
                    // even: 12.5 becomes 12 and 12.6 becomes 13.
                    int_distmaintopropty = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_100b_mainln_ft.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    // These three conversions run in order. If the second box fails, the value
                    // already taken from the first is discarded with the rest, because the catch
                    // abandons the whole save.
                    int_distproptmeter = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_100b_propln_ft.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_lenmainmeter = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_100b_lenmtrtomain.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    str_mainsize = cmb_100b_mainsize.Text;
                    str_maintype = cmb_100b_maintype.Text;
                    // Depth of main, the test medium, the tested-to value and psig are copied as
                    // text. Only the three length boxes above can make this branch fail.
                    str_dptofmain = txt_100b_deptmain.Text;
                    str_testedwith = cmb_100b_testedwith.Text;
                    str_testedto = cmb_100b_testedto.Text;
                    str_psigmin = txt_100b_psigmin.Text;
                    // The null check keeps the remark an empty string even if the box yields null.
                    str_remark = txt_100b_remark.Text;
                    if (str_remark == null)
                    {
                        str_remark = "";
                    }
                    // Bound to @PREMISE_NO.
                    str_premiseno = txt_100b_premiseno.Text;
                    // The stub, inserted, retired, leak, split, relocate and replace checkboxes
                    // are shared by all card types, so every branch reads the same seven controls.
                    b_stub = chk_stub.Checked;
                    b_inserted = chk_inserted.Checked;
                    b_retired = chk_retired.Checked;
                    b_leak = ckh_leak.Checked;
                    b_split = chk_split.Checked;
                    // Relocate and replace are bound near the end of the parameter list as
                    // @f_relocate and @f_replace, not next to the other five shared flags.
                    b_relocate = chk_relocate.Checked;
                    b_replace = chk_replace.Checked;
                    // The two street location codes also come from shared controls, not from the
                    // card panel.
                    str_loccd1 = cmb_loccd_1.Text;
                    str_loccd2 = txt_loccd_2.Text;
                    // Only the 100BLK cards fill the main install year, the anode totals, the lr
                    // value and inches of water column. Every other card sends these as empty
                    // strings.
                    mainyear = txt_100b_installedyear.Text;
                    // The 200BLK variants also fill @a_ps_reading, from their own PS reading
                    // boxes. The two anode totals below are sent as text and never converted.
                    str_a_ps_reading = txt_100b_a_ps_reading.Text;
                    str_a_1 = txt_100b_tot_anodes_1.Text;
                    str_a_17 = txt_100b_tot_anodes_17.Text;
                    str_d_lr = txt_100b_lr.Text;
                    str_e_incheswc = txt_100b_incheswc.Text;
                }
                else if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text, "FORM-100BLK-MISC", false) == 0)
                {
                    // Reads the same fields as FORM-100BLK, in the same order, from the _m copies
                    // of its controls. A field added to one of these two branches needs the
                    // matching line in the other to keep the two cards in step.
                    str_filedesc = txt_filedesc.Text;
                    str_frmtype = cmb_formtype.Text;
                    str_add1 = txt_100b_m_add1.Text;
                    str_add2 = cmb_100b_m_add2.Text;
                    str_add2_1 = cmb_100b_m_add2_1.Text;
                    str_add3 = cmb_100b_m_add3.Text;
                    str_add4_1 = cmb_100b_m_add4_1.Text;
                    str_add4 = cmb_100b_m_add4.Text;
                    str_city = cmb_100b_m_city.Text;
                    str_filedated = txt_100b_m_dated.Text;
                    str_abandondate = txt_100b_m_dateabandon.Text;
                    str_pipesize = cmb_100b_m_pipesize.Text;
                    str_pipetype = cmb_100b_m_pipekind.Text;
                    str_pressure = cmb_100b_m_pressure.Text;
                    str_tapsize = cmb_100b_m_tapsize.Text;
                    // The same three conversions as FORM-100BLK, for main line feet, property line
                    // feet and meter-to-main. Each one fails the save on a non-numeric entry.
                    int_distmaintopropty = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_100b_m_mainln_ft.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_distproptmeter = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_100b_m_propln_ft.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_lenmainmeter = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_100b_m_lenmtrtomain.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    str_mainsize = cmb_100b_m_mainsize.Text;
                    str_maintype = cmb_100b_m_maintype.Text;
                    str_dptofmain = txt_100b_m_deptmain.Text;
                    str_testedwith = cmb_100b_m_testedwith.Text;
                    str_testedto = cmb_100b_m_testedto.Text;
                    str_psigmin = txt_100b_m_psigmin.Text;
                    str_remark = txt_100b_m_remark.Text;
                    if (str_remark == null)
                    {
                        str_remark = "";
                    }
                    str_premiseno = txt_100b_m_premiseno.Text;
                    b_stub = chk_stub.Checked;
                    b_inserted = chk_inserted.Checked;
                    b_retired = chk_retired.Checked;
                    b_leak = ckh_leak.Checked;
                    b_split = chk_split.Checked;
                    b_relocate = chk_relocate.Checked;
                    b_replace = chk_replace.Checked;
                    str_loccd1 = cmb_loccd_1.Text;
                    str_loccd2 = txt_loccd_2.Text;
                    // Main install year and the anode, lr and inches-of-water-column texts come
                    // from this panel's _m boxes.
                    mainyear = txt_100b_m_installedyear.Text;
                    str_a_ps_reading = txt_100b_m_a_ps_reading.Text;
                    str_a_1 = txt_100b_m_tot_anodes_1.Text;
                    str_a_17 = txt_100b_m_tot_anodes_17.Text;
                    str_d_lr = txt_100b_m_lr.Text;
                    str_e_incheswc = txt_100b_m_incheswc.Text;
                }
                else if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text, "FORM-200BLK", false) == 0)
                {
                    // On the 200BLK cards the boxes map onto columns named for other cards. The
                    // pressure combo goes to tested_to, the length box to psig_for_minutes, and
                    // the retired date to DATE_ABANDON.
                    str_filedesc = txt_filedesc.Text;
                    str_frmtype = cmb_formtype.Text;
                    // FORM-200BLK reads its address from txthouseNo1, cmbPrefix11, cmbPrefix22 and
                    // the matching street and suffix combos. FORM-200BLK-PAGE1 uses the same names
                    // without the trailing digit, and FORM-200BLK-MISC uses _m names. Each variant
                    // therefore has its own set of controls.
                    str_add1 = txthouseNo1.Text;
                    str_add2 = cmbPrefix11.Text;
                    str_add2_1 = cmbPrefix22.Text;
                    str_add3 = cmbStreetname1.Text;
                    str_add4_1 = cmbsuffix12.Text;
                    str_add4 = cmbsuffix22.Text;
                    str_city = cmb_200b_city.Text;
                    // txtDate1 feeds @date_installed as text.
                    str_filedated = txtDate1.Text;
                    str_abandondate = txt_Retired_date.Text;
                    str_pipesize = cmb_pipe_size.Text;
                    // The type of service combo is stored as @pipe_type.
                    str_pipetype = cmb_typeofservice.Text;
                    // Pressure stays empty for 200BLK cards; the selected pressure travels only in
                    // tested_to.
                    str_testedto = cmbPressure.Text;
                    str_mainsize = cmb_main_size.Text;
                    str_maintype = cmb_main_type.Text;
                    str_tapsize = cmbTapSize.Text;
                    str_dptofmain = txtDepthMain.Text;
                    // The medium combo is stored as @tested_with.
                    str_testedwith = cmbMedium.Text;
                    str_psigmin = txt_length1.Text;
                    // Unlike most other cards, the 200BLK branches copy the remark without the
                    // null check.
                    str_remark = txt_Remarks.Text;
                    // Only the three 200BLK variants set the 2 lb system flag and the retired
                    // size, units, length and quantity fields.
                    b_2lb = chk2lbSystem.Checked;
                    // Bound to @PREMISE_NO.
                    str_premiseno = txt_200b_premiseno.Text;
                    b_stub = chk_stub.Checked;
                    b_inserted = chk_inserted.Checked;
                    b_retired = chk_retired.Checked;
                    b_leak = ckh_leak.Checked;
                    b_split = chk_split.Checked;
                    b_relocate = chk_relocate.Checked;
                    b_replace = chk_replace.Checked;
                    // The main-to-back-of-curb box is stored as the main to curb valve length in
                    // feet. The pipe size length box becomes lenmtrtomain. Both must be whole
                    // numbers, or the save fails.
                    int_distmaintocurb = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txtmainToBackOfCurb.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_lenmainmeter = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_pipesize_length.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    // Sent as text to @a_ps_reading.
                    str_a_ps_reading = txtPS_Reading.Text;
                    // These four values reach @RetiredSize, @UnitsRetired, @LengthRetired and
                    // @RetiredQty as text, so the database receives exactly what was typed.
                    str_200retsize = cmbRetiredSize.Text;
                    str_200units = txtUnitsRetired.Text;
                    str_200length = txtLengthRetired.Text;
                    str_200qty = txtRetiredQnty.Text;
                    str_loccd1 = cmb_loccd_1.Text;
                    str_loccd2 = txt_loccd_2.Text;
                }
                else if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text, "FORM-200BLK-MISC", false) == 0)
                {
                    // FORM-200BLK-MISC reads the same fields as FORM-200BLK, in the same order,
                    // from controls ending in _m, and it maps them onto the same parameters.
                    str_filedesc = txt_filedesc.Text;
                    str_frmtype = cmb_formtype.Text;
                    str_add1 = txthouseNo_m.Text;
                    str_add2 = cmbPrefix1_m.Text;
                    str_add2_1 = cmbPrefix2_m.Text;
                    str_add3 = cmbStreetname_m.Text;
                    str_add4_1 = cmbsuffix1_m.Text;
                    str_add4 = cmbsuffix2_m.Text;
                    str_city = cmb_200b_city_m.Text;
                    str_filedated = txtDate_m.Text;
                    str_abandondate = txt_Retired_date_m.Text;
                    str_pipesize = cmb_pipe_size_m.Text;
                    str_pipetype = cmb_typeofservice_m.Text;
                    str_testedto = cmbPressure_m.Text;
                    str_mainsize = cmb_main_size_m.Text;
                    str_maintype = cmb_main_type_m.Text;
                    str_tapsize = cmbTapSize_m.Text;
                    str_dptofmain = txtDepthMain_m.Text;
                    str_testedwith = cmbMedium_m.Text;
                    str_psigmin = txt_length1_m.Text;
                    str_remark = txt_Remarks_m.Text;
                    b_2lb = chk2lbSystem_m.Checked;
                    str_premiseno = txt_200b_premiseno_m.Text;
                    b_stub = chk_stub.Checked;
                    b_inserted = chk_inserted.Checked;
                    b_retired = chk_retired.Checked;
                    b_leak = ckh_leak.Checked;
                    b_split = chk_split.Checked;
                    b_relocate = chk_relocate.Checked;
                    b_replace = chk_replace.Checked;
                    // The same two conversions as FORM-200BLK, for main to back of curb and pipe
                    // size length. A non-numeric entry in either box fails the save.
                    int_distmaintocurb = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txtmainToBackOfCurb_m.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_lenmainmeter = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_pipesize_length_m.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    str_a_ps_reading = txtPS_Reading_m.Text;
                    str_200retsize = cmbRetiredSize_m.Text;
                    str_200units = txtUnitsRetired_m.Text;
                    str_200length = txtLengthRetired_m.Text;
                    str_200qty = txtRetiredQnty_m.Text;
                    str_loccd1 = cmb_loccd_1.Text;
                    str_loccd2 = txt_loccd_2.Text;
                }
                else if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text, "FORM-200BLK-PAGE1", false) == 0)
                {
                    // FORM-200BLK-PAGE1 repeats the FORM-200BLK mapping with _p1 controls, except
                    // for the address boxes, whose names carry no suffix.
                    str_filedesc = txt_filedesc.Text;
                    str_frmtype = cmb_formtype.Text;
                    str_add1 = txthouseNo.Text;
                    str_add2 = cmbPrefix1.Text;
                    str_add2_1 = cmbPrefix2.Text;
                    str_add3 = cmbStreetname.Text;
                    str_add4_1 = cmbsuffix1.Text;
                    str_add4 = cmbsuffix2.Text;
                    str_city = cmb_200b_city_p1.Text;
                    str_filedated = txtDate_p1.Text;
                    str_abandondate = txt_Retired_date_p1.Text;
                    str_pipesize = cmb_pipe_size_p1.Text;
                    str_pipetype = cmb_typeofservice_p1.Text;
                    str_testedto = cmbPressure_p1.Text;
                    str_mainsize = cmb_main_size_p1.Text;
                    str_maintype = cmb_main_type_p1.Text;
                    str_tapsize = cmbTapSize_p1.Text;
                    str_dptofmain = txtDepthMain_p1.Text;
                    str_testedwith = cmbMedium_p1.Text;
                    str_psigmin = txt_length1_p1.Text;
                    str_remark = txt_Remarks_p1.Text;
                    b_2lb = chk2lbSystem_p1.Checked;
                    str_premiseno = txt_200b_premiseno_p1.Text;
                    b_stub = chk_stub.Checked;
                    b_inserted = chk_inserted.Checked;
                    b_retired = chk_retired.Checked;
                    b_leak = ckh_leak.Checked;
                    b_split = chk_split.Checked;
                    b_relocate = chk_relocate.Checked;
                    b_replace = chk_replace.Checked;
                    // The same two conversions as the other 200BLK variants.
                    int_distmaintocurb = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txtmainToBackOfCurb_p1.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_lenmainmeter = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_pipesize_length_p1.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    str_a_ps_reading = txtPS_Reading_p1.Text;
                    str_200retsize = cmbRetiredSize_p1.Text;
                    str_200units = txtUnitsRetired_p1.Text;
                    str_200length = txtLengthRetired_p1.Text;
                    str_200qty = txtRetiredQnty_p1.Text;
                    str_loccd1 = cmb_loccd_1.Text;
                    str_loccd2 = txt_loccd_2.Text;
                }
                else if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text, "Yellow", false) == 0)
                {
                    // Yellow fills every length int except int_lenmainmeter, eight conversions in
                    // all, so it has the most boxes that can make a save fail.
                    str_filedesc = txt_filedesc.Text;
                    str_frmtype = cmb_formtype.Text;
                    str_add1 = txt_y_add1.Text;
                    str_add2 = cmb_y_add2.Text;
                    str_add2_1 = cmb_y_add2_1.Text;
                    str_add3 = cmb_y_add3.Text;
                    str_add4_1 = cmb_y_add4_1.Text;
                    str_add4 = cmb_y_add4.Text;
                    str_filedated = txt_y_dated.Text;
                    str_city = cmb_y_city.Text;
                    // Subdivision is filled only by the Yellow and White cards.
                    str_yellowsubdiv = txt_y_subdiv.Text;
                    // The serial number box goes to the service_wo_no parameter.
                    str_firstinsertdate = txt_y_serno.Text;
                    str_pipesize = cmb_y_pipesize.Text;
                    str_pipetype = cmb_y_pipekind.Text;
                    str_pressure = cmb_y_pressure.Text;
                    str_tapsize = cmb_y_tapzize.Text;
                    // The service feet box becomes @length_main_to_curb_valve_ft. For example, an
                    // entry of 25 is sent as 25.
                    int_distmaintocurb = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_y_ser_ft.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    // The second service box is sent as the main to curb valve inches. The two
                    // depth boxes are sent as the curb valve to property line feet and inches.
                    int_de_in = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_y_ser_in.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_deptsrvline = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_y_depser_ft.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_depmain_in = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_y_depser_in.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    // The main line and property line boxes are kept as separate feet and inches.
                    // For example, 12 feet 6 inches from main to property line arrives as 12 in
                    // the _ft parameter and 6 in the _in parameter.
                    int_distmaintopropty = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_y_mainln_ft.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_distmaintopropty_in = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_y_mainln_in.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_distproptmeter = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_y_propln_ft.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_distproptmeter_in = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_y_propln_in.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    str_mainsize = cmb_y_mainsize.Text;
                    str_maintype = cmb_y_maintype.Text;
                    // ABANDON-II also reads txt_y_deptmain, so changing this control affects both
                    // cards.
                    str_dptofmain = txt_y_deptmain.Text;
                    str_testedwith = cmb_y_testedwith.Text;
                    str_testedto = cmb_y_testedto.Text;
                    str_psigmin = txt_y_psigmin.Text;
                    // Installer and foreman are both sent as text.
                    str_installedby_cntrctr = txt_y_installedby.Text;
                    str_foreman = txt_y_foreman.Text;
                    str_remark = txt_y_remark.Text;
                    if (str_remark == null)
                    {
                        str_remark = "";
                    }
                    str_premiseno = txt_y_premiseno.Text;
                    b_stub = chk_stub.Checked;
                    b_inserted = chk_inserted.Checked;
                    b_retired = chk_retired.Checked;
                    b_leak = ckh_leak.Checked;
                    b_split = chk_split.Checked;
                    b_relocate = chk_relocate.Checked;
                    b_replace = chk_replace.Checked;
                    str_loccd1 = cmb_loccd_1.Text;
                    str_loccd2 = txt_loccd_2.Text;
                }

                // From here on, each card type is tested with a separate if instead of else-if.
                // The names differ, so at most one branch assigns. If no name matches, the record
                // is still saved with the file id, empty texts, zero lengths and false flags.
                bool b = Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text, "ORIGINAL", false) == 0;
                if (b)
                {
                    // ORIGINAL reads no pressure, tap size, depth of main or feet-and-inches
                    // lengths. The meter-to-main box is its only conversion, so that box is the
                    // only field on this panel that can fail the save.
                    str_filedesc = txt_filedesc.Text;
                    str_frmtype = cmb_formtype.Text;
                    str_add1 = txt_q_add1.Text;
                    str_add2 = cmb_q_add2.Text;
                    str_add2_1 = cmb_q_add2_1.Text;
                    str_add3 = cmb_q_add3.Text;
                    str_add4_1 = cmb_q_add4_1.Text;
                    str_add4 = cmb_q_add4.Text;
                    str_filedated = txt_q_dated.Text;
                    str_city = cmb_q_city.Text;
                    str_pipesize = cmb_q_pipesize.Text;
                    str_pipetype = cmb_q_pipekind.Text;
                    str_mainsize = cmb_q_mainsize.Text;
                    str_maintype = cmb_q_maintype.Text;
                    str_testedwith = cmb_q_testedwith.Text;
                    str_testedto = cmb_q_testedto.Text;
                    str_psigmin = txt_q_psigmin.Text;
                    str_remark = txt_q_remark.Text;
                    if (str_remark == null)
                    {
                        str_remark = "";
                    }
                    str_premiseno = txt_q_premiseno.Text;
                    b_stub = chk_stub.Checked;
                    b_inserted = chk_inserted.Checked;
                    b_retired = chk_retired.Checked;
                    b_leak = ckh_leak.Checked;
                    b_split = chk_split.Checked;
                    b_relocate = chk_relocate.Checked;
                    b_replace = chk_replace.Checked;
                    str_d_coate = cmb_q_coating.Text;
                    // An empty coating combo is simply sent as an empty string, but a non-numeric
                    // meter-to-main entry aborts the whole save.
                    int_lenmainmeter = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_q_lenmtrtomain.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    // No-blow maps to @f_noblow and the coating-defect checkbox to @f_defcoatcor.
                    b_notblow = chk_q_noblow.Checked;
                    b_defect = chk_q_defcoatcor.Checked;
                    b_multimeter = chk_q_multimeter.Checked;
                    // The multimeter flag is sent as the text "True" or "False", not as a bool.
                    // Cards other than ORIGINAL send an empty string for it.
                    str_multimeter = b_multimeter.ToString();
                    // The service stop checkbox feeds @f_serstop and the cathodic protection
                    // checkbox feeds @f_cathodpro.
                    b_serstop = chk_q_serstop.Checked;
                    b_cpcs = chk_q_cathodpro.Checked;
                    // The tee, tap tee and galvanized flags are set only on ORIGINAL. ORIGINAL-R
                    // sends them as false.
                    b_tee = chk_q_tee.Checked;
                    b_tp_t = chk_q_taptee.Checked;
                    b_galvanized = chk_q_galvanized.Checked;
                    // Size, inlet and outlet are copied as text into @tap_t_size, @tap_t_inlet and
                    // @tap_t_outlet.
                    str_qttsize = txt_q_ttsize.Text;
                    str_d_tee_inlet = txt_q_ttinlet.Text;
                    str_d_tee_outlet = txt_q_ttoutlet.Text;
                    b_insulated = chk_q_insulated.Checked;
                    b_anoderiser = chk_q_anoderiser.Checked;
                    // Sent as text to @otheranode_lbs.
                    str_d_anode_lbs = txt_q_otheranode.Text;
                    str_loccd1 = cmb_loccd_1.Text;
                    str_loccd2 = txt_loccd_2.Text;
                }

                // MISC cards carry only an address, remark, premise number, flags and the misc
                // card type. Dates, sizes and lengths go as empty or zero.
                bool b1 = Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text, "MISC", false) == 0;
                if (b1)
                {
                    // MISC has no ToInteger call, so for this card only the file id conversion or
                    // the database call can make the save fail.
                    str_filedesc = txt_filedesc.Text;
                    str_frmtype = cmb_formtype.Text;
                    str_add1 = txt_l_add1.Text;
                    str_add2 = cmb_l_add2.Text;
                    str_add2_1 = cmb_l_add2_1.Text;
                    str_add3 = cmb_l_add3.Text;
                    str_add4_1 = cmb_l_add4_1.Text;
                    str_add4 = cmb_l_add4.Text;
                    str_city = cmb_l_city.Text;
                    str_remark = txt_l_remark.Text;
                    if (str_remark == null)
                    {
                        str_remark = "";
                    }
                    str_premiseno = txt_l_premiseno.Text;
                    b_stub = chk_stub.Checked;
                    b_inserted = chk_inserted.Checked;
                    b_retired = chk_retired.Checked;
                    b_leak = ckh_leak.Checked;
                    b_split = chk_split.Checked;
                    b_relocate = chk_relocate.Checked;
                    b_replace = chk_replace.Checked;
                    // misc_card_type is filled only here.
                    str_300misc_cardtype = cmb_l_misCtype.Text;
                    str_loccd1 = cmb_loccd_1.Text;
                    str_loccd2 = txt_loccd_2.Text;
                }

                // ORIGINAL-R reads the same detail boxes as ORIGINAL from the _r panel. It adds
                // connection data, which only this card sends.
                bool b2 = Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text, "ORIGINAL-R", false) == 0;
                if (b2)
                {
                    // ORIGINAL-R has the same address, pipe, main and test fields as ORIGINAL and
                    // converts only meter-to-main. It reads no coating combo, so @type_coating
                    // stays empty for it, and it has no multimeter checkbox, so @f_multimeter is
                    // sent as an empty string.
                    str_filedesc = txt_filedesc.Text;
                    str_frmtype = cmb_formtype.Text;
                    str_add1 = txt_r_add1.Text;
                    str_add2 = cmb_r_add2.Text;
                    str_add2_1 = cmb_r_add2_1.Text;
                    str_add3 = cmb_r_add3.Text;
                    str_add4_1 = cmb_r_add4_1.Text;
                    str_add4 = cmb_r_add4.Text;
                    str_filedated = txt_r_dated.Text;
                    str_city = cmb_r_city.Text;
                    str_pipesize = cmb_r_pipesize.Text;
                    str_pipetype = cmb_r_pipekind.Text;
                    str_mainsize = cmb_r_mainsize.Text;
                    str_maintype = cmb_r_maintype.Text;
                    str_testedwith = cmb_r_testedwith.Text;
                    str_testedto = cmb_r_testedto.Text;
                    str_psigmin = txt_r_psigmin.Text;
                    str_remark = txt_r_remark.Text;
                    if (str_remark == null)
                    {
                        str_remark = "";
                    }
                    str_premiseno = txt_r_premiseno.Text;
                    b_stub = chk_stub.Checked;
                    b_inserted = chk_inserted.Checked;
                    b_retired = chk_retired.Checked;
                    b_leak = ckh_leak.Checked;
                    b_split = chk_split.Checked;
                    b_relocate = chk_relocate.Checked;
                    b_replace = chk_replace.Checked;
                    // The only conversion on this card.
                    int_lenmainmeter = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_r_lenmtrtomain.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    b_notblow = chk_r_noblow.Checked;
                    b_defect = chk_r_defcoatcor.Checked;
                    b_serstop = chk_r_serstop.Checked;
                    b_cpcs = chk_r_cathodpro.Checked;
                    str_qttsize = txt_r_ttsize.Text;
                    str_d_tee_inlet = txt_r_ttinlet.Text;
                    str_d_tee_outlet = txt_r_ttoutlet.Text;
                    b_insulated = chk_r_insulated.Checked;
                    b_anoderiser = chk_r_anoderiser.Checked;
                    str_d_anode_lbs = txt_r_otheranode.Text;
                    str_connectiondata = cmb_r_connection_data.Text;
                    str_loccd1 = cmb_loccd_1.Text;
                    str_loccd2 = txt_loccd_2.Text;
                }

                // ABANDON-II is the only card that sets the gas source, tapping tee and line
                // sealed flags, and the only one with a reason for abandoning.
                bool b3 = Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text, "ABANDON-II", false) == 0;
                if (b3)
                {
                    // ABANDON-II reads no installed date, pipe size, pipe type, tested-to or psig.
                    // Meter-to-main is its only converted box.
                    str_filedesc = txt_filedesc.Text;
                    str_frmtype = cmb_formtype.Text;
                    str_add1 = txt_a_add1.Text;
                    str_add2 = cmb_a_add2.Text;
                    str_add2_1 = cmb_a_add2_1.Text;
                    str_add3 = cmb_a_add3.Text;
                    str_add4_1 = cmb_a_add4_1.Text;
                    str_add4 = cmb_a_add4.Text;
                    str_city = cmb_a_city.Text;
                    str_mainsize = cmb_a_mainsize.Text;
                    str_maintype = cmb_a_maintype.Text;
                    // Depth of main is read from the Yellow panel's depth box, not from an _a
                    // control.
                    str_dptofmain = txt_y_deptmain.Text;
                    str_testedwith = cmb_a_testedwith.Text;
                    // Bound to @installed_by_contractor.
                    str_installedby_cntrctr = txt_a_installedby.Text;
                    str_remark = txt_a_remark.Text;
                    if (str_remark == null)
                    {
                        str_remark = "";
                    }
                    str_premiseno = txt_a_premiseno.Text;
                    b_stub = chk_stub.Checked;
                    b_inserted = chk_inserted.Checked;
                    b_retired = chk_retired.Checked;
                    b_leak = ckh_leak.Checked;
                    b_split = chk_split.Checked;
                    b_relocate = chk_relocate.Checked;
                    b_replace = chk_replace.Checked;
                    // The abandon date goes to @DATE_ABANDON as text and is not checked as a date.
                    str_abandondate = txt_a_dateabandon.Text;
                    b_notblow = chk_a_noblow.Checked;
                    b_gastest = chk_a_gassource.Checked;
                    b_tapfitting = chk_a_tappingtee.Checked;
                    b_sealed = chk_a_linesealed.Checked;
                    // The meter-to-main length must be a whole number even though no other length
                    // is read for this card.
                    int_lenmainmeter = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_a_lenmtrtomain.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    str_reasonabndon = cmb_a_reasonabandon.Text;
                    str_loccd1 = cmb_loccd_1.Text;
                    str_loccd2 = txt_loccd_2.Text;
                }

                // Form-X records feet and inches for the main-to-property and property-to-meter
                // lengths, but no service lengths.
                bool b4 = Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text, "Form-X", false) == 0;
                if (b4)
                {
                    // Form-X reads no tap size, pressure, depth of main, psig or foreman. It
                    // converts five boxes: main line feet and inches, property line feet and
                    // inches, and meter-to-main.
                    str_filedesc = txt_filedesc.Text;
                    str_frmtype = cmb_formtype.Text;
                    str_add1 = txt_x_add1.Text;
                    str_add2 = cmb_x_add2.Text;
                    str_add2_1 = cmb_x_add2_1.Text;
                    str_add3 = cmb_x_add3.Text;
                    str_add4_1 = cmb_x_add4_1.Text;
                    str_add4 = cmb_x_add4.Text;
                    str_filedated = txt_x_dated.Text;
                    str_city = cmb_x_city.Text;
                    str_pipesize = cmb_x_pipesize.Text;
                    str_pipetype = cmb_x_pipekind.Text;
                    // Each of the four feet and inches boxes must convert, or the save fails.
                    int_distmaintopropty = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_x_mainln_ft.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_distmaintopropty_in = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_x_mainln_in.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_distproptmeter = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_x_propln_ft.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_distproptmeter_in = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_x_propln_in.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    str_mainsize = cmb_x_mainsize.Text;
                    str_maintype = cmb_x_maintype.Text;
                    str_testedwith = cmb_x_testedwith.Text;
                    str_testedto = cmb_x_testedto.Text;
                    str_installedby_cntrctr = txt_x_installedby.Text;
                    str_remark = txt_x_remark.Text;
                    if (str_remark == null)
                    {
                        str_remark = "";
                    }
                    str_premiseno = txt_x_premiseno.Text;
                    b_stub = chk_stub.Checked;
                    b_inserted = chk_inserted.Checked;
                    b_retired = chk_retired.Checked;
                    b_leak = ckh_leak.Checked;
                    b_split = chk_split.Checked;
                    b_relocate = chk_relocate.Checked;
                    b_replace = chk_replace.Checked;
                    str_d_coate = cmb_x_coating.Text;
                    int_lenmainmeter = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_x_lenmtrtomain.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    str_loccd1 = cmb_loccd_1.Text;
                    str_loccd2 = txt_loccd_2.Text;
                }

                // FORM-IX reads no test or pressure fields, so tested_with, tested_to and
                // psig_for_minutes go empty.
                bool b5 = Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text, "FORM-IX", false) == 0;
                if (b5)
                {
                    // FORM-IX converts only meter-to-main. Its serial number goes to
                    // @service_wo_no, and it sends a foreman but no installer.
                    str_filedesc = txt_filedesc.Text;
                    str_frmtype = cmb_formtype.Text;
                    str_add1 = txt_9_add1.Text;
                    str_add2 = cmb_9_add2.Text;
                    str_add2_1 = cmb_9_add2_1.Text;
                    str_add3 = cmb_9_add3.Text;
                    str_add4_1 = cmb_9_add4_1.Text;
                    str_add4 = cmb_9_add4.Text;
                    str_filedated = txt_9_dated.Text;
                    str_city = cmb_9_city.Text;
                    str_firstinsertdate = txt_9_serno.Text;
                    str_pipesize = cmb_9_pipesize.Text;
                    str_pipetype = cmb_9_pipekind.Text;
                    str_tapsize = cmb_9_tapzize.Text;
                    str_mainsize = cmb_9_mainsize.Text;
                    str_maintype = cmb_9_maintype.Text;
                    str_foreman = txt_9_foreman.Text;
                    str_remark = txt_9_remark.Text;
                    if (str_remark == null)
                    {
                        str_remark = "";
                    }
                    str_premiseno = txt_9_premiseno.Text;
                    b_stub = chk_stub.Checked;
                    b_inserted = chk_inserted.Checked;
                    b_retired = chk_retired.Checked;
                    b_leak = ckh_leak.Checked;
                    b_split = chk_split.Checked;
                    b_relocate = chk_relocate.Checked;
                    b_replace = chk_replace.Checked;
                    int_lenmainmeter = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_9_lenmtrtomain.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    str_d_coate = cmb_9_coating.Text;
                    str_loccd1 = cmb_loccd_1.Text;
                    str_loccd2 = txt_loccd_2.Text;
                }

                // This check and the ABANDON-I check trim the combo text before comparing; the
                // others do not. A trailing space therefore still matches Form-954 and ABANDON-I
                // but blocks every other card type.
                bool b6 = Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text.Trim(), "Form-954", false) == 0;
                if (b6)
                {
                    // The match above trims, but this line stores the untrimmed text. A combo text
                    // of "Form-954 " with a trailing space therefore reaches @file_type with the
                    // space kept.
                    str_filedesc = txt_filedesc.Text;
                    str_frmtype = cmb_formtype.Text;
                    str_add1 = txt_7_add1.Text;
                    str_add2 = cmb_7_add2.Text;
                    str_add2_1 = cmb_7_add2_1.Text;
                    str_add3 = cmb_7_add3.Text;
                    str_add4_1 = cmb_7_add4_1.Text;
                    str_add4 = cmb_7_add4.Text;
                    str_filedated = txt_7_dated.Text;
                    str_city = cmb_7_city.Text;
                    str_pipesize = cmb_7_pipesize.Text;
                    str_pipetype = cmb_7_pipekind.Text;
                    str_tapsize = cmb_7_tapzize.Text;
                    // Form-954 reads main line feet and inches but no property-to-meter or service
                    // lengths.
                    int_distmaintopropty = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_7_mainln_ft.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_distmaintopropty_in = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_7_mainln_in.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    str_mainsize = cmb_7_mainsize.Text;
                    str_maintype = cmb_7_maintype.Text;
                    str_remark = txt_7_remark.Text;
                    if (str_remark == null)
                    {
                        str_remark = "";
                    }
                    str_premiseno = txt_7_premiseno.Text;
                    b_stub = chk_stub.Checked;
                    b_inserted = chk_inserted.Checked;
                    b_retired = chk_retired.Checked;
                    b_leak = ckh_leak.Checked;
                    b_split = chk_split.Checked;
                    b_relocate = chk_relocate.Checked;
                    b_replace = chk_replace.Checked;
                    int_lenmainmeter = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_7_lenmtrtomain.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    // The nature of work, joint kind, split sleeve, cock location and box kind
                    // fields are sent only from Form-954.
                    str_d_wrk_nat = cmb_7_naturework.Text;
                    str_d_kind = cmb_7_kindjoint.Text;
                    str_d_split = txt_7_splitsleeve.Text;
                    str_d_lock = txt_7_loccock.Text;
                    str_d_box = txt_7_kindbox.Text;
                    str_d_coate = cmb_7_coating.Text;
                    str_loccd1 = cmb_loccd_1.Text;
                    str_loccd2 = txt_loccd_2.Text;
                }

                // Orange has no second prefix box, so add_prefix_2 stays empty for this card.
                bool b7 = Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text, "Orange", false) == 0;
                if (b7)
                {
                    // Concatenating with an empty string leaves the description text unchanged.
                    str_filedesc = string.Concat(txt_filedesc.Text, "");
                    // Orange reads the trimmed-free combo text like most cards, so only an exact
                    // "Orange" gets here.
                    str_frmtype = cmb_formtype.Text;
                    str_add1 = txt_3_add1.Text;
                    str_add2 = cmb_3_add2.Text;
                    str_add3 = cmb_3_add3.Text;
                    str_add4_1 = cmb_3_add4_1.Text;
                    str_add4 = cmb_3_add4.Text;
                    str_city = cmb_3_city.Text;
                    str_filedated = txt_3_dated.Text;
                    str_firstinsertdate = txt_3_serno.Text;
                    str_pipesize = cmb_3_pipesize.Text;
                    str_pipetype = cmb_3_pipekind.Text;
                    str_pressure = cmb_3_pressure.Text;
                    str_tapsize = cmb_3_tapzize.Text;
                    // Orange reads feet only: service, service depth, main line and property line.
                    // Every _in parameter stays 0 for this card.
                    int_distmaintocurb = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_3_ser_ft.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_deptsrvline = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_3_depser_ft.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_distmaintopropty = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_3_mainln_ft.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_distproptmeter = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_3_propln_ft.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    str_mainsize = cmb_3_mainsize.Text;
                    str_maintype = cmb_3_maintype.Text;
                    // Orange sends an installer but no foreman, depth of main or test fields.
                    str_installedby_cntrctr = txt_3_installedby.Text;
                    str_remark = txt_3_remark.Text;
                    if (str_remark == null)
                    {
                        str_remark = "";
                    }
                    str_premiseno = txt_3_premiseno.Text;
                    b_stub = chk_stub.Checked;
                    b_inserted = chk_inserted.Checked;
                    b_retired = chk_retired.Checked;
                    b_leak = ckh_leak.Checked;
                    b_split = chk_split.Checked;
                    b_relocate = chk_relocate.Checked;
                    b_replace = chk_replace.Checked;
                    str_loccd1 = cmb_loccd_1.Text;
                    str_loccd2 = txt_loccd_2.Text;
                }

                bool b8 = Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text, "White", false) == 0;
                if (b8)
                {
                    // White reads the same header, serial, subdivision and test fields as Yellow
                    // but only three lengths: service feet and inches, and service depth feet. The
                    // main-to-property and property-to-meter lengths go as 0.
                    str_filedesc = txt_filedesc.Text;
                    str_frmtype = cmb_formtype.Text;
                    str_add1 = txt_w_add1.Text;
                    str_add2 = cmb_w_add2.Text;
                    str_add2_1 = cmb_w_add2_1.Text;
                    str_add3 = cmb_w_add3.Text;
                    str_add4_1 = cmb_w_add4_1.Text;
                    str_add4 = cmb_w_add4.Text;
                    str_filedated = txt_w_dated.Text;
                    str_city = cmb_w_city.Text;
                    str_yellowsubdiv = txt_w_subdiv.Text;
                    str_firstinsertdate = txt_w_serno.Text;
                    str_pipesize = cmb_w_pipesize.Text;
                    str_pipetype = cmb_w_pipekind.Text;
                    str_pressure = cmb_w_pressure.Text;
                    str_tapsize = cmb_w_tapzize.Text;
                    int_distmaintocurb = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_w_ser_ft.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_de_in = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_w_ser_in.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_deptsrvline = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_w_depser_ft.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    str_mainsize = cmb_w_mainsize.Text;
                    str_maintype = cmb_w_maintype.Text;
                    str_dptofmain = txt_w_deptmain.Text;
                    str_testedwith = cmb_w_testedwith.Text;
                    str_testedto = cmb_w_testedto.Text;
                    str_psigmin = txt_w_psigmin.Text;
                    str_installedby_cntrctr = txt_w_installedby.Text;
                    str_foreman = txt_w_foreman.Text;
                    str_remark = txt_w_remark.Text;
                    if (str_remark == null)
                    {
                        str_remark = "";
                    }
                    str_premiseno = txt_w_premiseno.Text;
                    b_stub = chk_stub.Checked;
                    b_inserted = chk_inserted.Checked;
                    b_retired = chk_retired.Checked;
                    b_leak = ckh_leak.Checked;
                    b_split = chk_split.Checked;
                    b_relocate = chk_relocate.Checked;
                    b_replace = chk_replace.Checked;
                    str_loccd1 = cmb_loccd_1.Text;
                    str_loccd2 = txt_loccd_2.Text;
                }

                // Pipe condition and the inspection field are filled only by this card.
                bool b9 = Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text, "Form235-B-702", false) == 0;
                if (b9)
                {
                    // Form235-B-702 reads pressure and all test fields but no tap size or serial
                    // number. Meter-to-main is its only conversion.
                    str_filedesc = txt_filedesc.Text;
                    str_frmtype = cmb_formtype.Text;
                    str_add1 = txt_4_add1.Text;
                    str_add2 = cmb_4_add2.Text;
                    str_add2_1 = cmb_4_add2_1.Text;
                    str_add3 = cmb_4_add3.Text;
                    str_add4_1 = cmb_4_add4_1.Text;
                    str_add4 = cmb_4_add4.Text;
                    str_filedated = txt_4_dated.Text;
                    str_city = cmb_4_city.Text;
                    str_pipesize = cmb_4_pipesize.Text;
                    str_pipetype = cmb_4_pipekind.Text;
                    str_pressure = cmb_4_pressure.Text;
                    str_mainsize = cmb_4_mainsize.Text;
                    str_maintype = cmb_4_maintype.Text;
                    str_dptofmain = txt_4_deptmain.Text;
                    str_testedwith = cmb_4_testedwith.Text;
                    str_testedto = cmb_4_testedto.Text;
                    str_psigmin = txt_4_psigmin.Text;
                    str_installedby_cntrctr = txt_4_installedby.Text;
                    str_foreman = txt_4_foreman.Text;
                    str_remark = txt_4_remark.Text;
                    if (str_remark == null)
                    {
                        str_remark = "";
                    }
                    str_premiseno = txt_4_premiseno.Text;
                    b_stub = chk_stub.Checked;
                    b_inserted = chk_inserted.Checked;
                    b_retired = chk_retired.Checked;
                    b_leak = ckh_leak.Checked;
                    b_split = chk_split.Checked;
                    b_relocate = chk_relocate.Checked;
                    b_replace = chk_replace.Checked;
                    str_pipecondition = cmb_4_condition.Text;
                    int_lenmainmeter = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_4_lenmtrtomain.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    str_selectinspect = txt_4_sceginspect.Text;
                    str_loccd1 = cmb_loccd_1.Text;
                    str_loccd2 = txt_loccd_2.Text;
                }

                // OD-9-6-38 records service feet, service depth feet and property-to-meter feet.
                // Each box must convert, or the save fails.
                bool b10 = Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text, "OD-9-6-38", false) == 0;
                if (b10)
                {
                    // OD-9-6-38 reads no main size, main type, depth of main, test fields,
                    // installer or foreman, so those parameters go as empty strings.
                    str_filedesc = txt_filedesc.Text;
                    str_frmtype = cmb_formtype.Text;
                    str_add1 = txt_5_add1.Text;
                    str_add2 = cmb_5_add2.Text;
                    str_add2_1 = cmb_5_add2_1.Text;
                    str_add3 = cmb_5_add3.Text;
                    str_add4_1 = cmb_5_add4_1.Text;
                    str_add4 = cmb_5_add4.Text;
                    str_filedated = txt_5_dated.Text;
                    str_city = cmb_5_city.Text;
                    str_firstinsertdate = txt_5_serno.Text;
                    str_pipesize = cmb_5_pipesize.Text;
                    str_pipetype = cmb_5_pipekind.Text;
                    int_distmaintocurb = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_5_ser_ft.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_deptsrvline = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_5_depser_ft.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_distproptmeter = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_5_propln_ft.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    str_remark = txt_5_remark.Text;
                    if (str_remark == null)
                    {
                        str_remark = "";
                    }
                    str_premiseno = txt_5_premiseno.Text;
                    b_stub = chk_stub.Checked;
                    b_inserted = chk_inserted.Checked;
                    b_retired = chk_retired.Checked;
                    b_leak = ckh_leak.Checked;
                    b_split = chk_split.Checked;
                    b_relocate = chk_relocate.Checked;
                    b_replace = chk_replace.Checked;
                    str_loccd1 = cmb_loccd_1.Text;
                    str_loccd2 = txt_loccd_2.Text;
                }

                // Form-80I reads feet and inches for the service length and depth, plus the
                // meter-to-main length.
                bool b11 = Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text, "Form-80I", false) == 0;
                if (b11)
                {
                    // Form-80I reads no tap size, pressure, serial or installer. Its five
                    // conversions are service feet and inches, service depth feet and inches, and
                    // meter-to-main.
                    str_filedesc = txt_filedesc.Text;
                    str_frmtype = cmb_formtype.Text;
                    str_add1 = txt_6_add1.Text;
                    str_add2 = cmb_6_add2.Text;
                    str_add2_1 = cmb_6_add2_1.Text;
                    str_add3 = cmb_6_add3.Text;
                    str_add4_1 = cmb_6_add4_1.Text;
                    str_add4 = cmb_6_add4.Text;
                    str_filedated = txt_6_dated.Text;
                    str_city = cmb_6_city.Text;
                    str_pipesize = cmb_6_pipesize.Text;
                    str_pipetype = cmb_6_pipekind.Text;
                    int_distmaintocurb = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_6_ser_ft.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_de_in = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_6_ser_in.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_deptsrvline = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_6_depser_ft.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    int_depmain_in = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_6_depser_in.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    str_mainsize = cmb_6_mainsize.Text;
                    str_maintype = cmb_6_maintype.Text;
                    str_dptofmain = txt_6_deptmain.Text;
                    str_testedwith = cmb_6_testedwith.Text;
                    str_testedto = cmb_6_testedto.Text;
                    str_psigmin = txt_6_psigmin.Text;
                    str_remark = txt_6_remark.Text;
                    if (str_remark == null)
                    {
                        str_remark = "";
                    }
                    str_premiseno = txt_6_premiseno.Text;
                    b_stub = chk_stub.Checked;
                    b_inserted = chk_inserted.Checked;
                    b_retired = chk_retired.Checked;
                    b_leak = ckh_leak.Checked;
                    b_split = chk_split.Checked;
                    b_relocate = chk_relocate.Checked;
                    b_replace = chk_replace.Checked;
                    int_lenmainmeter = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.Strings.Replace(txt_6_lenmtrtomain.Text, "'", "''", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary));
                    str_loccd1 = cmb_loccd_1.Text;
                    str_loccd2 = txt_loccd_2.Text;
                }

                // ABANDON-I records an abandon date and coating but no pipe or tap details.
                bool b12 = Microsoft.VisualBasic.CompilerServices.Operators.CompareString(cmb_formtype.Text.Trim(), "ABANDON-I", false) == 0;
                if (b12)
                {
                    // ABANDON-I has no ToInteger call, so only the file id or the database can
                    // fail its save. Because its match trims, a trailing space in the combo text
                    // is kept in @file_type, as with Form-954.
                    str_filedesc = txt_filedesc.Text;
                    str_frmtype = cmb_formtype.Text;
                    str_add1 = txt_8_add1.Text;
                    str_add2 = cmb_8_add2.Text;
                    str_add2_1 = cmb_8_add2_1.Text;
                    str_add3 = cmb_8_add3.Text;
                    str_add4_1 = cmb_8_add4_1.Text;
                    str_add4 = cmb_8_add4.Text;
                    str_filedated = txt_8_dated.Text;
                    str_city = cmb_8_city.Text;
                    str_mainsize = cmb_8_mainsize.Text;
                    str_maintype = cmb_8_maintype.Text;
                    str_remark = txt_8_remark.Text;
                    if (str_remark == null)
                    {
                        str_remark = "";
                    }
                    str_premiseno = txt_8_premiseno.Text;
                    b_stub = chk_stub.Checked;
                    b_inserted = chk_inserted.Checked;
                    b_retired = chk_retired.Checked;
                    b_leak = ckh_leak.Checked;
                    b_split = chk_split.Checked;
                    b_relocate = chk_relocate.Checked;
                    b_replace = chk_replace.Checked;
                    str_abandondate = txt_8_dateabandon.Text;
                    str_d_coate = cmb_8_coating.Text;
                    str_loccd1 = cmb_loccd_1.Text;
                    str_loccd2 = txt_loccd_2.Text;
                }

                // The submit button's caption selects the mode. Exactly "SUBMIT" inserts a new
                // record; any other caption, in any case, runs the update procedure with the same
                // parameters.
                bool b13 = Microsoft.VisualBasic.CompilerServices.Operators.CompareString(btn_submit.Text, "SUBMIT", false) == 0;
                // This method never changes the caption. Whatever the form has set on btn_submit
                // at the time of the call decides between insert and update.
                if (b13)
                    str_procname = "AddNew_Data";
                else
                    str_procname = "Update_Data";

                // Both procedures receive the identical parameter list below, so each must declare
                // every one of these names.
                job = new SqlCommand(str_procname, conn);
                // With StoredProcedure the command text is taken as a procedure name and the
                // parameters are matched by name, so the order of the AddWithValue calls below
                // does not matter. If the named procedure does not exist, ExecuteNonQuery throws
                // and the catch reports it.
                job.CommandType = System.Data.CommandType.StoredProcedure;
                // AddWithValue infers the SQL type from the value: strings as nvarchar, the
                // integer lengths as int and the flags as bit. Dates and the install year are sent
                // as text, not as date values.
                job.Parameters.AddWithValue("@file_id", int_fileid);
                // The file description is sent as @file_name.
                job.Parameters.AddWithValue("@file_name", str_filedesc);
                job.Parameters.AddWithValue("@file_type", str_frmtype);
                // The six address parameters below receive the parts in the pairing set up for
                // str_add1 to str_add4.
                job.Parameters.AddWithValue("@add_streetno", str_add1);
                job.Parameters.AddWithValue("@add_prefix", str_add2);
                job.Parameters.AddWithValue("@add_prefix_2", str_add2_1);
                job.Parameters.AddWithValue("@add_streetname", str_add3);
                job.Parameters.AddWithValue("@add_suffix", str_add4_1);
                job.Parameters.AddWithValue("@street_suffix_cd", str_add4);
                // The name is never read from any card, so it is always sent as an empty string.
                job.Parameters.AddWithValue("@name", str_name);
                // Sent as text, so the procedure receives the date in whatever format was typed.
                job.Parameters.AddWithValue("@date_installed", str_filedated);
                job.Parameters.AddWithValue("@city", str_city);
                job.Parameters.AddWithValue("@subdivision", str_yellowsubdiv);
                job.Parameters.AddWithValue("@service_wo_no", str_firstinsertdate);
                job.Parameters.AddWithValue("@pipe_size", str_pipesize);
                job.Parameters.AddWithValue("@pipe_type", str_pipetype);
                job.Parameters.AddWithValue("@pressure", str_pressure);
                job.Parameters.AddWithValue("@size_of_tap", str_tapsize);
                // The eight length parameters are always sent, as 0 when the selected card has no
                // box for them.
                job.Parameters.AddWithValue("@length_main_to_curb_valve_ft", int_distmaintocurb);
                job.Parameters.AddWithValue("@length_main_to_curb_valve_in", int_de_in);
                // These two parameters take the service depth boxes of Yellow, Orange, White,
                // OD-9-6-38 and Form-80I. Orange, White and OD-9-6-38 fill only the feet, so their
                // inches stay 0.
                job.Parameters.AddWithValue("@length_curb_valve_to_property_line_ft", int_deptsrvline);
                job.Parameters.AddWithValue("@length_curb_valve_to_property_line_in", int_depmain_in);
                job.Parameters.AddWithValue("@length_main_to_property_line_ft", int_distmaintopropty);
                job.Parameters.AddWithValue("@length_main_to_property_line_in", int_distmaintopropty_in);
                job.Parameters.AddWithValue("@length_property_line_to_meter_ft", int_distproptmeter);
                job.Parameters.AddWithValue("@length_property_line_to_meter_in", int_distproptmeter_in);
                job.Parameters.AddWithValue("@size_of_main", str_mainsize);
                job.Parameters.AddWithValue("@type_of_main", str_maintype);
                // Depth, tested-with, tested-to and psig go as text.
                job.Parameters.AddWithValue("@depth_of_main", str_dptofmain);
                job.Parameters.AddWithValue("@tested_with", str_testedwith);
                job.Parameters.AddWithValue("@tested_to", str_testedto);
                job.Parameters.AddWithValue("@psig_for_minutes", str_psigmin);
                job.Parameters.AddWithValue("@installed_by_contractor", str_installedby_cntrctr);
                job.Parameters.AddWithValue("@foreman", str_foreman);
                job.Parameters.AddWithValue("@remark", str_remark);
                job.Parameters.AddWithValue("@PREMISE_NO", str_premiseno);
                // Each bool is sent as a bit. Cards without a checkbox for a flag send false.
                job.Parameters.AddWithValue("@f_stub", b_stub);
                job.Parameters.AddWithValue("@f_inserted", b_inserted);
                job.Parameters.AddWithValue("@f_retired", b_retired);
                job.Parameters.AddWithValue("@f_leak", b_leak);
                job.Parameters.AddWithValue("@f_split", b_split);
                job.Parameters.AddWithValue("@pipe_condition", str_pipecondition);
                // 0 for the six cards that have no meter-to-main box.
                job.Parameters.AddWithValue("@lenmtrtomain", int_lenmainmeter);
                job.Parameters.AddWithValue("@sceginspect", str_selectinspect);
                job.Parameters.AddWithValue("@nature_of_work", str_d_wrk_nat);
                job.Parameters.AddWithValue("@kind_of_joint", str_d_kind);
                job.Parameters.AddWithValue("@split_sleeve", str_d_split);
                job.Parameters.AddWithValue("@loc_of_cock", str_d_lock);
                job.Parameters.AddWithValue("@kind_of_box", str_d_box);
                job.Parameters.AddWithValue("@type_coating", str_d_coate);
                // Abandon dates and the 200BLK retired dates both arrive here as text.
                job.Parameters.AddWithValue("@DATE_ABANDON", str_abandondate);
                job.Parameters.AddWithValue("@reason_of_abandon", str_reasonabndon);
                job.Parameters.AddWithValue("@f_noblow", b_notblow);
                job.Parameters.AddWithValue("@f_gassource", b_gastest);
                job.Parameters.AddWithValue("@f_tappingtee", b_tapfitting);
                job.Parameters.AddWithValue("@f_linesealed", b_sealed);
                job.Parameters.AddWithValue("@f_defcoatcor", b_defect);
                // The only flag sent as text. AddWithValue types it as nvarchar, unlike the bool
                // flags around it.
                job.Parameters.AddWithValue("@f_multimeter", str_multimeter);
                job.Parameters.AddWithValue("@f_serstop", b_serstop);
                job.Parameters.AddWithValue("@f_cathodpro", b_cpcs);
                job.Parameters.AddWithValue("@f_tee", b_tee);
                job.Parameters.AddWithValue("@f_taptee", b_tp_t);
                job.Parameters.AddWithValue("@f_galvanized", b_galvanized);
                job.Parameters.AddWithValue("@tap_t_size", str_qttsize);
                job.Parameters.AddWithValue("@tap_t_inlet", str_d_tee_inlet);
                job.Parameters.AddWithValue("@tap_t_outlet", str_d_tee_outlet);
                job.Parameters.AddWithValue("@f_insulated", b_insulated);
                job.Parameters.AddWithValue("@f_anoderiser", b_anoderiser);
                job.Parameters.AddWithValue("@otheranode_lbs", str_d_anode_lbs);
                // Filled only by ORIGINAL-R.
                job.Parameters.AddWithValue("@connection_data", str_connectiondata);
                job.Parameters.AddWithValue("@misc_card_type", str_300misc_cardtype);
                job.Parameters.AddWithValue("@f_relocate", b_relocate);
                job.Parameters.AddWithValue("@f_replace", b_replace);
                // The two location codes are sent from every matching card.
                job.Parameters.AddWithValue("@STREET_LOCATION_1_CD", str_loccd1);
                job.Parameters.AddWithValue("@STREET_LOCATION_2_CD", str_loccd2);
                // The main install year and the following four values are filled only by the
                // 100BLK cards, except @a_ps_reading, which the 200BLK variants also fill.
                job.Parameters.AddWithValue("@main_year_installed", mainyear);
                job.Parameters.AddWithValue("@a_ps_reading", str_a_ps_reading);
                job.Parameters.AddWithValue("@total_anodes_1", str_a_1);
                job.Parameters.AddWithValue("@total_anodes_17", str_a_17);
                job.Parameters.AddWithValue("@lr", str_d_lr);
                job.Parameters.AddWithValue("@inches_wc", str_e_incheswc);
                // Filled only by the three 200BLK variants.
                job.Parameters.AddWithValue("@RetiredSize", str_200retsize);
                job.Parameters.AddWithValue("@UnitsRetired", str_200units);
                job.Parameters.AddWithValue("@LengthRetired", str_200length);
                job.Parameters.AddWithValue("@RetiredQty", str_200qty);
                // The parameter name begins with a digit, and the procedure must declare it the
                // same way.
                job.Parameters.AddWithValue("@2LbSystem", b_2lb);
                // Errors raised by the procedure, such as a missing parameter or a rejected value,
                // surface here and go to the catch.
                job.ExecuteNonQuery();

                // The result is set before the message box and the close, so the method returns
                // true once the command has run.
                _bool = true;
                // The same success text is shown for updates as for new records.
                MessageBox.Show("Record Added Successfully!!", "Scraping", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk);
                // The connection is closed only on this success path.
                if (conn.State == System.Data.ConnectionState.Open)
                {
                    // After Close, the next call finds the state Closed and opens the connection
                    // again.
                    conn.Close();
                }
            }
            catch (Exception ex)
            {
                // A failure at any step, including a number conversion before the command is
                // built, leaves the record unsaved and returns false. The exception text is shown
                // above the retry prompt.
                _bool = false;
                // The message shows the exception's own text, then a line break and the retry
                // prompt. The same "could not be added" wording appears when the failed save was
                // an update.
                System.Windows.Forms.MessageBox.Show(ex.Message.ToString() + "\r\n Record could not be added, Try Again", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
            // The bool is boxed into the object return type: true only after a completed command,
            // false after any exception.
            return _bool;
        }
    }
}
