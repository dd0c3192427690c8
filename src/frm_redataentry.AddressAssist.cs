/*
 * Supports address entry on a form that holds one panel of address controls per form type. Each
 * panel's controls are told apart by an infix such as q, r, l or a digit. The premise lookup
 * button finds the panel that matches the selected form type, reads its seven address values and
 * passes them to a modal lookup dialog. Within a panel, Enter and Leave handlers run a cascade:
 * the first three address values refill the add3 list through Fill_Streetname, and those plus add3
 * and add4_1 refill the add4 list through Fill_Streetprefix. Leaving add4 writes the get_premiseno
 * result into the panel's premise number box, while testdate normalizes typed dates.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Windows.Forms;

namespace Service_Order_DRATAVIO
{
    public partial class frm_redataentry : Form
    {
        /// <summary>
        /// Collects the address from the panel tied to the selected form type and opens the premise
        /// lookup dialog with it. The form-type text is trimmed before each comparison, and one
        /// nested if/else chain maps form-type names to panel infixes.
        /// </summary>
        private void btn_premiselookup_Click(object sender, EventArgs e)
        {
            // All seven values start empty, so a form type that matches no branch, such as a blank
            // selection, still opens the dialog, just with seven empty strings.
            string add2 = "";
            string add2_1 = "";
            string add4 = "";
            string add4_1 = "";
            string street = "";
            string premisetypetxt = "";
            string city = "";

            // CompareString with false does a binary, case-sensitive comparison, so the trimmed
            // text must match exactly. Yellow reads the y panel, while yellow or YELLOW matches
            // nothing and leaves the values empty. The names checked below mix their casing
            // (ORIGINAL, Form-X, FORM-IX), and each has to match as written.
            if (Operators.CompareString(cmb_formtype.Text.Trim(), "Yellow", false) == 0)
            {
                street = txt_y_add1.Text;
                add2 = cmb_y_add2.Text;
                add2_1 = cmb_y_add2_1.Text;
                // The add3 control supplies the premise type text passed to the dialog; every
                // branch maps the same seven control roles to the same seven variables.
                premisetypetxt = cmb_y_add3.Text;
                add4_1 = cmb_y_add4_1.Text;
                add4 = cmb_y_add4.Text;
                city = cmb_y_city.Text;
            }
            else
            {
                // ORIGINAL reads the q panel.
                if (Operators.CompareString(cmb_formtype.Text.Trim(), "ORIGINAL", false) == 0)
                {
                    street = txt_q_add1.Text;
                    add2 = cmb_q_add2.Text;
                    add2_1 = cmb_q_add2_1.Text;
                    premisetypetxt = cmb_q_add3.Text;
                    add4_1 = cmb_q_add4_1.Text;
                    add4 = cmb_q_add4.Text;
                    city = cmb_q_city.Text;
                }
                else
                {
                    // MISC reads the l panel.
                    if (Operators.CompareString(cmb_formtype.Text.Trim(), "MISC", false) == 0)
                    {
                        street = txt_l_add1.Text;
                        add2 = cmb_l_add2.Text;
                        add2_1 = cmb_l_add2_1.Text;
                        premisetypetxt = cmb_l_add3.Text;
                        add4_1 = cmb_l_add4_1.Text;
                        add4 = cmb_l_add4.Text;
                        city = cmb_l_city.Text;
                    }
                    else
                    {
                        // ORIGINAL-R reads the r panel; because comparisons are exact, the
                        // ORIGINAL test above does not capture it.
                        if (Operators.CompareString(cmb_formtype.Text.Trim(), "ORIGINAL-R", false) == 0)
                        {
                            street = txt_r_add1.Text;
                            add2 = cmb_r_add2.Text;
                            add2_1 = cmb_r_add2_1.Text;
                            premisetypetxt = cmb_r_add3.Text;
                            add4_1 = cmb_r_add4_1.Text;
                            add4 = cmb_r_add4.Text;
                            city = cmb_r_city.Text;
                        }
                        else
                        {
                            // ABANDON-II reads the a panel, while ABANDON-I, checked later, maps
                            // to the 8 panel; exact matching keeps the two apart.
                            if (Operators.CompareString(cmb_formtype.Text.Trim(), "ABANDON-II", false) == 0)
                            {
                                street = txt_a_add1.Text;
                                add2 = cmb_a_add2.Text;
                                add2_1 = cmb_a_add2_1.Text;
                                premisetypetxt = cmb_a_add3.Text;
                                add4_1 = cmb_a_add4_1.Text;
                                add4 = cmb_a_add4.Text;
                                city = cmb_a_city.Text;
                            }
                            else
                            {
                                // Form-X reads the x panel.
                                if (Operators.CompareString(cmb_formtype.Text.Trim(), "Form-X", false) == 0)
                                {
                                    street = txt_x_add1.Text;
                                    add2 = cmb_x_add2.Text;
                                    add2_1 = cmb_x_add2_1.Text;
                                    premisetypetxt = cmb_x_add3.Text;
                                    add4_1 = cmb_x_add4_1.Text;
                                    add4 = cmb_x_add4.Text;
                                    city = cmb_x_city.Text;
                                }
                                else
                                {
                                    // FORM-IX reads the 9 panel.
                                    if (Operators.CompareString(cmb_formtype.Text.Trim(), "FORM-IX", false) == 0)
                                    {
                                        street = txt_9_add1.Text;
                                        add2 = cmb_9_add2.Text;
                                        add2_1 = cmb_9_add2_1.Text;
                                        premisetypetxt = cmb_9_add3.Text;
                                        add4_1 = cmb_9_add4_1.Text;
                                        add4 = cmb_9_add4.Text;
                                        city = cmb_9_city.Text;
                                    }
                                    else
                                    {
                                        // Form-954 reads the 7 panel, so the digit infix does not
                                        // follow the digits in the form name.
                                        if (Operators.CompareString(cmb_formtype.Text.Trim(), "Form-954", false) == 0)
                                        {
                                            street = txt_7_add1.Text;
                                            add2 = cmb_7_add2.Text;
                                            add2_1 = cmb_7_add2_1.Text;
                                            premisetypetxt = cmb_7_add3.Text;
                                            add4_1 = cmb_7_add4_1.Text;
                                            add4 = cmb_7_add4.Text;
                                            city = cmb_7_city.Text;
                                        }
                                        else
                                        {
                                            // ABANDON-I reads the 8 panel.
                                            if (Operators.CompareString(cmb_formtype.Text.Trim(), "ABANDON-I", false) == 0)
                                            {
                                                street = txt_8_add1.Text;
                                                add2 = cmb_8_add2.Text;
                                                add2_1 = cmb_8_add2_1.Text;
                                                premisetypetxt = cmb_8_add3.Text;
                                                add4_1 = cmb_8_add4_1.Text;
                                                add4 = cmb_8_add4.Text;
                                                city = cmb_8_city.Text;
                                            }
                                            else
                                            {
                                                // Form-80I reads the 6 panel.
                                                if (Operators.CompareString(cmb_formtype.Text.Trim(), "Form-80I", false) == 0)
                                                {
                                                    street = txt_6_add1.Text;
                                                    add2 = cmb_6_add2.Text;
                                                    add2_1 = cmb_6_add2_1.Text;
                                                    premisetypetxt = cmb_6_add3.Text;
                                                    add4_1 = cmb_6_add4_1.Text;
                                                    add4 = cmb_6_add4.Text;
                                                    city = cmb_6_city.Text;
                                                }
                                                else
                                                {
                                                    // OD-9-6-38 reads the 5 panel.
                                                    if (Operators.CompareString(cmb_formtype.Text.Trim(), "OD-9-6-38", false) == 0)
                                                    {
                                                        street = txt_5_add1.Text;
                                                        add2 = cmb_5_add2.Text;
                                                        add2_1 = cmb_5_add2_1.Text;
                                                        premisetypetxt = cmb_5_add3.Text;
                                                        add4_1 = cmb_5_add4_1.Text;
                                                        add4 = cmb_5_add4.Text;
                                                        city = cmb_5_city.Text;
                                                    }
                                                    else
                                                    {
                                                        // Form235-B-702 reads the 4 panel.
                                                        if (Operators.CompareString(cmb_formtype.Text.Trim(), "Form235-B-702", false) == 0)
                                                        {
                                                            street = txt_4_add1.Text;
                                                            add2 = cmb_4_add2.Text;
                                                            add2_1 = cmb_4_add2_1.Text;
                                                            premisetypetxt = cmb_4_add3.Text;
                                                            add4_1 = cmb_4_add4_1.Text;
                                                            add4 = cmb_4_add4.Text;
                                                            city = cmb_4_city.Text;
                                                        }
                                                        else
                                                        {
                                                            // White reads the w panel.
                                                            if (Operators.CompareString(cmb_formtype.Text.Trim(), "White", false) == 0)
                                                            {
                                                                street = txt_w_add1.Text;
                                                                add2 = cmb_w_add2.Text;
                                                                add2_1 = cmb_w_add2_1.Text;
                                                                premisetypetxt = cmb_w_add3.Text;
                                                                add4_1 = cmb_w_add4_1.Text;
                                                                add4 = cmb_w_add4.Text;
                                                                city = cmb_w_city.Text;
                                                            }
                                                            else
                                                            {
                                                                // Orange reads the 3 panel. It is the last case and
                                                                // no else branch follows, so any other text keeps
                                                                // the empty defaults.
                                                                if (Operators.CompareString(cmb_formtype.Text.Trim(), "Orange", false) == 0)
                                                                {
                                                                    street = txt_3_add1.Text;
                                                                    add2 = cmb_3_add2.Text;
                                                                    add2_1 = cmb_3_add2_1.Text;
                                                                    premisetypetxt = cmb_3_add3.Text;
                                                                    add4_1 = cmb_3_add4_1.Text;
                                                                    add4 = cmb_3_add4.Text;
                                                                    city = cmb_3_city.Text;
                                                                }
                                                            }
                                                        }
                                                    }
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }

            // The constructor receives the values in the order street, add2, add2_1, premise type,
            // add4_1, add4, city, so add4_1 comes before add4. All seven are plain strings, so the
            // compiler cannot catch a swapped argument. The texts go in untrimmed, unlike in the
            // cascade handlers below, which trim every value.
            var get_premise = new Get_premisePRIRATEC(street, add2, add2_1, premisetypetxt, add4_1, add4, city);
            // ShowDialog is modal and blocks until the dialog closes, so the next two calls run
            // only after the user has dismissed it.
            get_premise.ShowDialog();
            get_premise.BringToFront();
            get_premise.Focus();
        }

        /// <summary>
        /// Normalizes a date typed into a text box. Blank or whitespace-only text is skipped, so an
        /// empty date field is accepted as it is. Otherwise the trimmed text is parsed with the
        /// Visual Basic date conversion and written back as two-digit month, two-digit day and
        /// four-digit year.
        /// </summary>
        private void testdate(TextBox txtbox)
        {
            if (Operators.CompareString(txtbox.Text.Trim(), "", false) != 0)
            {

                try
                {
                    // ToDate throws when the text cannot be read as a date, which sends control to
                    // the catch block before the text box is changed.
                    var date = Conversions.ToDate(txtbox.Text.Trim());
                    txtbox.Text = Strings.Format(date, "MM/dd/yyyy");
                }
                catch (Exception ex)
                {
                    // The exception is recorded in the Visual Basic Err state and cleared again
                    // after the message, so Err holds nothing once the method returns.
                    ProjectData.SetProjectError(ex);

                    // On failure the user sees a critical message box and focus returns to the
                    // same box. Its text is left exactly as typed, so the rejected value stays
                    // visible for correction.
                    Interaction.MsgBox("Invalid Date Format.", MsgBoxStyle.Critical, "Date Exception");
                    txtbox.Focus();
                    ProjectData.ClearProjectError();
                }
            }
        }

        /// <summary>
        /// Leave handler that validates the box that raised the event. The sender is cast to
        /// TextBox, so several date boxes can share this handler, but it throws
        /// InvalidCastException if wired to another kind of control.
        /// </summary>
        private void txt_q_dated_Leave(object sender, EventArgs e)
        {
            testdate((TextBox)sender);
        }

        /// <summary>
        /// Start of the r panel cascade. Leaving add2_1 fills the add3 combo with Fill_Streetname
        /// from the add1 text and the two add2 values, all trimmed. The add3 text itself is not
        /// passed, so the list depends only on the fields before it.
        /// </summary>
        private void cmb_r_add2_1_Leave(object sender, EventArgs e)
        {
            Fill_Streetname(cmb_r_add3, txt_r_add1.Text.Trim(), cmb_r_add2.Text.Trim(), cmb_r_add2_1.Text.Trim());
        }

        /// <summary>
        /// The same fill runs when add3 gains focus. This refreshes the list when the user reaches
        /// add3 by clicking instead of tabbing out of add2_1, and picks up edits made to the
        /// earlier fields since the last fill.
        /// </summary>
        private void cmb_r_add3_Enter(object sender, EventArgs e)
        {
            Fill_Streetname(cmb_r_add3, txt_r_add1.Text.Trim(), cmb_r_add2.Text.Trim(), cmb_r_add2_1.Text.Trim());
        }

        /// <summary>
        /// Leaving add3 fills the add4 combo through Fill_Streetprefix from five values: add1,
        /// add2, add2_1, the chosen add3 text and add4_1.
        /// </summary>
        private void cmb_r_add3_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_r_add4, txt_r_add1.Text.Trim(), cmb_r_add2.Text.Trim(), cmb_r_add2_1.Text.Trim(), cmb_r_add3.Text.Trim(), cmb_r_add4_1.Text.Trim());
        }

        /// <summary>
        /// Because add4_1 is also an input to the add4 list, changing it and leaving triggers the
        /// same refill.
        /// </summary>
        private void cmb_r_add4_1_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_r_add4, txt_r_add1.Text.Trim(), cmb_r_add2.Text.Trim(), cmb_r_add2_1.Text.Trim(), cmb_r_add3.Text.Trim(), cmb_r_add4_1.Text.Trim());
        }

        /// <summary>
        /// A third trigger for the add4 fill, on entry, so the list reflects the current add3 and
        /// add4_1 values however focus arrives.
        /// </summary>
        private void cmb_r_add4_Enter(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_r_add4, txt_r_add1.Text.Trim(), cmb_r_add2.Text.Trim(), cmb_r_add2_1.Text.Trim(), cmb_r_add3.Text.Trim(), cmb_r_add4_1.Text.Trim());
        }

        /// <summary>
        /// Leaving add4 ends the cascade. get_premiseno receives add1, add2, add2_1, add3 and add4
        /// (not add4_1), and its result, converted with Conversions.ToString whatever its type,
        /// overwrites the premise number box. This runs on every leave, so any earlier value in
        /// that box is replaced even when the address is unchanged.
        /// </summary>
        private void cmb_r_add4_Leave(object sender, EventArgs e)
        {
            txt_r_premiseno.Text = Conversions.ToString(get_premiseno(txt_r_add1.Text.Trim(), cmb_r_add2.Text.Trim(), cmb_r_add2_1.Text.Trim(), cmb_r_add3.Text.Trim(), cmb_r_add4.Text.Trim()));
        }

        /// <summary>
        /// The l panel repeats the r panel cascade with its own controls; leaving add2_1 or
        /// entering add3 refills add3 through Fill_Streetname.
        /// </summary>
        private void cmb_l_add2_1_Leave(object sender, EventArgs e)
        {
            Fill_Streetname(cmb_l_add3, txt_l_add1.Text.Trim(), cmb_l_add2.Text.Trim(), cmb_l_add2_1.Text.Trim());
        }

        private void cmb_l_add3_Enter(object sender, EventArgs e)
        {
            Fill_Streetname(cmb_l_add3, txt_l_add1.Text.Trim(), cmb_l_add2.Text.Trim(), cmb_l_add2_1.Text.Trim());
        }

        /// <summary>
        /// Leaving add3, leaving add4_1 or entering add4 refills the l panel's add4 list with the
        /// same five trimmed values.
        /// </summary>
        private void cmb_l_add3_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_l_add4, txt_l_add1.Text.Trim(), cmb_l_add2.Text.Trim(), cmb_l_add2_1.Text.Trim(), cmb_l_add3.Text.Trim(), cmb_l_add4_1.Text.Trim());
        }

        private void cmb_l_add4_1_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_l_add4, txt_l_add1.Text.Trim(), cmb_l_add2.Text.Trim(), cmb_l_add2_1.Text.Trim(), cmb_l_add3.Text.Trim(), cmb_l_add4_1.Text.Trim());
        }

        /// <summary>
        /// Writes the l panel's premise number from its five address values, including add4 but not
        /// add4_1.
        /// </summary>
        private void cmb_l_add4_Leave(object sender, EventArgs e)
        {
            txt_l_premiseno.Text = Conversions.ToString(get_premiseno(txt_l_add1.Text.Trim(), cmb_l_add2.Text.Trim(), cmb_l_add2_1.Text.Trim(), cmb_l_add3.Text.Trim(), cmb_l_add4.Text.Trim()));
        }

        private void cmb_l_add4_Enter(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_l_add4, txt_l_add1.Text.Trim(), cmb_l_add2.Text.Trim(), cmb_l_add2_1.Text.Trim(), cmb_l_add3.Text.Trim(), cmb_l_add4_1.Text.Trim());
        }

        /// <summary>
        /// The 3 panel, used by the Orange form type, follows the same cascade, and these two
        /// handlers refill add3.
        /// </summary>
        private void cmb_3_add2_1_Leave(object sender, EventArgs e)
        {
            Fill_Streetname(cmb_3_add3, txt_3_add1.Text.Trim(), cmb_3_add2.Text.Trim(), cmb_3_add2_1.Text.Trim());
        }

        private void cmb_3_add3_Enter(object sender, EventArgs e)
        {
            Fill_Streetname(cmb_3_add3, txt_3_add1.Text.Trim(), cmb_3_add2.Text.Trim(), cmb_3_add2_1.Text.Trim());
        }

        /// <summary>
        /// Leaving add3 or add4_1, or entering add4, refills the 3 panel's add4 list.
        /// </summary>
        private void cmb_3_add3_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_3_add4, txt_3_add1.Text.Trim(), cmb_3_add2.Text.Trim(), cmb_3_add2_1.Text.Trim(), cmb_3_add3.Text.Trim(), cmb_3_add4_1.Text.Trim());
        }

        private void cmb_3_add4_1_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_3_add4, txt_3_add1.Text.Trim(), cmb_3_add2.Text.Trim(), cmb_3_add2_1.Text.Trim(), cmb_3_add3.Text.Trim(), cmb_3_add4_1.Text.Trim());
        }

        private void cmb_3_add4_Enter(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_3_add4, txt_3_add1.Text.Trim(), cmb_3_add2.Text.Trim(), cmb_3_add2_1.Text.Trim(), cmb_3_add3.Text.Trim(), cmb_3_add4_1.Text.Trim());
        }

        /// <summary>
        /// Sets the 3 panel's premise number from its current address values.
        /// </summary>
        private void cmb_3_add4_Leave(object sender, EventArgs e)
        {
            txt_3_premiseno.Text = Conversions.ToString(get_premiseno(txt_3_add1.Text.Trim(), cmb_3_add2.Text.Trim(), cmb_3_add2_1.Text.Trim(), cmb_3_add3.Text.Trim(), cmb_3_add4.Text.Trim()));
        }

        /// <summary>
        /// The 4 panel, used by Form235-B-702, refills add3 on leaving add2_1 and on entering add3.
        /// </summary>
        private void cmb_4_add2_1_Leave(object sender, EventArgs e)
        {
            Fill_Streetname(cmb_4_add3, txt_4_add1.Text.Trim(), cmb_4_add2.Text.Trim(), cmb_4_add2_1.Text.Trim());
        }

        private void cmb_4_add3_Enter(object sender, EventArgs e)
        {
            Fill_Streetname(cmb_4_add3, txt_4_add1.Text.Trim(), cmb_4_add2.Text.Trim(), cmb_4_add2_1.Text.Trim());
        }

        /// <summary>
        /// Refills the 4 panel's add4 list from add1 through add3 plus add4_1; the same call also
        /// runs on leaving add4_1 and on entering add4.
        /// </summary>
        private void cmb_4_add3_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_4_add4, txt_4_add1.Text.Trim(), cmb_4_add2.Text.Trim(), cmb_4_add2_1.Text.Trim(), cmb_4_add3.Text.Trim(), cmb_4_add4_1.Text.Trim());
        }

        private void cmb_4_add4_1_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_4_add4, txt_4_add1.Text.Trim(), cmb_4_add2.Text.Trim(), cmb_4_add2_1.Text.Trim(), cmb_4_add3.Text.Trim(), cmb_4_add4_1.Text.Trim());
        }

        private void cmb_4_add4_Enter(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_4_add4, txt_4_add1.Text.Trim(), cmb_4_add2.Text.Trim(), cmb_4_add2_1.Text.Trim(), cmb_4_add3.Text.Trim(), cmb_4_add4_1.Text.Trim());
        }

        /// <summary>
        /// Sets the 4 panel's premise number from add1, add2, add2_1, add3 and add4.
        /// </summary>
        private void cmb_4_add4_Leave(object sender, EventArgs e)
        {
            txt_4_premiseno.Text = Conversions.ToString(get_premiseno(txt_4_add1.Text.Trim(), cmb_4_add2.Text.Trim(), cmb_4_add2_1.Text.Trim(), cmb_4_add3.Text.Trim(), cmb_4_add4.Text.Trim()));
        }

        /// <summary>
        /// The 5 panel, used by OD-9-6-38, uses the same add3 refill pair.
        /// </summary>
        private void cmb_5_add2_1_Leave(object sender, EventArgs e)
        {
            Fill_Streetname(cmb_5_add3, txt_5_add1.Text.Trim(), cmb_5_add2.Text.Trim(), cmb_5_add2_1.Text.Trim());
        }

        private void cmb_5_add3_Enter(object sender, EventArgs e)
        {
            Fill_Streetname(cmb_5_add3, txt_5_add1.Text.Trim(), cmb_5_add2.Text.Trim(), cmb_5_add2_1.Text.Trim());
        }

        /// <summary>
        /// The add4 refill triggers for the 5 panel.
        /// </summary>
        private void cmb_5_add3_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_5_add4, txt_5_add1.Text.Trim(), cmb_5_add2.Text.Trim(), cmb_5_add2_1.Text.Trim(), cmb_5_add3.Text.Trim(), cmb_5_add4_1.Text.Trim());
        }

        private void cmb_5_add4_1_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_5_add4, txt_5_add1.Text.Trim(), cmb_5_add2.Text.Trim(), cmb_5_add2_1.Text.Trim(), cmb_5_add3.Text.Trim(), cmb_5_add4_1.Text.Trim());
        }

        private void cmb_5_add4_Enter(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_5_add4, txt_5_add1.Text.Trim(), cmb_5_add2.Text.Trim(), cmb_5_add2_1.Text.Trim(), cmb_5_add3.Text.Trim(), cmb_5_add4_1.Text.Trim());
        }

        /// <summary>
        /// Premise number for the 5 panel.
        /// </summary>
        private void cmb_5_add4_Leave(object sender, EventArgs e)
        {
            txt_5_premiseno.Text = Conversions.ToString(get_premiseno(txt_5_add1.Text.Trim(), cmb_5_add2.Text.Trim(), cmb_5_add2_1.Text.Trim(), cmb_5_add3.Text.Trim(), cmb_5_add4.Text.Trim()));
        }

        /// <summary>
        /// The 6 panel, used by Form-80I, refills add3 on these two events.
        /// </summary>
        private void cmb_6_add2_1_Leave(object sender, EventArgs e)
        {
            Fill_Streetname(cmb_6_add3, txt_6_add1.Text.Trim(), cmb_6_add2.Text.Trim(), cmb_6_add2_1.Text.Trim());
        }

        private void cmb_6_add3_Enter(object sender, EventArgs e)
        {
            Fill_Streetname(cmb_6_add3, txt_6_add1.Text.Trim(), cmb_6_add2.Text.Trim(), cmb_6_add2_1.Text.Trim());
        }

        /// <summary>
        /// The add4 refill triggers for the 6 panel, each passing the same five trimmed values.
        /// </summary>
        private void cmb_6_add3_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_6_add4, txt_6_add1.Text.Trim(), cmb_6_add2.Text.Trim(), cmb_6_add2_1.Text.Trim(), cmb_6_add3.Text.Trim(), cmb_6_add4_1.Text.Trim());
        }

        private void cmb_6_add4_1_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_6_add4, txt_6_add1.Text.Trim(), cmb_6_add2.Text.Trim(), cmb_6_add2_1.Text.Trim(), cmb_6_add3.Text.Trim(), cmb_6_add4_1.Text.Trim());
        }

        private void cmb_6_add4_Enter(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_6_add4, txt_6_add1.Text.Trim(), cmb_6_add2.Text.Trim(), cmb_6_add2_1.Text.Trim(), cmb_6_add3.Text.Trim(), cmb_6_add4_1.Text.Trim());
        }

        /// <summary>
        /// Premise number for the 6 panel, written when the user leaves add4.
        /// </summary>
        private void cmb_6_add4_Leave(object sender, EventArgs e)
        {
            txt_6_premiseno.Text = Conversions.ToString(get_premiseno(txt_6_add1.Text.Trim(), cmb_6_add2.Text.Trim(), cmb_6_add2_1.Text.Trim(), cmb_6_add3.Text.Trim(), cmb_6_add4.Text.Trim()));
        }

        /// <summary>
        /// The 7 panel, used by Form-954, repeats the add3 refill pair.
        /// </summary>
        private void cmb_7_add2_1_Leave(object sender, EventArgs e)
        {
            Fill_Streetname(cmb_7_add3, txt_7_add1.Text.Trim(), cmb_7_add2.Text.Trim(), cmb_7_add2_1.Text.Trim());
        }

        private void cmb_7_add3_Enter(object sender, EventArgs e)
        {
            Fill_Streetname(cmb_7_add3, txt_7_add1.Text.Trim(), cmb_7_add2.Text.Trim(), cmb_7_add2_1.Text.Trim());
        }

        /// <summary>
        /// The add4 refill triggers for the 7 panel.
        /// </summary>
        private void cmb_7_add3_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_7_add4, txt_7_add1.Text.Trim(), cmb_7_add2.Text.Trim(), cmb_7_add2_1.Text.Trim(), cmb_7_add3.Text.Trim(), cmb_7_add4_1.Text.Trim());
        }

        private void cmb_7_add4_1_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_7_add4, txt_7_add1.Text.Trim(), cmb_7_add2.Text.Trim(), cmb_7_add2_1.Text.Trim(), cmb_7_add3.Text.Trim(), cmb_7_add4_1.Text.Trim());
        }

        private void cmb_7_add4_Enter(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_7_add4, txt_7_add1.Text.Trim(), cmb_7_add2.Text.Trim(), cmb_7_add2_1.Text.Trim(), cmb_7_add3.Text.Trim(), cmb_7_add4_1.Text.Trim());
        }

        /// <summary>
        /// Premise number for the 7 panel.
        /// </summary>
        private void cmb_7_add4_Leave(object sender, EventArgs e)
        {
            txt_7_premiseno.Text = Conversions.ToString(get_premiseno(txt_7_add1.Text.Trim(), cmb_7_add2.Text.Trim(), cmb_7_add2_1.Text.Trim(), cmb_7_add3.Text.Trim(), cmb_7_add4.Text.Trim()));
        }

        /// <summary>
        /// The 8 panel handlers, used by ABANDON-I, appear in a different order but wire the same
        /// cascade; this one refills add4 on entry.
        /// </summary>
        private void cmb_8_add4_Enter(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_8_add4, txt_8_add1.Text.Trim(), cmb_8_add2.Text.Trim(), cmb_8_add2_1.Text.Trim(), cmb_8_add3.Text.Trim(), cmb_8_add4_1.Text.Trim());
        }

        /// <summary>
        /// Premise number for the 8 panel from add1, add2, add2_1, add3 and add4.
        /// </summary>
        private void cmb_8_add4_Leave(object sender, EventArgs e)
        {
            txt_8_premiseno.Text = Conversions.ToString(get_premiseno(txt_8_add1.Text.Trim(), cmb_8_add2.Text.Trim(), cmb_8_add2_1.Text.Trim(), cmb_8_add3.Text.Trim(), cmb_8_add4.Text.Trim()));
        }

        private void cmb_8_add4_1_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_8_add4, txt_8_add1.Text.Trim(), cmb_8_add2.Text.Trim(), cmb_8_add2_1.Text.Trim(), cmb_8_add3.Text.Trim(), cmb_8_add4_1.Text.Trim());
        }

        /// <summary>
        /// Refills the 8 panel's add3 list on entry; leaving add2_1 runs the same fill further
        /// down.
        /// </summary>
        private void cmb_8_add3_Enter(object sender, EventArgs e)
        {
            Fill_Streetname(cmb_8_add3, txt_8_add1.Text.Trim(), cmb_8_add2.Text.Trim(), cmb_8_add2_1.Text.Trim());
        }

        private void cmb_8_add3_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_8_add4, txt_8_add1.Text.Trim(), cmb_8_add2.Text.Trim(), cmb_8_add2_1.Text.Trim(), cmb_8_add3.Text.Trim(), cmb_8_add4_1.Text.Trim());
        }

        private void cmb_8_add2_1_Leave(object sender, EventArgs e)
        {
            Fill_Streetname(cmb_8_add3, txt_8_add1.Text.Trim(), cmb_8_add2.Text.Trim(), cmb_8_add2_1.Text.Trim());
        }

        /// <summary>
        /// The 9 panel, used by FORM-IX, refills add3 on these two events.
        /// </summary>
        private void cmb_9_add2_1_Leave(object sender, EventArgs e)
        {
            Fill_Streetname(cmb_9_add3, txt_9_add1.Text.Trim(), cmb_9_add2.Text.Trim(), cmb_9_add2_1.Text.Trim());
        }

        private void cmb_9_add3_Enter(object sender, EventArgs e)
        {
            Fill_Streetname(cmb_9_add3, txt_9_add1.Text.Trim(), cmb_9_add2.Text.Trim(), cmb_9_add2_1.Text.Trim());
        }

        /// <summary>
        /// The add4 refill triggers for the 9 panel.
        /// </summary>
        private void cmb_9_add3_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_9_add4, txt_9_add1.Text.Trim(), cmb_9_add2.Text.Trim(), cmb_9_add2_1.Text.Trim(), cmb_9_add3.Text.Trim(), cmb_9_add4_1.Text.Trim());
        }

        private void cmb_9_add4_1_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_9_add4, txt_9_add1.Text.Trim(), cmb_9_add2.Text.Trim(), cmb_9_add2_1.Text.Trim(), cmb_9_add3.Text.Trim(), cmb_9_add4_1.Text.Trim());
        }

        private void cmb_9_add4_Enter(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_9_add4, txt_9_add1.Text.Trim(), cmb_9_add2.Text.Trim(), cmb_9_add2_1.Text.Trim(), cmb_9_add3.Text.Trim(), cmb_9_add4_1.Text.Trim());
        }

        /// <summary>
        /// Premise number for the 9 panel.
        /// </summary>
        private void cmb_9_add4_Leave(object sender, EventArgs e)
        {
            txt_9_premiseno.Text = Conversions.ToString(get_premiseno(txt_9_add1.Text.Trim(), cmb_9_add2.Text.Trim(), cmb_9_add2_1.Text.Trim(), cmb_9_add3.Text.Trim(), cmb_9_add4.Text.Trim()));
        }

        /// <summary>
        /// The x panel, used by Form-X, refills add3 on these two events.
        /// </summary>
        private void cmb_x_add2_1_Leave(object sender, EventArgs e)
        {
            Fill_Streetname(cmb_x_add3, txt_x_add1.Text.Trim(), cmb_x_add2.Text.Trim(), cmb_x_add2_1.Text.Trim());
        }

        private void cmb_x_add3_Enter(object sender, EventArgs e)
        {
            Fill_Streetname(cmb_x_add3, txt_x_add1.Text.Trim(), cmb_x_add2.Text.Trim(), cmb_x_add2_1.Text.Trim());
        }

        /// <summary>
        /// The add4 refill triggers for the x panel.
        /// </summary>
        private void cmb_x_add3_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_x_add4, txt_x_add1.Text.Trim(), cmb_x_add2.Text.Trim(), cmb_x_add2_1.Text.Trim(), cmb_x_add3.Text.Trim(), cmb_x_add4_1.Text.Trim());
        }

        private void cmb_x_add4_1_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_x_add4, txt_x_add1.Text.Trim(), cmb_x_add2.Text.Trim(), cmb_x_add2_1.Text.Trim(), cmb_x_add3.Text.Trim(), cmb_x_add4_1.Text.Trim());
        }

        private void cmb_x_add4_Enter(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_x_add4, txt_x_add1.Text.Trim(), cmb_x_add2.Text.Trim(), cmb_x_add2_1.Text.Trim(), cmb_x_add3.Text.Trim(), cmb_x_add4_1.Text.Trim());
        }

        /// <summary>
        /// Premise number for the x panel.
        /// </summary>
        private void cmb_x_add4_Leave(object sender, EventArgs e)
        {
            txt_x_premiseno.Text = Conversions.ToString(get_premiseno(txt_x_add1.Text.Trim(), cmb_x_add2.Text.Trim(), cmb_x_add2_1.Text.Trim(), cmb_x_add3.Text.Trim(), cmb_x_add4.Text.Trim()));
        }

        /// <summary>
        /// The a panel, used by ABANDON-II, refills add3 on these two events.
        /// </summary>
        private void cmb_a_add2_1_Leave(object sender, EventArgs e)
        {
            Fill_Streetname(cmb_a_add3, txt_a_add1.Text.Trim(), cmb_a_add2.Text.Trim(), cmb_a_add2_1.Text.Trim());
        }

        private void cmb_a_add3_Enter(object sender, EventArgs e)
        {
            Fill_Streetname(cmb_a_add3, txt_a_add1.Text.Trim(), cmb_a_add2.Text.Trim(), cmb_a_add2_1.Text.Trim());
        }

        /// <summary>
        /// The add4 refill triggers for the a panel.
        /// </summary>
        private void cmb_a_add3_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_a_add4, txt_a_add1.Text.Trim(), cmb_a_add2.Text.Trim(), cmb_a_add2_1.Text.Trim(), cmb_a_add3.Text.Trim(), cmb_a_add4_1.Text.Trim());
        }

        private void cmb_a_add4_1_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_a_add4, txt_a_add1.Text.Trim(), cmb_a_add2.Text.Trim(), cmb_a_add2_1.Text.Trim(), cmb_a_add3.Text.Trim(), cmb_a_add4_1.Text.Trim());
        }

        private void cmb_a_add4_Enter(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_a_add4, txt_a_add1.Text.Trim(), cmb_a_add2.Text.Trim(), cmb_a_add2_1.Text.Trim(), cmb_a_add3.Text.Trim(), cmb_a_add4_1.Text.Trim());
        }

        /// <summary>
        /// Premise number for the a panel.
        /// </summary>
        private void cmb_a_add4_Leave(object sender, EventArgs e)
        {
            txt_a_premiseno.Text = Conversions.ToString(get_premiseno(txt_a_add1.Text.Trim(), cmb_a_add2.Text.Trim(), cmb_a_add2_1.Text.Trim(), cmb_a_add3.Text.Trim(), cmb_a_add4.Text.Trim()));
        }

        /// <summary>
        /// The q panel, used by ORIGINAL, refills add3 on leaving add2_1 and on entering add3.
        /// </summary>
        private void cmb_q_add2_1_Leave(object sender, EventArgs e)
        {
            Fill_Streetname(cmb_q_add3, txt_q_add1.Text.Trim(), cmb_q_add2.Text.Trim(), cmb_q_add2_1.Text.Trim());
        }

        private void cmb_q_add3_Enter(object sender, EventArgs e)
        {
            Fill_Streetname(cmb_q_add3, txt_q_add1.Text.Trim(), cmb_q_add2.Text.Trim(), cmb_q_add2_1.Text.Trim());
        }

        /// <summary>
        /// Leaving add3 or add4_1, or entering add4, refills the q panel's add4 list. As in the
        /// other panels, the fill reads the controls at the moment the event fires, so the order in
        /// which the user fills the fields decides which values the fill sees.
        /// </summary>
        private void cmb_q_add3_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_q_add4, txt_q_add1.Text.Trim(), cmb_q_add2.Text.Trim(), cmb_q_add2_1.Text.Trim(), cmb_q_add3.Text.Trim(), cmb_q_add4_1.Text.Trim());
        }

        private void cmb_q_add4_1_Leave(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_q_add4, txt_q_add1.Text.Trim(), cmb_q_add2.Text.Trim(), cmb_q_add2_1.Text.Trim(), cmb_q_add3.Text.Trim(), cmb_q_add4_1.Text.Trim());
        }

        private void cmb_q_add4_Enter(object sender, EventArgs e)
        {
            Fill_Streetprefix(cmb_q_add4, txt_q_add1.Text.Trim(), cmb_q_add2.Text.Trim(), cmb_q_add2_1.Text.Trim(), cmb_q_add3.Text.Trim(), cmb_q_add4_1.Text.Trim());
        }
    }
}
