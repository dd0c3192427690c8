/*
 * Holds the form's control references as private fields, each exposed through an internal virtual
 * property, so the rest of the form reaches every label, text box, combo box, link label, check
 * box and panel through a property rather than the field. Most properties only read and store
 * their field. Some setters also move event subscriptions: they remove handlers from the control
 * being replaced and attach them to the new one, so focus changes and link clicks reach the form's
 * handler methods. Event wiring happens only when the property, not the field, is assigned, so
 * controls must be set through the setters.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace Service_Order_DRATAVIO
{
    [DesignerGenerated()]
    public partial class frm_dataentry : Form
    {
        /// <summary>
        /// Backing field for the property below. Assigning it directly skips the setter, so the
        /// Leave and Enter handlers would be neither detached from the old combo nor attached to
        /// the new one.
        /// </summary>
        private ComboBox _cmb_100b_m_add3;
        /// <summary>
        /// Virtual and internal, so a subclass in the same assembly can override it. An override
        /// whose setter does not repeat the unsubscribe and subscribe steps would leave this combo
        /// without its focus handlers.
        /// </summary>
        virtual internal ComboBox cmb_100b_m_add3
        {
            // DebuggerNonUserCode makes the debugger step over this accessor rather than stopping
            // in it.
            [DebuggerNonUserCode()]
            get { return _cmb_100b_m_add3; }

            // Synchronized takes a lock on the form instance for the whole setter, so two
            // assignments on different threads run one after the other. The getter takes no lock.
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Delegates compare equal when they point at the same method on the same target.
                // These fresh delegate instances are therefore enough to remove the ones added by
                // an earlier call of this setter.
                EventHandler leaveHandler = cmb_100b_m_add3_Leave;
                EventHandler enterHandler = cmb_100b_m_add3_Enter;
                // On the first assignment the field is still null, so there is nothing to detach.
                // Afterwards the old combo loses both handlers before it is replaced, so a
                // discarded control no longer calls into this form.
                if (_cmb_100b_m_add3 != null)
                {
                    _cmb_100b_m_add3.Leave -= leaveHandler;
                    _cmb_100b_m_add3.Enter -= enterHandler;
                }
                // The field is updated between the two blocks, so the second block subscribes the
                // incoming control and not the one just released.
                _cmb_100b_m_add3 = value;
                // Assigning null leaves the field null and subscribes nothing, which simply
                // detaches the old control.
                if (_cmb_100b_m_add3 != null)
                {
                    // Both focus events are hooked, so the handlers run when focus moves into this
                    // combo and again when it moves away. Assigning the same combo twice removes
                    // each handler and then re-adds it, so it stays subscribed exactly once.
                    _cmb_100b_m_add3.Leave += leaveHandler;
                    _cmb_100b_m_add3.Enter += enterHandler;
                }
            }
        }

        /// <summary>
        /// Plain property with no event wiring. The setter only locks and stores, so edits to this
        /// text box raise nothing in this class and are seen only when its Text is read.
        /// </summary>
        private TextBox _txt_100b_m_add1;
        virtual internal TextBox txt_100b_m_add1 { [DebuggerNonUserCode()] get { return _txt_100b_m_add1; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _txt_100b_m_add1 = value; } }
        /// <summary>
        /// This label and the numbered labels that follow are plain references with no handlers;
        /// their setters only store the reference.
        /// </summary>
        private Label _Label425;
        virtual internal Label Label425 { [DebuggerNonUserCode()] get { return _Label425; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label425 = value; } }
        private Label _Label426;
        virtual internal Label Label426 { [DebuggerNonUserCode()] get { return _Label426; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label426 = value; } }
        private Label _Label427;
        virtual internal Label Label427 { [DebuggerNonUserCode()] get { return _Label427; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label427 = value; } }
        private Label _Label432;
        virtual internal Label Label432 { [DebuggerNonUserCode()] get { return _Label432; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label432 = value; } }
        private Label _Label396;
        virtual internal Label Label396 { [DebuggerNonUserCode()] get { return _Label396; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label396 = value; } }
        private Label _Label407;
        virtual internal Label Label407 { [DebuggerNonUserCode()] get { return _Label407; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label407 = value; } }
        private Label _Label408;
        virtual internal Label Label408 { [DebuggerNonUserCode()] get { return _Label408; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label408 = value; } }
        private Label _Label428;
        virtual internal Label Label428 { [DebuggerNonUserCode()] get { return _Label428; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label428 = value; } }
        private Label _Label429;
        virtual internal Label Label429 { [DebuggerNonUserCode()] get { return _Label429; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label429 = value; } }
        /// <summary>
        /// Like the labels above, this only stores the reference. It has no handler, so changing
        /// its Text raises nothing here.
        /// </summary>
        private Label _lblAddRef;
        virtual internal Label lblAddRef { [DebuggerNonUserCode()] get { return _lblAddRef; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _lblAddRef = value; } }

        /// <summary>
        /// Backing field for a link label whose clicks are routed through the setter below.
        /// </summary>
        private LinkLabel _lnk100blkGetInYear;
        /// <summary>
        /// Unlike the combo and text box properties, this one subscribes to LinkClicked rather than
        /// to focus events.
        /// </summary>
        virtual internal LinkLabel lnk100blkGetInYear
        {
            [DebuggerNonUserCode()]
            get { return _lnk100blkGetInYear; }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // LinkClicked is declared with LinkLabelLinkClickedEventHandler, whose arguments
                // carry the clicked link, so a plain EventHandler cannot be used here.
                LinkLabelLinkClickedEventHandler clickHandler = lnk100blkGetInYear_LinkClicked;
                if (_lnk100blkGetInYear != null)
                {
                    // Detaching from the previous link label first keeps the handler from running
                    // twice, or from a link label that has been replaced.
                    _lnk100blkGetInYear.LinkClicked -= clickHandler;
                }
                _lnk100blkGetInYear = value;
                if (_lnk100blkGetInYear != null)
                {
                    // Subscribing after the field is set attaches the handler to the control now
                    // stored. A null assignment ends with no subscription at all.
                    _lnk100blkGetInYear.LinkClicked += clickHandler;
                }
            }
        }

        /// <summary>
        /// A second link label, wired the same way but to its own handler, so clicks on the two
        /// links do not share a handler through this wiring.
        /// </summary>
        private LinkLabel _lnk100blkMiscGetInYear;
        virtual internal LinkLabel lnk100blkMiscGetInYear
        {
            [DebuggerNonUserCode()]
            get { return _lnk100blkMiscGetInYear; }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // This is a different handler method from the one above. Swapping the two names
                // would send each link's click to the other link's logic.
                LinkLabelLinkClickedEventHandler clickHandler = lnk100blkMiscGetInYear_LinkClicked;
                if (_lnk100blkMiscGetInYear != null)
                {
                    _lnk100blkMiscGetInYear.LinkClicked -= clickHandler;
                }
                // Same order as the other event-wired properties: detach from the old control,
                // replace it, then subscribe the new one.
                _lnk100blkMiscGetInYear = value;
                if (_lnk100blkMiscGetInYear != null)
                {
                    _lnk100blkMiscGetInYear.LinkClicked += clickHandler;
                }
            }
        }

        private Label _Label430;
        virtual internal Label Label430 { [DebuggerNonUserCode()] get { return _Label430; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label430 = value; } }
        private Label _Label434;
        virtual internal Label Label434 { [DebuggerNonUserCode()] get { return _Label434; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label434 = value; } }
        private Label _Label435;
        virtual internal Label Label435 { [DebuggerNonUserCode()] get { return _Label435; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label435 = value; } }
        /// <summary>
        /// Panel reference only. Assigning it does not add or move child controls; that is done
        /// through the panel's Controls collection.
        /// </summary>
        private Panel _Panel_200b_Page1;
        virtual internal Panel Panel_200b_Page1 { [DebuggerNonUserCode()] get { return _Panel_200b_Page1; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Panel_200b_Page1 = value; } }
        private Label _Label431;
        virtual internal Label Label431 { [DebuggerNonUserCode()] get { return _Label431; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label431 = value; } }
        /// <summary>
        /// The _p1 combos and text boxes here are plain references with no handlers, so their
        /// contents have to be read from the controls themselves.
        /// </summary>
        private ComboBox _cmbMedium_p1;
        virtual internal ComboBox cmbMedium_p1 { [DebuggerNonUserCode()] get { return _cmbMedium_p1; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _cmbMedium_p1 = value; } }
        private Label _Label433;
        virtual internal Label Label433 { [DebuggerNonUserCode()] get { return _Label433; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label433 = value; } }
        private TextBox _txtDepthMain_p1;
        virtual internal TextBox txtDepthMain_p1 { [DebuggerNonUserCode()] get { return _txtDepthMain_p1; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _txtDepthMain_p1 = value; } }
        private TextBox _txtRetiredQnty_p1;
        virtual internal TextBox txtRetiredQnty_p1 { [DebuggerNonUserCode()] get { return _txtRetiredQnty_p1; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _txtRetiredQnty_p1 = value; } }
        private Label _Label436;
        virtual internal Label Label436 { [DebuggerNonUserCode()] get { return _Label436; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label436 = value; } }
        private Label _Label438;
        virtual internal Label Label438 { [DebuggerNonUserCode()] get { return _Label438; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label438 = value; } }
        private TextBox _txt_200b_premiseno_p1;
        virtual internal TextBox txt_200b_premiseno_p1 { [DebuggerNonUserCode()] get { return _txt_200b_premiseno_p1; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _txt_200b_premiseno_p1 = value; } }

        /// <summary>
        /// City combo whose Leave event is routed to cmb_l_city_Leave, a handler not named after
        /// this combo. Renaming either one must keep this setter pointing at the right method.
        /// </summary>
        private ComboBox _cmb_200b_city_p1;
        virtual internal ComboBox cmb_200b_city_p1
        {
            [DebuggerNonUserCode()]
            get { return _cmb_200b_city_p1; }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Only Leave is hooked here. The handler runs when focus moves away from the
                // combo, after the user has finished typing or picking, and nothing runs when the
                // combo is entered.
                EventHandler leaveHandler = cmb_l_city_Leave;
                if (_cmb_200b_city_p1 != null)
                {
                    _cmb_200b_city_p1.Leave -= leaveHandler;
                }
                // The new combo is stored before subscribing, so the handler is attached to it and
                // not to the control just detached.
                _cmb_200b_city_p1 = value;
                if (_cmb_200b_city_p1 != null)
                {
                    _cmb_200b_city_p1.Leave += leaveHandler;
                }
            }
        }

        private Label _Label439;
        virtual internal Label Label439 { [DebuggerNonUserCode()] get { return _Label439; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label439 = value; } }
        /// <summary>
        /// The type, service, pressure and size combos below have no event wiring, so choosing a
        /// value in them triggers nothing through these properties.
        /// </summary>
        private ComboBox _cmb_main_type_p1;
        virtual internal ComboBox cmb_main_type_p1 { [DebuggerNonUserCode()] get { return _cmb_main_type_p1; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _cmb_main_type_p1 = value; } }
        private ComboBox _cmb_typeofservice_p1;
        virtual internal ComboBox cmb_typeofservice_p1 { [DebuggerNonUserCode()] get { return _cmb_typeofservice_p1; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _cmb_typeofservice_p1 = value; } }

        /// <summary>
        /// Date text box whose Leave event is routed through the setter below.
        /// </summary>
        private TextBox _txt_Retired_date_p1;
        virtual internal TextBox txt_Retired_date_p1
        {
            [DebuggerNonUserCode()]
            get { return _txt_Retired_date_p1; }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Leave fires once focus moves to another control, so the handler sees the
                // finished entry rather than each keystroke. It does not fire while the user is
                // still typing.
                EventHandler leaveHandler = txt_Retired_date_p1_Leave;
                if (_txt_Retired_date_p1 != null)
                {
                    _txt_Retired_date_p1.Leave -= leaveHandler;
                }
                _txt_Retired_date_p1 = value;
                if (_txt_Retired_date_p1 != null)
                {
                    _txt_Retired_date_p1.Leave += leaveHandler;
                }
            }
        }

        private Label _Label440;
        virtual internal Label Label440 { [DebuggerNonUserCode()] get { return _Label440; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label440 = value; } }
        private TextBox _txt_length1_p1;
        virtual internal TextBox txt_length1_p1 { [DebuggerNonUserCode()] get { return _txt_length1_p1; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _txt_length1_p1 = value; } }
        private ComboBox _cmbPressure_p1;
        virtual internal ComboBox cmbPressure_p1 { [DebuggerNonUserCode()] get { return _cmbPressure_p1; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _cmbPressure_p1 = value; } }
        private Label _Label441;
        virtual internal Label Label441 { [DebuggerNonUserCode()] get { return _Label441; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label441 = value; } }
        private Label _Label442;
        virtual internal Label Label442 { [DebuggerNonUserCode()] get { return _Label442; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label442 = value; } }
        private Label _Label443;
        virtual internal Label Label443 { [DebuggerNonUserCode()] get { return _Label443; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label443 = value; } }
        private TextBox _txtLengthRetired_p1;
        virtual internal TextBox txtLengthRetired_p1 { [DebuggerNonUserCode()] get { return _txtLengthRetired_p1; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _txtLengthRetired_p1 = value; } }
        private TextBox _txtUnitsRetired_p1;
        virtual internal TextBox txtUnitsRetired_p1 { [DebuggerNonUserCode()] get { return _txtUnitsRetired_p1; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _txtUnitsRetired_p1 = value; } }
        private ComboBox _cmbRetiredSize_p1;
        virtual internal ComboBox cmbRetiredSize_p1 { [DebuggerNonUserCode()] get { return _cmbRetiredSize_p1; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _cmbRetiredSize_p1 = value; } }
        private TextBox _txtPS_Reading_p1;
        virtual internal TextBox txtPS_Reading_p1 { [DebuggerNonUserCode()] get { return _txtPS_Reading_p1; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _txtPS_Reading_p1 = value; } }
        private ComboBox _cmbTapSize_p1;
        virtual internal ComboBox cmbTapSize_p1 { [DebuggerNonUserCode()] get { return _cmbTapSize_p1; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _cmbTapSize_p1 = value; } }
        private TextBox _txtmainToBackOfCurb_p1;
        virtual internal TextBox txtmainToBackOfCurb_p1 { [DebuggerNonUserCode()] get { return _txtmainToBackOfCurb_p1; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _txtmainToBackOfCurb_p1 = value; } }
        private ComboBox _cmb_main_size_p1;
        virtual internal ComboBox cmb_main_size_p1 { [DebuggerNonUserCode()] get { return _cmb_main_size_p1; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _cmb_main_size_p1 = value; } }
        /// <summary>
        /// ComboBox9 and TextBox50 follow the same plain pattern as the other controls without
        /// handlers.
        /// </summary>
        private ComboBox _ComboBox9;
        virtual internal ComboBox ComboBox9 { [DebuggerNonUserCode()] get { return _ComboBox9; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _ComboBox9 = value; } }
        private TextBox _TextBox50;
        virtual internal TextBox TextBox50 { [DebuggerNonUserCode()] get { return _TextBox50; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _TextBox50 = value; } }
        private Label _Label444;
        virtual internal Label Label444 { [DebuggerNonUserCode()] get { return _Label444; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label444 = value; } }
        private Label _Label445;
        virtual internal Label Label445 { [DebuggerNonUserCode()] get { return _Label445; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label445 = value; } }
        private Label _Label446;
        virtual internal Label Label446 { [DebuggerNonUserCode()] get { return _Label446; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label446 = value; } }
        private Label _Label447;
        virtual internal Label Label447 { [DebuggerNonUserCode()] get { return _Label447; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label447 = value; } }
        private Label _Label448;
        virtual internal Label Label448 { [DebuggerNonUserCode()] get { return _Label448; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label448 = value; } }
        private Label _Label449;
        virtual internal Label Label449 { [DebuggerNonUserCode()] get { return _Label449; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label449 = value; } }
        private Label _Label450;
        virtual internal Label Label450 { [DebuggerNonUserCode()] get { return _Label450; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label450 = value; } }
        private Label _Label451;
        virtual internal Label Label451 { [DebuggerNonUserCode()] get { return _Label451; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label451 = value; } }
        private Label _Label452;
        virtual internal Label Label452 { [DebuggerNonUserCode()] get { return _Label452; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label452 = value; } }
        private Label _Label453;
        virtual internal Label Label453 { [DebuggerNonUserCode()] get { return _Label453; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label453 = value; } }
        private TextBox _txt_Remarks_p1;
        virtual internal TextBox txt_Remarks_p1 { [DebuggerNonUserCode()] get { return _txt_Remarks_p1; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _txt_Remarks_p1 = value; } }
        private Label _Label454;
        virtual internal Label Label454 { [DebuggerNonUserCode()] get { return _Label454; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label454 = value; } }
        /// <summary>
        /// Check box with no CheckedChanged wiring here; its state has to be read from Checked when
        /// it is needed.
        /// </summary>
        private CheckBox _chk2lbSystem_p1;
        virtual internal CheckBox chk2lbSystem_p1 { [DebuggerNonUserCode()] get { return _chk2lbSystem_p1; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _chk2lbSystem_p1 = value; } }
        private Label _Label455;
        virtual internal Label Label455 { [DebuggerNonUserCode()] get { return _Label455; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label455 = value; } }
        private ComboBox _cmb_pipe_size_p1;
        virtual internal ComboBox cmb_pipe_size_p1 { [DebuggerNonUserCode()] get { return _cmb_pipe_size_p1; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _cmb_pipe_size_p1 = value; } }
        private TextBox _txt_pipesize_length_p1;
        virtual internal TextBox txt_pipesize_length_p1 { [DebuggerNonUserCode()] get { return _txt_pipesize_length_p1; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _txt_pipesize_length_p1 = value; } }
        private Label _Label456;
        virtual internal Label Label456 { [DebuggerNonUserCode()] get { return _Label456; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label456 = value; } }
        private Label _Label457;
        virtual internal Label Label457 { [DebuggerNonUserCode()] get { return _Label457; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label457 = value; } }
        private Label _Label458;
        virtual internal Label Label458 { [DebuggerNonUserCode()] get { return _Label458; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _Label458 = value; } }

        /// <summary>
        /// Date text box hooked to its own Leave handler, not the one used by the retired date box.
        /// </summary>
        private TextBox _txtDate_p1;
        virtual internal TextBox txtDate_p1 {
            [DebuggerNonUserCode()]
            get { return _txtDate_p1; }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // As with the other Leave hookups, a fresh delegate is enough to remove an earlier
                // subscription, because removal matches by method and target.
                EventHandler leaveHandler = txtDate_p1_Leave;
                if (_txtDate_p1 != null)
                {
                    _txtDate_p1.Leave -= leaveHandler;
                }
                _txtDate_p1 = value;
                if (_txtDate_p1 != null)
                {
                    _txtDate_p1.Leave += leaveHandler;
                }
            }
        }

        /// <summary>
        /// Suffix combo hooked to both Enter and Leave, like the address combo and the street name
        /// combo.
        /// </summary>
        private ComboBox _cmbsuffix2;
        virtual internal ComboBox cmbsuffix2
        {
            [DebuggerNonUserCode()]
            get { return _cmbsuffix2; }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Both handlers are removed before the field changes and added after it. The old
                // and new controls never hold these handlers at the same time.
                EventHandler leaveHandler = cmbsuffix2_Leave;
                EventHandler enterHandler = cmbsuffix2_Enter;
                if (_cmbsuffix2 != null)
                {
                    _cmbsuffix2.Leave -= leaveHandler;
                    _cmbsuffix2.Enter -= enterHandler;
                }
                _cmbsuffix2 = value;
                if (_cmbsuffix2 != null)
                {
                    _cmbsuffix2.Leave += leaveHandler;
                    _cmbsuffix2.Enter += enterHandler;
                }
            }
        }

        /// <summary>
        /// Unlike cmbsuffix2, this suffix combo wires only Leave, so entering it runs no handler.
        /// </summary>
        private ComboBox _cmbsuffix1;
        virtual internal ComboBox cmbsuffix1
        {
            [DebuggerNonUserCode()]
            get { return _cmbsuffix1; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler leaveHandler = cmbsuffix1_Leave;
                if (_cmbsuffix1 != null)
                {
                    _cmbsuffix1.Leave -= leaveHandler;
                }
                _cmbsuffix1 = value;
                if (_cmbsuffix1 != null)
                {
                    _cmbsuffix1.Leave += leaveHandler;
                }
            }
        }

        /// <summary>
        /// Street name combo with both Enter and Leave handlers attached through the setter.
        /// </summary>
        private ComboBox _cmbStreetname;
        virtual internal ComboBox cmbStreetname
        {
            [DebuggerNonUserCode()]
            get { return _cmbStreetname; }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // Each setter builds its delegates from its own handler methods. If this block is
                // copied for a new control, the handler names must be changed too, or that
                // control's events would reach the street name handlers.
                EventHandler leaveHandler = cmbStreetname_Leave;
                EventHandler enterHandler = cmbStreetname_Enter;
                if (_cmbStreetname != null)
                {
                    _cmbStreetname.Leave -= leaveHandler;
                    _cmbStreetname.Enter -= enterHandler;
                }
                _cmbStreetname = value;
                if (_cmbStreetname != null)
                {
                    _cmbStreetname.Leave += leaveHandler;
                    _cmbStreetname.Enter += enterHandler;
                }
            }
        }

        /// <summary>
        /// Second prefix combo, hooked only to Leave, so its handler runs when focus moves away and
        /// nothing runs on entry.
        /// </summary>
        private ComboBox _cmbPrefix2;
        virtual internal ComboBox cmbPrefix2
        {
            [DebuggerNonUserCode()]
            get { return _cmbPrefix2; }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                EventHandler leaveHandler = cmbPrefix2_Leave;
                if (_cmbPrefix2 != null)
                {
                    _cmbPrefix2.Leave -= leaveHandler;
                }
                _cmbPrefix2 = value;
                if (_cmbPrefix2 != null)
                {
                    _cmbPrefix2.Leave += leaveHandler;
                }
            }
        }

        /// <summary>
        /// Unlike cmbPrefix2, cmbPrefix1 has no event wiring. Leaving it runs no handler from this
        /// class, and its setter only locks and stores the reference.
        /// </summary>
        private ComboBox _cmbPrefix1;
        virtual internal ComboBox cmbPrefix1 { [DebuggerNonUserCode()] get { return _cmbPrefix1; } [MethodImpl(MethodImplOptions.Synchronized)] [DebuggerNonUserCode()] set { _cmbPrefix1 = value; } }
    }
}
