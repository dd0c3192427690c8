namespace Service_Order_DRATAVIO
{
    using System;
    using System.Diagnostics;
    using System.Windows.Forms;
    using Microsoft.VisualBasic.CompilerServices;
    using System.Runtime.CompilerServices;

    public partial class frm_QAnVerify : Form
    {
        // Backing fields of the properties below.
        private System.Windows.Forms.Label _Label368;
        private System.Windows.Forms.Label _Label372;
        private System.Windows.Forms.Label _Label374;
        private System.Windows.Forms.Label _Label375;
        private System.Windows.Forms.Label _Label378;
        private System.Windows.Forms.Label _Label379;
        private System.Windows.Forms.Label _Label380;
        private System.Windows.Forms.Label _Label381;
        private System.Windows.Forms.Label _Label382;
        private System.Windows.Forms.Label _Label383;
        private System.Windows.Forms.Label _Label384;
        private System.Windows.Forms.Label _Label386;
        private System.Windows.Forms.Label _Label387;
        private System.Windows.Forms.Label _Label388;
        private System.Windows.Forms.Label _Label389;
        private System.Windows.Forms.Label _Label390;
        private System.Windows.Forms.Label _Label391;
        private System.Windows.Forms.Label _Label395;
        private System.Windows.Forms.Label _Label397;
        private System.Windows.Forms.Label _Label398;
        private System.Windows.Forms.Label _Label399;
        private System.Windows.Forms.Label _Label400;
        private System.Windows.Forms.Label _Label401;
        private System.Windows.Forms.Label _Label402;
        private System.Windows.Forms.Label _Label403;
        private System.Windows.Forms.Label _Label404;
        private System.Windows.Forms.Label _Label406;
        private System.Windows.Forms.Label _Label429;
        private System.Windows.Forms.Label _Label431;
        private System.Windows.Forms.Label _Label433;
        private System.Windows.Forms.Label _Label436;
        private System.Windows.Forms.Label _Label438;
        private System.Windows.Forms.Label _Label439;
        private System.Windows.Forms.Label _Label440;
        private System.Windows.Forms.Label _Label441;
        private System.Windows.Forms.Label _Label442;
        private System.Windows.Forms.Label _Label443;
        private System.Windows.Forms.Panel _Panel_200b_Page1;
        private System.Windows.Forms.ComboBox _cmbMedium_p1;
        private System.Windows.Forms.ComboBox _cmbPressure_p1;
        private System.Windows.Forms.ComboBox _cmb_100b_add2;
        private System.Windows.Forms.ComboBox _cmb_100b_add2_1;
        private System.Windows.Forms.ComboBox _cmb_100b_add3;
        private System.Windows.Forms.ComboBox _cmb_100b_add4;
        private System.Windows.Forms.ComboBox _cmb_100b_add4_1;
        private System.Windows.Forms.ComboBox _cmb_100b_city;
        private System.Windows.Forms.ComboBox _cmb_100b_mainsize;
        private System.Windows.Forms.ComboBox _cmb_100b_maintype;
        private System.Windows.Forms.ComboBox _cmb_100b_pipekind;
        private System.Windows.Forms.ComboBox _cmb_100b_pipesize;
        private System.Windows.Forms.ComboBox _cmb_100b_pressure;
        private System.Windows.Forms.ComboBox _cmb_100b_tapsize;
        private System.Windows.Forms.ComboBox _cmb_100b_testedto;
        private System.Windows.Forms.ComboBox _cmb_200b_city_p1;
        private System.Windows.Forms.ComboBox _cmb_main_type_p1;
        private System.Windows.Forms.ComboBox _cmb_typeofservice_p1;
        private System.Windows.Forms.TextBox _txtDepthMain_p1;
        private System.Windows.Forms.TextBox _txtRetiredQnty_p1;
        private System.Windows.Forms.TextBox _txt_100b_a_ps_reading;
        private System.Windows.Forms.TextBox _txt_100b_add1;
        private System.Windows.Forms.TextBox _txt_100b_dateabandon;
        private System.Windows.Forms.TextBox _txt_100b_dated;
        private System.Windows.Forms.TextBox _txt_100b_deptmain;
        private System.Windows.Forms.TextBox _txt_100b_lenmtrtomain;
        private System.Windows.Forms.TextBox _txt_100b_lr;
        private System.Windows.Forms.TextBox _txt_100b_mainln_ft;
        private System.Windows.Forms.TextBox _txt_100b_propln_ft;
        private System.Windows.Forms.TextBox _txt_100b_psigmin;
        private System.Windows.Forms.TextBox _txt_100b_remark;
        private System.Windows.Forms.TextBox _txt_100b_tot_anodes_1;
        private System.Windows.Forms.TextBox _txt_100b_tot_anodes_17;
        private System.Windows.Forms.TextBox _txt_200b_premiseno_p1;
        private System.Windows.Forms.TextBox _txt_Retired_date_p1;
        private System.Windows.Forms.TextBox _txt_length1_p1;
        internal virtual System.Windows.Forms.Label Label368
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label368;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label368 = value;
            }
        }

        internal virtual System.Windows.Forms.ComboBox cmb_100b_pressure
        {
            [DebuggerNonUserCode()]
            get
            {
                return _cmb_100b_pressure;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _cmb_100b_pressure = value;
            }
        }

        internal virtual System.Windows.Forms.ComboBox cmb_100b_tapsize
        {
            [DebuggerNonUserCode()]
            get
            {
                return _cmb_100b_tapsize;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _cmb_100b_tapsize = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label374
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label374;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label374 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label375
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label375;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label375 = value;
            }
        }

        internal virtual System.Windows.Forms.TextBox txt_100b_propln_ft
        {
            [DebuggerNonUserCode()]
            get
            {
                return _txt_100b_propln_ft;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _txt_100b_propln_ft = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label379
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label379;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label379 = value;
            }
        }

        internal virtual System.Windows.Forms.TextBox txt_100b_mainln_ft
        {
            [DebuggerNonUserCode()]
            get
            {
                return _txt_100b_mainln_ft;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _txt_100b_mainln_ft = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label380
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label380;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label380 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label381
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label381;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label381 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label382
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label382;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label382 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label384
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label384;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label384 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label386
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label386;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label386 = value;
            }
        }

        internal virtual System.Windows.Forms.TextBox txt_100b_lenmtrtomain
        {
            [DebuggerNonUserCode()]
            get
            {
                return _txt_100b_lenmtrtomain;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _txt_100b_lenmtrtomain = value;
            }
        }

        internal virtual System.Windows.Forms.ComboBox cmb_100b_pipekind
        {
            [DebuggerNonUserCode()]
            get
            {
                return _cmb_100b_pipekind;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _cmb_100b_pipekind = value;
            }
        }

        internal virtual System.Windows.Forms.ComboBox cmb_100b_pipesize
        {
            [DebuggerNonUserCode()]
            get
            {
                return _cmb_100b_pipesize;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _cmb_100b_pipesize = value;
            }
        }

        internal virtual System.Windows.Forms.TextBox txt_100b_dated
        {
            [DebuggerNonUserCode()]
            get
            {
                return _txt_100b_dated;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _txt_100b_dated = value;
            }
        }

        internal virtual System.Windows.Forms.TextBox txt_100b_dateabandon
        {
            [DebuggerNonUserCode()]
            get
            {
                return _txt_100b_dateabandon;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _txt_100b_dateabandon = value;
            }
        }

        internal virtual System.Windows.Forms.TextBox txt_100b_tot_anodes_17
        {
            [DebuggerNonUserCode()]
            get
            {
                return _txt_100b_tot_anodes_17;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _txt_100b_tot_anodes_17 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label387
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label387;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label387 = value;
            }
        }

        internal virtual System.Windows.Forms.TextBox txt_100b_lr
        {
            [DebuggerNonUserCode()]
            get
            {
                return _txt_100b_lr;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _txt_100b_lr = value;
            }
        }

        internal virtual System.Windows.Forms.TextBox txt_100b_tot_anodes_1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _txt_100b_tot_anodes_1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _txt_100b_tot_anodes_1 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label389
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label389;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label389 = value;
            }
        }

        internal virtual System.Windows.Forms.TextBox txt_100b_a_ps_reading
        {
            [DebuggerNonUserCode()]
            get
            {
                return _txt_100b_a_ps_reading;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _txt_100b_a_ps_reading = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label390
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label390;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label390 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label391
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label391;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label391 = value;
            }
        }

        internal virtual System.Windows.Forms.TextBox txt_100b_deptmain
        {
            [DebuggerNonUserCode()]
            get
            {
                return _txt_100b_deptmain;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _txt_100b_deptmain = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label395
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label395;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label395 = value;
            }
        }

        internal virtual System.Windows.Forms.ComboBox cmb_100b_maintype
        {
            [DebuggerNonUserCode()]
            get
            {
                return _cmb_100b_maintype;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _cmb_100b_maintype = value;
            }
        }

        internal virtual System.Windows.Forms.ComboBox cmb_100b_mainsize
        {
            [DebuggerNonUserCode()]
            get
            {
                return _cmb_100b_mainsize;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _cmb_100b_mainsize = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label397
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label397;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label397 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label398
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label398;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label398 = value;
            }
        }

        internal virtual System.Windows.Forms.ComboBox cmb_100b_testedto
        {
            [DebuggerNonUserCode()]
            get
            {
                return _cmb_100b_testedto;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _cmb_100b_testedto = value;
            }
        }

        internal virtual System.Windows.Forms.TextBox txt_100b_psigmin
        {
            [DebuggerNonUserCode()]
            get
            {
                return _txt_100b_psigmin;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _txt_100b_psigmin = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label400
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label400;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label400 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label401
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label401;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label401 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label402
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label402;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label402 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label403
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label403;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label403 = value;
            }
        }

        internal virtual System.Windows.Forms.TextBox txt_100b_remark
        {
            [DebuggerNonUserCode()]
            get
            {
                return _txt_100b_remark;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _txt_100b_remark = value;
            }
        }

        internal virtual System.Windows.Forms.ComboBox cmb_100b_city
        {
            [DebuggerNonUserCode()]
            get
            {
                return _cmb_100b_city;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                System.EventHandler handler = cmb_100b_city_Leave;
                if (_cmb_100b_city != null)
                {
                    _cmb_100b_city.Leave -= handler;
                }

                _cmb_100b_city = value;
                if (_cmb_100b_city != null)
                {
                    _cmb_100b_city.Leave += handler;
                }
            }
        }

        internal virtual System.Windows.Forms.Label Label404
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label404;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label404 = value;
            }
        }

        internal virtual System.Windows.Forms.ComboBox cmb_100b_add2_1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _cmb_100b_add2_1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                System.EventHandler handler = cmb_100b_add2_1_Leave;
                if (_cmb_100b_add2_1 != null)
                {
                    _cmb_100b_add2_1.Leave -= handler;
                }

                _cmb_100b_add2_1 = value;
                if (_cmb_100b_add2_1 != null)
                {
                    _cmb_100b_add2_1.Leave += handler;
                }
            }
        }

        internal virtual System.Windows.Forms.ComboBox cmb_100b_add2
        {
            [DebuggerNonUserCode()]
            get
            {
                return _cmb_100b_add2;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _cmb_100b_add2 = value;
            }
        }

        internal virtual System.Windows.Forms.ComboBox cmb_100b_add4_1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _cmb_100b_add4_1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                System.EventHandler handler = cmb_100b_add4_1_Leave;
                if (_cmb_100b_add4_1 != null)
                {
                    _cmb_100b_add4_1.Leave -= handler;
                }

                _cmb_100b_add4_1 = value;
                if (_cmb_100b_add4_1 != null)
                {
                    _cmb_100b_add4_1.Leave += handler;
                }
            }
        }

        internal virtual System.Windows.Forms.ComboBox cmb_100b_add4
        {
            [DebuggerNonUserCode()]
            get
            {
                return _cmb_100b_add4;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                System.EventHandler handler = cmb_100b_add4_Leave;
                System.EventHandler handler2 = cmb_100b_add4_Enter;
                if (_cmb_100b_add4 != null)
                {
                    _cmb_100b_add4.Leave -= handler;
                    _cmb_100b_add4.Enter -= handler2;
                }

                _cmb_100b_add4 = value;
                if (_cmb_100b_add4 != null)
                {
                    _cmb_100b_add4.Leave += handler;
                    _cmb_100b_add4.Enter += handler2;
                }
            }
        }

        internal virtual System.Windows.Forms.ComboBox cmb_100b_add3
        {
            [DebuggerNonUserCode()]
            get
            {
                return _cmb_100b_add3;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                System.EventHandler handler = cmb_100b_add3_Leave;
                System.EventHandler handler2 = cmb_100b_add3_Enter;
                if (_cmb_100b_add3 != null)
                {
                    _cmb_100b_add3.Leave -= handler;
                    _cmb_100b_add3.Enter -= handler2;
                }

                _cmb_100b_add3 = value;
                if (_cmb_100b_add3 != null)
                {
                    _cmb_100b_add3.Leave += handler;
                    _cmb_100b_add3.Enter += handler2;
                }
            }
        }

        internal virtual System.Windows.Forms.TextBox txt_100b_add1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _txt_100b_add1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _txt_100b_add1 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label406
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label406;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label406 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label372
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label372;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label372 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label399
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label399;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label399 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label378
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label378;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label378 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label388
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label388;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label388 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label429
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label429;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label429 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label383
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label383;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label383 = value;
            }
        }

        internal virtual System.Windows.Forms.Panel Panel_200b_Page1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Panel_200b_Page1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Panel_200b_Page1 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label431
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label431;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label431 = value;
            }
        }

        internal virtual System.Windows.Forms.ComboBox cmbMedium_p1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _cmbMedium_p1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _cmbMedium_p1 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label433
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label433;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label433 = value;
            }
        }

        internal virtual System.Windows.Forms.TextBox txtDepthMain_p1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _txtDepthMain_p1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _txtDepthMain_p1 = value;
            }
        }

        internal virtual System.Windows.Forms.TextBox txtRetiredQnty_p1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _txtRetiredQnty_p1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _txtRetiredQnty_p1 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label436
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label436;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label436 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label438
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label438;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label438 = value;
            }
        }

        internal virtual System.Windows.Forms.TextBox txt_200b_premiseno_p1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _txt_200b_premiseno_p1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _txt_200b_premiseno_p1 = value;
            }
        }

        internal virtual System.Windows.Forms.ComboBox cmb_200b_city_p1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _cmb_200b_city_p1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                System.EventHandler handler = cmb_l_city_Leave;
                if (_cmb_200b_city_p1 != null)
                {
                    _cmb_200b_city_p1.Leave -= handler;
                }

                _cmb_200b_city_p1 = value;
                if (_cmb_200b_city_p1 != null)
                {
                    _cmb_200b_city_p1.Leave += handler;
                }
            }
        }

        internal virtual System.Windows.Forms.Label Label439
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label439;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label439 = value;
            }
        }

        internal virtual System.Windows.Forms.ComboBox cmb_main_type_p1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _cmb_main_type_p1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _cmb_main_type_p1 = value;
            }
        }

        internal virtual System.Windows.Forms.ComboBox cmb_typeofservice_p1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _cmb_typeofservice_p1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _cmb_typeofservice_p1 = value;
            }
        }

        internal virtual System.Windows.Forms.TextBox txt_Retired_date_p1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _txt_Retired_date_p1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                System.EventHandler handler = txt_Retired_date_p1_Leave;
                if (_txt_Retired_date_p1 != null)
                {
                    _txt_Retired_date_p1.Leave -= handler;
                }

                _txt_Retired_date_p1 = value;
                if (_txt_Retired_date_p1 != null)
                {
                    _txt_Retired_date_p1.Leave += handler;
                }
            }
        }

        internal virtual System.Windows.Forms.Label Label440
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label440;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label440 = value;
            }
        }

        internal virtual System.Windows.Forms.TextBox txt_length1_p1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _txt_length1_p1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _txt_length1_p1 = value;
            }
        }

        internal virtual System.Windows.Forms.ComboBox cmbPressure_p1
        {
            [DebuggerNonUserCode()]
            get
            {
                return _cmbPressure_p1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _cmbPressure_p1 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label441
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label441;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label441 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label442
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label442;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label442 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label443
        {
            [DebuggerNonUserCode()]
            get
            {
                return _Label443;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _Label443 = value;
            }
        }
    }
}
