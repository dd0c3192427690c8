/*
 * Keeps the form's controls (text boxes, combo boxes, check boxes, labels and one panel), each in
 * a private backing field that is reached through an internal virtual property of the same name
 * without the leading underscore. Many entry controls come in pairs whose names end in _p1 and _m,
 * such as retired length, units and size, PS reading, tap size, main-to-back-of-curb, main size,
 * remarks and the 2lb system check box. Every setter carries MethodImplOptions.Synchronized, so
 * each assignment locks on the form instance, while the getters take no lock. Seven setters also
 * move Leave or Enter handlers from the control they held to the control they receive. Because of
 * that, the form's focus handlers always follow whichever control the property currently holds.
 */
using System;
using System.Runtime.CompilerServices;

namespace Service_Order_DRATAVIO
{
    partial class frm_QAnVerify
    {
        /// <summary>
        /// Backing store for txtLengthRetired_p1. In this file it is read and written only by that
        /// property, and its setter adds nothing beyond storing, so writing the field directly or
        /// through the property has the same effect.
        /// </summary>
        private System.Windows.Forms.TextBox _txtLengthRetired_p1;
        /// <summary>
        /// Declared internal, so any code in the same assembly can read or replace the box.
        /// Declared virtual, so a derived form could override the accessors, and an override that
        /// skips the base setter would also skip the Synchronized lock.
        /// </summary>
        internal virtual System.Windows.Forms.TextBox txtLengthRetired_p1
        {
            // DebuggerNonUserCode marks the accessor as non-user code, so a debugger running with
            // Just My Code steps over it instead of stopping inside this one-line return.
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _txtLengthRetired_p1;
            }
            // Synchronized on an instance setter takes the lock on this form object for the length
            // of the call. Two threads assigning any of these properties at once therefore run one
            // after the other. A getter on another thread can still read the field mid-change,
            // because the getters are not locked.
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _txtLengthRetired_p1 = value;
            }
        }
        /// <summary>
        /// Backing store for txtUnitsRetired_p1, used only through the matching property, whose
        /// setter stores the value and wires no events.
        /// </summary>
        private System.Windows.Forms.TextBox _txtUnitsRetired_p1;
        internal virtual System.Windows.Forms.TextBox txtUnitsRetired_p1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _txtUnitsRetired_p1;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _txtUnitsRetired_p1 = value;
            }
        }
        /// <summary>
        /// Backing store for cmbRetiredSize_p1. The setter stores the box as given, and a null
        /// value is accepted and kept, so later readers of the property must allow for null.
        /// </summary>
        private System.Windows.Forms.ComboBox _cmbRetiredSize_p1;
        internal virtual System.Windows.Forms.ComboBox cmbRetiredSize_p1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmbRetiredSize_p1;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _cmbRetiredSize_p1 = value;
            }
        }
        /// <summary>
        /// Backing store for txtPS_Reading_p1. It has the same plain pattern as the fields above: a
        /// lock on set, no lock on get, and no handlers attached.
        /// </summary>
        private System.Windows.Forms.TextBox _txtPS_Reading_p1;
        internal virtual System.Windows.Forms.TextBox txtPS_Reading_p1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _txtPS_Reading_p1;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _txtPS_Reading_p1 = value;
            }
        }
        /// <summary>
        /// Backing store for cmbTapSize_p1. Replacing this combo box through the property moves no
        /// event subscriptions, because this setter attaches none.
        /// </summary>
        private System.Windows.Forms.ComboBox _cmbTapSize_p1;
        internal virtual System.Windows.Forms.ComboBox cmbTapSize_p1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmbTapSize_p1;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _cmbTapSize_p1 = value;
            }
        }
        /// <summary>
        /// Backing store for txtmainToBackOfCurb_p1, assigned and returned unchanged by its
        /// property.
        /// </summary>
        private System.Windows.Forms.TextBox _txtmainToBackOfCurb_p1;
        internal virtual System.Windows.Forms.TextBox txtmainToBackOfCurb_p1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _txtmainToBackOfCurb_p1;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _txtmainToBackOfCurb_p1 = value;
            }
        }
        /// <summary>
        /// Backing store for cmb_main_size_p1. It stays null until something assigns the property.
        /// </summary>
        private System.Windows.Forms.ComboBox _cmb_main_size_p1;
        internal virtual System.Windows.Forms.ComboBox cmb_main_size_p1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmb_main_size_p1;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _cmb_main_size_p1 = value;
            }
        }
        /// <summary>
        /// Backing store for ComboBox9. Its setter stores the value and wires nothing.
        /// </summary>
        private System.Windows.Forms.ComboBox _ComboBox9;
        internal virtual System.Windows.Forms.ComboBox ComboBox9
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _ComboBox9;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ComboBox9 = value;
            }
        }
        /// <summary>
        /// Backing store for TextBox50. Its setter stores the value and wires nothing.
        /// </summary>
        private System.Windows.Forms.TextBox _TextBox50;
        internal virtual System.Windows.Forms.TextBox TextBox50
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _TextBox50;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _TextBox50 = value;
            }
        }
        /// <summary>
        /// Label444 through Label453 below all follow the plain pattern: a backing field, an
        /// unlocked getter, and a Synchronized setter that only stores.
        /// </summary>
        private System.Windows.Forms.Label _Label444;
        internal virtual System.Windows.Forms.Label Label444
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label444;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label444 = value;
            }
        }
        private System.Windows.Forms.Label _Label445;
        internal virtual System.Windows.Forms.Label Label445
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label445;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label445 = value;
            }
        }
        private System.Windows.Forms.Label _Label446;
        internal virtual System.Windows.Forms.Label Label446
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label446;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label446 = value;
            }
        }
        private System.Windows.Forms.Label _Label447;
        internal virtual System.Windows.Forms.Label Label447
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label447;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label447 = value;
            }
        }
        private System.Windows.Forms.Label _Label448;
        internal virtual System.Windows.Forms.Label Label448
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label448;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label448 = value;
            }
        }
        private System.Windows.Forms.Label _Label449;
        internal virtual System.Windows.Forms.Label Label449
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label449;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label449 = value;
            }
        }
        /// <summary>
        /// Backing store for Label450. Assigning it only swaps the reference kept here, and no
        /// events are attached or removed.
        /// </summary>
        private System.Windows.Forms.Label _Label450;
        internal virtual System.Windows.Forms.Label Label450
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label450;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label450 = value;
            }
        }
        private System.Windows.Forms.Label _Label451;
        internal virtual System.Windows.Forms.Label Label451
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label451;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label451 = value;
            }
        }
        private System.Windows.Forms.Label _Label452;
        internal virtual System.Windows.Forms.Label Label452
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label452;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label452 = value;
            }
        }
        private System.Windows.Forms.Label _Label453;
        internal virtual System.Windows.Forms.Label Label453
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label453;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label453 = value;
            }
        }
        /// <summary>
        /// Backing store for txt_Remarks_p1. It is a plain store-only property like the other _p1
        /// entry fields.
        /// </summary>
        private System.Windows.Forms.TextBox _txt_Remarks_p1;
        internal virtual System.Windows.Forms.TextBox txt_Remarks_p1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _txt_Remarks_p1;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _txt_Remarks_p1 = value;
            }
        }
        private System.Windows.Forms.Label _Label454;
        internal virtual System.Windows.Forms.Label Label454
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label454;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label454 = value;
            }
        }
        /// <summary>
        /// Backing store for chk2lbSystem_p1. Changing this check box through the property
        /// subscribes to none of its events, CheckedChanged included.
        /// </summary>
        private System.Windows.Forms.CheckBox _chk2lbSystem_p1;
        internal virtual System.Windows.Forms.CheckBox chk2lbSystem_p1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _chk2lbSystem_p1;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _chk2lbSystem_p1 = value;
            }
        }
        private System.Windows.Forms.Label _Label455;
        internal virtual System.Windows.Forms.Label Label455
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label455;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label455 = value;
            }
        }
        /// <summary>
        /// Backing store for cmb_pipe_size_p1. Its setter stores the value only.
        /// </summary>
        private System.Windows.Forms.ComboBox _cmb_pipe_size_p1;
        internal virtual System.Windows.Forms.ComboBox cmb_pipe_size_p1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmb_pipe_size_p1;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _cmb_pipe_size_p1 = value;
            }
        }
        /// <summary>
        /// Backing store for txt_pipesize_length_p1. Its setter stores the value only.
        /// </summary>
        private System.Windows.Forms.TextBox _txt_pipesize_length_p1;
        internal virtual System.Windows.Forms.TextBox txt_pipesize_length_p1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _txt_pipesize_length_p1;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _txt_pipesize_length_p1 = value;
            }
        }
        private System.Windows.Forms.Label _Label456;
        internal virtual System.Windows.Forms.Label Label456
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label456;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label456 = value;
            }
        }
        private System.Windows.Forms.Label _Label457;
        internal virtual System.Windows.Forms.Label Label457
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label457;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label457 = value;
            }
        }
        private System.Windows.Forms.Label _Label458;
        internal virtual System.Windows.Forms.Label Label458
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label458;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label458 = value;
            }
        }
        /// <summary>
        /// Backing store for txtDate_p1. Unlike the fields above it, its setter keeps
        /// txtDate_p1_Leave attached to whatever box is stored here.
        /// </summary>
        private System.Windows.Forms.TextBox _txtDate_p1;
        internal virtual System.Windows.Forms.TextBox txtDate_p1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _txtDate_p1;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The delegate is built fresh on each call, yet the removal below still works,
                // because delegate equality compares target object and method rather than instance
                // identity. The new delegate matches the one added on the previous assignment.
                EventHandler eventHandler = txtDate_p1_Leave;
                // On the first assignment the field is still null, and there is no earlier box to
                // detach from. Without this check, the -= would throw a NullReferenceException.
                if (_txtDate_p1 != null)
                {
                    // Detaching before replacing keeps the old box from going on calling
                    // txtDate_p1_Leave after it is no longer the form's txtDate_p1.
                    _txtDate_p1.Leave -= eventHandler;
                }
                // The order matters: first detach from the old box, then store the new one, then
                // attach to it. Example: assigning the same box twice removes its single
                // subscription and adds it back, so it still holds exactly one, not two.
                _txtDate_p1 = value;
                // When the new value is null, nothing is attached, so assigning null leaves the
                // property empty and the old box unsubscribed.
                if (_txtDate_p1 != null)
                {
                    _txtDate_p1.Leave += eventHandler;
                }
            }
        }
        /// <summary>
        /// Backing store for cmbsuffix2. Its setter keeps both a Leave and an Enter handler on the
        /// stored combo box.
        /// </summary>
        private System.Windows.Forms.ComboBox _cmbsuffix2;
        internal virtual System.Windows.Forms.ComboBox cmbsuffix2
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmbsuffix2;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Both delegates are created up front, so the same pair is used for the removal
                // from the old box and the addition to the new one.
                EventHandler value2 = cmbsuffix2_Leave;
                EventHandler value3 = cmbsuffix2_Enter;
                if (_cmbsuffix2 != null)
                {
                    // Leave and Enter are detached together, so the old box ends with neither
                    // handler, never just one of the two.
                    _cmbsuffix2.Leave -= value2;
                    _cmbsuffix2.Enter -= value3;
                }
                // The new box gets both handlers only after it is stored, and a null value gets
                // none. Reassigning the same box yields one Leave and one Enter subscription,
                // because each is removed before it is added.
                _cmbsuffix2 = value;
                if (_cmbsuffix2 != null)
                {
                    _cmbsuffix2.Leave += value2;
                    _cmbsuffix2.Enter += value3;
                }
            }
        }
        /// <summary>
        /// Backing store for cmbsuffix1. Its setter wires only cmbsuffix1_Leave, with no Enter
        /// handler, unlike cmbsuffix2.
        /// </summary>
        private System.Windows.Forms.ComboBox _cmbsuffix1;
        internal virtual System.Windows.Forms.ComboBox cmbsuffix1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmbsuffix1;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Delegate equality on target and method lets this fresh delegate remove the
                // subscription made on an earlier assignment.
                EventHandler eventHandler = cmbsuffix1_Leave;
                if (_cmbsuffix1 != null)
                {
                    _cmbsuffix1.Leave -= eventHandler;
                }
                // The store sits between detach and attach, so cmbsuffix1_Leave is subscribed on
                // at most the one box held in this field, and on none when the value is null.
                _cmbsuffix1 = value;
                if (_cmbsuffix1 != null)
                {
                    _cmbsuffix1.Leave += eventHandler;
                }
            }
        }
        /// <summary>
        /// Backing store for cmbStreetname. Like cmbsuffix2, it carries both a Leave and an Enter
        /// handler.
        /// </summary>
        private System.Windows.Forms.ComboBox _cmbStreetname;
        internal virtual System.Windows.Forms.ComboBox cmbStreetname
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmbStreetname;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The two delegates point at cmbStreetname_Leave and cmbStreetname_Enter on this
                // form, and they are reused for removal and addition within the same call.
                EventHandler value2 = cmbStreetname_Leave;
                EventHandler value3 = cmbStreetname_Enter;
                if (_cmbStreetname != null)
                {
                    // Both handlers come off the outgoing box before it is replaced. Otherwise a
                    // box no longer shown by this property would still raise them.
                    _cmbStreetname.Leave -= value2;
                    _cmbStreetname.Enter -= value3;
                }
                _cmbStreetname = value;
                if (_cmbStreetname != null)
                {
                    // Attaching after the null check means a null assignment leaves no street-name
                    // handlers wired anywhere through this property.
                    _cmbStreetname.Leave += value2;
                    _cmbStreetname.Enter += value3;
                }
            }
        }
        /// <summary>
        /// Backing store for cmbPrefix2. Its setter keeps cmbPrefix2_Leave attached to the stored
        /// box.
        /// </summary>
        private System.Windows.Forms.ComboBox _cmbPrefix2;
        internal virtual System.Windows.Forms.ComboBox cmbPrefix2
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmbPrefix2;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = cmbPrefix2_Leave;
                if (_cmbPrefix2 != null)
                {
                    // The outgoing box loses its Leave handler before the field changes. On the
                    // first assignment the null check skips this step.
                    _cmbPrefix2.Leave -= eventHandler;
                }
                _cmbPrefix2 = value;
                if (_cmbPrefix2 != null)
                {
                    // Re-adding after storing gives the current box exactly one cmbPrefix2_Leave
                    // subscription, even when the same box is assigned again.
                    _cmbPrefix2.Leave += eventHandler;
                }
            }
        }
        /// <summary>
        /// Backing store for cmbPrefix1. Its setter attaches no handlers, unlike cmbPrefix2, so
        /// leaving this box runs nothing through this property.
        /// </summary>
        private System.Windows.Forms.ComboBox _cmbPrefix1;
        internal virtual System.Windows.Forms.ComboBox cmbPrefix1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmbPrefix1;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _cmbPrefix1 = value;
            }
        }
        /// <summary>
        /// Backing store for txthouseNo, a plain store-only property with no focus handlers.
        /// </summary>
        private System.Windows.Forms.TextBox _txthouseNo;
        internal virtual System.Windows.Forms.TextBox txthouseNo
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _txthouseNo;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _txthouseNo = value;
            }
        }
        /// <summary>
        /// Label459 and Label460 follow the plain pattern: a Synchronized setter that stores the
        /// value and wires nothing.
        /// </summary>
        private System.Windows.Forms.Label _Label459;
        internal virtual System.Windows.Forms.Label Label459
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label459;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label459 = value;
            }
        }
        private System.Windows.Forms.Label _Label460;
        internal virtual System.Windows.Forms.Label Label460
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label460;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label460 = value;
            }
        }
        /// <summary>
        /// Backing store for Panel_200b_Misc. Its setter only swaps the reference, so the controls
        /// inside the panel are not touched by the assignment.
        /// </summary>
        private System.Windows.Forms.Panel _Panel_200b_Misc;
        internal virtual System.Windows.Forms.Panel Panel_200b_Misc
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Panel_200b_Misc;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Panel_200b_Misc = value;
            }
        }
        /// <summary>
        /// The _m controls begin below, with Label461 before them. They mirror many of the _p1
        /// fields above, and for most of them the setter only stores the value.
        /// </summary>
        private System.Windows.Forms.Label _Label461;
        internal virtual System.Windows.Forms.Label Label461
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label461;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label461 = value;
            }
        }
        /// <summary>
        /// Backing store for cmbMedium_m. Its setter stores the value only.
        /// </summary>
        private System.Windows.Forms.ComboBox _cmbMedium_m;
        internal virtual System.Windows.Forms.ComboBox cmbMedium_m
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmbMedium_m;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _cmbMedium_m = value;
            }
        }
        private System.Windows.Forms.Label _Label462;
        internal virtual System.Windows.Forms.Label Label462
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label462;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label462 = value;
            }
        }
        /// <summary>
        /// Backing store for txtDepthMain_m. Its setter stores the value only.
        /// </summary>
        private System.Windows.Forms.TextBox _txtDepthMain_m;
        internal virtual System.Windows.Forms.TextBox txtDepthMain_m
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _txtDepthMain_m;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _txtDepthMain_m = value;
            }
        }
        /// <summary>
        /// Backing store for txtRetiredQnty_m. Its setter stores the value only.
        /// </summary>
        private System.Windows.Forms.TextBox _txtRetiredQnty_m;
        internal virtual System.Windows.Forms.TextBox txtRetiredQnty_m
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _txtRetiredQnty_m;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _txtRetiredQnty_m = value;
            }
        }
        private System.Windows.Forms.Label _Label463;
        internal virtual System.Windows.Forms.Label Label463
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label463;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label463 = value;
            }
        }
        /// <summary>
        /// Backing store for txt_200b_premiseno_m, a plain store-only text box.
        /// </summary>
        private System.Windows.Forms.TextBox _txt_200b_premiseno_m;
        internal virtual System.Windows.Forms.TextBox txt_200b_premiseno_m
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _txt_200b_premiseno_m;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _txt_200b_premiseno_m = value;
            }
        }
        /// <summary>
        /// Backing store for cmb_200b_city_m. Its setter attaches a Leave handler.
        /// </summary>
        private System.Windows.Forms.ComboBox _cmb_200b_city_m;
        internal virtual System.Windows.Forms.ComboBox cmb_200b_city_m
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmb_200b_city_m;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Leave on this box is routed to cmb_l_city_Leave, a method whose name differs
                // from this field's name. Any change to that method's behaviour therefore also
                // applies when focus leaves cmb_200b_city_m.
                EventHandler eventHandler = cmb_l_city_Leave;
                if (_cmb_200b_city_m != null)
                {
                    // The handler is removed from the outgoing box first, matched by target and
                    // method, so a box swapped out stops calling cmb_l_city_Leave.
                    _cmb_200b_city_m.Leave -= eventHandler;
                }
                _cmb_200b_city_m = value;
                if (_cmb_200b_city_m != null)
                {
                    // The new box is subscribed only when it is not null. Assigning the same box
                    // twice leaves it with one subscription.
                    _cmb_200b_city_m.Leave += eventHandler;
                }
            }
        }
        private System.Windows.Forms.Label _Label464;
        internal virtual System.Windows.Forms.Label Label464
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label464;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label464 = value;
            }
        }
        /// <summary>
        /// Backing store for cmb_main_type_m. Its setter stores the value only.
        /// </summary>
        private System.Windows.Forms.ComboBox _cmb_main_type_m;
        internal virtual System.Windows.Forms.ComboBox cmb_main_type_m
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmb_main_type_m;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _cmb_main_type_m = value;
            }
        }
        /// <summary>
        /// Backing store for cmb_typeofservice_m. Its setter stores the value only.
        /// </summary>
        private System.Windows.Forms.ComboBox _cmb_typeofservice_m;
        internal virtual System.Windows.Forms.ComboBox cmb_typeofservice_m
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmb_typeofservice_m;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _cmb_typeofservice_m = value;
            }
        }
        /// <summary>
        /// Backing store for txt_Retired_date_m. Its setter keeps txt_Retired_date_m_Leave on the
        /// stored box, the same way txtDate_p1 does for its own box.
        /// </summary>
        private System.Windows.Forms.TextBox _txt_Retired_date_m;
        internal virtual System.Windows.Forms.TextBox txt_Retired_date_m
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _txt_Retired_date_m;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = txt_Retired_date_m_Leave;
                if (_txt_Retired_date_m != null)
                {
                    // The removal runs only when a box was stored before. Otherwise there is
                    // nothing to detach, and -= on a null field would throw.
                    _txt_Retired_date_m.Leave -= eventHandler;
                }
                // The field is replaced between the detach and the attach, so at any moment after
                // the call the handler is on at most the current box.
                _txt_Retired_date_m = value;
                if (_txt_Retired_date_m != null)
                {
                    // A null value ends the call with no box subscribed.
                    _txt_Retired_date_m.Leave += eventHandler;
                }
            }
        }
        private System.Windows.Forms.Label _Label465;
        internal virtual System.Windows.Forms.Label Label465
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label465;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label465 = value;
            }
        }
        /// <summary>
        /// Backing store for txt_length1_m. Its setter stores the value only.
        /// </summary>
        private System.Windows.Forms.TextBox _txt_length1_m;
        internal virtual System.Windows.Forms.TextBox txt_length1_m
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _txt_length1_m;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _txt_length1_m = value;
            }
        }
        /// <summary>
        /// Backing store for cmbPressure_m. Its setter stores the value only.
        /// </summary>
        private System.Windows.Forms.ComboBox _cmbPressure_m;
        internal virtual System.Windows.Forms.ComboBox cmbPressure_m
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmbPressure_m;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _cmbPressure_m = value;
            }
        }
        private System.Windows.Forms.Label _Label466;
        internal virtual System.Windows.Forms.Label Label466
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label466;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label466 = value;
            }
        }
        private System.Windows.Forms.Label _Label467;
        internal virtual System.Windows.Forms.Label Label467
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label467;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label467 = value;
            }
        }
        private System.Windows.Forms.Label _Label468;
        internal virtual System.Windows.Forms.Label Label468
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label468;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label468 = value;
            }
        }
        /// <summary>
        /// Backing store for txtLengthRetired_m, the _m counterpart of txtLengthRetired_p1, with
        /// the same store-only setter.
        /// </summary>
        private System.Windows.Forms.TextBox _txtLengthRetired_m;
        internal virtual System.Windows.Forms.TextBox txtLengthRetired_m
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _txtLengthRetired_m;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _txtLengthRetired_m = value;
            }
        }
        private System.Windows.Forms.TextBox _txtUnitsRetired_m;
        internal virtual System.Windows.Forms.TextBox txtUnitsRetired_m
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _txtUnitsRetired_m;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _txtUnitsRetired_m = value;
            }
        }
        /// <summary>
        /// Backing store for cmbRetiredSize_m. It stays null until assigned, like the other backing
        /// fields.
        /// </summary>
        private System.Windows.Forms.ComboBox _cmbRetiredSize_m;
        internal virtual System.Windows.Forms.ComboBox cmbRetiredSize_m
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmbRetiredSize_m;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _cmbRetiredSize_m = value;
            }
        }
        private System.Windows.Forms.TextBox _txtPS_Reading_m;
        internal virtual System.Windows.Forms.TextBox txtPS_Reading_m
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _txtPS_Reading_m;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _txtPS_Reading_m = value;
            }
        }
        /// <summary>
        /// Backing store for cmbTapSize_m. Replacing it moves no handlers, because the setter
        /// attaches none.
        /// </summary>
        private System.Windows.Forms.ComboBox _cmbTapSize_m;
        internal virtual System.Windows.Forms.ComboBox cmbTapSize_m
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmbTapSize_m;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _cmbTapSize_m = value;
            }
        }
        private System.Windows.Forms.TextBox _txtmainToBackOfCurb_m;
        internal virtual System.Windows.Forms.TextBox txtmainToBackOfCurb_m
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _txtmainToBackOfCurb_m;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _txtmainToBackOfCurb_m = value;
            }
        }
        /// <summary>
        /// Backing store for cmb_main_size_m, assigned and returned unchanged.
        /// </summary>
        private System.Windows.Forms.ComboBox _cmb_main_size_m;
        internal virtual System.Windows.Forms.ComboBox cmb_main_size_m
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _cmb_main_size_m;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _cmb_main_size_m = value;
            }
        }
        /// <summary>
        /// Label469 through Label477 follow the plain pattern: a Synchronized setter that stores
        /// the value only.
        /// </summary>
        private System.Windows.Forms.Label _Label469;
        internal virtual System.Windows.Forms.Label Label469
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label469;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label469 = value;
            }
        }
        private System.Windows.Forms.Label _Label470;
        internal virtual System.Windows.Forms.Label Label470
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label470;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label470 = value;
            }
        }
        private System.Windows.Forms.Label _Label471;
        internal virtual System.Windows.Forms.Label Label471
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label471;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label471 = value;
            }
        }
        private System.Windows.Forms.Label _Label472;
        internal virtual System.Windows.Forms.Label Label472
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label472;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label472 = value;
            }
        }
        private System.Windows.Forms.Label _Label473;
        internal virtual System.Windows.Forms.Label Label473
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label473;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label473 = value;
            }
        }
        private System.Windows.Forms.Label _Label474;
        internal virtual System.Windows.Forms.Label Label474
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label474;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label474 = value;
            }
        }
        private System.Windows.Forms.Label _Label475;
        internal virtual System.Windows.Forms.Label Label475
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label475;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label475 = value;
            }
        }
        private System.Windows.Forms.Label _Label476;
        internal virtual System.Windows.Forms.Label Label476
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label476;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label476 = value;
            }
        }
        private System.Windows.Forms.Label _Label477;
        internal virtual System.Windows.Forms.Label Label477
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label477;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label477 = value;
            }
        }
        /// <summary>
        /// Backing store for txt_Remarks_m, the _m counterpart of txt_Remarks_p1.
        /// </summary>
        private System.Windows.Forms.TextBox _txt_Remarks_m;
        internal virtual System.Windows.Forms.TextBox txt_Remarks_m
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _txt_Remarks_m;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _txt_Remarks_m = value;
            }
        }
        /// <summary>
        /// Backing store for chk2lbSystem_m. As with chk2lbSystem_p1, its setter subscribes to none
        /// of the check box's events.
        /// </summary>
        private System.Windows.Forms.CheckBox _chk2lbSystem_m;
        internal virtual System.Windows.Forms.CheckBox chk2lbSystem_m
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _chk2lbSystem_m;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _chk2lbSystem_m = value;
            }
        }
        /// <summary>
        /// Backing store for Label479. The same lock-on-set, no-lock-on-get pattern applies here as
        /// everywhere in this file.
        /// </summary>
        private System.Windows.Forms.Label _Label479;
        internal virtual System.Windows.Forms.Label Label479
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return _Label479;
            }
            [System.Diagnostics.DebuggerNonUserCode()][MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label479 = value;
            }
        }
    }
}
