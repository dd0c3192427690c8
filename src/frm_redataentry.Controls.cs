/*
 * Exposes the controls of frm_redataentry as properties over private backing fields. Most
 * properties just return and store a field. A smaller set also moves its event handlers from the
 * old control to the new one on every assignment: the first, prev, next, last, submit, rewind and
 * premise lookup buttons, cmb_formtype, txt_q_dated, and the add2_1, add3, add4 and add4_1 combo
 * boxes of most field groups. Those setters carry MethodImplOptions.Synchronized, so each one
 * locks the form instance while it runs its detach, store and attach steps. Subscriptions follow
 * the property, so code that replaces a control must assign through the property, not the field,
 * for its events to reach the form's handlers.
 */
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace Service_Order_DRATAVIO
{
    public partial class frm_redataentry
    {
        /// <summary>
        /// Plain pass-through property: the getter returns _GroupBox5 and the setter stores the
        /// value without touching events. Every property written this way in this file behaves the
        /// same. Replacing the control attaches no handler to the new instance and removes none
        /// from the old one, so any subscription made directly on a control stays with that control
        /// object, not with the property.
        /// </summary>
        internal virtual GroupBox GroupBox5 { get { return _GroupBox5; } set { _GroupBox5 = value; } }
        /// <summary>
        /// Assigning this property moves the Click subscription. The setter removes
        /// btn_premiselookup_Click from the button it currently holds, stores the new button, then
        /// adds the handler to it. Assigning button A and then button B leaves A without the
        /// handler and B with it. Assigning B a second time removes the handler and adds it back,
        /// so this setter still leaves one subscription on B, not two. Assigning null only detaches
        /// from the old button and leaves the field null.
        /// </summary>
        internal virtual Button btn_premiselookup
        {
            get { return _btn_premiselookup; }
            // Both null checks are needed. The first covers the first assignment, when the field
            // is still null; the second lets null be assigned to clear the button. Detaching must
            // happen before the field is overwritten, because afterwards nothing refers to the old
            // button and its handler could no longer be removed through this setter. The
            // Synchronized attribute locks on the form instance for the whole setter body; the
            // getter above takes no lock.
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_btn_premiselookup != null) { _btn_premiselookup.Click -= btn_premiselookup_Click; } _btn_premiselookup = value; if (_btn_premiselookup != null) { _btn_premiselookup.Click += btn_premiselookup_Click; } }
        }
        internal virtual Label Label32 { get { return _Label32; } set { _Label32 = value; } }
        /// <summary>
        /// The only control in this file wired to SelectedIndexChanged; every other wired control
        /// here reacts to Click, Enter or Leave. WinForms raises SelectedIndexChanged when
        /// SelectedIndex changes from code as well as from the user. So setting the index
        /// programmatically also runs cmb_formtype_SelectedIndexChanged while the handler is
        /// attached.
        /// </summary>
        internal virtual ComboBox cmb_formtype
        {
            get { return _cmb_formtype; }
            // Swapping in a new combo box detaches the handler from the old one first, so a combo
            // taken out of use stops calling cmb_formtype_SelectedIndexChanged. Assigning null
            // leaves the form with no cmb_formtype selection events at all until another combo is
            // assigned.
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_formtype != null) { _cmb_formtype.SelectedIndexChanged -= cmb_formtype_SelectedIndexChanged; } _cmb_formtype = value; if (_cmb_formtype != null) { _cmb_formtype.SelectedIndexChanged += cmb_formtype_SelectedIndexChanged; } }
        }
        /// <summary>
        /// GroupBox1 and the cmb_loccd_1 and txt_loccd_2 properties after it are plain. Nothing in
        /// this file reacts to a change of selection in cmb_loccd_1 or of text in txt_loccd_2;
        /// their values are whatever the control holds when code reads them through these getters.
        /// </summary>
        internal virtual GroupBox GroupBox1 { get { return _GroupBox1; } set { _GroupBox1 = value; } }
        internal virtual ComboBox cmb_loccd_1 { get { return _cmb_loccd_1; } set { _cmb_loccd_1 = value; } }
        internal virtual TextBox txt_loccd_2 { get { return _txt_loccd_2; } set { _txt_loccd_2 = value; } }
        /// <summary>
        /// Panelq is plain, and the _q_ properties that follow fall into two kinds. Most only store
        /// a reference, among them cmb_q_pipekind, cmb_q_coating, cmb_q_testedto and the chk_q_
        /// check boxes. Five are wired: txt_q_dated on Leave, cmb_q_add2_1 and cmb_q_add4_1 on
        /// Leave, cmb_q_add4 on Enter, and cmb_q_add3 on both Enter and Leave.
        /// </summary>
        internal virtual Panel Panelq { get { return _Panelq; } set { _Panelq = value; } }
        internal virtual Label Label317 { get { return _Label317; } set { _Label317 = value; } }
        internal virtual TextBox txt_q_otheranode { get { return _txt_q_otheranode; } set { _txt_q_otheranode = value; } }
        internal virtual Label Label281 { get { return _Label281; } set { _Label281 = value; } }
        /// <summary>
        /// cmb_q_pipekind and cmb_q_pipesize get no SelectedIndexChanged wiring, unlike
        /// cmb_formtype. Picking a value in either triggers nothing through this file; the
        /// selection is simply read back from the combo when code needs it.
        /// </summary>
        internal virtual ComboBox cmb_q_pipekind { get { return _cmb_q_pipekind; } set { _cmb_q_pipekind = value; } }
        internal virtual ComboBox cmb_q_pipesize { get { return _cmb_q_pipesize; } set { _cmb_q_pipesize = value; } }
        /// <summary>
        /// TextBox23, TextBox32, TextBox33 and TextBox34 are plain. Nothing here ties them to the
        /// _q_ group beyond their place among its declarations. The order of property declarations
        /// does not set on-screen layout or tab order; those come from how the controls are
        /// configured and added.
        /// </summary>
        internal virtual TextBox TextBox23 { get { return _TextBox23; } set { _TextBox23 = value; } }
        internal virtual TextBox TextBox32 { get { return _TextBox32; } set { _TextBox32 = value; } }
        internal virtual TextBox TextBox33 { get { return _TextBox33; } set { _TextBox33 = value; } }
        internal virtual TextBox TextBox34 { get { return _TextBox34; } set { _TextBox34 = value; } }
        internal virtual TextBox txt_q_ttoutlet { get { return _txt_q_ttoutlet; } set { _txt_q_ttoutlet = value; } }
        internal virtual TextBox txt_q_ttinlet { get { return _txt_q_ttinlet; } set { _txt_q_ttinlet = value; } }
        internal virtual TextBox txt_q_ttsize { get { return _txt_q_ttsize; } set { _txt_q_ttsize = value; } }
        internal virtual Label Label282 { get { return _Label282; } set { _Label282 = value; } }
        internal virtual Label Label283 { get { return _Label283; } set { _Label283 = value; } }
        internal virtual Label Label284 { get { return _Label284; } set { _Label284 = value; } }
        /// <summary>
        /// The chk_q_ check boxes are plain: no CheckedChanged handler is attached. Ticking one
        /// runs no form logic from this file, and its state has to be read from Checked when it is
        /// needed.
        /// </summary>
        internal virtual CheckBox chk_q_insulated { get { return _chk_q_insulated; } set { _chk_q_insulated = value; } }
        internal virtual CheckBox chk_q_galvanized { get { return _chk_q_galvanized; } set { _chk_q_galvanized = value; } }
        internal virtual TextBox txt_q_lenmtrtomain { get { return _txt_q_lenmtrtomain; } set { _txt_q_lenmtrtomain = value; } }
        internal virtual Label Label285 { get { return _Label285; } set { _Label285 = value; } }
        internal virtual Label Label286 { get { return _Label286; } set { _Label286 = value; } }
        internal virtual Label Label287 { get { return _Label287; } set { _Label287 = value; } }
        internal virtual Label Label288 { get { return _Label288; } set { _Label288 = value; } }
        internal virtual Label Label289 { get { return _Label289; } set { _Label289 = value; } }
        internal virtual CheckBox chk_q_taptee { get { return _chk_q_taptee; } set { _chk_q_taptee = value; } }
        internal virtual CheckBox chk_q_tee { get { return _chk_q_tee; } set { _chk_q_tee = value; } }
        internal virtual ComboBox cmb_q_coating { get { return _cmb_q_coating; } set { _cmb_q_coating = value; } }
        internal virtual Label Label290 { get { return _Label290; } set { _Label290 = value; } }
        internal virtual CheckBox chk_q_serviceline { get { return _chk_q_serviceline; } set { _chk_q_serviceline = value; } }
        internal virtual CheckBox chk_q_multimeter { get { return _chk_q_multimeter; } set { _chk_q_multimeter = value; } }
        internal virtual Label Label291 { get { return _Label291; } set { _Label291 = value; } }
        internal virtual ComboBox cmb_q_maintype { get { return _cmb_q_maintype; } set { _cmb_q_maintype = value; } }
        internal virtual ComboBox cmb_q_mainsize { get { return _cmb_q_mainsize; } set { _cmb_q_mainsize = value; } }
        internal virtual CheckBox chk_q_anoderiser { get { return _chk_q_anoderiser; } set { _chk_q_anoderiser = value; } }
        internal virtual CheckBox chk_q_defcoatcor { get { return _chk_q_defcoatcor; } set { _chk_q_defcoatcor = value; } }
        internal virtual Label Label292 { get { return _Label292; } set { _Label292 = value; } }
        internal virtual Label Label293 { get { return _Label293; } set { _Label293 = value; } }
        internal virtual CheckBox chk_q_cathodpro { get { return _chk_q_cathodpro; } set { _chk_q_cathodpro = value; } }
        internal virtual CheckBox chk_q_serstop { get { return _chk_q_serstop; } set { _chk_q_serstop = value; } }
        internal virtual Label Label294 { get { return _Label294; } set { _Label294 = value; } }
        internal virtual ComboBox cmb_q_testedto { get { return _cmb_q_testedto; } set { _cmb_q_testedto = value; } }
        internal virtual ComboBox cmb_q_testedwith { get { return _cmb_q_testedwith; } set { _cmb_q_testedwith = value; } }
        /// <summary>
        /// Plain text box. No Leave or Validating handler is wired to it here, so any check on what
        /// is typed into it does not come through this property, unlike txt_q_dated a few
        /// declarations further on.
        /// </summary>
        internal virtual TextBox txt_q_psigmin { get { return _txt_q_psigmin; } set { _txt_q_psigmin = value; } }
        internal virtual Label Label295 { get { return _Label295; } set { _Label295 = value; } }
        internal virtual Label Label296 { get { return _Label296; } set { _Label296 = value; } }
        internal virtual Label Label297 { get { return _Label297; } set { _Label297 = value; } }
        internal virtual Label Label298 { get { return _Label298; } set { _Label298 = value; } }
        internal virtual Label Label299 { get { return _Label299; } set { _Label299 = value; } }
        internal virtual Label Label300 { get { return _Label300; } set { _Label300 = value; } }
        internal virtual Label Label301 { get { return _Label301; } set { _Label301 = value; } }
        internal virtual Label Label302 { get { return _Label302; } set { _Label302 = value; } }
        internal virtual Label Label303 { get { return _Label303; } set { _Label303 = value; } }
        internal virtual TextBox txt_q_premiseno { get { return _txt_q_premiseno; } set { _txt_q_premiseno = value; } }
        internal virtual TextBox txt_q_remark { get { return _txt_q_remark; } set { _txt_q_remark = value; } }
        internal virtual CheckBox chk_q_noblow { get { return _chk_q_noblow; } set { _chk_q_noblow = value; } }
        internal virtual Label Label304 { get { return _Label304; } set { _Label304 = value; } }
        internal virtual Label Label305 { get { return _Label305; } set { _Label305 = value; } }
        internal virtual Label Label306 { get { return _Label306; } set { _Label306 = value; } }
        /// <summary>
        /// The one _q_ text box with an event. Its setter attaches txt_q_dated_Leave, so the
        /// handler runs each time input focus leaves the box, whether by Tab, a mouse click
        /// elsewhere or code moving focus. The dated boxes of the other groups, such as
        /// txt_r_dated, txt_y_dated and txt_w_dated, are plain and get no such handler from this
        /// file.
        /// </summary>
        internal virtual TextBox txt_q_dated
        {
            get { return _txt_q_dated; }
            // Leave is removed from the old text box before the field is replaced, so after a swap
            // the previous box stops raising txt_q_dated_Leave. Assigning the same box again
            // yields one subscription from this setter, not two, because the removal runs before
            // the add.
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_txt_q_dated != null) { _txt_q_dated.Leave -= txt_q_dated_Leave; } _txt_q_dated = value; if (_txt_q_dated != null) { _txt_q_dated.Leave += txt_q_dated_Leave; } }
        }
        internal virtual Label Label307 { get { return _Label307; } set { _Label307 = value; } }
        internal virtual TextBox TextBox35 { get { return _TextBox35; } set { _TextBox35 = value; } }
        internal virtual ComboBox cmb_q_city { get { return _cmb_q_city; } set { _cmb_q_city = value; } }
        internal virtual Label Label308 { get { return _Label308; } set { _Label308 = value; } }
        internal virtual Label Label309 { get { return _Label309; } set { _Label309 = value; } }
        /// <summary>
        /// Wired on Leave only, to cmb_q_add2_1_Leave, so the handler runs when focus moves out of
        /// this combo, not while the user types or picks an item in it. Its sibling cmb_q_add2,
        /// declared next, has no handler at all; leaving add2_1, not add2, is what runs form code.
        /// </summary>
        internal virtual ComboBox cmb_q_add2_1
        {
            get { return _cmb_q_add2_1; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_q_add2_1 != null) { _cmb_q_add2_1.Leave -= cmb_q_add2_1_Leave; } _cmb_q_add2_1 = value; if (_cmb_q_add2_1 != null) { _cmb_q_add2_1.Leave += cmb_q_add2_1_Leave; } }
        }
        internal virtual ComboBox cmb_q_add2 { get { return _cmb_q_add2; } set { _cmb_q_add2 = value; } }
        /// <summary>
        /// Same Leave-only wiring as cmb_q_add2_1, but to its own method, cmb_q_add4_1_Leave. Each
        /// wired combo has a separate handler, so changing what happens on leaving one does not
        /// affect the others. A renamed handler must be changed in both the -= and += parts of this
        /// setter.
        /// </summary>
        internal virtual ComboBox cmb_q_add4_1
        {
            get { return _cmb_q_add4_1; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_q_add4_1 != null) { _cmb_q_add4_1.Leave -= cmb_q_add4_1_Leave; } _cmb_q_add4_1 = value; if (_cmb_q_add4_1 != null) { _cmb_q_add4_1.Leave += cmb_q_add4_1_Leave; } }
        }
        /// <summary>
        /// In the _q_ group this combo is wired to Enter only, to cmb_q_add4_Enter, with no Leave
        /// subscription. Most other groups' add4 combos get both Enter and Leave. The handler runs
        /// when focus arrives in the combo, before the user has typed or chosen anything in it.
        /// </summary>
        internal virtual ComboBox cmb_q_add4
        {
            get { return _cmb_q_add4; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_q_add4 != null) { _cmb_q_add4.Enter -= cmb_q_add4_Enter; } _cmb_q_add4 = value; if (_cmb_q_add4 != null) { _cmb_q_add4.Enter += cmb_q_add4_Enter; } }
        }
        /// <summary>
        /// Two events share one setter: cmb_q_add3_Enter when focus arrives and cmb_q_add3_Leave
        /// when it goes. One assignment moves both subscriptions together. Afterwards the old combo
        /// has neither handler from this setter and the new one has both. Every add3 combo in this
        /// file is wired on both Enter and Leave; the add4 and _1 combos vary by group.
        /// </summary>
        internal virtual ComboBox cmb_q_add3
        {
            get { return _cmb_q_add3; }
            // Order inside the setter: both removals run against the old field value, then the
            // store, then both additions against the new value. When focus enters and then leaves
            // the new combo, cmb_q_add3_Enter runs and then cmb_q_add3_Leave. With null assigned,
            // neither runs.
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_q_add3 != null) { _cmb_q_add3.Enter -= cmb_q_add3_Enter; _cmb_q_add3.Leave -= cmb_q_add3_Leave; } _cmb_q_add3 = value; if (_cmb_q_add3 != null) { _cmb_q_add3.Enter += cmb_q_add3_Enter; _cmb_q_add3.Leave += cmb_q_add3_Leave; } }
        }
        /// <summary>
        /// txt_q_add1 is a text box, not a combo, and it is plain. In every group in this file the
        /// add1 entry is a text box with no events wired, while the add2, add2_1, add3, add4 and
        /// add4_1 entries are combo boxes.
        /// </summary>
        internal virtual TextBox txt_q_add1 { get { return _txt_q_add1; } set { _txt_q_add1 = value; } }
        internal virtual Label Label310 { get { return _Label310; } set { _Label310 = value; } }
        internal virtual Label Label311 { get { return _Label311; } set { _Label311 = value; } }
        internal virtual Label Label312 { get { return _Label312; } set { _Label312 = value; } }
        internal virtual Label Label313 { get { return _Label313; } set { _Label313 = value; } }
        internal virtual Label Label314 { get { return _Label314; } set { _Label314 = value; } }
        internal virtual Label Label315 { get { return _Label315; } set { _Label315 = value; } }
        internal virtual Label Label316 { get { return _Label316; } set { _Label316 = value; } }
        /// <summary>
        /// Panell starts the _l_ properties. Unlike the _q_ group, cmb_l_add4 is wired on both
        /// Enter and Leave, the group has no dated text box, and it has cmb_l_misCtype with no _q_
        /// counterpart. The wired members are cmb_l_add2_1, cmb_l_add4_1, cmb_l_add4 and
        /// cmb_l_add3.
        /// </summary>
        internal virtual Panel Panell { get { return _Panell; } set { _Panell = value; } }
        internal virtual Label Label357 { get { return _Label357; } set { _Label357 = value; } }
        internal virtual ComboBox cmb_l_misCtype { get { return _cmb_l_misCtype; } set { _cmb_l_misCtype = value; } }
        internal virtual Label Label366 { get { return _Label366; } set { _Label366 = value; } }
        internal virtual Label Label356 { get { return _Label356; } set { _Label356 = value; } }
        internal virtual Label Label358 { get { return _Label358; } set { _Label358 = value; } }
        internal virtual Label Label359 { get { return _Label359; } set { _Label359 = value; } }
        internal virtual TextBox txt_l_premiseno { get { return _txt_l_premiseno; } set { _txt_l_premiseno = value; } }
        internal virtual TextBox txt_l_remark { get { return _txt_l_remark; } set { _txt_l_remark = value; } }
        internal virtual ComboBox cmb_l_city { get { return _cmb_l_city; } set { _cmb_l_city = value; } }
        internal virtual Label Label360 { get { return _Label360; } set { _Label360 = value; } }
        /// <summary>
        /// Leave-only, to cmb_l_add2_1_Leave. The _l_ handlers are separate methods from the _q_
        /// ones, so each group's combos can react differently even though the setter bodies have
        /// the same shape. Editing one group's handler leaves the others unchanged.
        /// </summary>
        internal virtual ComboBox cmb_l_add2_1
        {
            get { return _cmb_l_add2_1; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_l_add2_1 != null) { _cmb_l_add2_1.Leave -= cmb_l_add2_1_Leave; } _cmb_l_add2_1 = value; if (_cmb_l_add2_1 != null) { _cmb_l_add2_1.Leave += cmb_l_add2_1_Leave; } }
        }
        internal virtual ComboBox cmb_l_add2 { get { return _cmb_l_add2; } set { _cmb_l_add2 = value; } }
        /// <summary>
        /// cmb_l_add4_1 has the same shape as add2_1: Leave goes to cmb_l_add4_1_Leave and nothing
        /// handles Enter. Tabbing into it runs no form code from this file; tabbing out does.
        /// </summary>
        internal virtual ComboBox cmb_l_add4_1
        {
            get { return _cmb_l_add4_1; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_l_add4_1 != null) { _cmb_l_add4_1.Leave -= cmb_l_add4_1_Leave; } _cmb_l_add4_1 = value; if (_cmb_l_add4_1 != null) { _cmb_l_add4_1.Leave += cmb_l_add4_1_Leave; } }
        }
        /// <summary>
        /// Unlike cmb_q_add4, this combo has both cmb_l_add4_Enter and cmb_l_add4_Leave attached.
        /// Swapping the combo through this property moves both handlers. Writing _cmb_l_add4
        /// directly would instead leave the old combo subscribed and the new one with no handler
        /// from here.
        /// </summary>
        internal virtual ComboBox cmb_l_add4
        {
            get { return _cmb_l_add4; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_l_add4 != null) { _cmb_l_add4.Enter -= cmb_l_add4_Enter; _cmb_l_add4.Leave -= cmb_l_add4_Leave; } _cmb_l_add4 = value; if (_cmb_l_add4 != null) { _cmb_l_add4.Enter += cmb_l_add4_Enter; _cmb_l_add4.Leave += cmb_l_add4_Leave; } }
        }
        /// <summary>
        /// Enter and Leave again, to cmb_l_add3_Enter and cmb_l_add3_Leave. Because every group's
        /// add3 is wired the same way, add3 is the one add combo whose focus events run a handler
        /// in all fourteen groups.
        /// </summary>
        internal virtual ComboBox cmb_l_add3
        {
            get { return _cmb_l_add3; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_l_add3 != null) { _cmb_l_add3.Enter -= cmb_l_add3_Enter; _cmb_l_add3.Leave -= cmb_l_add3_Leave; } _cmb_l_add3 = value; if (_cmb_l_add3 != null) { _cmb_l_add3.Enter += cmb_l_add3_Enter; _cmb_l_add3.Leave += cmb_l_add3_Leave; } }
        }
        internal virtual TextBox txt_l_add1 { get { return _txt_l_add1; } set { _txt_l_add1 = value; } }
        internal virtual Label Label361 { get { return _Label361; } set { _Label361 = value; } }
        internal virtual Label Label362 { get { return _Label362; } set { _Label362 = value; } }
        internal virtual Label Label363 { get { return _Label363; } set { _Label363 = value; } }
        internal virtual Label Label364 { get { return _Label364; } set { _Label364 = value; } }
        internal virtual Label Label365 { get { return _Label365; } set { _Label365 = value; } }
        /// <summary>
        /// Panelr starts the _r_ properties. They match the _q_ set closely but differ in places.
        /// txt_r_dated is plain where txt_q_dated has a Leave handler, and cmb_r_add4 has Enter and
        /// Leave where cmb_q_add4 has Enter only. There is no _r_ coating combo and no chk_r_
        /// counterpart for chk_q_galvanized, chk_q_taptee, chk_q_tee, chk_q_serviceline or
        /// chk_q_multimeter.
        /// </summary>
        internal virtual Panel Panelr { get { return _Panelr; } set { _Panelr = value; } }
        /// <summary>
        /// Plain combo with no _q_ counterpart. Like the other selection lists here, it runs
        /// nothing through this file when its choice changes.
        /// </summary>
        internal virtual ComboBox cmb_r_connection_data { get { return _cmb_r_connection_data; } set { _cmb_r_connection_data = value; } }
        internal virtual Label Label318 { get { return _Label318; } set { _Label318 = value; } }
        internal virtual TextBox txt_r_otheranode { get { return _txt_r_otheranode; } set { _txt_r_otheranode = value; } }
        internal virtual Label Label319 { get { return _Label319; } set { _Label319 = value; } }
        internal virtual ComboBox cmb_r_pipekind { get { return _cmb_r_pipekind; } set { _cmb_r_pipekind = value; } }
        internal virtual ComboBox cmb_r_pipesize { get { return _cmb_r_pipesize; } set { _cmb_r_pipesize = value; } }
        internal virtual TextBox TextBox36 { get { return _TextBox36; } set { _TextBox36 = value; } }
        internal virtual TextBox TextBox37 { get { return _TextBox37; } set { _TextBox37 = value; } }
        internal virtual TextBox TextBox38 { get { return _TextBox38; } set { _TextBox38 = value; } }
        internal virtual TextBox TextBox39 { get { return _TextBox39; } set { _TextBox39 = value; } }
        internal virtual TextBox txt_r_ttoutlet { get { return _txt_r_ttoutlet; } set { _txt_r_ttoutlet = value; } }
        internal virtual TextBox txt_r_ttinlet { get { return _txt_r_ttinlet; } set { _txt_r_ttinlet = value; } }
        internal virtual TextBox txt_r_ttsize { get { return _txt_r_ttsize; } set { _txt_r_ttsize = value; } }
        internal virtual Label Label320 { get { return _Label320; } set { _Label320 = value; } }
        internal virtual Label Label321 { get { return _Label321; } set { _Label321 = value; } }
        internal virtual Label Label322 { get { return _Label322; } set { _Label322 = value; } }
        internal virtual CheckBox chk_r_insulated { get { return _chk_r_insulated; } set { _chk_r_insulated = value; } }
        internal virtual TextBox txt_r_lenmtrtomain { get { return _txt_r_lenmtrtomain; } set { _txt_r_lenmtrtomain = value; } }
        internal virtual Label Label323 { get { return _Label323; } set { _Label323 = value; } }
        internal virtual Label Label324 { get { return _Label324; } set { _Label324 = value; } }
        internal virtual Label Label325 { get { return _Label325; } set { _Label325 = value; } }
        internal virtual Label Label326 { get { return _Label326; } set { _Label326 = value; } }
        internal virtual Label Label327 { get { return _Label327; } set { _Label327 = value; } }
        internal virtual Label Label328 { get { return _Label328; } set { _Label328 = value; } }
        internal virtual Label Label329 { get { return _Label329; } set { _Label329 = value; } }
        internal virtual ComboBox cmb_r_maintype { get { return _cmb_r_maintype; } set { _cmb_r_maintype = value; } }
        internal virtual ComboBox cmb_r_mainsize { get { return _cmb_r_mainsize; } set { _cmb_r_mainsize = value; } }
        internal virtual CheckBox chk_r_anoderiser { get { return _chk_r_anoderiser; } set { _chk_r_anoderiser = value; } }
        internal virtual CheckBox chk_r_defcoatcor { get { return _chk_r_defcoatcor; } set { _chk_r_defcoatcor = value; } }
        internal virtual Label Label330 { get { return _Label330; } set { _Label330 = value; } }
        internal virtual Label Label331 { get { return _Label331; } set { _Label331 = value; } }
        internal virtual CheckBox chk_r_cathodpro { get { return _chk_r_cathodpro; } set { _chk_r_cathodpro = value; } }
        internal virtual CheckBox chk_r_serstop { get { return _chk_r_serstop; } set { _chk_r_serstop = value; } }
        internal virtual Label Label332 { get { return _Label332; } set { _Label332 = value; } }
        internal virtual ComboBox cmb_r_testedto { get { return _cmb_r_testedto; } set { _cmb_r_testedto = value; } }
        internal virtual ComboBox cmb_r_testedwith { get { return _cmb_r_testedwith; } set { _cmb_r_testedwith = value; } }
        internal virtual TextBox txt_r_psigmin { get { return _txt_r_psigmin; } set { _txt_r_psigmin = value; } }
        internal virtual Label Label333 { get { return _Label333; } set { _Label333 = value; } }
        internal virtual Label Label334 { get { return _Label334; } set { _Label334 = value; } }
        internal virtual Label Label335 { get { return _Label335; } set { _Label335 = value; } }
        internal virtual Label Label336 { get { return _Label336; } set { _Label336 = value; } }
        internal virtual Label Label337 { get { return _Label337; } set { _Label337 = value; } }
        internal virtual Label Label338 { get { return _Label338; } set { _Label338 = value; } }
        internal virtual Label Label339 { get { return _Label339; } set { _Label339 = value; } }
        internal virtual Label Label340 { get { return _Label340; } set { _Label340 = value; } }
        internal virtual Label Label341 { get { return _Label341; } set { _Label341 = value; } }
        internal virtual TextBox txt_r_premiseno { get { return _txt_r_premiseno; } set { _txt_r_premiseno = value; } }
        internal virtual TextBox txt_r_remark { get { return _txt_r_remark; } set { _txt_r_remark = value; } }
        internal virtual CheckBox chk_r_noblow { get { return _chk_r_noblow; } set { _chk_r_noblow = value; } }
        internal virtual Label Label342 { get { return _Label342; } set { _Label342 = value; } }
        internal virtual Label Label343 { get { return _Label343; } set { _Label343 = value; } }
        internal virtual Label Label344 { get { return _Label344; } set { _Label344 = value; } }
        internal virtual TextBox txt_r_dated { get { return _txt_r_dated; } set { _txt_r_dated = value; } }
        internal virtual Label Label345 { get { return _Label345; } set { _Label345 = value; } }
        internal virtual TextBox TextBox40 { get { return _TextBox40; } set { _TextBox40 = value; } }
        internal virtual ComboBox cmb_r_city { get { return _cmb_r_city; } set { _cmb_r_city = value; } }
        internal virtual Label Label346 { get { return _Label346; } set { _Label346 = value; } }
        internal virtual Label Label347 { get { return _Label347; } set { _Label347 = value; } }
        /// <summary>
        /// Leave goes to cmb_r_add2_1_Leave. Each setter tracks only its own field. If one ComboBox
        /// instance were assigned both here and to cmb_r_add4_1, it would carry both handlers and
        /// both would run on every exit.
        /// </summary>
        internal virtual ComboBox cmb_r_add2_1
        {
            get { return _cmb_r_add2_1; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_r_add2_1 != null) { _cmb_r_add2_1.Leave -= cmb_r_add2_1_Leave; } _cmb_r_add2_1 = value; if (_cmb_r_add2_1 != null) { _cmb_r_add2_1.Leave += cmb_r_add2_1_Leave; } }
        }
        internal virtual ComboBox cmb_r_add2 { get { return _cmb_r_add2; } set { _cmb_r_add2 = value; } }
        internal virtual ComboBox cmb_r_add4_1
        {
            get { return _cmb_r_add4_1; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_r_add4_1 != null) { _cmb_r_add4_1.Leave -= cmb_r_add4_1_Leave; } _cmb_r_add4_1 = value; if (_cmb_r_add4_1 != null) { _cmb_r_add4_1.Leave += cmb_r_add4_1_Leave; } }
        }
        /// <summary>
        /// Enter and Leave go to cmb_r_add4_Enter and cmb_r_add4_Leave. Each side is guarded by a
        /// null check, so the first assignment, made while _cmb_r_add4 is still null, skips the
        /// removals and only adds.
        /// </summary>
        internal virtual ComboBox cmb_r_add4
        {
            get { return _cmb_r_add4; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_r_add4 != null) { _cmb_r_add4.Enter -= cmb_r_add4_Enter; _cmb_r_add4.Leave -= cmb_r_add4_Leave; } _cmb_r_add4 = value; if (_cmb_r_add4 != null) { _cmb_r_add4.Enter += cmb_r_add4_Enter; _cmb_r_add4.Leave += cmb_r_add4_Leave; } }
        }
        /// <summary>
        /// The two focus events of this combo are moved as a pair. When editing, keep the -= list
        /// and the += list matched. An event dropped from only one of them would leave a handler
        /// stuck on a replaced combo, or missing from the new one.
        /// </summary>
        internal virtual ComboBox cmb_r_add3
        {
            get { return _cmb_r_add3; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_r_add3 != null) { _cmb_r_add3.Enter -= cmb_r_add3_Enter; _cmb_r_add3.Leave -= cmb_r_add3_Leave; } _cmb_r_add3 = value; if (_cmb_r_add3 != null) { _cmb_r_add3.Enter += cmb_r_add3_Enter; _cmb_r_add3.Leave += cmb_r_add3_Leave; } }
        }
        internal virtual TextBox txt_r_add1 { get { return _txt_r_add1; } set { _txt_r_add1 = value; } }
        internal virtual Label Label348 { get { return _Label348; } set { _Label348 = value; } }
        internal virtual Label Label349 { get { return _Label349; } set { _Label349 = value; } }
        internal virtual Label Label350 { get { return _Label350; } set { _Label350 = value; } }
        internal virtual Label Label351 { get { return _Label351; } set { _Label351 = value; } }
        internal virtual Label Label352 { get { return _Label352; } set { _Label352 = value; } }
        internal virtual Label Label353 { get { return _Label353; } set { _Label353 = value; } }
        internal virtual Label Label354 { get { return _Label354; } set { _Label354 = value; } }
        internal virtual Label Label355 { get { return _Label355; } set { _Label355 = value; } }
        /// <summary>
        /// Panela starts the _a_ properties. The wired members follow the _l_ pattern: add2_1 and
        /// add4_1 on Leave, add4 and add3 on Enter and Leave. cmb_a_reasonabandon,
        /// txt_a_dateabandon, txt_a_installedby and the chk_a_ boxes are plain. The group has
        /// cmb_a_testedwith but no pipekind, pipesize or testedto combo.
        /// </summary>
        internal virtual Panel Panela { get { return _Panela; } set { _Panela = value; } }
        internal virtual ComboBox cmb_a_reasonabandon { get { return _cmb_a_reasonabandon; } set { _cmb_a_reasonabandon = value; } }
        internal virtual TextBox TextBox18 { get { return _TextBox18; } set { _TextBox18 = value; } }
        internal virtual TextBox txt_a_dateabandon { get { return _txt_a_dateabandon; } set { _txt_a_dateabandon = value; } }
        internal virtual TextBox txt_a_lenmtrtomain { get { return _txt_a_lenmtrtomain; } set { _txt_a_lenmtrtomain = value; } }
        internal virtual TextBox txt_a_installedby { get { return _txt_a_installedby; } set { _txt_a_installedby = value; } }
        internal virtual TextBox TextBox20 { get { return _TextBox20; } set { _TextBox20 = value; } }
        internal virtual Label Label257 { get { return _Label257; } set { _Label257 = value; } }
        internal virtual Label Label258 { get { return _Label258; } set { _Label258 = value; } }
        internal virtual Label Label259 { get { return _Label259; } set { _Label259 = value; } }
        internal virtual ComboBox cmb_a_maintype { get { return _cmb_a_maintype; } set { _cmb_a_maintype = value; } }
        internal virtual ComboBox cmb_a_mainsize { get { return _cmb_a_mainsize; } set { _cmb_a_mainsize = value; } }
        internal virtual TextBox TextBox21 { get { return _TextBox21; } set { _TextBox21 = value; } }
        internal virtual TextBox txt_a_premiseno { get { return _txt_a_premiseno; } set { _txt_a_premiseno = value; } }
        internal virtual TextBox txt_a_remark { get { return _txt_a_remark; } set { _txt_a_remark = value; } }
        internal virtual ComboBox cmb_a_city { get { return _cmb_a_city; } set { _cmb_a_city = value; } }
        /// <summary>
        /// Leave-only, to cmb_a_add2_1_Leave. Removal names the same method as the addition, which
        /// is what lets -= find and drop the delegate. A lambda in its place could not be removed
        /// this way, because each lambda expression makes a new delegate that does not match the
        /// one added.
        /// </summary>
        internal virtual ComboBox cmb_a_add2_1
        {
            get { return _cmb_a_add2_1; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_a_add2_1 != null) { _cmb_a_add2_1.Leave -= cmb_a_add2_1_Leave; } _cmb_a_add2_1 = value; if (_cmb_a_add2_1 != null) { _cmb_a_add2_1.Leave += cmb_a_add2_1_Leave; } }
        }
        internal virtual ComboBox cmb_a_add2 { get { return _cmb_a_add2; } set { _cmb_a_add2 = value; } }
        internal virtual ComboBox cmb_a_add4_1
        {
            get { return _cmb_a_add4_1; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_a_add4_1 != null) { _cmb_a_add4_1.Leave -= cmb_a_add4_1_Leave; } _cmb_a_add4_1 = value; if (_cmb_a_add4_1 != null) { _cmb_a_add4_1.Leave += cmb_a_add4_1_Leave; } }
        }
        /// <summary>
        /// Enter and Leave go to cmb_a_add4_Enter and cmb_a_add4_Leave. The property is virtual, so
        /// a derived form that overrides it without calling this setter would not get this wiring
        /// on the combo it assigns.
        /// </summary>
        internal virtual ComboBox cmb_a_add4
        {
            get { return _cmb_a_add4; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_a_add4 != null) { _cmb_a_add4.Enter -= cmb_a_add4_Enter; _cmb_a_add4.Leave -= cmb_a_add4_Leave; } _cmb_a_add4 = value; if (_cmb_a_add4 != null) { _cmb_a_add4.Enter += cmb_a_add4_Enter; _cmb_a_add4.Leave += cmb_a_add4_Leave; } }
        }
        /// <summary>
        /// Enter and Leave go to cmb_a_add3_Enter and cmb_a_add3_Leave, moved together under the
        /// instance lock. Every Synchronized setter here locks the same form object, so a second
        /// thread assigning cmb_a_add4 at the same moment waits until this setter finishes.
        /// </summary>
        internal virtual ComboBox cmb_a_add3
        {
            get { return _cmb_a_add3; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_a_add3 != null) { _cmb_a_add3.Enter -= cmb_a_add3_Enter; _cmb_a_add3.Leave -= cmb_a_add3_Leave; } _cmb_a_add3 = value; if (_cmb_a_add3 != null) { _cmb_a_add3.Enter += cmb_a_add3_Enter; _cmb_a_add3.Leave += cmb_a_add3_Leave; } }
        }
        internal virtual TextBox txt_a_add1 { get { return _txt_a_add1; } set { _txt_a_add1 = value; } }
        internal virtual ComboBox cmb_a_testedwith { get { return _cmb_a_testedwith; } set { _cmb_a_testedwith = value; } }
        internal virtual Label Label260 { get { return _Label260; } set { _Label260 = value; } }
        internal virtual Label Label261 { get { return _Label261; } set { _Label261 = value; } }
        internal virtual Label Label262 { get { return _Label262; } set { _Label262 = value; } }
        /// <summary>
        /// chk_a_noblow, chk_a_linesealed, chk_a_tappingtee and chk_a_gassource are plain check
        /// boxes. Changing their Checked values runs nothing through this file.
        /// </summary>
        internal virtual CheckBox chk_a_noblow { get { return _chk_a_noblow; } set { _chk_a_noblow = value; } }
        internal virtual CheckBox chk_a_linesealed { get { return _chk_a_linesealed; } set { _chk_a_linesealed = value; } }
        internal virtual CheckBox chk_a_tappingtee { get { return _chk_a_tappingtee; } set { _chk_a_tappingtee = value; } }
        internal virtual CheckBox chk_a_gassource { get { return _chk_a_gassource; } set { _chk_a_gassource = value; } }
        internal virtual Label Label263 { get { return _Label263; } set { _Label263 = value; } }
        internal virtual Label Label264 { get { return _Label264; } set { _Label264 = value; } }
        internal virtual Label Label265 { get { return _Label265; } set { _Label265 = value; } }
        internal virtual Label Label266 { get { return _Label266; } set { _Label266 = value; } }
        internal virtual Label Label267 { get { return _Label267; } set { _Label267 = value; } }
        internal virtual Label Label268 { get { return _Label268; } set { _Label268 = value; } }
        internal virtual Label Label269 { get { return _Label269; } set { _Label269 = value; } }
        internal virtual Label Label270 { get { return _Label270; } set { _Label270 = value; } }
        internal virtual Label Label271 { get { return _Label271; } set { _Label271 = value; } }
        internal virtual Label Label272 { get { return _Label272; } set { _Label272 = value; } }
        internal virtual Label Label273 { get { return _Label273; } set { _Label273 = value; } }
        internal virtual Label Label274 { get { return _Label274; } set { _Label274 = value; } }
        internal virtual Label Label275 { get { return _Label275; } set { _Label275 = value; } }
        internal virtual Label Label276 { get { return _Label276; } set { _Label276 = value; } }
        internal virtual Label Label277 { get { return _Label277; } set { _Label277 = value; } }
        internal virtual Label Label278 { get { return _Label278; } set { _Label278 = value; } }
        internal virtual Label Label279 { get { return _Label279; } set { _Label279 = value; } }
        internal virtual Label Label280 { get { return _Label280; } set { _Label280 = value; } }
        /// <summary>
        /// Panel9 starts the _9_ properties. Its plain members include txt_9_foreman, txt_9_serno
        /// and cmb_9_tapzize. The wired set is cmb_9_add4_1 and cmb_9_add2_1 on Leave, and
        /// cmb_9_add4 and cmb_9_add3 on Enter and Leave, each bound to a handler with the _9_
        /// infix.
        /// </summary>
        internal virtual Panel Panel9 { get { return _Panel9; } set { _Panel9 = value; } }
        internal virtual Label Label197 { get { return _Label197; } set { _Label197 = value; } }
        internal virtual TextBox txt_9_premiseno { get { return _txt_9_premiseno; } set { _txt_9_premiseno = value; } }
        internal virtual TextBox txt_9_foreman { get { return _txt_9_foreman; } set { _txt_9_foreman = value; } }
        internal virtual TextBox txt_9_dated { get { return _txt_9_dated; } set { _txt_9_dated = value; } }
        internal virtual TextBox TextBox6 { get { return _TextBox6; } set { _TextBox6 = value; } }
        internal virtual ComboBox cmb_9_maintype { get { return _cmb_9_maintype; } set { _cmb_9_maintype = value; } }
        internal virtual ComboBox cmb_9_mainsize { get { return _cmb_9_mainsize; } set { _cmb_9_mainsize = value; } }
        internal virtual ComboBox cmb_9_coating { get { return _cmb_9_coating; } set { _cmb_9_coating = value; } }
        internal virtual Label Label198 { get { return _Label198; } set { _Label198 = value; } }
        internal virtual ComboBox cmb_9_city { get { return _cmb_9_city; } set { _cmb_9_city = value; } }
        internal virtual TextBox txt_9_serno { get { return _txt_9_serno; } set { _txt_9_serno = value; } }
        internal virtual ComboBox cmb_9_tapzize { get { return _cmb_9_tapzize; } set { _cmb_9_tapzize = value; } }
        internal virtual ComboBox cmb_9_pipekind { get { return _cmb_9_pipekind; } set { _cmb_9_pipekind = value; } }
        internal virtual ComboBox cmb_9_pipesize { get { return _cmb_9_pipesize; } set { _cmb_9_pipesize = value; } }
        internal virtual Label Label199 { get { return _Label199; } set { _Label199 = value; } }
        internal virtual TextBox txt_9_remark { get { return _txt_9_remark; } set { _txt_9_remark = value; } }
        internal virtual TextBox TextBox9 { get { return _TextBox9; } set { _TextBox9 = value; } }
        internal virtual TextBox TextBox7 { get { return _TextBox7; } set { _TextBox7 = value; } }
        internal virtual TextBox TextBox8 { get { return _TextBox8; } set { _TextBox8 = value; } }
        internal virtual TextBox txt_9_lenmtrtomain { get { return _txt_9_lenmtrtomain; } set { _txt_9_lenmtrtomain = value; } }
        /// <summary>
        /// Declared before cmb_9_add2_1 here, whereas the _q_ group lists add2_1 first. Declaration
        /// order has no effect: each setter runs only when its own property is assigned, so the
        /// order of those assignments decides when each handler gets attached.
        /// </summary>
        internal virtual ComboBox cmb_9_add4_1
        {
            get { return _cmb_9_add4_1; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_9_add4_1 != null) { _cmb_9_add4_1.Leave -= cmb_9_add4_1_Leave; } _cmb_9_add4_1 = value; if (_cmb_9_add4_1 != null) { _cmb_9_add4_1.Leave += cmb_9_add4_1_Leave; } }
        }
        internal virtual ComboBox cmb_9_add2_1
        {
            get { return _cmb_9_add2_1; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_9_add2_1 != null) { _cmb_9_add2_1.Leave -= cmb_9_add2_1_Leave; } _cmb_9_add2_1 = value; if (_cmb_9_add2_1 != null) { _cmb_9_add2_1.Leave += cmb_9_add2_1_Leave; } }
        }
        internal virtual ComboBox cmb_9_add2 { get { return _cmb_9_add2; } set { _cmb_9_add2 = value; } }
        /// <summary>
        /// Enter goes to cmb_9_add4_Enter and Leave to cmb_9_add4_Leave, each removed from the old
        /// combo and added to the new one. The getter takes no lock. A reference read is atomic, so
        /// a reader racing an assignment sees either the old combo or the new one, never a mix.
        /// </summary>
        internal virtual ComboBox cmb_9_add4
        {
            get { return _cmb_9_add4; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_9_add4 != null) { _cmb_9_add4.Enter -= cmb_9_add4_Enter; _cmb_9_add4.Leave -= cmb_9_add4_Leave; } _cmb_9_add4 = value; if (_cmb_9_add4 != null) { _cmb_9_add4.Enter += cmb_9_add4_Enter; _cmb_9_add4.Leave += cmb_9_add4_Leave; } }
        }
        /// <summary>
        /// Enter and Leave go to the _9_ add3 handlers. Disposing the combo does not remove them:
        /// the subscriptions stay on that object until the property is assigned another combo or
        /// null.
        /// </summary>
        internal virtual ComboBox cmb_9_add3
        {
            get { return _cmb_9_add3; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_9_add3 != null) { _cmb_9_add3.Enter -= cmb_9_add3_Enter; _cmb_9_add3.Leave -= cmb_9_add3_Leave; } _cmb_9_add3 = value; if (_cmb_9_add3 != null) { _cmb_9_add3.Enter += cmb_9_add3_Enter; _cmb_9_add3.Leave += cmb_9_add3_Leave; } }
        }
        internal virtual TextBox txt_9_add1 { get { return _txt_9_add1; } set { _txt_9_add1 = value; } }
        internal virtual Label Label200 { get { return _Label200; } set { _Label200 = value; } }
        internal virtual Label Label201 { get { return _Label201; } set { _Label201 = value; } }
        internal virtual Label Label202 { get { return _Label202; } set { _Label202 = value; } }
        internal virtual Label Label203 { get { return _Label203; } set { _Label203 = value; } }
        internal virtual Label Label204 { get { return _Label204; } set { _Label204 = value; } }
        internal virtual Label Label205 { get { return _Label205; } set { _Label205 = value; } }
        internal virtual Label Label206 { get { return _Label206; } set { _Label206 = value; } }
        internal virtual Label Label207 { get { return _Label207; } set { _Label207 = value; } }
        internal virtual Label Label208 { get { return _Label208; } set { _Label208 = value; } }
        internal virtual Label Label209 { get { return _Label209; } set { _Label209 = value; } }
        internal virtual Label Label210 { get { return _Label210; } set { _Label210 = value; } }
        internal virtual Label Label211 { get { return _Label211; } set { _Label211 = value; } }
        internal virtual Label Label212 { get { return _Label212; } set { _Label212 = value; } }
        internal virtual Label Label213 { get { return _Label213; } set { _Label213 = value; } }
        internal virtual Label Label214 { get { return _Label214; } set { _Label214 = value; } }
        internal virtual Label Label215 { get { return _Label215; } set { _Label215 = value; } }
        internal virtual Label Label216 { get { return _Label216; } set { _Label216 = value; } }
        internal virtual Label Label217 { get { return _Label217; } set { _Label217 = value; } }
        internal virtual Label Label218 { get { return _Label218; } set { _Label218 = value; } }
        internal virtual Label Label219 { get { return _Label219; } set { _Label219 = value; } }
        internal virtual Label Label220 { get { return _Label220; } set { _Label220 = value; } }
        /// <summary>
        /// TextBox16, TextBox15, TextBox14 and TextBox13 are declared in descending order and are
        /// plain. Their names carry no group infix, so nothing in this file links them to Panel9
        /// beyond where they are declared.
        /// </summary>
        internal virtual TextBox TextBox16 { get { return _TextBox16; } set { _TextBox16 = value; } }
        internal virtual TextBox TextBox15 { get { return _TextBox15; } set { _TextBox15 = value; } }
        internal virtual TextBox TextBox14 { get { return _TextBox14; } set { _TextBox14 = value; } }
        internal virtual TextBox TextBox13 { get { return _TextBox13; } set { _TextBox13 = value; } }
        internal virtual Label Label221 { get { return _Label221; } set { _Label221 = value; } }
        internal virtual Label Label222 { get { return _Label222; } set { _Label222 = value; } }
        internal virtual Label Label223 { get { return _Label223; } set { _Label223 = value; } }
        internal virtual Label Label224 { get { return _Label224; } set { _Label224 = value; } }
        internal virtual Label Label225 { get { return _Label225; } set { _Label225 = value; } }
        /// <summary>
        /// Panel7 starts the _7_ properties. txt_7_kindbox, txt_7_loccock, txt_7_splitsleeve,
        /// cmb_7_kindjoint, cmb_7_naturework and the txt_7_mainln_in and txt_7_mainln_ft pair are
        /// all plain. The wiring matches the _l_ pattern: add2_1 and add4_1 on Leave, add4 and add3
        /// on Enter and Leave.
        /// </summary>
        internal virtual Panel Panel7 { get { return _Panel7; } set { _Panel7 = value; } }
        internal virtual Label Label148 { get { return _Label148; } set { _Label148 = value; } }
        internal virtual TextBox TextBox1 { get { return _TextBox1; } set { _TextBox1 = value; } }
        internal virtual ComboBox cmb_7_coating { get { return _cmb_7_coating; } set { _cmb_7_coating = value; } }
        internal virtual TextBox txt_7_kindbox { get { return _txt_7_kindbox; } set { _txt_7_kindbox = value; } }
        internal virtual TextBox TextBox2 { get { return _TextBox2; } set { _TextBox2 = value; } }
        internal virtual TextBox TextBox3 { get { return _TextBox3; } set { _TextBox3 = value; } }
        /// <summary>
        /// The _in and _ft pairs here and in other groups are two separate text boxes, with no
        /// handler linking them. Nothing in this file combines them, validates them or keeps them
        /// in step while they are edited.
        /// </summary>
        internal virtual TextBox txt_7_mainln_in { get { return _txt_7_mainln_in; } set { _txt_7_mainln_in = value; } }
        internal virtual TextBox txt_7_mainln_ft { get { return _txt_7_mainln_ft; } set { _txt_7_mainln_ft = value; } }
        internal virtual Label Label149 { get { return _Label149; } set { _Label149 = value; } }
        internal virtual Label Label150 { get { return _Label150; } set { _Label150 = value; } }
        internal virtual Label Label151 { get { return _Label151; } set { _Label151 = value; } }
        internal virtual TextBox txt_7_loccock { get { return _txt_7_loccock; } set { _txt_7_loccock = value; } }
        internal virtual ComboBox cmb_7_tapzize { get { return _cmb_7_tapzize; } set { _cmb_7_tapzize = value; } }
        internal virtual TextBox TextBox4 { get { return _TextBox4; } set { _TextBox4 = value; } }
        internal virtual TextBox txt_7_splitsleeve { get { return _txt_7_splitsleeve; } set { _txt_7_splitsleeve = value; } }
        internal virtual ComboBox cmb_7_kindjoint { get { return _cmb_7_kindjoint; } set { _cmb_7_kindjoint = value; } }
        internal virtual ComboBox cmb_7_naturework { get { return _cmb_7_naturework; } set { _cmb_7_naturework = value; } }
        internal virtual TextBox TextBox5 { get { return _TextBox5; } set { _TextBox5 = value; } }
        internal virtual Label Label152 { get { return _Label152; } set { _Label152 = value; } }
        internal virtual TextBox txt_7_premiseno { get { return _txt_7_premiseno; } set { _txt_7_premiseno = value; } }
        internal virtual TextBox txt_7_remark { get { return _txt_7_remark; } set { _txt_7_remark = value; } }
        internal virtual Label Label153 { get { return _Label153; } set { _Label153 = value; } }
        internal virtual ComboBox cmb_7_maintype { get { return _cmb_7_maintype; } set { _cmb_7_maintype = value; } }
        internal virtual ComboBox cmb_7_mainsize { get { return _cmb_7_mainsize; } set { _cmb_7_mainsize = value; } }
        internal virtual TextBox txt_7_lenmtrtomain { get { return _txt_7_lenmtrtomain; } set { _txt_7_lenmtrtomain = value; } }
        internal virtual ComboBox cmb_7_pipekind { get { return _cmb_7_pipekind; } set { _cmb_7_pipekind = value; } }
        internal virtual ComboBox cmb_7_pipesize { get { return _cmb_7_pipesize; } set { _cmb_7_pipesize = value; } }
        internal virtual TextBox txt_7_dated { get { return _txt_7_dated; } set { _txt_7_dated = value; } }
        internal virtual ComboBox cmb_7_city { get { return _cmb_7_city; } set { _cmb_7_city = value; } }
        /// <summary>
        /// Leave goes to cmb_7_add2_1_Leave. Assigning null stops that handler for whichever combo
        /// was held, and a later non-null assignment starts it again on the new combo.
        /// </summary>
        internal virtual ComboBox cmb_7_add2_1
        {
            get { return _cmb_7_add2_1; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_7_add2_1 != null) { _cmb_7_add2_1.Leave -= cmb_7_add2_1_Leave; } _cmb_7_add2_1 = value; if (_cmb_7_add2_1 != null) { _cmb_7_add2_1.Leave += cmb_7_add2_1_Leave; } }
        }
        internal virtual ComboBox cmb_7_add2 { get { return _cmb_7_add2; } set { _cmb_7_add2 = value; } }
        internal virtual ComboBox cmb_7_add4_1
        {
            get { return _cmb_7_add4_1; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_7_add4_1 != null) { _cmb_7_add4_1.Leave -= cmb_7_add4_1_Leave; } _cmb_7_add4_1 = value; if (_cmb_7_add4_1 != null) { _cmb_7_add4_1.Leave += cmb_7_add4_1_Leave; } }
        }
        /// <summary>
        /// Enter and Leave go to the _7_ add4 handlers. The removals run against the combo held
        /// before the assignment, so even when the new value is the same object, this setter leaves
        /// each handler attached once.
        /// </summary>
        internal virtual ComboBox cmb_7_add4
        {
            get { return _cmb_7_add4; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_7_add4 != null) { _cmb_7_add4.Enter -= cmb_7_add4_Enter; _cmb_7_add4.Leave -= cmb_7_add4_Leave; } _cmb_7_add4 = value; if (_cmb_7_add4 != null) { _cmb_7_add4.Enter += cmb_7_add4_Enter; _cmb_7_add4.Leave += cmb_7_add4_Leave; } }
        }
        /// <summary>
        /// Enter and Leave go to cmb_7_add3_Enter and cmb_7_add3_Leave, in the same two-event shape
        /// as every other add3 setter in this file.
        /// </summary>
        internal virtual ComboBox cmb_7_add3
        {
            get { return _cmb_7_add3; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_7_add3 != null) { _cmb_7_add3.Enter -= cmb_7_add3_Enter; _cmb_7_add3.Leave -= cmb_7_add3_Leave; } _cmb_7_add3 = value; if (_cmb_7_add3 != null) { _cmb_7_add3.Enter += cmb_7_add3_Enter; _cmb_7_add3.Leave += cmb_7_add3_Leave; } }
        }
        internal virtual TextBox txt_7_add1 { get { return _txt_7_add1; } set { _txt_7_add1 = value; } }
        internal virtual Label Label154 { get { return _Label154; } set { _Label154 = value; } }
        internal virtual Label Label155 { get { return _Label155; } set { _Label155 = value; } }
        internal virtual Label Label156 { get { return _Label156; } set { _Label156 = value; } }
        internal virtual Label Label157 { get { return _Label157; } set { _Label157 = value; } }
        internal virtual Label Label158 { get { return _Label158; } set { _Label158 = value; } }
        internal virtual Label Label159 { get { return _Label159; } set { _Label159 = value; } }
        internal virtual Label Label160 { get { return _Label160; } set { _Label160 = value; } }
        internal virtual Label Label161 { get { return _Label161; } set { _Label161 = value; } }
        internal virtual Label Label162 { get { return _Label162; } set { _Label162 = value; } }
        internal virtual Label Label163 { get { return _Label163; } set { _Label163 = value; } }
        internal virtual Label Label164 { get { return _Label164; } set { _Label164 = value; } }
        internal virtual Label Label165 { get { return _Label165; } set { _Label165 = value; } }
        internal virtual Label Label166 { get { return _Label166; } set { _Label166 = value; } }
        internal virtual Label Label167 { get { return _Label167; } set { _Label167 = value; } }
        internal virtual Label Label168 { get { return _Label168; } set { _Label168 = value; } }
        internal virtual Label Label169 { get { return _Label169; } set { _Label169 = value; } }
        internal virtual Label Label170 { get { return _Label170; } set { _Label170 = value; } }
        internal virtual Label Label171 { get { return _Label171; } set { _Label171 = value; } }
        internal virtual Label Label172 { get { return _Label172; } set { _Label172 = value; } }
        internal virtual Label Label173 { get { return _Label173; } set { _Label173 = value; } }
        internal virtual Label Label174 { get { return _Label174; } set { _Label174 = value; } }
        /// <summary>
        /// Panel6 starts the _6_ properties. Its plain members include txt_6_deptmain, the
        /// txt_6_depser_in/_ft and txt_6_ser_in/_ft pairs, cmb_6_testedto, cmb_6_testedwith and
        /// txt_6_psigmin; it has no coating combo. Its four wired combos follow the _l_ pattern:
        /// two Leave-only, two Enter and Leave.
        /// </summary>
        internal virtual Panel Panel6 { get { return _Panel6; } set { _Panel6 = value; } }
        internal virtual TextBox txt_6_lenmtrtomain { get { return _txt_6_lenmtrtomain; } set { _txt_6_lenmtrtomain = value; } }
        internal virtual Label Label119 { get { return _Label119; } set { _Label119 = value; } }
        internal virtual TextBox TextBox31 { get { return _TextBox31; } set { _TextBox31 = value; } }
        internal virtual Label Label120 { get { return _Label120; } set { _Label120 = value; } }
        internal virtual TextBox TextBox30 { get { return _TextBox30; } set { _TextBox30 = value; } }
        internal virtual TextBox txt_6_depser_in { get { return _txt_6_depser_in; } set { _txt_6_depser_in = value; } }
        internal virtual TextBox txt_6_depser_ft { get { return _txt_6_depser_ft; } set { _txt_6_depser_ft = value; } }
        internal virtual Label Label121 { get { return _Label121; } set { _Label121 = value; } }
        internal virtual Label Label122 { get { return _Label122; } set { _Label122 = value; } }
        internal virtual TextBox txt_6_ser_in { get { return _txt_6_ser_in; } set { _txt_6_ser_in = value; } }
        internal virtual TextBox txt_6_ser_ft { get { return _txt_6_ser_ft; } set { _txt_6_ser_ft = value; } }
        internal virtual Label Label123 { get { return _Label123; } set { _Label123 = value; } }
        internal virtual Label Label124 { get { return _Label124; } set { _Label124 = value; } }
        internal virtual TextBox TextBox29 { get { return _TextBox29; } set { _TextBox29 = value; } }
        internal virtual TextBox TextBox28 { get { return _TextBox28; } set { _TextBox28 = value; } }
        internal virtual ComboBox cmb_6_pipekind { get { return _cmb_6_pipekind; } set { _cmb_6_pipekind = value; } }
        internal virtual ComboBox cmb_6_pipesize { get { return _cmb_6_pipesize; } set { _cmb_6_pipesize = value; } }
        internal virtual TextBox txt_6_dated { get { return _txt_6_dated; } set { _txt_6_dated = value; } }
        internal virtual ComboBox cmb_6_city { get { return _cmb_6_city; } set { _cmb_6_city = value; } }
        /// <summary>
        /// Leave goes to cmb_6_add2_1_Leave. Control.Leave is declared as EventHandler, so the
        /// handler must take (object sender, EventArgs e) for both the += and -= lines to compile.
        /// </summary>
        internal virtual ComboBox cmb_6_add2_1
        {
            get { return _cmb_6_add2_1; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_6_add2_1 != null) { _cmb_6_add2_1.Leave -= cmb_6_add2_1_Leave; } _cmb_6_add2_1 = value; if (_cmb_6_add2_1 != null) { _cmb_6_add2_1.Leave += cmb_6_add2_1_Leave; } }
        }
        internal virtual ComboBox cmb_6_add2 { get { return _cmb_6_add2; } set { _cmb_6_add2 = value; } }
        internal virtual ComboBox cmb_6_add4_1
        {
            get { return _cmb_6_add4_1; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_6_add4_1 != null) { _cmb_6_add4_1.Leave -= cmb_6_add4_1_Leave; } _cmb_6_add4_1 = value; if (_cmb_6_add4_1 != null) { _cmb_6_add4_1.Leave += cmb_6_add4_1_Leave; } }
        }
        /// <summary>
        /// Enter and Leave, both EventHandler events on Control, go to cmb_6_add4_Enter and
        /// cmb_6_add4_Leave. Enter is raised when the combo becomes the form's active control, and
        /// Leave when it stops being it.
        /// </summary>
        internal virtual ComboBox cmb_6_add4
        {
            get { return _cmb_6_add4; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_6_add4 != null) { _cmb_6_add4.Enter -= cmb_6_add4_Enter; _cmb_6_add4.Leave -= cmb_6_add4_Leave; } _cmb_6_add4 = value; if (_cmb_6_add4 != null) { _cmb_6_add4.Enter += cmb_6_add4_Enter; _cmb_6_add4.Leave += cmb_6_add4_Leave; } }
        }
        /// <summary>
        /// Enter and Leave go to the _6_ add3 handlers and are swapped together on each assignment.
        /// </summary>
        internal virtual ComboBox cmb_6_add3
        {
            get { return _cmb_6_add3; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_6_add3 != null) { _cmb_6_add3.Enter -= cmb_6_add3_Enter; _cmb_6_add3.Leave -= cmb_6_add3_Leave; } _cmb_6_add3 = value; if (_cmb_6_add3 != null) { _cmb_6_add3.Enter += cmb_6_add3_Enter; _cmb_6_add3.Leave += cmb_6_add3_Leave; } }
        }
        internal virtual TextBox txt_6_add1 { get { return _txt_6_add1; } set { _txt_6_add1 = value; } }
        internal virtual TextBox TextBox27 { get { return _TextBox27; } set { _TextBox27 = value; } }
        internal virtual TextBox TextBox26 { get { return _TextBox26; } set { _TextBox26 = value; } }
        internal virtual TextBox TextBox25 { get { return _TextBox25; } set { _TextBox25 = value; } }
        internal virtual TextBox TextBox24 { get { return _TextBox24; } set { _TextBox24 = value; } }
        internal virtual Label Label125 { get { return _Label125; } set { _Label125 = value; } }
        internal virtual TextBox txt_6_premiseno { get { return _txt_6_premiseno; } set { _txt_6_premiseno = value; } }
        internal virtual TextBox txt_6_remark { get { return _txt_6_remark; } set { _txt_6_remark = value; } }
        internal virtual Label Label126 { get { return _Label126; } set { _Label126 = value; } }
        internal virtual ComboBox cmb_6_maintype { get { return _cmb_6_maintype; } set { _cmb_6_maintype = value; } }
        internal virtual ComboBox cmb_6_mainsize { get { return _cmb_6_mainsize; } set { _cmb_6_mainsize = value; } }
        internal virtual TextBox txt_6_deptmain { get { return _txt_6_deptmain; } set { _txt_6_deptmain = value; } }
        internal virtual Label Label127 { get { return _Label127; } set { _Label127 = value; } }
        internal virtual Label Label128 { get { return _Label128; } set { _Label128 = value; } }
        internal virtual ComboBox cmb_6_testedto { get { return _cmb_6_testedto; } set { _cmb_6_testedto = value; } }
        internal virtual ComboBox cmb_6_testedwith { get { return _cmb_6_testedwith; } set { _cmb_6_testedwith = value; } }
        internal virtual TextBox txt_6_psigmin { get { return _txt_6_psigmin; } set { _txt_6_psigmin = value; } }
        internal virtual Label Label129 { get { return _Label129; } set { _Label129 = value; } }
        internal virtual Label Label130 { get { return _Label130; } set { _Label130 = value; } }
        internal virtual Label Label131 { get { return _Label131; } set { _Label131 = value; } }
        internal virtual Label Label132 { get { return _Label132; } set { _Label132 = value; } }
        internal virtual Label Label133 { get { return _Label133; } set { _Label133 = value; } }
        internal virtual Label Label134 { get { return _Label134; } set { _Label134 = value; } }
        internal virtual Label Label135 { get { return _Label135; } set { _Label135 = value; } }
        internal virtual Label Label136 { get { return _Label136; } set { _Label136 = value; } }
        internal virtual Label Label137 { get { return _Label137; } set { _Label137 = value; } }
        internal virtual Label Label138 { get { return _Label138; } set { _Label138 = value; } }
        internal virtual Label Label139 { get { return _Label139; } set { _Label139 = value; } }
        internal virtual Label Label140 { get { return _Label140; } set { _Label140 = value; } }
        internal virtual Label Label141 { get { return _Label141; } set { _Label141 = value; } }
        internal virtual Label Label142 { get { return _Label142; } set { _Label142 = value; } }
        internal virtual Label Label143 { get { return _Label143; } set { _Label143 = value; } }
        internal virtual Label Label144 { get { return _Label144; } set { _Label144 = value; } }
        internal virtual Label Label145 { get { return _Label145; } set { _Label145 = value; } }
        internal virtual Label Label146 { get { return _Label146; } set { _Label146 = value; } }
        internal virtual Label Label147 { get { return _Label147; } set { _Label147 = value; } }
        /// <summary>
        /// Panel5 starts the _5_ properties. Its plain members include txt_5_taxd, txt_5_soil,
        /// txt_5_serv, txt_5_pave and txt_5_fit, and the _ft-only boxes txt_5_propln_ft,
        /// txt_5_depser_ft and txt_5_ser_ft. The wired combos are add4_1 and add2_1 on Leave, and
        /// add4 and add3 on Enter and Leave.
        /// </summary>
        internal virtual Panel Panel5 { get { return _Panel5; } set { _Panel5 = value; } }
        internal virtual Label Label118 { get { return _Label118; } set { _Label118 = value; } }
        internal virtual TextBox txt_5_premiseno { get { return _txt_5_premiseno; } set { _txt_5_premiseno = value; } }
        internal virtual TextBox txt_5_taxd { get { return _txt_5_taxd; } set { _txt_5_taxd = value; } }
        internal virtual TextBox txt_5_soil { get { return _txt_5_soil; } set { _txt_5_soil = value; } }
        internal virtual TextBox txt_5_serv { get { return _txt_5_serv; } set { _txt_5_serv = value; } }
        internal virtual TextBox txt_5_pave { get { return _txt_5_pave; } set { _txt_5_pave = value; } }
        internal virtual TextBox txt_5_fit { get { return _txt_5_fit; } set { _txt_5_fit = value; } }
        internal virtual TextBox txt_5_remark { get { return _txt_5_remark; } set { _txt_5_remark = value; } }
        internal virtual TextBox txt_5_propln_ft { get { return _txt_5_propln_ft; } set { _txt_5_propln_ft = value; } }
        internal virtual TextBox txt_5_depser_ft { get { return _txt_5_depser_ft; } set { _txt_5_depser_ft = value; } }
        internal virtual TextBox txt_5_ser_ft { get { return _txt_5_ser_ft; } set { _txt_5_ser_ft = value; } }
        internal virtual ComboBox cmb_5_pipekind { get { return _cmb_5_pipekind; } set { _cmb_5_pipekind = value; } }
        internal virtual ComboBox cmb_5_pipesize { get { return _cmb_5_pipesize; } set { _cmb_5_pipesize = value; } }
        internal virtual ComboBox cmb_5_city { get { return _cmb_5_city; } set { _cmb_5_city = value; } }
        internal virtual Label Label103 { get { return _Label103; } set { _Label103 = value; } }
        internal virtual TextBox txt_5_dated { get { return _txt_5_dated; } set { _txt_5_dated = value; } }
        internal virtual TextBox txt_5_serno { get { return _txt_5_serno; } set { _txt_5_serno = value; } }
        internal virtual Label Label104 { get { return _Label104; } set { _Label104 = value; } }
        /// <summary>
        /// Leave goes to cmb_5_add4_1_Leave. The handler follows the combo object assigned here,
        /// not a place on the form, so moving the same combo to another parent control keeps it
        /// wired.
        /// </summary>
        internal virtual ComboBox cmb_5_add4_1
        {
            get { return _cmb_5_add4_1; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_5_add4_1 != null) { _cmb_5_add4_1.Leave -= cmb_5_add4_1_Leave; } _cmb_5_add4_1 = value; if (_cmb_5_add4_1 != null) { _cmb_5_add4_1.Leave += cmb_5_add4_1_Leave; } }
        }
        internal virtual ComboBox cmb_5_add2_1
        {
            get { return _cmb_5_add2_1; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_5_add2_1 != null) { _cmb_5_add2_1.Leave -= cmb_5_add2_1_Leave; } _cmb_5_add2_1 = value; if (_cmb_5_add2_1 != null) { _cmb_5_add2_1.Leave += cmb_5_add2_1_Leave; } }
        }
        internal virtual ComboBox cmb_5_add2 { get { return _cmb_5_add2; } set { _cmb_5_add2 = value; } }
        /// <summary>
        /// Enter and Leave go to cmb_5_add4_Enter and cmb_5_add4_Leave. Both removals come before
        /// the store, so the pair moves from the old combo to the new one within one locked call.
        /// </summary>
        internal virtual ComboBox cmb_5_add4
        {
            get { return _cmb_5_add4; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_5_add4 != null) { _cmb_5_add4.Enter -= cmb_5_add4_Enter; _cmb_5_add4.Leave -= cmb_5_add4_Leave; } _cmb_5_add4 = value; if (_cmb_5_add4 != null) { _cmb_5_add4.Enter += cmb_5_add4_Enter; _cmb_5_add4.Leave += cmb_5_add4_Leave; } }
        }
        internal virtual ComboBox cmb_5_add3
        {
            get { return _cmb_5_add3; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_5_add3 != null) { _cmb_5_add3.Enter -= cmb_5_add3_Enter; _cmb_5_add3.Leave -= cmb_5_add3_Leave; } _cmb_5_add3 = value; if (_cmb_5_add3 != null) { _cmb_5_add3.Enter += cmb_5_add3_Enter; _cmb_5_add3.Leave += cmb_5_add3_Leave; } }
        }
        internal virtual TextBox txt_5_add1 { get { return _txt_5_add1; } set { _txt_5_add1 = value; } }
        internal virtual Label Label105 { get { return _Label105; } set { _Label105 = value; } }
        internal virtual Label Label106 { get { return _Label106; } set { _Label106 = value; } }
        internal virtual Label Label107 { get { return _Label107; } set { _Label107 = value; } }
        internal virtual Label Label108 { get { return _Label108; } set { _Label108 = value; } }
        /// <summary>
        /// CheckBox13 and CheckBox14 are declared among the _5_ properties but carry no group
        /// infix. Both are plain, as are CheckBox1 through CheckBox12 and CheckBox15 elsewhere in
        /// this file.
        /// </summary>
        internal virtual CheckBox CheckBox13 { get { return _CheckBox13; } set { _CheckBox13 = value; } }
        internal virtual CheckBox CheckBox14 { get { return _CheckBox14; } set { _CheckBox14 = value; } }
        internal virtual Label Label109 { get { return _Label109; } set { _Label109 = value; } }
        internal virtual Label Label110 { get { return _Label110; } set { _Label110 = value; } }
        internal virtual Label Label111 { get { return _Label111; } set { _Label111 = value; } }
        internal virtual Label Label112 { get { return _Label112; } set { _Label112 = value; } }
        internal virtual Label Label113 { get { return _Label113; } set { _Label113 = value; } }
        internal virtual Label Label114 { get { return _Label114; } set { _Label114 = value; } }
        internal virtual Label Label115 { get { return _Label115; } set { _Label115 = value; } }
        internal virtual Label Label116 { get { return _Label116; } set { _Label116 = value; } }
        internal virtual Label Label117 { get { return _Label117; } set { _Label117 = value; } }
        /// <summary>
        /// Panel4 starts the _4_ properties. Plain members include cmb_4_condition,
        /// txt_4_sceginspect, cmb_4_pressure, txt_4_name, txt_4_foreman and txt_4_installedby. The
        /// four wired combos match the _5_ group, here bound to _4_ handlers.
        /// </summary>
        internal virtual Panel Panel4 { get { return _Panel4; } set { _Panel4 = value; } }
        internal virtual ComboBox cmb_4_condition { get { return _cmb_4_condition; } set { _cmb_4_condition = value; } }
        internal virtual TextBox txt_4_deptmain { get { return _txt_4_deptmain; } set { _txt_4_deptmain = value; } }
        internal virtual Label Label81 { get { return _Label81; } set { _Label81 = value; } }
        internal virtual TextBox txt_4_sceginspect { get { return _txt_4_sceginspect; } set { _txt_4_sceginspect = value; } }
        internal virtual Label Label82 { get { return _Label82; } set { _Label82 = value; } }
        /// <summary>
        /// txt_pups has no group infix even though it is declared among the _4_ properties. It is a
        /// plain text box, and nothing here ties it to Panel4.
        /// </summary>
        internal virtual TextBox txt_pups { get { return _txt_pups; } set { _txt_pups = value; } }
        internal virtual Label Label83 { get { return _Label83; } set { _Label83 = value; } }
        internal virtual ComboBox cmb_4_testedto { get { return _cmb_4_testedto; } set { _cmb_4_testedto = value; } }
        internal virtual ComboBox cmb_4_testedwith { get { return _cmb_4_testedwith; } set { _cmb_4_testedwith = value; } }
        internal virtual TextBox txt_4_foreman { get { return _txt_4_foreman; } set { _txt_4_foreman = value; } }
        internal virtual TextBox txt_4_installedby { get { return _txt_4_installedby; } set { _txt_4_installedby = value; } }
        internal virtual TextBox txt_4_psigmin { get { return _txt_4_psigmin; } set { _txt_4_psigmin = value; } }
        internal virtual Label Label84 { get { return _Label84; } set { _Label84 = value; } }
        internal virtual Label Label85 { get { return _Label85; } set { _Label85 = value; } }
        internal virtual Label Label86 { get { return _Label86; } set { _Label86 = value; } }
        internal virtual Label Label87 { get { return _Label87; } set { _Label87 = value; } }
        internal virtual Label Label88 { get { return _Label88; } set { _Label88 = value; } }
        internal virtual Label Label89 { get { return _Label89; } set { _Label89 = value; } }
        internal virtual Label Label90 { get { return _Label90; } set { _Label90 = value; } }
        internal virtual CheckBox CheckBox15 { get { return _CheckBox15; } set { _CheckBox15 = value; } }
        internal virtual ComboBox cmb_4_city { get { return _cmb_4_city; } set { _cmb_4_city = value; } }
        internal virtual TextBox txt_4_dated { get { return _txt_4_dated; } set { _txt_4_dated = value; } }
        internal virtual TextBox txt_4_name { get { return _txt_4_name; } set { _txt_4_name = value; } }
        internal virtual Label Label91 { get { return _Label91; } set { _Label91 = value; } }
        internal virtual Label Label92 { get { return _Label92; } set { _Label92 = value; } }
        internal virtual Label Label93 { get { return _Label93; } set { _Label93 = value; } }
        /// <summary>
        /// Leave goes to cmb_4_add4_1_Leave. This is one of twelve add4_1 combos wired on Leave;
        /// the _y_ and _w_ ones are plain.
        /// </summary>
        internal virtual ComboBox cmb_4_add4_1
        {
            get { return _cmb_4_add4_1; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_4_add4_1 != null) { _cmb_4_add4_1.Leave -= cmb_4_add4_1_Leave; } _cmb_4_add4_1 = value; if (_cmb_4_add4_1 != null) { _cmb_4_add4_1.Leave += cmb_4_add4_1_Leave; } }
        }
        internal virtual ComboBox cmb_4_add2_1
        {
            get { return _cmb_4_add2_1; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_4_add2_1 != null) { _cmb_4_add2_1.Leave -= cmb_4_add2_1_Leave; } _cmb_4_add2_1 = value; if (_cmb_4_add2_1 != null) { _cmb_4_add2_1.Leave += cmb_4_add2_1_Leave; } }
        }
        internal virtual ComboBox cmb_4_add2 { get { return _cmb_4_add2; } set { _cmb_4_add2 = value; } }
        /// <summary>
        /// Enter and Leave. Eleven add4 combos in this file carry both events. cmb_q_add4 and
        /// cmb_y_add4 carry only Enter, and cmb_w_add4 only Leave.
        /// </summary>
        internal virtual ComboBox cmb_4_add4
        {
            get { return _cmb_4_add4; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_4_add4 != null) { _cmb_4_add4.Enter -= cmb_4_add4_Enter; _cmb_4_add4.Leave -= cmb_4_add4_Leave; } _cmb_4_add4 = value; if (_cmb_4_add4 != null) { _cmb_4_add4.Enter += cmb_4_add4_Enter; _cmb_4_add4.Leave += cmb_4_add4_Leave; } }
        }
        /// <summary>
        /// Enter and Leave go to cmb_4_add3_Enter and cmb_4_add3_Leave, moved as a pair.
        /// </summary>
        internal virtual ComboBox cmb_4_add3
        {
            get { return _cmb_4_add3; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_4_add3 != null) { _cmb_4_add3.Enter -= cmb_4_add3_Enter; _cmb_4_add3.Leave -= cmb_4_add3_Leave; } _cmb_4_add3 = value; if (_cmb_4_add3 != null) { _cmb_4_add3.Enter += cmb_4_add3_Enter; _cmb_4_add3.Leave += cmb_4_add3_Leave; } }
        }
        internal virtual TextBox txt_4_add1 { get { return _txt_4_add1; } set { _txt_4_add1 = value; } }
        internal virtual Label Label94 { get { return _Label94; } set { _Label94 = value; } }
        /// <summary>
        /// Each group has a plain premiseno text box, from txt_q_premiseno to txt_x_premiseno. None
        /// has an event wired in this file.
        /// </summary>
        internal virtual TextBox txt_4_premiseno { get { return _txt_4_premiseno; } set { _txt_4_premiseno = value; } }
        internal virtual TextBox txt_4_remark { get { return _txt_4_remark; } set { _txt_4_remark = value; } }
        internal virtual Label Label95 { get { return _Label95; } set { _Label95 = value; } }
        internal virtual Label Label96 { get { return _Label96; } set { _Label96 = value; } }
        internal virtual ComboBox cmb_4_maintype { get { return _cmb_4_maintype; } set { _cmb_4_maintype = value; } }
        internal virtual ComboBox cmb_4_mainsize { get { return _cmb_4_mainsize; } set { _cmb_4_mainsize = value; } }
        internal virtual Label Label97 { get { return _Label97; } set { _Label97 = value; } }
        internal virtual TextBox txt_4_lenmtrtomain { get { return _txt_4_lenmtrtomain; } set { _txt_4_lenmtrtomain = value; } }
        internal virtual Label Label98 { get { return _Label98; } set { _Label98 = value; } }
        internal virtual ComboBox cmb_4_pipekind { get { return _cmb_4_pipekind; } set { _cmb_4_pipekind = value; } }
        internal virtual ComboBox cmb_4_pipesize { get { return _cmb_4_pipesize; } set { _cmb_4_pipesize = value; } }
        internal virtual Label Label99 { get { return _Label99; } set { _Label99 = value; } }
        internal virtual ComboBox cmb_4_pressure { get { return _cmb_4_pressure; } set { _cmb_4_pressure = value; } }
        internal virtual Label Label100 { get { return _Label100; } set { _Label100 = value; } }
        internal virtual Label Label101 { get { return _Label101; } set { _Label101 = value; } }
        internal virtual Label Label102 { get { return _Label102; } set { _Label102 = value; } }
        /// <summary>
        /// pnl_yellow starts the _y_ properties, the least wired group of add combos. cmb_y_add2_1
        /// and cmb_y_add4_1 are plain, cmb_y_add4 has Enter only, and cmb_y_add3 has Enter and
        /// Leave. txt_y_subdiv, txt_y_name and the _in/_ft pairs for propln, mainln, depser and ser
        /// are all plain.
        /// </summary>
        internal virtual Panel pnl_yellow { get { return _pnl_yellow; } set { _pnl_yellow = value; } }
        internal virtual Label Label63 { get { return _Label63; } set { _Label63 = value; } }
        /// <summary>
        /// Plain, unlike twelve of the fourteen add2_1 combos in this file, so leaving it runs no
        /// handler from here.
        /// </summary>
        internal virtual ComboBox cmb_y_add2_1 { get { return _cmb_y_add2_1; } set { _cmb_y_add2_1 = value; } }
        internal virtual ComboBox cmb_y_add2 { get { return _cmb_y_add2; } set { _cmb_y_add2 = value; } }
        /// <summary>
        /// cmb_y_add4_1 is plain as well. It and cmb_w_add4_1 are the two add4_1 combos with no
        /// Leave handler.
        /// </summary>
        internal virtual ComboBox cmb_y_add4_1 { get { return _cmb_y_add4_1; } set { _cmb_y_add4_1 = value; } }
        internal virtual TextBox txt_y_premiseno { get { return _txt_y_premiseno; } set { _txt_y_premiseno = value; } }
        /// <summary>
        /// Enter only, to cmb_y_add4_Enter. This matches cmb_q_add4 rather than the Enter-and-Leave
        /// wiring most groups use.
        /// </summary>
        internal virtual ComboBox cmb_y_add4
        {
            get { return _cmb_y_add4; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_y_add4 != null) { _cmb_y_add4.Enter -= cmb_y_add4_Enter; } _cmb_y_add4 = value; if (_cmb_y_add4 != null) { _cmb_y_add4.Enter += cmb_y_add4_Enter; } }
        }
        /// <summary>
        /// Enter and Leave go to cmb_y_add3_Enter and cmb_y_add3_Leave. In the _y_ group this is
        /// the only combo whose exit runs a handler.
        /// </summary>
        internal virtual ComboBox cmb_y_add3
        {
            get { return _cmb_y_add3; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_y_add3 != null) { _cmb_y_add3.Enter -= cmb_y_add3_Enter; _cmb_y_add3.Leave -= cmb_y_add3_Leave; } _cmb_y_add3 = value; if (_cmb_y_add3 != null) { _cmb_y_add3.Enter += cmb_y_add3_Enter; _cmb_y_add3.Leave += cmb_y_add3_Leave; } }
        }
        internal virtual ComboBox cmb_y_pressure { get { return _cmb_y_pressure; } set { _cmb_y_pressure = value; } }
        internal virtual ComboBox cmb_y_maintype { get { return _cmb_y_maintype; } set { _cmb_y_maintype = value; } }
        internal virtual ComboBox cmb_y_pipekind { get { return _cmb_y_pipekind; } set { _cmb_y_pipekind = value; } }
        internal virtual ComboBox cmb_y_testedto { get { return _cmb_y_testedto; } set { _cmb_y_testedto = value; } }
        internal virtual ComboBox cmb_y_testedwith { get { return _cmb_y_testedwith; } set { _cmb_y_testedwith = value; } }
        internal virtual ComboBox cmb_y_mainsize { get { return _cmb_y_mainsize; } set { _cmb_y_mainsize = value; } }
        internal virtual ComboBox cmb_y_tapzize { get { return _cmb_y_tapzize; } set { _cmb_y_tapzize = value; } }
        internal virtual ComboBox cmb_y_pipesize { get { return _cmb_y_pipesize; } set { _cmb_y_pipesize = value; } }
        internal virtual ComboBox cmb_y_city { get { return _cmb_y_city; } set { _cmb_y_city = value; } }
        internal virtual Label Label31 { get { return _Label31; } set { _Label31 = value; } }
        internal virtual TextBox txt_y_remark { get { return _txt_y_remark; } set { _txt_y_remark = value; } }
        internal virtual TextBox txt_y_foreman { get { return _txt_y_foreman; } set { _txt_y_foreman = value; } }
        internal virtual TextBox txt_y_installedby { get { return _txt_y_installedby; } set { _txt_y_installedby = value; } }
        internal virtual TextBox txt_y_psigmin { get { return _txt_y_psigmin; } set { _txt_y_psigmin = value; } }
        internal virtual Label Label30 { get { return _Label30; } set { _Label30 = value; } }
        internal virtual TextBox txt_y_deptmain { get { return _txt_y_deptmain; } set { _txt_y_deptmain = value; } }
        internal virtual TextBox txt_y_propln_in { get { return _txt_y_propln_in; } set { _txt_y_propln_in = value; } }
        internal virtual TextBox txt_y_propln_ft { get { return _txt_y_propln_ft; } set { _txt_y_propln_ft = value; } }
        internal virtual Label Label25 { get { return _Label25; } set { _Label25 = value; } }
        internal virtual Label Label29 { get { return _Label29; } set { _Label29 = value; } }
        internal virtual TextBox txt_y_mainln_in { get { return _txt_y_mainln_in; } set { _txt_y_mainln_in = value; } }
        internal virtual TextBox txt_y_mainln_ft { get { return _txt_y_mainln_ft; } set { _txt_y_mainln_ft = value; } }
        internal virtual Label Label24 { get { return _Label24; } set { _Label24 = value; } }
        internal virtual Label Label28 { get { return _Label28; } set { _Label28 = value; } }
        internal virtual TextBox txt_y_depser_in { get { return _txt_y_depser_in; } set { _txt_y_depser_in = value; } }
        internal virtual TextBox txt_y_depser_ft { get { return _txt_y_depser_ft; } set { _txt_y_depser_ft = value; } }
        internal virtual TextBox txt_y_ser_in { get { return _txt_y_ser_in; } set { _txt_y_ser_in = value; } }
        internal virtual TextBox txt_y_ser_ft { get { return _txt_y_ser_ft; } set { _txt_y_ser_ft = value; } }
        internal virtual TextBox txt_y_serno { get { return _txt_y_serno; } set { _txt_y_serno = value; } }
        internal virtual TextBox txt_y_subdiv { get { return _txt_y_subdiv; } set { _txt_y_subdiv = value; } }
        internal virtual TextBox txt_y_dated { get { return _txt_y_dated; } set { _txt_y_dated = value; } }
        internal virtual TextBox txt_y_add1 { get { return _txt_y_add1; } set { _txt_y_add1 = value; } }
        internal virtual TextBox txt_y_name { get { return _txt_y_name; } set { _txt_y_name = value; } }
        internal virtual Label Label27 { get { return _Label27; } set { _Label27 = value; } }
        internal virtual Label Label26 { get { return _Label26; } set { _Label26 = value; } }
        internal virtual Label Label23 { get { return _Label23; } set { _Label23 = value; } }
        internal virtual Label Label22 { get { return _Label22; } set { _Label22 = value; } }
        internal virtual Label Label21 { get { return _Label21; } set { _Label21 = value; } }
        internal virtual Label Label20 { get { return _Label20; } set { _Label20 = value; } }
        internal virtual Label Label19 { get { return _Label19; } set { _Label19 = value; } }
        internal virtual Label Label18 { get { return _Label18; } set { _Label18 = value; } }
        internal virtual Label Label17 { get { return _Label17; } set { _Label17 = value; } }
        internal virtual Label Label16 { get { return _Label16; } set { _Label16 = value; } }
        internal virtual Label Label15 { get { return _Label15; } set { _Label15 = value; } }
        internal virtual Label Label14 { get { return _Label14; } set { _Label14 = value; } }
        internal virtual Label Label13 { get { return _Label13; } set { _Label13 = value; } }
        internal virtual Label Label12 { get { return _Label12; } set { _Label12 = value; } }
        internal virtual Label Label11 { get { return _Label11; } set { _Label11 = value; } }
        internal virtual Label Label10 { get { return _Label10; } set { _Label10 = value; } }
        internal virtual Label Label9 { get { return _Label9; } set { _Label9 = value; } }
        internal virtual Label Label8 { get { return _Label8; } set { _Label8 = value; } }
        internal virtual Label Label7 { get { return _Label7; } set { _Label7 = value; } }
        internal virtual Label Label6 { get { return _Label6; } set { _Label6 = value; } }
        internal virtual Label Label5 { get { return _Label5; } set { _Label5 = value; } }
        internal virtual Label Label4 { get { return _Label4; } set { _Label4 = value; } }
        internal virtual Label Label3 { get { return _Label3; } set { _Label3 = value; } }
        internal virtual Label Label2 { get { return _Label2; } set { _Label2 = value; } }
        internal virtual Label Label1 { get { return _Label1; } set { _Label1 = value; } }
        /// <summary>
        /// pnl_orange starts the _3_ properties, beginning with cmb_3_city and Label367. The wired
        /// combos are add4_1 and add2_1 on Leave, and add4 and add3 on Enter and Leave, each with a
        /// _3_ handler. txt_3_installedby, cmb_3_tapzize, cmb_3_pressure and the _ft boxes for
        /// propln, depser, mainln and ser are plain.
        /// </summary>
        internal virtual Panel pnl_orange { get { return _pnl_orange; } set { _pnl_orange = value; } }
        internal virtual ComboBox cmb_3_city { get { return _cmb_3_city; } set { _cmb_3_city = value; } }
        internal virtual Label Label367 { get { return _Label367; } set { _Label367 = value; } }
        /// <summary>
        /// Leave goes to cmb_3_add4_1_Leave. A combo swapped out through this property stops
        /// raising it.
        /// </summary>
        internal virtual ComboBox cmb_3_add4_1
        {
            get { return _cmb_3_add4_1; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_3_add4_1 != null) { _cmb_3_add4_1.Leave -= cmb_3_add4_1_Leave; } _cmb_3_add4_1 = value; if (_cmb_3_add4_1 != null) { _cmb_3_add4_1.Leave += cmb_3_add4_1_Leave; } }
        }
        internal virtual ComboBox cmb_3_add2_1
        {
            get { return _cmb_3_add2_1; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_3_add2_1 != null) { _cmb_3_add2_1.Leave -= cmb_3_add2_1_Leave; } _cmb_3_add2_1 = value; if (_cmb_3_add2_1 != null) { _cmb_3_add2_1.Leave += cmb_3_add2_1_Leave; } }
        }
        internal virtual ComboBox cmb_3_add2 { get { return _cmb_3_add2; } set { _cmb_3_add2 = value; } }
        /// <summary>
        /// Enter and Leave go to cmb_3_add4_Enter and cmb_3_add4_Leave, moved from the previous
        /// combo in one locked setter.
        /// </summary>
        internal virtual ComboBox cmb_3_add4
        {
            get { return _cmb_3_add4; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_3_add4 != null) { _cmb_3_add4.Enter -= cmb_3_add4_Enter; _cmb_3_add4.Leave -= cmb_3_add4_Leave; } _cmb_3_add4 = value; if (_cmb_3_add4 != null) { _cmb_3_add4.Enter += cmb_3_add4_Enter; _cmb_3_add4.Leave += cmb_3_add4_Leave; } }
        }
        /// <summary>
        /// Enter and Leave go to the _3_ add3 handlers. The getter is not locked, so reading the
        /// property never waits on a setter running on another thread.
        /// </summary>
        internal virtual ComboBox cmb_3_add3
        {
            get { return _cmb_3_add3; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_3_add3 != null) { _cmb_3_add3.Enter -= cmb_3_add3_Enter; _cmb_3_add3.Leave -= cmb_3_add3_Leave; } _cmb_3_add3 = value; if (_cmb_3_add3 != null) { _cmb_3_add3.Enter += cmb_3_add3_Enter; _cmb_3_add3.Leave += cmb_3_add3_Leave; } }
        }
        internal virtual TextBox txt_3_add1 { get { return _txt_3_add1; } set { _txt_3_add1 = value; } }
        internal virtual Label Label65 { get { return _Label65; } set { _Label65 = value; } }
        internal virtual TextBox txt_3_premiseno { get { return _txt_3_premiseno; } set { _txt_3_premiseno = value; } }
        internal virtual TextBox txt_3_remark { get { return _txt_3_remark; } set { _txt_3_remark = value; } }
        internal virtual Label Label66 { get { return _Label66; } set { _Label66 = value; } }
        internal virtual TextBox txt_3_dated { get { return _txt_3_dated; } set { _txt_3_dated = value; } }
        internal virtual Label Label67 { get { return _Label67; } set { _Label67 = value; } }
        internal virtual TextBox txt_3_installedby { get { return _txt_3_installedby; } set { _txt_3_installedby = value; } }
        internal virtual Label Label68 { get { return _Label68; } set { _Label68 = value; } }
        internal virtual ComboBox cmb_3_tapzize { get { return _cmb_3_tapzize; } set { _cmb_3_tapzize = value; } }
        internal virtual Label Label69 { get { return _Label69; } set { _Label69 = value; } }
        internal virtual Label Label70 { get { return _Label70; } set { _Label70 = value; } }
        internal virtual ComboBox cmb_3_maintype { get { return _cmb_3_maintype; } set { _cmb_3_maintype = value; } }
        internal virtual ComboBox cmb_3_mainsize { get { return _cmb_3_mainsize; } set { _cmb_3_mainsize = value; } }
        internal virtual Label Label71 { get { return _Label71; } set { _Label71 = value; } }
        internal virtual TextBox txt_3_propln_ft { get { return _txt_3_propln_ft; } set { _txt_3_propln_ft = value; } }
        internal virtual Label Label72 { get { return _Label72; } set { _Label72 = value; } }
        internal virtual TextBox txt_3_depser_ft { get { return _txt_3_depser_ft; } set { _txt_3_depser_ft = value; } }
        internal virtual Label Label73 { get { return _Label73; } set { _Label73 = value; } }
        internal virtual TextBox txt_3_mainln_ft { get { return _txt_3_mainln_ft; } set { _txt_3_mainln_ft = value; } }
        internal virtual Label Label74 { get { return _Label74; } set { _Label74 = value; } }
        internal virtual TextBox txt_3_ser_ft { get { return _txt_3_ser_ft; } set { _txt_3_ser_ft = value; } }
        internal virtual Label Label75 { get { return _Label75; } set { _Label75 = value; } }
        internal virtual ComboBox cmb_3_pipekind { get { return _cmb_3_pipekind; } set { _cmb_3_pipekind = value; } }
        internal virtual ComboBox cmb_3_pipesize { get { return _cmb_3_pipesize; } set { _cmb_3_pipesize = value; } }
        internal virtual Label Label76 { get { return _Label76; } set { _Label76 = value; } }
        internal virtual ComboBox cmb_3_pressure { get { return _cmb_3_pressure; } set { _cmb_3_pressure = value; } }
        internal virtual Label Label77 { get { return _Label77; } set { _Label77 = value; } }
        internal virtual TextBox txt_3_serno { get { return _txt_3_serno; } set { _txt_3_serno = value; } }
        internal virtual Label Label78 { get { return _Label78; } set { _Label78 = value; } }
        internal virtual Label Label79 { get { return _Label79; } set { _Label79 = value; } }
        internal virtual Label Label80 { get { return _Label80; } set { _Label80 = value; } }
        /// <summary>
        /// pnl_white starts the _w_ properties. cmb_w_add4_1 and cmb_w_add2_1 are plain, cmb_w_add4
        /// is wired on Leave only, and cmb_w_add3 on Enter and Leave. The rest, including
        /// txt_w_subdiv, txt_w_name and the txt_w_ser_in/_ft pair, are plain.
        /// </summary>
        internal virtual Panel pnl_white { get { return _pnl_white; } set { _pnl_white = value; } }
        internal virtual Label Label64 { get { return _Label64; } set { _Label64 = value; } }
        internal virtual ComboBox cmb_w_add4_1 { get { return _cmb_w_add4_1; } set { _cmb_w_add4_1 = value; } }
        internal virtual ComboBox cmb_w_add2_1 { get { return _cmb_w_add2_1; } set { _cmb_w_add2_1 = value; } }
        internal virtual ComboBox cmb_w_add2 { get { return _cmb_w_add2; } set { _cmb_w_add2 = value; } }
        /// <summary>
        /// Leave only, to cmb_w_add4_Leave. It is the one add4 combo in this file with no Enter
        /// handler, the reverse of cmb_q_add4 and cmb_y_add4.
        /// </summary>
        internal virtual ComboBox cmb_w_add4
        {
            get { return _cmb_w_add4; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_w_add4 != null) { _cmb_w_add4.Leave -= cmb_w_add4_Leave; } _cmb_w_add4 = value; if (_cmb_w_add4 != null) { _cmb_w_add4.Leave += cmb_w_add4_Leave; } }
        }
        /// <summary>
        /// Enter and Leave go to cmb_w_add3_Enter and cmb_w_add3_Leave, both moved in one locked
        /// setter.
        /// </summary>
        internal virtual ComboBox cmb_w_add3
        {
            get { return _cmb_w_add3; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_w_add3 != null) { _cmb_w_add3.Enter -= cmb_w_add3_Enter; _cmb_w_add3.Leave -= cmb_w_add3_Leave; } _cmb_w_add3 = value; if (_cmb_w_add3 != null) { _cmb_w_add3.Enter += cmb_w_add3_Enter; _cmb_w_add3.Leave += cmb_w_add3_Leave; } }
        }
        internal virtual ComboBox cmb_w_pressure { get { return _cmb_w_pressure; } set { _cmb_w_pressure = value; } }
        internal virtual ComboBox cmb_w_maintype { get { return _cmb_w_maintype; } set { _cmb_w_maintype = value; } }
        internal virtual ComboBox cmb_w_pipekind { get { return _cmb_w_pipekind; } set { _cmb_w_pipekind = value; } }
        internal virtual Label Label33 { get { return _Label33; } set { _Label33 = value; } }
        internal virtual TextBox txt_w_add1 { get { return _txt_w_add1; } set { _txt_w_add1 = value; } }
        internal virtual ComboBox cmb_w_testedto { get { return _cmb_w_testedto; } set { _cmb_w_testedto = value; } }
        internal virtual ComboBox cmb_w_testedwith { get { return _cmb_w_testedwith; } set { _cmb_w_testedwith = value; } }
        internal virtual ComboBox cmb_w_city { get { return _cmb_w_city; } set { _cmb_w_city = value; } }
        internal virtual ComboBox cmb_w_mainsize { get { return _cmb_w_mainsize; } set { _cmb_w_mainsize = value; } }
        internal virtual Label Label37 { get { return _Label37; } set { _Label37 = value; } }
        internal virtual ComboBox cmb_w_tapzize { get { return _cmb_w_tapzize; } set { _cmb_w_tapzize = value; } }
        internal virtual Label Label38 { get { return _Label38; } set { _Label38 = value; } }
        internal virtual TextBox txt_w_subdiv { get { return _txt_w_subdiv; } set { _txt_w_subdiv = value; } }
        internal virtual ComboBox cmb_w_pipesize { get { return _cmb_w_pipesize; } set { _cmb_w_pipesize = value; } }
        internal virtual Label Label39 { get { return _Label39; } set { _Label39 = value; } }
        internal virtual TextBox txt_w_remark { get { return _txt_w_remark; } set { _txt_w_remark = value; } }
        internal virtual TextBox txt_w_foreman { get { return _txt_w_foreman; } set { _txt_w_foreman = value; } }
        internal virtual TextBox txt_w_installedby { get { return _txt_w_installedby; } set { _txt_w_installedby = value; } }
        internal virtual TextBox txt_w_psigmin { get { return _txt_w_psigmin; } set { _txt_w_psigmin = value; } }
        internal virtual Label Label40 { get { return _Label40; } set { _Label40 = value; } }
        internal virtual TextBox txt_w_deptmain { get { return _txt_w_deptmain; } set { _txt_w_deptmain = value; } }
        internal virtual TextBox txt_w_depser_ft { get { return _txt_w_depser_ft; } set { _txt_w_depser_ft = value; } }
        internal virtual TextBox txt_w_ser_in { get { return _txt_w_ser_in; } set { _txt_w_ser_in = value; } }
        internal virtual TextBox txt_w_ser_ft { get { return _txt_w_ser_ft; } set { _txt_w_ser_ft = value; } }
        internal virtual TextBox txt_w_serno { get { return _txt_w_serno; } set { _txt_w_serno = value; } }
        internal virtual TextBox txt_w_dated { get { return _txt_w_dated; } set { _txt_w_dated = value; } }
        internal virtual TextBox txt_w_name { get { return _txt_w_name; } set { _txt_w_name = value; } }
        internal virtual Label Label41 { get { return _Label41; } set { _Label41 = value; } }
        internal virtual Label Label42 { get { return _Label42; } set { _Label42 = value; } }
        internal virtual Label Label43 { get { return _Label43; } set { _Label43 = value; } }
        internal virtual Label Label44 { get { return _Label44; } set { _Label44 = value; } }
        internal virtual Label Label45 { get { return _Label45; } set { _Label45 = value; } }
        internal virtual Label Label46 { get { return _Label46; } set { _Label46 = value; } }
        internal virtual Label Label47 { get { return _Label47; } set { _Label47 = value; } }
        internal virtual Label Label48 { get { return _Label48; } set { _Label48 = value; } }
        internal virtual Label Label49 { get { return _Label49; } set { _Label49 = value; } }
        internal virtual Label Label50 { get { return _Label50; } set { _Label50 = value; } }
        internal virtual Label Label51 { get { return _Label51; } set { _Label51 = value; } }
        internal virtual Label Label52 { get { return _Label52; } set { _Label52 = value; } }
        internal virtual Label Label53 { get { return _Label53; } set { _Label53 = value; } }
        internal virtual Label Label54 { get { return _Label54; } set { _Label54 = value; } }
        internal virtual Label Label55 { get { return _Label55; } set { _Label55 = value; } }
        internal virtual Label Label56 { get { return _Label56; } set { _Label56 = value; } }
        internal virtual Label Label57 { get { return _Label57; } set { _Label57 = value; } }
        internal virtual Label Label58 { get { return _Label58; } set { _Label58 = value; } }
        internal virtual Label Label59 { get { return _Label59; } set { _Label59 = value; } }
        internal virtual Label Label60 { get { return _Label60; } set { _Label60 = value; } }
        internal virtual TextBox txt_w_premiseno { get { return _txt_w_premiseno; } set { _txt_w_premiseno = value; } }
        /// <summary>
        /// btn_reset is plain: its setter attaches no Click handler. Any click handling for it does
        /// not pass through this property, unlike btn_rewind and btn_submit just below.
        /// </summary>
        internal virtual Button btn_reset { get { return _btn_reset; } set { _btn_reset = value; } }
        /// <summary>
        /// Click goes to btn_rewind_Click. A Button raises Click from a mouse click and also from
        /// PerformClick on an enabled, visible button. So code that calls btn_rewind.PerformClick()
        /// runs the same handler while it is attached.
        /// </summary>
        internal virtual Button btn_rewind
        {
            get { return _btn_rewind; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_btn_rewind != null) { _btn_rewind.Click -= btn_rewind_Click; } _btn_rewind = value; if (_btn_rewind != null) { _btn_rewind.Click += btn_rewind_Click; } }
        }
        /// <summary>
        /// Click goes to btn_submit_Click. A disabled button raises no Click from the user, so
        /// toggling Enabled keeps the handler from running without unwiring it. Reassigning the
        /// property is the other way, since that moves the subscription.
        /// </summary>
        internal virtual Button btn_submit
        {
            get { return _btn_submit; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_btn_submit != null) { _btn_submit.Click -= btn_submit_Click; } _btn_submit = value; if (_btn_submit != null) { _btn_submit.Click += btn_submit_Click; } }
        }
        /// <summary>
        /// Panel8 starts the _8_ properties. Plain members include txt_8_dateabandon,
        /// cmb_8_coating, cmb_8_maintype and CheckBox1 through CheckBox12. The wired combos are
        /// add4_1 and add2_1 on Leave, and add4 and add3 on Enter and Leave.
        /// </summary>
        internal virtual Panel Panel8 { get { return _Panel8; } set { _Panel8 = value; } }
        internal virtual Label Label195 { get { return _Label195; } set { _Label195 = value; } }
        internal virtual TextBox txt_8_premiseno { get { return _txt_8_premiseno; } set { _txt_8_premiseno = value; } }
        internal virtual TextBox txt_8_remark { get { return _txt_8_remark; } set { _txt_8_remark = value; } }
        internal virtual Label Label196 { get { return _Label196; } set { _Label196 = value; } }
        internal virtual Label Label175 { get { return _Label175; } set { _Label175 = value; } }
        internal virtual ComboBox cmb_8_city { get { return _cmb_8_city; } set { _cmb_8_city = value; } }
        internal virtual TextBox TextBox19 { get { return _TextBox19; } set { _TextBox19 = value; } }
        /// <summary>
        /// Leave goes to cmb_8_add4_1_Leave. As in the other Leave-only setters, Enter is not
        /// handled, so focus arriving here runs nothing from this file.
        /// </summary>
        internal virtual ComboBox cmb_8_add4_1
        {
            get { return _cmb_8_add4_1; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_8_add4_1 != null) { _cmb_8_add4_1.Leave -= cmb_8_add4_1_Leave; } _cmb_8_add4_1 = value; if (_cmb_8_add4_1 != null) { _cmb_8_add4_1.Leave += cmb_8_add4_1_Leave; } }
        }
        internal virtual ComboBox cmb_8_add2_1
        {
            get { return _cmb_8_add2_1; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_8_add2_1 != null) { _cmb_8_add2_1.Leave -= cmb_8_add2_1_Leave; } _cmb_8_add2_1 = value; if (_cmb_8_add2_1 != null) { _cmb_8_add2_1.Leave += cmb_8_add2_1_Leave; } }
        }
        internal virtual ComboBox cmb_8_add2 { get { return _cmb_8_add2; } set { _cmb_8_add2 = value; } }
        /// <summary>
        /// Enter and Leave go to cmb_8_add4_Enter and cmb_8_add4_Leave, detached from the old combo
        /// before the field changes.
        /// </summary>
        internal virtual ComboBox cmb_8_add4
        {
            get { return _cmb_8_add4; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_8_add4 != null) { _cmb_8_add4.Enter -= cmb_8_add4_Enter; _cmb_8_add4.Leave -= cmb_8_add4_Leave; } _cmb_8_add4 = value; if (_cmb_8_add4 != null) { _cmb_8_add4.Enter += cmb_8_add4_Enter; _cmb_8_add4.Leave += cmb_8_add4_Leave; } }
        }
        /// <summary>
        /// Enter and Leave go to the _8_ add3 handlers, in the same two-event shape as every add3
        /// setter here.
        /// </summary>
        internal virtual ComboBox cmb_8_add3
        {
            get { return _cmb_8_add3; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_8_add3 != null) { _cmb_8_add3.Enter -= cmb_8_add3_Enter; _cmb_8_add3.Leave -= cmb_8_add3_Leave; } _cmb_8_add3 = value; if (_cmb_8_add3 != null) { _cmb_8_add3.Enter += cmb_8_add3_Enter; _cmb_8_add3.Leave += cmb_8_add3_Leave; } }
        }
        internal virtual TextBox txt_8_dateabandon { get { return _txt_8_dateabandon; } set { _txt_8_dateabandon = value; } }
        internal virtual TextBox TextBox22 { get { return _TextBox22; } set { _TextBox22 = value; } }
        internal virtual TextBox txt_8_dated { get { return _txt_8_dated; } set { _txt_8_dated = value; } }
        internal virtual Label Label176 { get { return _Label176; } set { _Label176 = value; } }
        internal virtual Label Label177 { get { return _Label177; } set { _Label177 = value; } }
        internal virtual CheckBox CheckBox7 { get { return _CheckBox7; } set { _CheckBox7 = value; } }
        internal virtual CheckBox CheckBox9 { get { return _CheckBox9; } set { _CheckBox9 = value; } }
        internal virtual CheckBox CheckBox10 { get { return _CheckBox10; } set { _CheckBox10 = value; } }
        internal virtual CheckBox CheckBox11 { get { return _CheckBox11; } set { _CheckBox11 = value; } }
        internal virtual CheckBox CheckBox12 { get { return _CheckBox12; } set { _CheckBox12 = value; } }
        internal virtual CheckBox CheckBox8 { get { return _CheckBox8; } set { _CheckBox8 = value; } }
        internal virtual CheckBox CheckBox5 { get { return _CheckBox5; } set { _CheckBox5 = value; } }
        internal virtual CheckBox CheckBox6 { get { return _CheckBox6; } set { _CheckBox6 = value; } }
        internal virtual CheckBox CheckBox3 { get { return _CheckBox3; } set { _CheckBox3 = value; } }
        internal virtual CheckBox CheckBox4 { get { return _CheckBox4; } set { _CheckBox4 = value; } }
        internal virtual ComboBox cmb_8_coating { get { return _cmb_8_coating; } set { _cmb_8_coating = value; } }
        internal virtual CheckBox CheckBox2 { get { return _CheckBox2; } set { _CheckBox2 = value; } }
        internal virtual CheckBox CheckBox1 { get { return _CheckBox1; } set { _CheckBox1 = value; } }
        internal virtual Label Label178 { get { return _Label178; } set { _Label178 = value; } }
        internal virtual Label Label179 { get { return _Label179; } set { _Label179 = value; } }
        internal virtual Label Label180 { get { return _Label180; } set { _Label180 = value; } }
        internal virtual Label Label181 { get { return _Label181; } set { _Label181 = value; } }
        internal virtual Label Label182 { get { return _Label182; } set { _Label182 = value; } }
        internal virtual Label Label183 { get { return _Label183; } set { _Label183 = value; } }
        internal virtual Label Label184 { get { return _Label184; } set { _Label184 = value; } }
        internal virtual Label Label185 { get { return _Label185; } set { _Label185 = value; } }
        internal virtual Label Label186 { get { return _Label186; } set { _Label186 = value; } }
        internal virtual Label Label187 { get { return _Label187; } set { _Label187 = value; } }
        internal virtual ComboBox cmb_8_maintype { get { return _cmb_8_maintype; } set { _cmb_8_maintype = value; } }
        internal virtual ComboBox cmb_8_mainsize { get { return _cmb_8_mainsize; } set { _cmb_8_mainsize = value; } }
        internal virtual Label Label188 { get { return _Label188; } set { _Label188 = value; } }
        internal virtual Label Label189 { get { return _Label189; } set { _Label189 = value; } }
        internal virtual Label Label190 { get { return _Label190; } set { _Label190 = value; } }
        internal virtual TextBox txt_8_add1 { get { return _txt_8_add1; } set { _txt_8_add1 = value; } }
        internal virtual Label Label191 { get { return _Label191; } set { _Label191 = value; } }
        internal virtual Label Label192 { get { return _Label192; } set { _Label192 = value; } }
        internal virtual Label Label193 { get { return _Label193; } set { _Label193 = value; } }
        internal virtual Label Label194 { get { return _Label194; } set { _Label194 = value; } }
        /// <summary>
        /// Panel10 starts the _x_ properties; the panel's number and the group infix differ. Plain
        /// members include cmb_x_coating, the txt_x_mainln_ and txt_x_propln_ _in/_ft pairs and
        /// txt_x_installedby. The wired combos follow the _l_ pattern.
        /// </summary>
        internal virtual Panel Panel10 { get { return _Panel10; } set { _Panel10 = value; } }
        internal virtual Label Label226 { get { return _Label226; } set { _Label226 = value; } }
        internal virtual Label Label227 { get { return _Label227; } set { _Label227 = value; } }
        internal virtual Label Label228 { get { return _Label228; } set { _Label228 = value; } }
        internal virtual Label Label229 { get { return _Label229; } set { _Label229 = value; } }
        internal virtual ComboBox cmb_x_testedwith { get { return _cmb_x_testedwith; } set { _cmb_x_testedwith = value; } }
        internal virtual Label Label230 { get { return _Label230; } set { _Label230 = value; } }
        internal virtual ComboBox cmb_x_coating { get { return _cmb_x_coating; } set { _cmb_x_coating = value; } }
        internal virtual TextBox txt_x_lenmtrtomain { get { return _txt_x_lenmtrtomain; } set { _txt_x_lenmtrtomain = value; } }
        internal virtual ComboBox cmb_x_city { get { return _cmb_x_city; } set { _cmb_x_city = value; } }
        internal virtual TextBox txt_x_mainln_in { get { return _txt_x_mainln_in; } set { _txt_x_mainln_in = value; } }
        internal virtual TextBox txt_x_mainln_ft { get { return _txt_x_mainln_ft; } set { _txt_x_mainln_ft = value; } }
        internal virtual TextBox txt_x_propln_in { get { return _txt_x_propln_in; } set { _txt_x_propln_in = value; } }
        internal virtual TextBox txt_x_propln_ft { get { return _txt_x_propln_ft; } set { _txt_x_propln_ft = value; } }
        internal virtual Label Label231 { get { return _Label231; } set { _Label231 = value; } }
        internal virtual Label Label232 { get { return _Label232; } set { _Label232 = value; } }
        internal virtual Label Label233 { get { return _Label233; } set { _Label233 = value; } }
        internal virtual Label Label234 { get { return _Label234; } set { _Label234 = value; } }
        internal virtual TextBox TextBox10 { get { return _TextBox10; } set { _TextBox10 = value; } }
        internal virtual ComboBox cmb_x_pipekind { get { return _cmb_x_pipekind; } set { _cmb_x_pipekind = value; } }
        internal virtual ComboBox cmb_x_pipesize { get { return _cmb_x_pipesize; } set { _cmb_x_pipesize = value; } }
        internal virtual TextBox TextBox11 { get { return _TextBox11; } set { _TextBox11 = value; } }
        internal virtual Label Label235 { get { return _Label235; } set { _Label235 = value; } }
        internal virtual TextBox txt_x_premiseno { get { return _txt_x_premiseno; } set { _txt_x_premiseno = value; } }
        internal virtual TextBox txt_x_remark { get { return _txt_x_remark; } set { _txt_x_remark = value; } }
        internal virtual Label Label236 { get { return _Label236; } set { _Label236 = value; } }
        internal virtual TextBox txt_x_installedby { get { return _txt_x_installedby; } set { _txt_x_installedby = value; } }
        internal virtual ComboBox cmb_x_testedto { get { return _cmb_x_testedto; } set { _cmb_x_testedto = value; } }
        internal virtual Label Label237 { get { return _Label237; } set { _Label237 = value; } }
        internal virtual Label Label238 { get { return _Label238; } set { _Label238 = value; } }
        internal virtual Label Label239 { get { return _Label239; } set { _Label239 = value; } }
        internal virtual Label Label240 { get { return _Label240; } set { _Label240 = value; } }
        internal virtual Label Label241 { get { return _Label241; } set { _Label241 = value; } }
        internal virtual Label Label242 { get { return _Label242; } set { _Label242 = value; } }
        internal virtual Label Label243 { get { return _Label243; } set { _Label243 = value; } }
        internal virtual Label Label244 { get { return _Label244; } set { _Label244 = value; } }
        internal virtual Label Label245 { get { return _Label245; } set { _Label245 = value; } }
        internal virtual Label Label246 { get { return _Label246; } set { _Label246 = value; } }
        internal virtual Label Label247 { get { return _Label247; } set { _Label247 = value; } }
        internal virtual Label Label248 { get { return _Label248; } set { _Label248 = value; } }
        internal virtual Label Label249 { get { return _Label249; } set { _Label249 = value; } }
        internal virtual Label Label250 { get { return _Label250; } set { _Label250 = value; } }
        internal virtual TextBox TextBox12 { get { return _TextBox12; } set { _TextBox12 = value; } }
        internal virtual Label Label251 { get { return _Label251; } set { _Label251 = value; } }
        internal virtual ComboBox cmb_x_maintype { get { return _cmb_x_maintype; } set { _cmb_x_maintype = value; } }
        internal virtual ComboBox cmb_x_mainsize { get { return _cmb_x_mainsize; } set { _cmb_x_mainsize = value; } }
        internal virtual Label Label252 { get { return _Label252; } set { _Label252 = value; } }
        internal virtual TextBox TextBox17 { get { return _TextBox17; } set { _TextBox17 = value; } }
        internal virtual Label Label253 { get { return _Label253; } set { _Label253 = value; } }
        internal virtual TextBox txt_x_dated { get { return _txt_x_dated; } set { _txt_x_dated = value; } }
        internal virtual Label Label254 { get { return _Label254; } set { _Label254 = value; } }
        /// <summary>
        /// Leave goes to cmb_x_add2_1_Leave, moved to each newly assigned combo and dropped from
        /// the old one.
        /// </summary>
        internal virtual ComboBox cmb_x_add2_1
        {
            get { return _cmb_x_add2_1; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_x_add2_1 != null) { _cmb_x_add2_1.Leave -= cmb_x_add2_1_Leave; } _cmb_x_add2_1 = value; if (_cmb_x_add2_1 != null) { _cmb_x_add2_1.Leave += cmb_x_add2_1_Leave; } }
        }
        internal virtual ComboBox cmb_x_add2 { get { return _cmb_x_add2; } set { _cmb_x_add2 = value; } }
        internal virtual ComboBox cmb_x_add4_1
        {
            get { return _cmb_x_add4_1; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_x_add4_1 != null) { _cmb_x_add4_1.Leave -= cmb_x_add4_1_Leave; } _cmb_x_add4_1 = value; if (_cmb_x_add4_1 != null) { _cmb_x_add4_1.Leave += cmb_x_add4_1_Leave; } }
        }
        /// <summary>
        /// Enter and Leave go to cmb_x_add4_Enter and cmb_x_add4_Leave. Assigning null detaches
        /// both and attaches neither.
        /// </summary>
        internal virtual ComboBox cmb_x_add4
        {
            get { return _cmb_x_add4; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_x_add4 != null) { _cmb_x_add4.Enter -= cmb_x_add4_Enter; _cmb_x_add4.Leave -= cmb_x_add4_Leave; } _cmb_x_add4 = value; if (_cmb_x_add4 != null) { _cmb_x_add4.Enter += cmb_x_add4_Enter; _cmb_x_add4.Leave += cmb_x_add4_Leave; } }
        }
        /// <summary>
        /// Enter and Leave go to cmb_x_add3_Enter and cmb_x_add3_Leave, the last wired combo in
        /// this file.
        /// </summary>
        internal virtual ComboBox cmb_x_add3
        {
            get { return _cmb_x_add3; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_cmb_x_add3 != null) { _cmb_x_add3.Enter -= cmb_x_add3_Enter; _cmb_x_add3.Leave -= cmb_x_add3_Leave; } _cmb_x_add3 = value; if (_cmb_x_add3 != null) { _cmb_x_add3.Enter += cmb_x_add3_Enter; _cmb_x_add3.Leave += cmb_x_add3_Leave; } }
        }
        internal virtual TextBox txt_x_add1 { get { return _txt_x_add1; } set { _txt_x_add1 = value; } }
        internal virtual Label Label255 { get { return _Label255; } set { _Label255 = value; } }
        internal virtual Label Label256 { get { return _Label256; } set { _Label256 = value; } }
        /// <summary>
        /// chk_replace, chk_relocate, chk_split, ckh_leak, chk_retired, chk_inserted and chk_stub
        /// are plain check boxes with no group infix. ckh_leak is spelled differently from the
        /// rest, so a search for chk_ will not find it.
        /// </summary>
        internal virtual CheckBox chk_replace { get { return _chk_replace; } set { _chk_replace = value; } }
        /// <summary>
        /// BTN_READD, btn_pass, btn_flip, btn_flip2, btn_quckview and btn_create get no Click
        /// wiring from their setters. Replacing one of these buttons carries no subscription over
        /// to the new instance.
        /// </summary>
        internal virtual Button BTN_READD { get { return _BTN_READD; } set { _BTN_READD = value; } }
        internal virtual CheckBox chk_relocate { get { return _chk_relocate; } set { _chk_relocate = value; } }
        internal virtual CheckBox chk_split { get { return _chk_split; } set { _chk_split = value; } }
        internal virtual CheckBox ckh_leak { get { return _ckh_leak; } set { _ckh_leak = value; } }
        internal virtual CheckBox chk_retired { get { return _chk_retired; } set { _chk_retired = value; } }
        internal virtual CheckBox chk_inserted { get { return _chk_inserted; } set { _chk_inserted = value; } }
        internal virtual CheckBox chk_stub { get { return _chk_stub; } set { _chk_stub = value; } }
        internal virtual GroupBox GroupBox3 { get { return _GroupBox3; } set { _GroupBox3 = value; } }
        internal virtual TextBox txt_passcomment { get { return _txt_passcomment; } set { _txt_passcomment = value; } }
        internal virtual Label Label34 { get { return _Label34; } set { _Label34 = value; } }
        internal virtual Button btn_pass { get { return _btn_pass; } set { _btn_pass = value; } }
        internal virtual GroupBox GroupBox4 { get { return _GroupBox4; } set { _GroupBox4 = value; } }
        internal virtual Button btn_flip2 { get { return _btn_flip2; } set { _btn_flip2 = value; } }
        /// <summary>
        /// txt_filedesc and txt_fileid are plain text boxes; nothing here reacts when their text
        /// changes.
        /// </summary>
        internal virtual TextBox txt_filedesc { get { return _txt_filedesc; } set { _txt_filedesc = value; } }
        internal virtual TextBox txt_fileid { get { return _txt_fileid; } set { _txt_fileid = value; } }
        internal virtual Label Label36 { get { return _Label36; } set { _Label36 = value; } }
        internal virtual Label Label35 { get { return _Label35; } set { _Label35 = value; } }
        internal virtual GroupBox GroupBox2 { get { return _GroupBox2; } set { _GroupBox2 = value; } }
        internal virtual Button btn_flip { get { return _btn_flip; } set { _btn_flip = value; } }
        /// <summary>
        /// AxPdf1 is typed as the AxAcroPDFLib.AxAcroPDF ActiveX host, so the form depends on that
        /// interop library. Creating the control it holds needs the underlying ActiveX control to
        /// be registered. The property itself only stores the reference and wires no events.
        /// </summary>
        internal virtual AxAcroPDFLib.AxAcroPDF AxPdf1 { get { return _AxPdf1; } set { _AxPdf1 = value; } }
        internal virtual Button btn_quckview { get { return _btn_quckview; } set { _btn_quckview = value; } }
        /// <summary>
        /// Click goes to btn_last_Click. btn_first, btn_prev, btn_next and btn_last each have their
        /// own handler, so each button's action can be changed without touching the others. Their
        /// declaration order here, last, next, prev, first, does not affect which handler runs.
        /// </summary>
        internal virtual Button btn_last
        {
            get { return _btn_last; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_btn_last != null) { _btn_last.Click -= btn_last_Click; } _btn_last = value; if (_btn_last != null) { _btn_last.Click += btn_last_Click; } }
        }
        /// <summary>
        /// Click goes to btn_next_Click. Each click raises Click once, so the handler runs once per
        /// click; this setter adds no debouncing.
        /// </summary>
        internal virtual Button btn_next
        {
            get { return _btn_next; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_btn_next != null) { _btn_next.Click -= btn_next_Click; } _btn_next = value; if (_btn_next != null) { _btn_next.Click += btn_next_Click; } }
        }
        /// <summary>
        /// Click goes to btn_prev_Click. Swapping the button through this property leaves the
        /// previous button no longer wired to this handler.
        /// </summary>
        internal virtual Button btn_prev
        {
            get { return _btn_prev; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_btn_prev != null) { _btn_prev.Click -= btn_prev_Click; } _btn_prev = value; if (_btn_prev != null) { _btn_prev.Click += btn_prev_Click; } }
        }
        /// <summary>
        /// Click goes to btn_first_Click. Like the other wired buttons, its setter holds the form
        /// lock only while moving the subscription.
        /// </summary>
        internal virtual Button btn_first
        {
            get { return _btn_first; }
            [MethodImpl(MethodImplOptions.Synchronized)] set { if (_btn_first != null) { _btn_first.Click -= btn_first_Click; } _btn_first = value; if (_btn_first != null) { _btn_first.Click += btn_first_Click; } }
        }
        internal virtual GroupBox GroupBox6 { get { return _GroupBox6; } set { _GroupBox6 = value; } }
        /// <summary>
        /// txt_folderstr, txt_div and txt_nos are plain text boxes, and btn_create next to them has
        /// no Click wiring in this file.
        /// </summary>
        internal virtual TextBox txt_folderstr { get { return _txt_folderstr; } set { _txt_folderstr = value; } }
        internal virtual TextBox txt_div { get { return _txt_div; } set { _txt_div = value; } }
        internal virtual Button btn_create { get { return _btn_create; } set { _btn_create = value; } }
        internal virtual Label Label62 { get { return _Label62; } set { _Label62 = value; } }
        internal virtual Label Label61 { get { return _Label61; } set { _Label61 = value; } }
        /// <summary>
        /// Last property and plain: its text is read and written directly through the returned
        /// TextBox.
        /// </summary>
        internal virtual TextBox txt_nos { get { return _txt_nos; } set { _txt_nos = value; } }
    }
}
