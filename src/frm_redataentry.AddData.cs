/*
 * Saves one service card from the re-entry form to the database through a stored procedure and
 * reports the outcome in message boxes. add_data opens the form's conn connection and converts the
 * file id. It then reads a set of controls chosen by the exact text of cmb_formtype, and every
 * field the chosen card type does not read stays "" or 0. It picks the insert or the update
 * procedure from the submit button caption and passes the full parameter list. After the call
 * returns, it refreshes through Getdata and then closes conn. Any exception along the way is shown
 * to the user and becomes a false result.
 */
using System;
using System.Windows.Forms;
using AxAcroPDFLib;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Data.SqlClient;
using System.Data;
namespace Service_Order_DRATAVIO
{
    public partial class frm_redataentry : System.Windows.Forms.Form
    {
        /// <summary>
        /// Saves the card on screen through a stored procedure and returns true boxed as an object,
        /// or false when any step threw. The field set read depends on cmb_formtype.Text. A true
        /// result means only that ExecuteNonQuery returned. If Getdata() throws afterwards, the row
        /// is already written but the method still returns false and shows the failure message.
        /// </summary>
        public object add_data()
        {
            // Only set to true right after ExecuteNonQuery returns. Every exception path resets it
            // to false.
            bool flag = false;
            // Taken from txt_fileid before any card type is read, so a bad file id stops the save
            // even when every card field is valid.
            int fileId;
            // Each string local below is given "" inside the try before any branch runs. That also
            // meets C#'s definite-assignment rule for the parameter list built at the end.
            string fileName;
            string fileType;
            string streetNo;
            string prefix;
            string prefix2;
            string streetName;
            string suffix;
            string streetSuffixCd;
            string name;
            string dateInstalled;
            string city;
            string subdivision;
            // serviceWoNo is read only by Yellow, FORM-IX, Orange, White and OD-9-6-38. Every
            // other card type sends it empty.
            string serviceWoNo;
            string pipeSize;
            string pipeType;
            // pressure is read only by Yellow, Orange, White and Form235-B-702.
            string pressure;
            // sizeOfTap is read only by Yellow, FORM-IX, Form-954, Orange and White.
            string sizeOfTap;
            // The distance fields start at zero rather than empty, because they go to the
            // procedure as ints. A card type that never reads a given distance still sends 0 for
            // it.
            int mainToCurbValveFt = 0;
            // Feet and inches stay two separate ints all the way to the procedure. Nothing folds
            // inches into feet or checks them, so 5 feet 14 inches goes out as 5 and 14.
            int mainToCurbValveIn = 0;
            // Read in feet by Yellow, Orange, White, OD-9-6-38 and Form-80I. Only Yellow and
            // Form-80I also read the matching inch value.
            int curbValveToPropertyLineFt = 0;
            int curbValveToPropertyLineIn = 0;
            // Yellow, Form-X and Form-954 read both parts of this distance. Orange reads the feet
            // only.
            int mainToPropertyLineFt = 0;
            int mainToPropertyLineIn = 0;
            // Yellow and Form-X read feet and inches here. Orange and OD-9-6-38 read the feet
            // only.
            int propertyLineToMeterFt = 0;
            int propertyLineToMeterIn = 0;
            // Eight card types fill this from a single box: ORIGINAL, ORIGINAL-R, ABANDON-II,
            // Form-X, FORM-IX, Form-954, Form235-B-702 and Form-80I. ABANDON-I leaves it at 0 as
            // well.
            int lenMtrToMain = 0;
            // sizeOfMain and typeOfMain are read by twelve of the fourteen card types, all but
            // MISC and OD-9-6-38. Each of those branches guards both against null.
            string sizeOfMain;
            string typeOfMain;
            // depthOfMain is read by Yellow, ABANDON-II, White, Form235-B-702 and Form-80I. Only
            // the White branch guards it against null.
            string depthOfMain;
            // testedWith is read by eight card types. ABANDON-II is the one that reads it without
            // also reading testedTo.
            string testedWith;
            string testedTo;
            string psigForMinutes;
            // Sent as @installed_by_contractor. Read only by Yellow, ABANDON-II, Form-X, Orange,
            // White and Form235-B-702.
            string installedBy;
            // foreman is read only by Yellow, FORM-IX, White and Form235-B-702.
            string foreman;
            string remark;
            string premiseNo;
            // fStub through fSplit, plus fRelocate and fReplace, come from the seven shared
            // checkboxes. Every branch sets them, so they stay "" only when no card type matched.
            string fStub;
            string fInserted;
            string fRetired;
            string fLeak;
            string fSplit;
            string pipeCondition;
            // Set only by Form235-B-702, as is pipeCondition above it.
            string scegInspect;
            // natureOfWork through kindOfBox are set only in the Form-954 branch.
            string natureOfWork;
            string kindOfJoint;
            string splitSleeve;
            string locOfCock;
            string kindOfBox;
            string typeCoating;
            // Set by ABANDON-II and ABANDON-I from their own date boxes and sent as raw text.
            string dateAbandon;
            string reasonOfAbandon;
            // fNoBlow is set by ORIGINAL, ORIGINAL-R and ABANDON-II, each from its own checkbox.
            // fGasSource, fTappingTee and fLineSealed are set only by ABANDON-II.
            string fNoBlow;
            string fGasSource;
            string fTappingTee;
            string fLineSealed;
            string fDefCoatCor;
            string fMultimeter;
            // fSerStop and fCathodPro are set only by ORIGINAL and ORIGINAL-R, as is fDefCoatCor.
            string fSerStop;
            string fCathodPro;
            string fTee;
            string fTapTee;
            string fGalvanized;
            // The three tap tee values are read only by ORIGINAL and ORIGINAL-R. They are plain
            // text and never converted to numbers.
            string tapTSize;
            string tapTInlet;
            string tapTOutlet;
            // fInsulated and fAnodeRiser come from card-specific checkboxes in ORIGINAL and
            // ORIGINAL-R only.
            string fInsulated;
            string fAnodeRiser;
            // Sent as text, so this box is not checked for a number here, unlike the distance
            // boxes.
            string otherAnodeLbs;
            string connectionData;
            // Filled only in the MISC branch.
            string miscCardType;
            string fRelocate;
            string fReplace;
            // Both street location values come from the shared controls cmb_loccd_1 and
            // txt_loccd_2 in every branch.
            string streetLocation1;
            string streetLocation2;
            // Holds the name of the procedure the command runs. It is set after all fields are
            // gathered.
            string procName;
            // A fresh command is built for each call, so parameters never carry over from an
            // earlier save.
            SqlCommand sqlCommand;
            // Opening, converting, saving and refreshing all sit in one try. A bad number, a SQL
            // error or a failing refresh therefore all reach the same catch and the same message.
            try
            {
                // The connection is opened only when it is closed, so a caller may leave it open.
                // It is closed again only on the success path, so after an exception it stays
                // open.
                if (conn.State == ConnectionState.Closed)
                {
                    // Only the Closed state is tested. Any other state skips Open, and the command
                    // later runs on the connection as it is.
                    conn.Open();
                }
                // Every string is set to empty before branching. A card type that does not read a
                // field still sends "" for it, never null. AddWithValue with a null value would
                // leave the parameter without a value and make the procedure call fail.
                fileName = "";
                fileType = "";
                streetNo = "";
                prefix = "";
                prefix2 = "";
                streetName = "";
                suffix = "";
                streetSuffixCd = "";
                name = "";
                dateInstalled = "";
                city = "";
                subdivision = "";
                serviceWoNo = "";
                pipeSize = "";
                pipeType = "";
                pressure = "";
                sizeOfTap = "";
                sizeOfMain = "";
                typeOfMain = "";
                depthOfMain = "";
                testedWith = "";
                testedTo = "";
                psigForMinutes = "";
                installedBy = "";
                foreman = "";
                remark = "";
                premiseNo = "";
                pipeCondition = "";
                scegInspect = "";
                natureOfWork = "";
                kindOfJoint = "";
                splitSleeve = "";
                locOfCock = "";
                kindOfBox = "";
                typeCoating = "";
                dateAbandon = "";
                reasonOfAbandon = "";
                fMultimeter = "";
                tapTSize = "";
                tapTInlet = "";
                tapTOutlet = "";
                otherAnodeLbs = "";
                connectionData = "";
                miscCardType = "";
                streetLocation1 = "";
                streetLocation2 = "";
                // Flags not read by the chosen card type go out as empty strings. Flags that are
                // read go out as "True" or "False", so the procedure can see three states per flag
                // column.
                fStub = string.Empty;
                fInserted = string.Empty;
                fRetired = string.Empty;
                fLeak = string.Empty;
                fSplit = string.Empty;
                fNoBlow = string.Empty;
                fGasSource = string.Empty;
                fTappingTee = string.Empty;
                fLineSealed = string.Empty;
                fDefCoatCor = string.Empty;
                fSerStop = string.Empty;
                fCathodPro = string.Empty;
                fTee = string.Empty;
                fTapTee = string.Empty;
                fGalvanized = string.Empty;
                fInsulated = string.Empty;
                fAnodeRiser = string.Empty;
                fRelocate = string.Empty;
                fReplace = string.Empty;
                // Replaced below by one of two procedure names chosen from the submit button
                // caption.
                procName = "";
                // The file id is converted before any card type is looked at. Empty or non-numeric
                // text throws InvalidCastException here, and the catch block then reports the
                // error without saving. Conversions.ToInteger accepts numeric text with a fraction
                // and rounds it, so "12.7" gives 13.
                fileId = Conversions.ToInteger(txt_fileid.Text.Trim());
                // The card types are tested one after another, not with else-if. Each test is an
                // ordinal, case-sensitive exact match ("yellow" does not match). Only the Form-954
                // and ABANDON-I tests trim the combo text. When no type matches, the record is
                // still saved with only the file id set and every other field empty or zero.
                if (Operators.CompareString(cmb_formtype.Text, "Yellow", false) == 0)
                {
                    // Every branch begins with these two lines. fileType stores the combo text
                    // exactly as it stands.
                    fileName = txt_filedesc.Text;
                    fileType = cmb_formtype.Text;
                    // Each card type has its own address controls, here the y_ set. An address
                    // typed while another card type was shown is therefore not carried over,
                    // unlike the shared flags and street locations.
                    streetNo = txt_y_add1.Text;
                    prefix = cmb_y_add2.Text;
                    prefix2 = cmb_y_add2_1.Text;
                    streetName = cmb_y_add3.Text;
                    suffix = cmb_y_add4_1.Text;
                    // suffix takes the _add4_1 combo and streetSuffixCd the _add4 combo. Every
                    // branch pairs them this same way.
                    streetSuffixCd = cmb_y_add4.Text;
                    // Date text is copied as typed and not parsed here. An empty date box sends ""
                    // instead of failing the way an empty distance box does.
                    dateInstalled = txt_y_dated.Text;
                    // city is read without a null guard, here and in every other branch.
                    city = cmb_y_city.Text;
                    // Only Yellow and White read a subdivision. All other card types send "".
                    subdivision = txt_y_subdiv.Text;
                    serviceWoNo = txt_y_serno.Text;
                    // pipeSize is read by every card type except MISC, ABANDON-II and ABANDON-I.
                    pipeSize = cmb_y_pipesize.Text;
                    if (pipeSize == null)
                    {
                        pipeSize = "";
                    }
                    // pipeType has a null guard only in the Orange and White branches. Here the
                    // Text value passes straight through.
                    pipeType = cmb_y_pipekind.Text;
                    pressure = cmb_y_pressure.Text;
                    // The tap size combo uses the name cmb_y_tapzize, and its siblings in other
                    // branches follow the same spelling.
                    sizeOfTap = cmb_y_tapzize.Text;
                    if (sizeOfTap == null)
                    {
                        sizeOfTap = "";
                    }
                    // The feet and inch boxes are converted with Conversions.ToInteger. An empty
                    // box throws, and the whole save is abandoned in the catch block. Every
                    // distance box the card type reads must therefore hold a number, even 0. Text
                    // containing an apostrophe fails too, because the apostrophe is doubled first
                    // and the result is not numeric.
                    mainToCurbValveFt = Conversions.ToInteger(Strings.Replace(txt_y_ser_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    // A fractional entry is rounded with halves going to the even integer, so
                    // "2.5" becomes 2 and "3.5" becomes 4. A value beyond the int range, such as
                    // "3000000000", throws OverflowException and ends in the catch block.
                    mainToCurbValveIn = Conversions.ToInteger(Strings.Replace(txt_y_ser_in.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    // The inch boxes are not limited to 0 through 11. An entry of 15 goes out as
                    // 15 beside its feet value.
                    curbValveToPropertyLineFt = Conversions.ToInteger(Strings.Replace(txt_y_depser_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    curbValveToPropertyLineIn = Conversions.ToInteger(Strings.Replace(txt_y_depser_in.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    mainToPropertyLineFt = Conversions.ToInteger(Strings.Replace(txt_y_mainln_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    mainToPropertyLineIn = Conversions.ToInteger(Strings.Replace(txt_y_mainln_in.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    // Yellow converts eight distance boxes in all. Every one of them must hold a
                    // number before anything is saved.
                    propertyLineToMeterFt = Conversions.ToInteger(Strings.Replace(txt_y_propln_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    propertyLineToMeterIn = Conversions.ToInteger(Strings.Replace(txt_y_propln_in.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    // An empty main size selection sends "", because the combo Text is empty
                    // rather than null.
                    sizeOfMain = cmb_y_mainsize.Text;
                    if (sizeOfMain == null)
                    {
                        sizeOfMain = "";
                    }
                    typeOfMain = cmb_y_maintype.Text;
                    if (typeOfMain == null)
                    {
                        typeOfMain = "";
                    }
                    // Depth goes as text, unlike the distances. An empty or non-numeric depth does
                    // not stop the save.
                    depthOfMain = txt_y_deptmain.Text;
                    // testedWith and testedTo are combos and are read without null guards.
                    testedWith = cmb_y_testedwith.Text;
                    testedTo = cmb_y_testedto.Text;
                    // Sent as text to @psig_for_minutes. No numeric check happens here.
                    psigForMinutes = txt_y_psigmin.Text;
                    // Yellow reads both installedBy and foreman. Most other card types read at
                    // most one of them.
                    installedBy = txt_y_installedby.Text;
                    foreman = txt_y_foreman.Text;
                    // remark is read in every branch, and each branch guards it against null.
                    remark = txt_y_remark.Text;
                    if (remark == null)
                    {
                        remark = "";
                    }
                    // Sent as @PREMISE_NO. Every branch reads the premise number from its own
                    // control set.
                    premiseNo = txt_y_premiseno.Text;
                    // Checked.ToString() yields "True" or "False". These seven shared checkboxes
                    // are read the same way for every card type.
                    fStub = chk_stub.Checked.ToString();
                    fInserted = chk_inserted.Checked.ToString();
                    fRetired = chk_retired.Checked.ToString();
                    fLeak = ckh_leak.Checked.ToString();
                    fSplit = chk_split.Checked.ToString();
                    // fRelocate and fReplace go to the end of the parameter list even though they
                    // are read here with the other shared flags.
                    fRelocate = chk_relocate.Checked.ToString();
                    fReplace = chk_replace.Checked.ToString();
                    // The two street location controls are shared by all card types and are read
                    // in every branch. A location entered while another card type was shown is
                    // therefore saved with this one.
                    streetLocation1 = cmb_loccd_1.Text;
                    if (streetLocation1 == null)
                    {
                        streetLocation1 = "";
                    }
                    streetLocation2 = txt_loccd_2.Text;
                    if (streetLocation2 == null)
                    {
                        streetLocation2 = "";
                    }
                }
                // ORIGINAL reads no subdivision, service number, pressure, tap size or the
                // separate feet and inch distances. Those go out as "" or 0. The total length from
                // meter to main comes from a single box instead.
                if (Operators.CompareString(cmb_formtype.Text, "ORIGINAL", false) == 0)
                {
                    // The match is exact, so the text ORIGINAL-R does not enter this branch.
                    // ORIGINAL-R has its own branch further down that reads r_ controls.
                    fileName = txt_filedesc.Text;
                    fileType = cmb_formtype.Text;
                    // The q_ controls hold this card's address.
                    streetNo = txt_q_add1.Text;
                    prefix = cmb_q_add2.Text;
                    prefix2 = cmb_q_add2_1.Text;
                    streetName = cmb_q_add3.Text;
                    suffix = cmb_q_add4_1.Text;
                    streetSuffixCd = cmb_q_add4.Text;
                    // The installed date comes from txt_q_dated, again as raw text.
                    dateInstalled = txt_q_dated.Text;
                    city = cmb_q_city.Text;
                    // This branch reads pipe size and kind but no tap size or pressure.
                    pipeSize = cmb_q_pipesize.Text;
                    if (pipeSize == null)
                    {
                        pipeSize = "";
                    }
                    pipeType = cmb_q_pipekind.Text;
                    sizeOfMain = cmb_q_mainsize.Text;
                    if (sizeOfMain == null)
                    {
                        sizeOfMain = "";
                    }
                    typeOfMain = cmb_q_maintype.Text;
                    if (typeOfMain == null)
                    {
                        typeOfMain = "";
                    }
                    // Both test fields are read here, but no depth of main.
                    testedWith = cmb_q_testedwith.Text;
                    testedTo = cmb_q_testedto.Text;
                    psigForMinutes = txt_q_psigmin.Text;
                    // remark and premiseNo come from the q_ controls.
                    remark = txt_q_remark.Text;
                    if (remark == null)
                    {
                        remark = "";
                    }
                    premiseNo = txt_q_premiseno.Text;
                    fStub = chk_stub.Checked.ToString();
                    fInserted = chk_inserted.Checked.ToString();
                    fRetired = chk_retired.Checked.ToString();
                    fLeak = ckh_leak.Checked.ToString();
                    fSplit = chk_split.Checked.ToString();
                    fRelocate = chk_relocate.Checked.ToString();
                    fReplace = chk_replace.Checked.ToString();
                    // Coating is read only by ORIGINAL, Form-X, FORM-IX, Form-954 and ABANDON-I.
                    typeCoating = cmb_q_coating.Text;
                    if (typeCoating == null)
                    {
                        typeCoating = "";
                    }
                    // This is the only distance this card type reads. An empty box throws and
                    // cancels the save.
                    lenMtrToMain = Conversions.ToInteger(Strings.Replace(txt_q_lenmtrtomain.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    // Unlike the seven shared flags, these come from checkboxes that belong to
                    // this card (the q_ names). A box left over from another card type has no
                    // effect.
                    fNoBlow = chk_q_noblow.Checked.ToString();
                    fDefCoatCor = chk_q_defcoatcor.Checked.ToString();
                    // fMultimeter is set only by this card type. For all others it stays "".
                    fMultimeter = chk_q_multimeter.Checked.ToString();
                    fSerStop = chk_q_serstop.Checked.ToString();
                    fCathodPro = chk_q_cathodpro.Checked.ToString();
                    // fTee, fTapTee and fGalvanized are set only by ORIGINAL. Every other card
                    // type sends "" for them.
                    fTee = chk_q_tee.Checked.ToString();
                    fTapTee = chk_q_taptee.Checked.ToString();
                    fGalvanized = chk_q_galvanized.Checked.ToString();
                    // The tap tee size, inlet and outlet are free text, and each is guarded
                    // against null.
                    tapTSize = txt_q_ttsize.Text;
                    if (tapTSize == null)
                    {
                        tapTSize = "";
                    }
                    tapTInlet = txt_q_ttinlet.Text;
                    if (tapTInlet == null)
                    {
                        tapTInlet = "";
                    }
                    tapTOutlet = txt_q_ttoutlet.Text;
                    if (tapTOutlet == null)
                    {
                        tapTOutlet = "";
                    }
                    // Insulated and anode riser flags come from q_ checkboxes.
                    fInsulated = chk_q_insulated.Checked.ToString();
                    fAnodeRiser = chk_q_anoderiser.Checked.ToString();
                    // The anode weight is kept as text, so "12 lbs" is accepted and sent
                    // unchanged.
                    otherAnodeLbs = txt_q_otheranode.Text;
                    if (otherAnodeLbs == null)
                    {
                        otherAnodeLbs = "";
                    }
                    // The street location reads repeat in every branch, with the same null guards
                    // each time.
                    streetLocation1 = cmb_loccd_1.Text;
                    if (streetLocation1 == null)
                    {
                        streetLocation1 = "";
                    }
                    streetLocation2 = txt_loccd_2.Text;
                    if (streetLocation2 == null)
                    {
                        streetLocation2 = "";
                    }
                }
                // MISC reads the address, remark, premise number, flags and misc card type only.
                // No date, pipe, main or length fields are read, so all of those stay empty or
                // zero.
                if (Operators.CompareString(cmb_formtype.Text, "MISC", false) == 0)
                {
                    fileName = txt_filedesc.Text;
                    fileType = cmb_formtype.Text;
                    // The l_ controls hold the MISC address.
                    streetNo = txt_l_add1.Text;
                    prefix = cmb_l_add2.Text;
                    prefix2 = cmb_l_add2_1.Text;
                    streetName = cmb_l_add3.Text;
                    suffix = cmb_l_add4_1.Text;
                    streetSuffixCd = cmb_l_add4.Text;
                    // city is the last address field MISC reads. Nothing about pipe or main
                    // follows.
                    city = cmb_l_city.Text;
                    // remark and premiseNo are the only free-text details MISC sends besides the
                    // address.
                    remark = txt_l_remark.Text;
                    if (remark == null)
                    {
                        remark = "";
                    }
                    premiseNo = txt_l_premiseno.Text;
                    fStub = chk_stub.Checked.ToString();
                    fInserted = chk_inserted.Checked.ToString();
                    fRetired = chk_retired.Checked.ToString();
                    fLeak = ckh_leak.Checked.ToString();
                    fSplit = chk_split.Checked.ToString();
                    fRelocate = chk_relocate.Checked.ToString();
                    fReplace = chk_replace.Checked.ToString();
                    // Only MISC sets miscCardType, and it has no null guard.
                    miscCardType = cmb_l_misCtype.Text;
                    streetLocation1 = cmb_loccd_1.Text;
                    if (streetLocation1 == null)
                    {
                        streetLocation1 = "";
                    }
                    streetLocation2 = txt_loccd_2.Text;
                    if (streetLocation2 == null)
                    {
                        streetLocation2 = "";
                    }
                }
                // ORIGINAL-R mirrors ORIGINAL but skips the coating, multimeter, tee, tap tee and
                // galvanized fields. It adds connection data, which no other card type sets.
                if (Operators.CompareString(cmb_formtype.Text, "ORIGINAL-R", false) == 0)
                {
                    // Reached only for the exact text ORIGINAL-R. The earlier ORIGINAL test does
                    // not match it.
                    fileName = txt_filedesc.Text;
                    fileType = cmb_formtype.Text;
                    // The r_ controls hold this card's address and details.
                    streetNo = txt_r_add1.Text;
                    prefix = cmb_r_add2.Text;
                    prefix2 = cmb_r_add2_1.Text;
                    streetName = cmb_r_add3.Text;
                    suffix = cmb_r_add4_1.Text;
                    streetSuffixCd = cmb_r_add4.Text;
                    // The installed date is read as in ORIGINAL.
                    dateInstalled = txt_r_dated.Text;
                    city = cmb_r_city.Text;
                    pipeSize = cmb_r_pipesize.Text;
                    if (pipeSize == null)
                    {
                        pipeSize = "";
                    }
                    // pipeType is read without a null guard here.
                    pipeType = cmb_r_pipekind.Text;
                    sizeOfMain = cmb_r_mainsize.Text;
                    if (sizeOfMain == null)
                    {
                        sizeOfMain = "";
                    }
                    typeOfMain = cmb_r_maintype.Text;
                    if (typeOfMain == null)
                    {
                        typeOfMain = "";
                    }
                    // Both test fields and the psig text are read, as in ORIGINAL.
                    testedWith = cmb_r_testedwith.Text;
                    testedTo = cmb_r_testedto.Text;
                    psigForMinutes = txt_r_psigmin.Text;
                    remark = txt_r_remark.Text;
                    if (remark == null)
                    {
                        remark = "";
                    }
                    premiseNo = txt_r_premiseno.Text;
                    fStub = chk_stub.Checked.ToString();
                    fInserted = chk_inserted.Checked.ToString();
                    fRetired = chk_retired.Checked.ToString();
                    fLeak = ckh_leak.Checked.ToString();
                    fSplit = chk_split.Checked.ToString();
                    fRelocate = chk_relocate.Checked.ToString();
                    fReplace = chk_replace.Checked.ToString();
                    // The single meter-to-main length is required here as in ORIGINAL, read from
                    // the r_ box. A blank entry ends the save.
                    lenMtrToMain = Conversions.ToInteger(Strings.Replace(txt_r_lenmtrtomain.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    // Four card-specific flags are read here. The tee, tap tee, galvanized and
                    // multimeter flags stay "".
                    fNoBlow = chk_r_noblow.Checked.ToString();
                    fDefCoatCor = chk_r_defcoatcor.Checked.ToString();
                    fSerStop = chk_r_serstop.Checked.ToString();
                    fCathodPro = chk_r_cathodpro.Checked.ToString();
                    // The tap tee fields repeat the ORIGINAL handling with r_ boxes.
                    tapTSize = txt_r_ttsize.Text;
                    if (tapTSize == null)
                    {
                        tapTSize = "";
                    }
                    tapTInlet = txt_r_ttinlet.Text;
                    if (tapTInlet == null)
                    {
                        tapTInlet = "";
                    }
                    tapTOutlet = txt_r_ttoutlet.Text;
                    if (tapTOutlet == null)
                    {
                        tapTOutlet = "";
                    }
                    // Insulated and anode riser flags come from r_ checkboxes.
                    fInsulated = chk_r_insulated.Checked.ToString();
                    fAnodeRiser = chk_r_anoderiser.Checked.ToString();
                    // The anode weight is text, guarded against null.
                    otherAnodeLbs = txt_r_otheranode.Text;
                    if (otherAnodeLbs == null)
                    {
                        otherAnodeLbs = "";
                    }
                    // connectionData is filled only for ORIGINAL-R.
                    connectionData = cmb_r_connection_data.Text;
                    if (connectionData == null)
                    {
                        connectionData = "";
                    }
                    streetLocation1 = cmb_loccd_1.Text;
                    if (streetLocation1 == null)
                    {
                        streetLocation1 = "";
                    }
                    streetLocation2 = txt_loccd_2.Text;
                    if (streetLocation2 == null)
                    {
                        streetLocation2 = "";
                    }
                }
                // ABANDON-II fills the abandonment fields: date, reason, and the no-blow, gas
                // source, tapping tee and line sealed flags. It has no installed date, and
                // dateInstalled stays "".
                if (Operators.CompareString(cmb_formtype.Text, "ABANDON-II", false) == 0)
                {
                    // The match is exact. "ABANDON-II " with a trailing space selects no branch at
                    // all, because the trimmed ABANDON-I test below compares "ABANDON-II" to
                    // "ABANDON-I" and fails.
                    fileName = txt_filedesc.Text;
                    fileType = cmb_formtype.Text;
                    // The a_ controls hold this card's address.
                    streetNo = txt_a_add1.Text;
                    prefix = cmb_a_add2.Text;
                    prefix2 = cmb_a_add2_1.Text;
                    streetName = cmb_a_add3.Text;
                    suffix = cmb_a_add4_1.Text;
                    streetSuffixCd = cmb_a_add4.Text;
                    city = cmb_a_city.Text;
                    // Main size and type are read, but no pipe size or pipe type.
                    sizeOfMain = cmb_a_mainsize.Text;
                    if (sizeOfMain == null)
                    {
                        sizeOfMain = "";
                    }
                    typeOfMain = cmb_a_maintype.Text;
                    if (typeOfMain == null)
                    {
                        typeOfMain = "";
                    }
                    // The depth of main is taken from the txt_y_ control, as written, and not from
                    // an a_ control.
                    depthOfMain = txt_y_deptmain.Text;
                    // Only testedWith is read. testedTo goes out as "".
                    testedWith = cmb_a_testedwith.Text;
                    // The contractor text comes from txt_a_installedby.
                    installedBy = txt_a_installedby.Text;
                    remark = txt_a_remark.Text;
                    if (remark == null)
                    {
                        remark = "";
                    }
                    // The premise number comes from the a_ set, as does the remark above it.
                    premiseNo = txt_a_premiseno.Text;
                    fStub = chk_stub.Checked.ToString();
                    fInserted = chk_inserted.Checked.ToString();
                    fRetired = chk_retired.Checked.ToString();
                    fLeak = ckh_leak.Checked.ToString();
                    fSplit = chk_split.Checked.ToString();
                    fRelocate = chk_relocate.Checked.ToString();
                    fReplace = chk_replace.Checked.ToString();
                    // The abandon date is raw text with no null guard.
                    dateAbandon = txt_a_dateabandon.Text;
                    // These four flags are read from a_ checkboxes and go to the abandonment
                    // parameters.
                    fNoBlow = chk_a_noblow.Checked.ToString();
                    fGasSource = chk_a_gassource.Checked.ToString();
                    fTappingTee = chk_a_tappingtee.Checked.ToString();
                    fLineSealed = chk_a_linesealed.Checked.ToString();
                    // The length from meter to main is required here. An empty box throws and the
                    // record is not saved.
                    lenMtrToMain = Conversions.ToInteger(Strings.Replace(txt_a_lenmtrtomain.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    // reasonOfAbandon is set only by this card type.
                    reasonOfAbandon = cmb_a_reasonabandon.Text;
                    if (reasonOfAbandon == null)
                    {
                        reasonOfAbandon = "";
                    }
                    // The shared street locations are read last, as in the other branches.
                    streetLocation1 = cmb_loccd_1.Text;
                    if (streetLocation1 == null)
                    {
                        streetLocation1 = "";
                    }
                    streetLocation2 = txt_loccd_2.Text;
                    if (streetLocation2 == null)
                    {
                        streetLocation2 = "";
                    }
                }
                // Form-X reads only the main-to-property-line and property-line-to-meter
                // distances, in both feet and inches. The curb valve distances stay 0.
                if (Operators.CompareString(cmb_formtype.Text, "Form-X", false) == 0)
                {
                    // The x_ controls supply this card's fields.
                    fileName = txt_filedesc.Text;
                    fileType = cmb_formtype.Text;
                    streetNo = txt_x_add1.Text;
                    prefix = cmb_x_add2.Text;
                    prefix2 = cmb_x_add2_1.Text;
                    streetName = cmb_x_add3.Text;
                    suffix = cmb_x_add4_1.Text;
                    streetSuffixCd = cmb_x_add4.Text;
                    // The installed date comes from txt_x_dated.
                    dateInstalled = txt_x_dated.Text;
                    city = cmb_x_city.Text;
                    pipeSize = cmb_x_pipesize.Text;
                    if (pipeSize == null)
                    {
                        pipeSize = "";
                    }
                    pipeType = cmb_x_pipekind.Text;
                    // Both main-to-property-line parts and both property-line-to-meter parts are
                    // required. An empty inch box fails the save just as an empty feet box does.
                    mainToPropertyLineFt = Conversions.ToInteger(Strings.Replace(txt_x_mainln_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    mainToPropertyLineIn = Conversions.ToInteger(Strings.Replace(txt_x_mainln_in.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    propertyLineToMeterFt = Conversions.ToInteger(Strings.Replace(txt_x_propln_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    propertyLineToMeterIn = Conversions.ToInteger(Strings.Replace(txt_x_propln_in.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    sizeOfMain = cmb_x_mainsize.Text;
                    if (sizeOfMain == null)
                    {
                        sizeOfMain = "";
                    }
                    typeOfMain = cmb_x_maintype.Text;
                    if (typeOfMain == null)
                    {
                        typeOfMain = "";
                    }
                    // testedWith and testedTo are read, but no psig text.
                    testedWith = cmb_x_testedwith.Text;
                    testedTo = cmb_x_testedto.Text;
                    // installedBy is read, but no foreman.
                    installedBy = txt_x_installedby.Text;
                    remark = txt_x_remark.Text;
                    if (remark == null)
                    {
                        remark = "";
                    }
                    premiseNo = txt_x_premiseno.Text;
                    fStub = chk_stub.Checked.ToString();
                    fInserted = chk_inserted.Checked.ToString();
                    fRetired = chk_retired.Checked.ToString();
                    fLeak = ckh_leak.Checked.ToString();
                    fSplit = chk_split.Checked.ToString();
                    fRelocate = chk_relocate.Checked.ToString();
                    fReplace = chk_replace.Checked.ToString();
                    // Coating is guarded against null, like the other card types that read it.
                    typeCoating = cmb_x_coating.Text;
                    if (typeCoating == null)
                    {
                        typeCoating = "";
                    }
                    // Form-X also needs the single meter-to-main length, so five distance boxes
                    // must hold numbers for this card type.
                    lenMtrToMain = Conversions.ToInteger(Strings.Replace(txt_x_lenmtrtomain.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    streetLocation1 = cmb_loccd_1.Text;
                    if (streetLocation1 == null)
                    {
                        streetLocation1 = "";
                    }
                    streetLocation2 = txt_loccd_2.Text;
                    if (streetLocation2 == null)
                    {
                        streetLocation2 = "";
                    }
                }
                // FORM-IX reads no distances other than the length from meter to main.
                if (Operators.CompareString(cmb_formtype.Text, "FORM-IX", false) == 0)
                {
                    // The 9_ controls supply this card's fields.
                    fileName = txt_filedesc.Text;
                    fileType = cmb_formtype.Text;
                    streetNo = txt_9_add1.Text;
                    prefix = cmb_9_add2.Text;
                    prefix2 = cmb_9_add2_1.Text;
                    streetName = cmb_9_add3.Text;
                    suffix = cmb_9_add4_1.Text;
                    streetSuffixCd = cmb_9_add4.Text;
                    dateInstalled = txt_9_dated.Text;
                    city = cmb_9_city.Text;
                    // The service number is read here, along with tap size below.
                    serviceWoNo = txt_9_serno.Text;
                    pipeSize = cmb_9_pipesize.Text;
                    if (pipeSize == null)
                    {
                        pipeSize = "";
                    }
                    pipeType = cmb_9_pipekind.Text;
                    // The tap size combo is guarded against null.
                    sizeOfTap = cmb_9_tapzize.Text;
                    if (sizeOfTap == null)
                    {
                        sizeOfTap = "";
                    }
                    sizeOfMain = cmb_9_mainsize.Text;
                    if (sizeOfMain == null)
                    {
                        sizeOfMain = "";
                    }
                    typeOfMain = cmb_9_maintype.Text;
                    if (typeOfMain == null)
                    {
                        typeOfMain = "";
                    }
                    // foreman is read but no installedBy.
                    foreman = txt_9_foreman.Text;
                    remark = txt_9_remark.Text;
                    if (remark == null)
                    {
                        remark = "";
                    }
                    premiseNo = txt_9_premiseno.Text;
                    fStub = chk_stub.Checked.ToString();
                    fInserted = chk_inserted.Checked.ToString();
                    fRetired = chk_retired.Checked.ToString();
                    fLeak = ckh_leak.Checked.ToString();
                    fSplit = chk_split.Checked.ToString();
                    fRelocate = chk_relocate.Checked.ToString();
                    fReplace = chk_replace.Checked.ToString();
                    // Apart from the file id, this is the only numeric conversion in the FORM-IX
                    // branch. It is the one box that can make this card fail on bad number text.
                    lenMtrToMain = Conversions.ToInteger(Strings.Replace(txt_9_lenmtrtomain.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    // Coating is read after the length, unlike in ORIGINAL, but the order makes no
                    // difference to what is sent.
                    typeCoating = cmb_9_coating.Text;
                    if (typeCoating == null)
                    {
                        typeCoating = "";
                    }
                    streetLocation1 = cmb_loccd_1.Text;
                    if (streetLocation1 == null)
                    {
                        streetLocation1 = "";
                    }
                    streetLocation2 = txt_loccd_2.Text;
                    if (streetLocation2 == null)
                    {
                        streetLocation2 = "";
                    }
                }
                // The combo text is trimmed before comparison here. A trailing space therefore
                // still matches Form-954, while the untrimmed tests above would not match it.
                if (Operators.CompareString(cmb_formtype.Text.Trim(), "Form-954", false) == 0)
                {
                    fileName = txt_filedesc.Text;
                    // fileType keeps the untrimmed combo text. "Form-954 " is matched by the
                    // trimmed test above yet saved with its trailing space.
                    fileType = cmb_formtype.Text;
                    // The 7_ controls supply this card's fields.
                    streetNo = txt_7_add1.Text;
                    prefix = cmb_7_add2.Text;
                    prefix2 = cmb_7_add2_1.Text;
                    streetName = cmb_7_add3.Text;
                    suffix = cmb_7_add4_1.Text;
                    streetSuffixCd = cmb_7_add4.Text;
                    dateInstalled = txt_7_dated.Text;
                    city = cmb_7_city.Text;
                    pipeSize = cmb_7_pipesize.Text;
                    if (pipeSize == null)
                    {
                        pipeSize = "";
                    }
                    pipeType = cmb_7_pipekind.Text;
                    // Tap size is read here but no pressure.
                    sizeOfTap = cmb_7_tapzize.Text;
                    if (sizeOfTap == null)
                    {
                        sizeOfTap = "";
                    }
                    // Only the main-to-property-line distance is read, in feet and inches.
                    mainToPropertyLineFt = Conversions.ToInteger(Strings.Replace(txt_7_mainln_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    mainToPropertyLineIn = Conversions.ToInteger(Strings.Replace(txt_7_mainln_in.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    sizeOfMain = cmb_7_mainsize.Text;
                    if (sizeOfMain == null)
                    {
                        sizeOfMain = "";
                    }
                    typeOfMain = cmb_7_maintype.Text;
                    if (typeOfMain == null)
                    {
                        typeOfMain = "";
                    }
                    remark = txt_7_remark.Text;
                    if (remark == null)
                    {
                        remark = "";
                    }
                    premiseNo = txt_7_premiseno.Text;
                    fStub = chk_stub.Checked.ToString();
                    fInserted = chk_inserted.Checked.ToString();
                    fRetired = chk_retired.Checked.ToString();
                    fLeak = ckh_leak.Checked.ToString();
                    fSplit = chk_split.Checked.ToString();
                    fRelocate = chk_relocate.Checked.ToString();
                    fReplace = chk_replace.Checked.ToString();
                    // The meter-to-main length is also required for Form-954.
                    lenMtrToMain = Conversions.ToInteger(Strings.Replace(txt_7_lenmtrtomain.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    // The nature of work, kind of joint, split sleeve, location of cock and kind
                    // of box are filled only by Form-954.
                    natureOfWork = cmb_7_naturework.Text;
                    if (natureOfWork == null)
                    {
                        natureOfWork = "";
                    }
                    // Kind of joint is a combo. The split sleeve, cock location and box kind that
                    // follow are text boxes.
                    kindOfJoint = cmb_7_kindjoint.Text;
                    if (kindOfJoint == null)
                    {
                        kindOfJoint = "";
                    }
                    splitSleeve = txt_7_splitsleeve.Text;
                    if (splitSleeve == null)
                    {
                        splitSleeve = "";
                    }
                    locOfCock = txt_7_loccock.Text;
                    if (locOfCock == null)
                    {
                        locOfCock = "";
                    }
                    kindOfBox = txt_7_kindbox.Text;
                    if (kindOfBox == null)
                    {
                        kindOfBox = "";
                    }
                    // Coating is read after the Form-954-only fields.
                    typeCoating = cmb_7_coating.Text;
                    if (typeCoating == null)
                    {
                        typeCoating = "";
                    }
                    streetLocation1 = cmb_loccd_1.Text;
                    if (streetLocation1 == null)
                    {
                        streetLocation1 = "";
                    }
                    streetLocation2 = txt_loccd_2.Text;
                    if (streetLocation2 == null)
                    {
                        streetLocation2 = "";
                    }
                }
                // Orange has no prefix2 control read, so prefix2 stays "". Only feet are read for
                // its four distances, and every inch value stays 0.
                if (Operators.CompareString(cmb_formtype.Text, "Orange", false) == 0)
                {
                    // Appending "" leaves the text unchanged.
                    fileName = txt_filedesc.Text + "";
                    fileType = cmb_formtype.Text;
                    // The 3_ controls supply the address. The first prefix is read, but the second
                    // is not.
                    streetNo = txt_3_add1.Text;
                    prefix = cmb_3_add2.Text;
                    streetName = cmb_3_add3.Text;
                    suffix = cmb_3_add4_1.Text;
                    streetSuffixCd = cmb_3_add4.Text;
                    city = cmb_3_city.Text;
                    // Orange reads the date after the city, which changes nothing in what is sent.
                    dateInstalled = txt_3_dated.Text;
                    // Orange reads a service number, like Yellow and White.
                    serviceWoNo = txt_3_serno.Text;
                    pipeSize = cmb_3_pipesize.Text;
                    if (pipeSize == null)
                    {
                        pipeSize = "";
                    }
                    // pipeType is one of the few values guarded against null, here and in White.
                    pipeType = cmb_3_pipekind.Text;
                    if (pipeType == null)
                    {
                        pipeType = "";
                    }
                    // pressure is read without a guard.
                    pressure = cmb_3_pressure.Text;
                    sizeOfTap = cmb_3_tapzize.Text;
                    if (sizeOfTap == null)
                    {
                        sizeOfTap = "";
                    }
                    // Four feet boxes must hold numbers. Orange never converts an inch box, so the
                    // inch parameters always go out as 0.
                    mainToCurbValveFt = Conversions.ToInteger(Strings.Replace(txt_3_ser_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    curbValveToPropertyLineFt = Conversions.ToInteger(Strings.Replace(txt_3_depser_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    mainToPropertyLineFt = Conversions.ToInteger(Strings.Replace(txt_3_mainln_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    propertyLineToMeterFt = Conversions.ToInteger(Strings.Replace(txt_3_propln_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    sizeOfMain = cmb_3_mainsize.Text;
                    if (sizeOfMain == null)
                    {
                        sizeOfMain = "";
                    }
                    typeOfMain = cmb_3_maintype.Text;
                    if (typeOfMain == null)
                    {
                        typeOfMain = "";
                    }
                    // installedBy is read, but no foreman or test fields.
                    installedBy = txt_3_installedby.Text;
                    remark = txt_3_remark.Text;
                    if (remark == null)
                    {
                        remark = "";
                    }
                    premiseNo = txt_3_premiseno.Text;
                    fStub = chk_stub.Checked.ToString();
                    fInserted = chk_inserted.Checked.ToString();
                    fRetired = chk_retired.Checked.ToString();
                    fLeak = ckh_leak.Checked.ToString();
                    fSplit = chk_split.Checked.ToString();
                    fRelocate = chk_relocate.Checked.ToString();
                    fReplace = chk_replace.Checked.ToString();
                    streetLocation1 = cmb_loccd_1.Text;
                    if (streetLocation1 == null)
                    {
                        streetLocation1 = "";
                    }
                    streetLocation2 = txt_loccd_2.Text;
                    if (streetLocation2 == null)
                    {
                        streetLocation2 = "";
                    }
                }
                // White reads the curb valve distances only: main to curb valve in feet and
                // inches, and curb valve to property line in feet. The property line and meter
                // distances stay 0. It also reads no length from meter to main.
                if (Operators.CompareString(cmb_formtype.Text, "White", false) == 0)
                {
                    fileName = txt_filedesc.Text;
                    fileType = cmb_formtype.Text;
                    // The w_ controls supply this card's fields.
                    streetNo = txt_w_add1.Text;
                    prefix = cmb_w_add2.Text;
                    prefix2 = cmb_w_add2_1.Text;
                    streetName = cmb_w_add3.Text;
                    suffix = cmb_w_add4_1.Text;
                    streetSuffixCd = cmb_w_add4.Text;
                    dateInstalled = txt_w_dated.Text;
                    city = cmb_w_city.Text;
                    // subdivision is read, as in Yellow.
                    subdivision = txt_w_subdiv.Text;
                    serviceWoNo = txt_w_serno.Text;
                    pipeSize = cmb_w_pipesize.Text;
                    if (pipeSize == null)
                    {
                        pipeSize = "";
                    }
                    pipeType = cmb_w_pipekind.Text;
                    if (pipeType == null)
                    {
                        pipeType = "";
                    }
                    pressure = cmb_w_pressure.Text;
                    sizeOfTap = cmb_w_tapzize.Text;
                    if (sizeOfTap == null)
                    {
                        sizeOfTap = "";
                    }
                    // An empty main-to-curb-valve inch box stops the save here. The
                    // curb-valve-to-property-line inches are never read and go out as 0.
                    mainToCurbValveFt = Conversions.ToInteger(Strings.Replace(txt_w_ser_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    mainToCurbValveIn = Conversions.ToInteger(Strings.Replace(txt_w_ser_in.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    curbValveToPropertyLineFt = Conversions.ToInteger(Strings.Replace(txt_w_depser_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    sizeOfMain = cmb_w_mainsize.Text;
                    if (sizeOfMain == null)
                    {
                        sizeOfMain = "";
                    }
                    typeOfMain = cmb_w_maintype.Text;
                    if (typeOfMain == null)
                    {
                        typeOfMain = "";
                    }
                    // White is the only branch that guards the depth of main against null.
                    depthOfMain = txt_w_deptmain.Text;
                    if (depthOfMain == null)
                    {
                        depthOfMain = "";
                    }
                    testedWith = cmb_w_testedwith.Text;
                    testedTo = cmb_w_testedto.Text;
                    // White also reads the psig text, installedBy and foreman.
                    psigForMinutes = txt_w_psigmin.Text;
                    installedBy = txt_w_installedby.Text;
                    foreman = txt_w_foreman.Text;
                    remark = txt_w_remark.Text;
                    if (remark == null)
                    {
                        remark = "";
                    }
                    premiseNo = txt_w_premiseno.Text;
                    fStub = chk_stub.Checked.ToString();
                    fInserted = chk_inserted.Checked.ToString();
                    fRetired = chk_retired.Checked.ToString();
                    fLeak = ckh_leak.Checked.ToString();
                    fSplit = chk_split.Checked.ToString();
                    fRelocate = chk_relocate.Checked.ToString();
                    fReplace = chk_replace.Checked.ToString();
                    streetLocation1 = cmb_loccd_1.Text;
                    if (streetLocation1 == null)
                    {
                        streetLocation1 = "";
                    }
                    streetLocation2 = txt_loccd_2.Text;
                    if (streetLocation2 == null)
                    {
                        streetLocation2 = "";
                    }
                }
                // Form235-B-702 is the only card type that sets pipeCondition and scegInspect.
                if (Operators.CompareString(cmb_formtype.Text, "Form235-B-702", false) == 0)
                {
                    fileName = txt_filedesc.Text;
                    fileType = cmb_formtype.Text;
                    // The 4_ controls supply this card's fields.
                    streetNo = txt_4_add1.Text;
                    prefix = cmb_4_add2.Text;
                    prefix2 = cmb_4_add2_1.Text;
                    streetName = cmb_4_add3.Text;
                    suffix = cmb_4_add4_1.Text;
                    streetSuffixCd = cmb_4_add4.Text;
                    dateInstalled = txt_4_dated.Text;
                    city = cmb_4_city.Text;
                    pipeSize = cmb_4_pipesize.Text;
                    if (pipeSize == null)
                    {
                        pipeSize = "";
                    }
                    pipeType = cmb_4_pipekind.Text;
                    // pressure is read, but no tap size.
                    pressure = cmb_4_pressure.Text;
                    sizeOfMain = cmb_4_mainsize.Text;
                    if (sizeOfMain == null)
                    {
                        sizeOfMain = "";
                    }
                    typeOfMain = cmb_4_maintype.Text;
                    if (typeOfMain == null)
                    {
                        typeOfMain = "";
                    }
                    // Depth and both test fields are read as text.
                    depthOfMain = txt_4_deptmain.Text;
                    testedWith = cmb_4_testedwith.Text;
                    testedTo = cmb_4_testedto.Text;
                    psigForMinutes = txt_4_psigmin.Text;
                    installedBy = txt_4_installedby.Text;
                    foreman = txt_4_foreman.Text;
                    remark = txt_4_remark.Text;
                    if (remark == null)
                    {
                        remark = "";
                    }
                    premiseNo = txt_4_premiseno.Text;
                    fStub = chk_stub.Checked.ToString();
                    fInserted = chk_inserted.Checked.ToString();
                    fRetired = chk_retired.Checked.ToString();
                    fLeak = ckh_leak.Checked.ToString();
                    fSplit = chk_split.Checked.ToString();
                    fRelocate = chk_relocate.Checked.ToString();
                    fReplace = chk_replace.Checked.ToString();
                    // Pipe condition is a combo and is guarded against null.
                    pipeCondition = cmb_4_condition.Text;
                    if (pipeCondition == null)
                    {
                        pipeCondition = "";
                    }
                    // The meter-to-main length is required, and it is the only distance this card
                    // reads.
                    lenMtrToMain = Conversions.ToInteger(Strings.Replace(txt_4_lenmtrtomain.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    // The inspection value is a text box and is sent unchanged.
                    scegInspect = txt_4_sceginspect.Text;
                    if (scegInspect == null)
                    {
                        scegInspect = "";
                    }
                    streetLocation1 = cmb_loccd_1.Text;
                    if (streetLocation1 == null)
                    {
                        streetLocation1 = "";
                    }
                    streetLocation2 = txt_loccd_2.Text;
                    if (streetLocation2 == null)
                    {
                        streetLocation2 = "";
                    }
                }
                // OD-9-6-38 reads three distances in feet only, and no main size, main type or
                // test fields.
                if (Operators.CompareString(cmb_formtype.Text, "OD-9-6-38", false) == 0)
                {
                    fileName = txt_filedesc.Text;
                    fileType = cmb_formtype.Text;
                    // The 5_ controls supply this card's fields.
                    streetNo = txt_5_add1.Text;
                    prefix = cmb_5_add2.Text;
                    prefix2 = cmb_5_add2_1.Text;
                    streetName = cmb_5_add3.Text;
                    suffix = cmb_5_add4_1.Text;
                    streetSuffixCd = cmb_5_add4.Text;
                    dateInstalled = txt_5_dated.Text;
                    city = cmb_5_city.Text;
                    // The service number is read, but no tap size or pressure.
                    serviceWoNo = txt_5_serno.Text;
                    pipeSize = cmb_5_pipesize.Text;
                    if (pipeSize == null)
                    {
                        pipeSize = "";
                    }
                    pipeType = cmb_5_pipekind.Text;
                    // Feet only: main to curb valve, curb valve to property line, and property
                    // line to meter. The main-to-property-line feet and every inch value stay 0.
                    mainToCurbValveFt = Conversions.ToInteger(Strings.Replace(txt_5_ser_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    curbValveToPropertyLineFt = Conversions.ToInteger(Strings.Replace(txt_5_depser_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    propertyLineToMeterFt = Conversions.ToInteger(Strings.Replace(txt_5_propln_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    // remark and premiseNo are the only text fields read after the distances.
                    remark = txt_5_remark.Text;
                    if (remark == null)
                    {
                        remark = "";
                    }
                    premiseNo = txt_5_premiseno.Text;
                    fStub = chk_stub.Checked.ToString();
                    fInserted = chk_inserted.Checked.ToString();
                    fRetired = chk_retired.Checked.ToString();
                    fLeak = ckh_leak.Checked.ToString();
                    fSplit = chk_split.Checked.ToString();
                    fRelocate = chk_relocate.Checked.ToString();
                    fReplace = chk_replace.Checked.ToString();
                    streetLocation1 = cmb_loccd_1.Text;
                    if (streetLocation1 == null)
                    {
                        streetLocation1 = "";
                    }
                    streetLocation2 = txt_loccd_2.Text;
                    if (streetLocation2 == null)
                    {
                        streetLocation2 = "";
                    }
                }
                // Form-80I reads the curb valve distances in feet and inches plus the length from
                // meter to main. The property line distances stay 0.
                if (Operators.CompareString(cmb_formtype.Text, "Form-80I", false) == 0)
                {
                    fileName = txt_filedesc.Text;
                    fileType = cmb_formtype.Text;
                    // The 6_ controls supply this card's fields.
                    streetNo = txt_6_add1.Text;
                    prefix = cmb_6_add2.Text;
                    prefix2 = cmb_6_add2_1.Text;
                    streetName = cmb_6_add3.Text;
                    suffix = cmb_6_add4_1.Text;
                    streetSuffixCd = cmb_6_add4.Text;
                    dateInstalled = txt_6_dated.Text;
                    city = cmb_6_city.Text;
                    pipeSize = cmb_6_pipesize.Text;
                    if (pipeSize == null)
                    {
                        pipeSize = "";
                    }
                    pipeType = cmb_6_pipekind.Text;
                    // Four boxes here must be numeric: both parts of each curb valve distance.
                    mainToCurbValveFt = Conversions.ToInteger(Strings.Replace(txt_6_ser_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    mainToCurbValveIn = Conversions.ToInteger(Strings.Replace(txt_6_ser_in.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    curbValveToPropertyLineFt = Conversions.ToInteger(Strings.Replace(txt_6_depser_ft.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    curbValveToPropertyLineIn = Conversions.ToInteger(Strings.Replace(txt_6_depser_in.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    sizeOfMain = cmb_6_mainsize.Text;
                    if (sizeOfMain == null)
                    {
                        sizeOfMain = "";
                    }
                    typeOfMain = cmb_6_maintype.Text;
                    if (typeOfMain == null)
                    {
                        typeOfMain = "";
                    }
                    // Depth, both test fields and psig text are read as text.
                    depthOfMain = txt_6_deptmain.Text;
                    testedWith = cmb_6_testedwith.Text;
                    testedTo = cmb_6_testedto.Text;
                    psigForMinutes = txt_6_psigmin.Text;
                    remark = txt_6_remark.Text;
                    if (remark == null)
                    {
                        remark = "";
                    }
                    premiseNo = txt_6_premiseno.Text;
                    fStub = chk_stub.Checked.ToString();
                    fInserted = chk_inserted.Checked.ToString();
                    fRetired = chk_retired.Checked.ToString();
                    fLeak = ckh_leak.Checked.ToString();
                    fSplit = chk_split.Checked.ToString();
                    fRelocate = chk_relocate.Checked.ToString();
                    fReplace = chk_replace.Checked.ToString();
                    // The meter-to-main length makes a fifth required number for Form-80I.
                    lenMtrToMain = Conversions.ToInteger(Strings.Replace(txt_6_lenmtrtomain.Text, "'", "''", 1, -1, CompareMethod.Binary));
                    streetLocation1 = cmb_loccd_1.Text;
                    if (streetLocation1 == null)
                    {
                        streetLocation1 = "";
                    }
                    streetLocation2 = txt_loccd_2.Text;
                    if (streetLocation2 == null)
                    {
                        streetLocation2 = "";
                    }
                }
                // Trimmed like Form-954. ABANDON-I records an abandon date and coating but no
                // reason, and none of the abandonment flags.
                if (Operators.CompareString(cmb_formtype.Text.Trim(), "ABANDON-I", false) == 0)
                {
                    fileName = txt_filedesc.Text;
                    fileType = cmb_formtype.Text;
                    // The 8_ controls supply this card's fields.
                    streetNo = txt_8_add1.Text;
                    prefix = cmb_8_add2.Text;
                    prefix2 = cmb_8_add2_1.Text;
                    streetName = cmb_8_add3.Text;
                    suffix = cmb_8_add4_1.Text;
                    streetSuffixCd = cmb_8_add4.Text;
                    // Unlike ABANDON-II, this card reads an installed date as well as the abandon
                    // date.
                    dateInstalled = txt_8_dated.Text;
                    city = cmb_8_city.Text;
                    sizeOfMain = cmb_8_mainsize.Text;
                    if (sizeOfMain == null)
                    {
                        sizeOfMain = "";
                    }
                    typeOfMain = cmb_8_maintype.Text;
                    if (typeOfMain == null)
                    {
                        typeOfMain = "";
                    }
                    remark = txt_8_remark.Text;
                    if (remark == null)
                    {
                        remark = "";
                    }
                    premiseNo = txt_8_premiseno.Text;
                    fStub = chk_stub.Checked.ToString();
                    fInserted = chk_inserted.Checked.ToString();
                    fRetired = chk_retired.Checked.ToString();
                    fLeak = ckh_leak.Checked.ToString();
                    fSplit = chk_split.Checked.ToString();
                    fRelocate = chk_relocate.Checked.ToString();
                    fReplace = chk_replace.Checked.ToString();
                    // The abandon date is raw text, sent to @DATE_ABANDON as in ABANDON-II.
                    dateAbandon = txt_8_dateabandon.Text;
                    // Coating is guarded against null.
                    typeCoating = cmb_8_coating.Text;
                    if (typeCoating == null)
                    {
                        typeCoating = "";
                    }
                    streetLocation1 = cmb_loccd_1.Text;
                    if (streetLocation1 == null)
                    {
                        streetLocation1 = "";
                    }
                    streetLocation2 = txt_loccd_2.Text;
                    if (streetLocation2 == null)
                    {
                        streetLocation2 = "";
                    }
                }
                // The button caption selects insert or update. Exactly "SUBMIT" inserts, and any
                // other caption, in any casing, runs the update procedure with the same parameter
                // list.
                if (Operators.CompareString(btn_submit.Text, "SUBMIT", false) == 0)
                {
                    // The match is exact and case-sensitive. A caption of "Submit" or "SUBMIT "
                    // falls to the update procedure instead.
                    procName = "AddReNew_Data";
                }
                else
                {
                    // An empty caption also chooses the update procedure.
                    procName = "Update_ReData";
                }

                // Both procedures receive the same complete parameter list, whichever card type
                // was read. Parameter names must match the procedure declarations exactly.
                // AddWithValue infers each SQL type from the C# value, so the distances go as int
                // and the dates and flags as strings.
                sqlCommand = new SqlCommand(procName, conn);
                // StoredProcedure makes the procedure name run with the named parameters rather
                // than being sent as a SQL batch.
                sqlCommand.CommandType = CommandType.StoredProcedure;
                // fileId is the key passed to both procedures. The update path depends on it
                // naming an existing record.
                sqlCommand.Parameters.AddWithValue("@file_id", fileId);
                // String values become nvarchar parameters. "" is sent as an empty string, not as
                // NULL.
                sqlCommand.Parameters.AddWithValue("@file_name", fileName);
                sqlCommand.Parameters.AddWithValue("@file_type", fileType);
                sqlCommand.Parameters.AddWithValue("@add_streetno", streetNo);
                sqlCommand.Parameters.AddWithValue("@add_prefix", prefix);
                // Orange always sends "" here, because it reads no second prefix.
                sqlCommand.Parameters.AddWithValue("@add_prefix_2", prefix2);
                sqlCommand.Parameters.AddWithValue("@add_streetname", streetName);
                sqlCommand.Parameters.AddWithValue("@add_suffix", suffix);
                sqlCommand.Parameters.AddWithValue("@street_suffix_cd", streetSuffixCd);
                sqlCommand.Parameters.AddWithValue("@name", name);
                // The dates are sent as raw text from the boxes. Any date conversion happens
                // inside the procedure, so badly formed text fails there and lands in the catch
                // block.
                sqlCommand.Parameters.AddWithValue("@date_installed", dateInstalled);
                // city, subdivision and service number follow the address in the order the
                // procedure list is built.
                sqlCommand.Parameters.AddWithValue("@city", city);
                sqlCommand.Parameters.AddWithValue("@subdivision", subdivision);
                sqlCommand.Parameters.AddWithValue("@service_wo_no", serviceWoNo);
                sqlCommand.Parameters.AddWithValue("@pipe_size", pipeSize);
                sqlCommand.Parameters.AddWithValue("@pipe_type", pipeType);
                sqlCommand.Parameters.AddWithValue("@pressure", pressure);
                sqlCommand.Parameters.AddWithValue("@size_of_tap", sizeOfTap);
                // These eight ints are sent even when zero. The procedure cannot tell a measured 0
                // from a field the card type does not read.
                sqlCommand.Parameters.AddWithValue("@length_main_to_curb_valve_ft", mainToCurbValveFt);
                sqlCommand.Parameters.AddWithValue("@length_main_to_curb_valve_in", mainToCurbValveIn);
                sqlCommand.Parameters.AddWithValue("@length_curb_valve_to_property_line_ft", curbValveToPropertyLineFt);
                sqlCommand.Parameters.AddWithValue("@length_curb_valve_to_property_line_in", curbValveToPropertyLineIn);
                sqlCommand.Parameters.AddWithValue("@length_main_to_property_line_ft", mainToPropertyLineFt);
                sqlCommand.Parameters.AddWithValue("@length_main_to_property_line_in", mainToPropertyLineIn);
                sqlCommand.Parameters.AddWithValue("@length_property_line_to_meter_ft", propertyLineToMeterFt);
                sqlCommand.Parameters.AddWithValue("@length_property_line_to_meter_in", propertyLineToMeterIn);
                // Main size and type are "" only for MISC, OD-9-6-38 or an unmatched card type.
                sqlCommand.Parameters.AddWithValue("@size_of_main", sizeOfMain);
                sqlCommand.Parameters.AddWithValue("@type_of_main", typeOfMain);
                sqlCommand.Parameters.AddWithValue("@depth_of_main", depthOfMain);
                sqlCommand.Parameters.AddWithValue("@tested_with", testedWith);
                sqlCommand.Parameters.AddWithValue("@tested_to", testedTo);
                sqlCommand.Parameters.AddWithValue("@psig_for_minutes", psigForMinutes);
                // The local installedBy maps to a parameter with a different name,
                // @installed_by_contractor.
                sqlCommand.Parameters.AddWithValue("@installed_by_contractor", installedBy);
                sqlCommand.Parameters.AddWithValue("@foreman", foreman);
                sqlCommand.Parameters.AddWithValue("@remark", remark);
                sqlCommand.Parameters.AddWithValue("@PREMISE_NO", premiseNo);
                // Each flag parameter receives "True", "False" or "" as described where the flags
                // are set.
                sqlCommand.Parameters.AddWithValue("@f_stub", fStub);
                sqlCommand.Parameters.AddWithValue("@f_inserted", fInserted);
                sqlCommand.Parameters.AddWithValue("@f_retired", fRetired);
                sqlCommand.Parameters.AddWithValue("@f_leak", fLeak);
                sqlCommand.Parameters.AddWithValue("@f_split", fSplit);
                // Empty for every card type except Form235-B-702.
                sqlCommand.Parameters.AddWithValue("@pipe_condition", pipeCondition);
                // Sent as an int. It is 0 for the card types that do not read it: Yellow, MISC,
                // Orange, White and OD-9-6-38.
                sqlCommand.Parameters.AddWithValue("@lenmtrtomain", lenMtrToMain);
                // Also empty for every card type except Form235-B-702.
                sqlCommand.Parameters.AddWithValue("@sceginspect", scegInspect);
                sqlCommand.Parameters.AddWithValue("@nature_of_work", natureOfWork);
                sqlCommand.Parameters.AddWithValue("@kind_of_joint", kindOfJoint);
                sqlCommand.Parameters.AddWithValue("@split_sleeve", splitSleeve);
                sqlCommand.Parameters.AddWithValue("@loc_of_cock", locOfCock);
                sqlCommand.Parameters.AddWithValue("@kind_of_box", kindOfBox);
                sqlCommand.Parameters.AddWithValue("@type_coating", typeCoating);
                // Raw text again. An unreadable date would fail inside the procedure and reach the
                // catch block.
                sqlCommand.Parameters.AddWithValue("@DATE_ABANDON", dateAbandon);
                sqlCommand.Parameters.AddWithValue("@reason_of_abandon", reasonOfAbandon);
                // The four abandonment flags carry "True" or "False" only for ABANDON-II, except
                // fNoBlow, which ORIGINAL and ORIGINAL-R also set.
                sqlCommand.Parameters.AddWithValue("@f_noblow", fNoBlow);
                sqlCommand.Parameters.AddWithValue("@f_gassource", fGasSource);
                sqlCommand.Parameters.AddWithValue("@f_tappingtee", fTappingTee);
                sqlCommand.Parameters.AddWithValue("@f_linesealed", fLineSealed);
                sqlCommand.Parameters.AddWithValue("@f_defcoatcor", fDefCoatCor);
                sqlCommand.Parameters.AddWithValue("@f_multimeter", fMultimeter);
                sqlCommand.Parameters.AddWithValue("@f_serstop", fSerStop);
                sqlCommand.Parameters.AddWithValue("@f_cathodpro", fCathodPro);
                sqlCommand.Parameters.AddWithValue("@f_tee", fTee);
                sqlCommand.Parameters.AddWithValue("@f_taptee", fTapTee);
                sqlCommand.Parameters.AddWithValue("@f_galvanized", fGalvanized);
                // The tap tee text goes unchanged, or "" for card types other than ORIGINAL and
                // ORIGINAL-R.
                sqlCommand.Parameters.AddWithValue("@tap_t_size", tapTSize);
                sqlCommand.Parameters.AddWithValue("@tap_t_inlet", tapTInlet);
                sqlCommand.Parameters.AddWithValue("@tap_t_outlet", tapTOutlet);
                sqlCommand.Parameters.AddWithValue("@f_insulated", fInsulated);
                sqlCommand.Parameters.AddWithValue("@f_anoderiser", fAnodeRiser);
                sqlCommand.Parameters.AddWithValue("@otheranode_lbs", otherAnodeLbs);
                // Empty unless the card type is ORIGINAL-R.
                sqlCommand.Parameters.AddWithValue("@connection_data", connectionData);
                // Empty unless the card type is MISC.
                sqlCommand.Parameters.AddWithValue("@misc_card_type", miscCardType);
                sqlCommand.Parameters.AddWithValue("@f_relocate", fRelocate);
                sqlCommand.Parameters.AddWithValue("@f_replace", fReplace);
                // The two shared street location values go last and are filled whenever any card
                // type matched.
                sqlCommand.Parameters.AddWithValue("@STREET_LOCATION_1_CD", streetLocation1);
                sqlCommand.Parameters.AddWithValue("@STREET_LOCATION_2_CD", streetLocation2);
                // If the procedure raises an error, SqlException is thrown here. flag stays false,
                // and nothing after this line runs.
                sqlCommand.ExecuteNonQuery();
                // Set before the message and the refresh. A later exception still reaches the
                // catch, which clears it again.
                flag = true;
                // The same message is shown after an update as after an insert.
                MessageBox.Show("Record Added Successfully!!", "Scraping", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                // The list is refreshed only after a successful save, while the connection is
                // still open. An exception from the refresh is reported as a failed add even
                // though the row was saved.
                Getdata();
                // Runs only when the save, the message and Getdata have all returned. If conn is
                // no longer open by then, the close is skipped.
                if (conn.State == ConnectionState.Open)
                {
                    conn.Close();
                }
            }
            catch (Exception ex)
            {
                // Sets and then clears the VB project error state, so Err reflects this exception
                // while the catch block runs. The exception is not rethrown, and the caller learns
                // of the failure only through the returned false.
                ProjectData.SetProjectError(ex);
                // ex2 is another reference to the same exception and is used only for its Message.
                Exception ex2 = ex;
                // The exception text comes first, then a line break and the retry request, in one
                // error box.
                MessageBox.Show(ex2.Message.ToString() + "\r\n Record could not be added, Try Again", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                // Needed because flag is already true when the exception came from the success
                // message or Getdata.
                flag = false;
                // Clears the VB error state set at the start of the catch, so later Err checks do
                // not see this exception.
                ProjectData.ClearProjectError();
            }
            // The bool is boxed into the object return type, so callers must cast or unbox it to
            // test the result.
            return flag;
        }
    }
}
