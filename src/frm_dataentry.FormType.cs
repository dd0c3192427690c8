/*
 * Switches the data-entry screen between nineteen panel layouts according to the form type chosen
 * in cmb_formtype. The handler trims the combo box text and compares it exactly and
 * case-sensitively against a chain of form names. The first match makes its own panel visible and
 * hides the other eighteen, so after a match exactly one of these panels shows. The five
 * block-form layouts also move keyboard focus to their first text box. After the chain,
 * Fill_All_ComboBoxes and then resetfiledata run whether or not any name matched.
 */
namespace Service_Order_DRATAVIO {
    public partial class frm_dataentry : System.Windows.Forms.Form {
        /// <summary>
        /// Runs on every selection change of cmb_formtype and reads its Text rather than
        /// SelectedIndex. Whatever string the combo box displays decides the layout.
        /// </summary>
        private void cmb_formtype_SelectedIndexChanged(object sender, System.EventArgs e) {
            // String.Equals(string, string) is ordinal and case-sensitive, and Trim only strips
            // outer whitespace. So " FORM-100BLK " matches this branch, but "form-100blk" matches
            // no branch and leaves the panels as they were.
            if (System.String.Equals(cmb_formtype.Text.Trim(), "FORM-100BLK")) {
                // Each branch lists the same nineteen panels: the one named for its form type set
                // true and the remaining eighteen set false. A panel added to the form must be
                // hidden in every branch, or it can stay visible under another layout.
                Panel_100b.Visible = true;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panel4.Visible = false;
                Panel5.Visible = false;
                Panel6.Visible = false;
                Panel7.Visible = false;
                Panel8.Visible = false;
                Panel9.Visible = false;
                Panel10.Visible = false;
                Panela.Visible = false;
                Panelq.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;
                Panel_200b.Visible = false;
                Panel_100b_Misc.Visible = false;
                Panel_200b_Page1.Visible = false;
                Panel_200b_Misc.Visible = false;
                // Focus is called only after Panel_100b has been made visible. In Windows Forms a
                // control inside a hidden container cannot take focus, so the call would have no
                // effect before the panel is shown.
                txt_100b_add1.Focus();
            } else if (System.String.Equals(cmb_formtype.Text.Trim(), "FORM-100BLK-MISC")) {
                // The misc variant of the 100 block form uses its own panel and its own text
                // boxes, kept apart from Panel_100b, which is hidden below.
                Panel_100b_Misc.Visible = true;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panel4.Visible = false;
                Panel5.Visible = false;
                Panel6.Visible = false;
                Panel7.Visible = false;
                Panel8.Visible = false;
                Panel9.Visible = false;
                Panel10.Visible = false;
                Panela.Visible = false;
                Panelq.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;
                Panel_100b.Visible = false;
                Panel_200b.Visible = false;
                Panel_200b_Page1.Visible = false;
                Panel_200b_Misc.Visible = false;
                // Focus lands on the first address box of the misc panel just made visible, so
                // typing can start without a click.
                txt_100b_m_add1.Focus();
            } else if (System.String.Equals(cmb_formtype.Text.Trim(), "FORM-200BLK")) {
                // This branch lists its hidden panels in a different order from the 100 block
                // branches. Each line sets a distinct panel, so the order of the assignments does
                // not change the final state.
                Panel_200b.Visible = true;
                Panell.Visible = false;
                Panelr.Visible = false;
                Panelq.Visible = false;
                Panela.Visible = false;
                Panel10.Visible = false;
                Panel9.Visible = false;
                Panel8.Visible = false;
                Panel7.Visible = false;
                Panel6.Visible = false;
                Panel5.Visible = false;
                Panel4.Visible = false;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panel_100b.Visible = false;
                Panel_100b_Misc.Visible = false;
                Panel_200b_Page1.Visible = false;
                Panel_200b_Misc.Visible = false;
                // Focus goes to txthouseNo1 inside Panel_200b. The misc and page-one layouts use
                // txthouseNo_m and txthouseNo respectively, so each block-200 layout starts on its
                // own house-number box.
                txthouseNo1.Focus();
            } else if (System.String.Equals(cmb_formtype.Text.Trim(), "FORM-200BLK-MISC")) {
                Panel_200b_Misc.Visible = true;
                Panel_200b.Visible = false;
                Panell.Visible = false;
                Panelr.Visible = false;
                Panelq.Visible = false;
                Panela.Visible = false;
                Panel10.Visible = false;
                Panel9.Visible = false;
                Panel8.Visible = false;
                Panel7.Visible = false;
                Panel6.Visible = false;
                Panel5.Visible = false;
                Panel4.Visible = false;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panel_100b.Visible = false;
                Panel_100b_Misc.Visible = false;
                Panel_200b_Page1.Visible = false;
                // txthouseNo_m sits in Panel_200b_Misc, which is visible by this point, so the
                // focus request can succeed.
                txthouseNo_m.Focus();
            } else if (System.String.Equals(cmb_formtype.Text.Trim(), "FORM-200BLK-PAGE1")) {
                Panel_200b_Page1.Visible = true;
                Panel_200b.Visible = false;
                Panell.Visible = false;
                Panelr.Visible = false;
                Panelq.Visible = false;
                Panela.Visible = false;
                Panel10.Visible = false;
                Panel9.Visible = false;
                Panel8.Visible = false;
                Panel7.Visible = false;
                Panel6.Visible = false;
                Panel5.Visible = false;
                Panel4.Visible = false;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panel_100b.Visible = false;
                Panel_100b_Misc.Visible = false;
                Panel_200b_Misc.Visible = false;
                // This is the last branch that sets focus. From the Yellow branch on, focus stays
                // wherever it was, often on the combo box itself.
                txthouseNo.Focus();
            } else if (System.String.Equals(cmb_formtype.Text.Trim(), "Yellow")) {
                // pnl_yellow shows with no focus change. The user has to click into the panel
                // before typing.
                pnl_yellow.Visible = true;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panel4.Visible = false;
                Panel5.Visible = false;
                Panel6.Visible = false;
                Panel7.Visible = false;
                Panel8.Visible = false;
                Panel9.Visible = false;
                Panel10.Visible = false;
                Panela.Visible = false;
                Panelq.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;
                Panel_100b.Visible = false;
                Panel_200b.Visible = false;
                Panel_100b_Misc.Visible = false;
                Panel_200b_Page1.Visible = false;
                Panel_200b_Misc.Visible = false;
            } else if (System.String.Equals(cmb_formtype.Text.Trim(), "White")) {
                pnl_white.Visible = true;
                pnl_yellow.Visible = false;
                pnl_orange.Visible = false;
                Panel4.Visible = false;
                Panel5.Visible = false;
                Panel6.Visible = false;
                Panel7.Visible = false;
                Panel8.Visible = false;
                Panel9.Visible = false;
                Panel10.Visible = false;
                Panela.Visible = false;
                Panelq.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;
                Panel_100b.Visible = false;
                Panel_200b.Visible = false;
                Panel_100b_Misc.Visible = false;
                Panel_200b_Page1.Visible = false;
                Panel_200b_Misc.Visible = false;
            } else if (System.String.Equals(cmb_formtype.Text.Trim(), "Orange")) {
                pnl_orange.Visible = true;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                Panel4.Visible = false;
                Panel5.Visible = false;
                Panel6.Visible = false;
                Panel7.Visible = false;
                Panel8.Visible = false;
                Panel9.Visible = false;
                Panel10.Visible = false;
                Panela.Visible = false;
                Panelq.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;
                Panel_100b.Visible = false;
                Panel_200b.Visible = false;
                Panel_100b_Misc.Visible = false;
                Panel_200b_Page1.Visible = false;
                Panel_200b_Misc.Visible = false;
            } else if (System.String.Equals(cmb_formtype.Text.Trim(), "Form235-B-702")) {
                Panel4.Visible = true;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panel5.Visible = false;
                Panel6.Visible = false;
                Panel7.Visible = false;
                Panel8.Visible = false;
                Panel9.Visible = false;
                Panel10.Visible = false;
                Panela.Visible = false;
                Panelq.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;
                Panel_100b.Visible = false;
                Panel_200b.Visible = false;
                Panel_100b_Misc.Visible = false;
                Panel_200b_Page1.Visible = false;
                Panel_200b_Misc.Visible = false;
            } else if (System.String.Equals(cmb_formtype.Text.Trim(), "OD-9-6-38")) {
                Panel5.Visible = true;
                Panel4.Visible = false;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panel6.Visible = false;
                Panel7.Visible = false;
                Panel8.Visible = false;
                Panel9.Visible = false;
                Panel10.Visible = false;
                Panela.Visible = false;
                Panelq.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;
                Panel_100b.Visible = false;
                Panel_200b.Visible = false;
                Panel_100b_Misc.Visible = false;
                Panel_200b_Page1.Visible = false;
                Panel_200b_Misc.Visible = false;
            } else if (System.String.Equals(cmb_formtype.Text.Trim(), "Form-80I")) {
                Panel6.Visible = true;
                Panel5.Visible = false;
                Panel4.Visible = false;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panel7.Visible = false;
                Panel8.Visible = false;
                Panel9.Visible = false;
                Panel10.Visible = false;
                Panela.Visible = false;
                Panelq.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;
                Panel_100b.Visible = false;
                Panel_200b.Visible = false;
                Panel_100b_Misc.Visible = false;
                Panel_200b_Page1.Visible = false;
                Panel_200b_Misc.Visible = false;
            } else if (System.String.Equals(cmb_formtype.Text.Trim(), "Form-954")) {
                Panel7.Visible = true;
                Panel6.Visible = false;
                Panel5.Visible = false;
                Panel4.Visible = false;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panel8.Visible = false;
                Panel9.Visible = false;
                Panel10.Visible = false;
                Panela.Visible = false;
                Panelq.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;
                Panel_100b.Visible = false;
                Panel_200b.Visible = false;
                Panel_100b_Misc.Visible = false;
                Panel_200b_Page1.Visible = false;
                Panel_200b_Misc.Visible = false;
            } else if (System.String.Equals(cmb_formtype.Text.Trim(), "ABANDON-I")) {
                Panel8.Visible = true;
                Panel7.Visible = false;
                Panel6.Visible = false;
                Panel5.Visible = false;
                Panel4.Visible = false;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panel9.Visible = false;
                Panel10.Visible = false;
                Panela.Visible = false;
                Panelq.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;
                Panel_100b.Visible = false;
                Panel_200b.Visible = false;
                Panel_100b_Misc.Visible = false;
                Panel_200b_Page1.Visible = false;
                Panel_200b_Misc.Visible = false;
            } else if (System.String.Equals(cmb_formtype.Text.Trim(), "FORM-IX")) {
                Panel9.Visible = true;
                Panel8.Visible = false;
                Panel7.Visible = false;
                Panel6.Visible = false;
                Panel5.Visible = false;
                Panel4.Visible = false;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panel10.Visible = false;
                Panela.Visible = false;
                Panelq.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;
                Panel_100b.Visible = false;
                Panel_200b.Visible = false;
                Panel_100b_Misc.Visible = false;
                Panel_200b_Page1.Visible = false;
                Panel_200b_Misc.Visible = false;
            } else if (System.String.Equals(cmb_formtype.Text.Trim(), "Form-X")) {
                Panel10.Visible = true;
                Panel9.Visible = false;
                Panel8.Visible = false;
                Panel7.Visible = false;
                Panel6.Visible = false;
                Panel5.Visible = false;
                Panel4.Visible = false;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panela.Visible = false;
                Panelq.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;
                Panel_100b.Visible = false;
                Panel_200b.Visible = false;
                Panel_100b_Misc.Visible = false;
                Panel_200b_Page1.Visible = false;
                Panel_200b_Misc.Visible = false;
            } else if (System.String.Equals(cmb_formtype.Text.Trim(), "ABANDON-II")) {
                Panela.Visible = true;
                Panel10.Visible = false;
                Panel9.Visible = false;
                Panel8.Visible = false;
                Panel7.Visible = false;
                Panel6.Visible = false;
                Panel5.Visible = false;
                Panel4.Visible = false;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panelq.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;
                Panel_100b.Visible = false;
                Panel_200b.Visible = false;
                Panel_100b_Misc.Visible = false;
                Panel_200b_Page1.Visible = false;
                Panel_200b_Misc.Visible = false;
            } else if (System.String.Equals(cmb_formtype.Text.Trim(), "ORIGINAL")) {
                Panelq.Visible = true;
                Panela.Visible = false;
                Panel10.Visible = false;
                Panel9.Visible = false;
                Panel8.Visible = false;
                Panel7.Visible = false;
                Panel6.Visible = false;
                Panel5.Visible = false;
                Panel4.Visible = false;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panelr.Visible = false;
                Panell.Visible = false;
                Panel_100b.Visible = false;
                Panel_200b.Visible = false;
                Panel_100b_Misc.Visible = false;
                Panel_200b_Page1.Visible = false;
                Panel_200b_Misc.Visible = false;
            } else if (System.String.Equals(cmb_formtype.Text.Trim(), "ORIGINAL-R")) {
                Panelr.Visible = true;
                Panelq.Visible = false;
                Panela.Visible = false;
                Panel10.Visible = false;
                Panel9.Visible = false;
                Panel8.Visible = false;
                Panel7.Visible = false;
                Panel6.Visible = false;
                Panel5.Visible = false;
                Panel4.Visible = false;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panell.Visible = false;
                Panel_100b.Visible = false;
                Panel_200b.Visible = false;
                Panel_100b_Misc.Visible = false;
                Panel_200b_Page1.Visible = false;
                Panel_200b_Misc.Visible = false;
            } else if (System.String.Equals(cmb_formtype.Text.Trim(), "MISC")) {
                Panell.Visible = true;
                Panelr.Visible = false;
                Panelq.Visible = false;
                Panela.Visible = false;
                Panel10.Visible = false;
                Panel9.Visible = false;
                Panel8.Visible = false;
                Panel7.Visible = false;
                Panel6.Visible = false;
                Panel5.Visible = false;
                Panel4.Visible = false;
                pnl_yellow.Visible = false;
                pnl_white.Visible = false;
                pnl_orange.Visible = false;
                Panel_100b.Visible = false;
                Panel_200b.Visible = false;
                Panel_100b_Misc.Visible = false;
                Panel_200b_Page1.Visible = false;
                Panel_200b_Misc.Visible = false;
            }
            // These two calls run after the panel switch on every selection change, including when
            // the text matched no branch and the visible panels did not change.
            Fill_All_ComboBoxes();
            resetfiledata();
        }
    }
}
