using System.ComponentModel;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Windows.Forms;

namespace Service_Order_DRATAVIO
{
	[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	public partial class frm_redataentry : System.Windows.Forms.Form
	{
		private System.ComponentModel.IContainer components;
		[System.Runtime.CompilerServices.AccessedThroughProperty("GroupBox5")]
		private System.Windows.Forms.GroupBox _GroupBox5;
		[System.Runtime.CompilerServices.AccessedThroughProperty("btn_premiselookup")]
		private System.Windows.Forms.Button _btn_premiselookup;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label32")]
		private System.Windows.Forms.Label _Label32;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_formtype")]
		private System.Windows.Forms.ComboBox _cmb_formtype;
		[System.Runtime.CompilerServices.AccessedThroughProperty("GroupBox1")]
		private System.Windows.Forms.GroupBox _GroupBox1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_loccd_1")]
		private System.Windows.Forms.ComboBox _cmb_loccd_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_loccd_2")]
		private System.Windows.Forms.TextBox _txt_loccd_2;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Panelq")]
		private System.Windows.Forms.Panel _Panelq;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label317")]
		private System.Windows.Forms.Label _Label317;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_q_otheranode")]
		private System.Windows.Forms.TextBox _txt_q_otheranode;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label281")]
		private System.Windows.Forms.Label _Label281;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_q_pipekind")]
		private System.Windows.Forms.ComboBox _cmb_q_pipekind;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_q_pipesize")]
		private System.Windows.Forms.ComboBox _cmb_q_pipesize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox23")]
		private System.Windows.Forms.TextBox _TextBox23;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox32")]
		private System.Windows.Forms.TextBox _TextBox32;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox33")]
		private System.Windows.Forms.TextBox _TextBox33;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox34")]
		private System.Windows.Forms.TextBox _TextBox34;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_q_ttoutlet")]
		private System.Windows.Forms.TextBox _txt_q_ttoutlet;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_q_ttinlet")]
		private System.Windows.Forms.TextBox _txt_q_ttinlet;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_q_ttsize")]
		private System.Windows.Forms.TextBox _txt_q_ttsize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label282")]
		private System.Windows.Forms.Label _Label282;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label283")]
		private System.Windows.Forms.Label _Label283;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label284")]
		private System.Windows.Forms.Label _Label284;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_q_insulated")]
		private System.Windows.Forms.CheckBox _chk_q_insulated;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_q_galvanized")]
		private System.Windows.Forms.CheckBox _chk_q_galvanized;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_q_lenmtrtomain")]
		private System.Windows.Forms.TextBox _txt_q_lenmtrtomain;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label285")]
		private System.Windows.Forms.Label _Label285;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label286")]
		private System.Windows.Forms.Label _Label286;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label287")]
		private System.Windows.Forms.Label _Label287;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label288")]
		private System.Windows.Forms.Label _Label288;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label289")]
		private System.Windows.Forms.Label _Label289;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_q_taptee")]
		private System.Windows.Forms.CheckBox _chk_q_taptee;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_q_tee")]
		private System.Windows.Forms.CheckBox _chk_q_tee;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_q_coating")]
		private System.Windows.Forms.ComboBox _cmb_q_coating;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label290")]
		private System.Windows.Forms.Label _Label290;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_q_serviceline")]
		private System.Windows.Forms.CheckBox _chk_q_serviceline;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_q_multimeter")]
		private System.Windows.Forms.CheckBox _chk_q_multimeter;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label291")]
		private System.Windows.Forms.Label _Label291;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_q_maintype")]
		private System.Windows.Forms.ComboBox _cmb_q_maintype;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_q_mainsize")]
		private System.Windows.Forms.ComboBox _cmb_q_mainsize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_q_anoderiser")]
		private System.Windows.Forms.CheckBox _chk_q_anoderiser;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_q_defcoatcor")]
		private System.Windows.Forms.CheckBox _chk_q_defcoatcor;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label292")]
		private System.Windows.Forms.Label _Label292;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label293")]
		private System.Windows.Forms.Label _Label293;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_q_cathodpro")]
		private System.Windows.Forms.CheckBox _chk_q_cathodpro;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_q_serstop")]
		private System.Windows.Forms.CheckBox _chk_q_serstop;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label294")]
		private System.Windows.Forms.Label _Label294;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_q_testedto")]
		private System.Windows.Forms.ComboBox _cmb_q_testedto;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_q_testedwith")]
		private System.Windows.Forms.ComboBox _cmb_q_testedwith;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_q_psigmin")]
		private System.Windows.Forms.TextBox _txt_q_psigmin;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label295")]
		private System.Windows.Forms.Label _Label295;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label296")]
		private System.Windows.Forms.Label _Label296;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label297")]
		private System.Windows.Forms.Label _Label297;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label298")]
		private System.Windows.Forms.Label _Label298;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label299")]
		private System.Windows.Forms.Label _Label299;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label300")]
		private System.Windows.Forms.Label _Label300;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label301")]
		private System.Windows.Forms.Label _Label301;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label302")]
		private System.Windows.Forms.Label _Label302;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label303")]
		private System.Windows.Forms.Label _Label303;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_q_premiseno")]
		private System.Windows.Forms.TextBox _txt_q_premiseno;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_q_remark")]
		private System.Windows.Forms.TextBox _txt_q_remark;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_q_noblow")]
		private System.Windows.Forms.CheckBox _chk_q_noblow;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label304")]
		private System.Windows.Forms.Label _Label304;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label305")]
		private System.Windows.Forms.Label _Label305;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label306")]
		private System.Windows.Forms.Label _Label306;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_q_dated")]
		private System.Windows.Forms.TextBox _txt_q_dated;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label307")]
		private System.Windows.Forms.Label _Label307;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox35")]
		private System.Windows.Forms.TextBox _TextBox35;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_q_city")]
		private System.Windows.Forms.ComboBox _cmb_q_city;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label308")]
		private System.Windows.Forms.Label _Label308;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label309")]
		private System.Windows.Forms.Label _Label309;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_q_add2_1")]
		private System.Windows.Forms.ComboBox _cmb_q_add2_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_q_add2")]
		private System.Windows.Forms.ComboBox _cmb_q_add2;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_q_add4_1")]
		private System.Windows.Forms.ComboBox _cmb_q_add4_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_q_add4")]
		private System.Windows.Forms.ComboBox _cmb_q_add4;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_q_add3")]
		private System.Windows.Forms.ComboBox _cmb_q_add3;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_q_add1")]
		private System.Windows.Forms.TextBox _txt_q_add1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label310")]
		private System.Windows.Forms.Label _Label310;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label311")]
		private System.Windows.Forms.Label _Label311;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label312")]
		private System.Windows.Forms.Label _Label312;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label313")]
		private System.Windows.Forms.Label _Label313;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label314")]
		private System.Windows.Forms.Label _Label314;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label315")]
		private System.Windows.Forms.Label _Label315;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label316")]
		private System.Windows.Forms.Label _Label316;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Panell")]
		private System.Windows.Forms.Panel _Panell;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label357")]
		private System.Windows.Forms.Label _Label357;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_l_misCtype")]
		private System.Windows.Forms.ComboBox _cmb_l_misCtype;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label366")]
		private System.Windows.Forms.Label _Label366;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label356")]
		private System.Windows.Forms.Label _Label356;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label358")]
		private System.Windows.Forms.Label _Label358;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label359")]
		private System.Windows.Forms.Label _Label359;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_l_premiseno")]
		private System.Windows.Forms.TextBox _txt_l_premiseno;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_l_remark")]
		private System.Windows.Forms.TextBox _txt_l_remark;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_l_city")]
		private System.Windows.Forms.ComboBox _cmb_l_city;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label360")]
		private System.Windows.Forms.Label _Label360;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_l_add2_1")]
		private System.Windows.Forms.ComboBox _cmb_l_add2_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_l_add2")]
		private System.Windows.Forms.ComboBox _cmb_l_add2;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_l_add4_1")]
		private System.Windows.Forms.ComboBox _cmb_l_add4_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_l_add4")]
		private System.Windows.Forms.ComboBox _cmb_l_add4;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_l_add3")]
		private System.Windows.Forms.ComboBox _cmb_l_add3;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_l_add1")]
		private System.Windows.Forms.TextBox _txt_l_add1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label361")]
		private System.Windows.Forms.Label _Label361;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label362")]
		private System.Windows.Forms.Label _Label362;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label363")]
		private System.Windows.Forms.Label _Label363;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label364")]
		private System.Windows.Forms.Label _Label364;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label365")]
		private System.Windows.Forms.Label _Label365;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Panelr")]
		private System.Windows.Forms.Panel _Panelr;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_r_connection_data")]
		private System.Windows.Forms.ComboBox _cmb_r_connection_data;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label318")]
		private System.Windows.Forms.Label _Label318;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_r_otheranode")]
		private System.Windows.Forms.TextBox _txt_r_otheranode;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label319")]
		private System.Windows.Forms.Label _Label319;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_r_pipekind")]
		private System.Windows.Forms.ComboBox _cmb_r_pipekind;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_r_pipesize")]
		private System.Windows.Forms.ComboBox _cmb_r_pipesize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox36")]
		private System.Windows.Forms.TextBox _TextBox36;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox37")]
		private System.Windows.Forms.TextBox _TextBox37;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox38")]
		private System.Windows.Forms.TextBox _TextBox38;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox39")]
		private System.Windows.Forms.TextBox _TextBox39;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_r_ttoutlet")]
		private System.Windows.Forms.TextBox _txt_r_ttoutlet;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_r_ttinlet")]
		private System.Windows.Forms.TextBox _txt_r_ttinlet;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_r_ttsize")]
		private System.Windows.Forms.TextBox _txt_r_ttsize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label320")]
		private System.Windows.Forms.Label _Label320;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label321")]
		private System.Windows.Forms.Label _Label321;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label322")]
		private System.Windows.Forms.Label _Label322;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_r_insulated")]
		private System.Windows.Forms.CheckBox _chk_r_insulated;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_r_lenmtrtomain")]
		private System.Windows.Forms.TextBox _txt_r_lenmtrtomain;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label323")]
		private System.Windows.Forms.Label _Label323;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label324")]
		private System.Windows.Forms.Label _Label324;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label325")]
		private System.Windows.Forms.Label _Label325;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label326")]
		private System.Windows.Forms.Label _Label326;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label327")]
		private System.Windows.Forms.Label _Label327;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label328")]
		private System.Windows.Forms.Label _Label328;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label329")]
		private System.Windows.Forms.Label _Label329;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_r_maintype")]
		private System.Windows.Forms.ComboBox _cmb_r_maintype;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_r_mainsize")]
		private System.Windows.Forms.ComboBox _cmb_r_mainsize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_r_anoderiser")]
		private System.Windows.Forms.CheckBox _chk_r_anoderiser;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_r_defcoatcor")]
		private System.Windows.Forms.CheckBox _chk_r_defcoatcor;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label330")]
		private System.Windows.Forms.Label _Label330;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label331")]
		private System.Windows.Forms.Label _Label331;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_r_cathodpro")]
		private System.Windows.Forms.CheckBox _chk_r_cathodpro;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_r_serstop")]
		private System.Windows.Forms.CheckBox _chk_r_serstop;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label332")]
		private System.Windows.Forms.Label _Label332;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_r_testedto")]
		private System.Windows.Forms.ComboBox _cmb_r_testedto;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_r_testedwith")]
		private System.Windows.Forms.ComboBox _cmb_r_testedwith;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_r_psigmin")]
		private System.Windows.Forms.TextBox _txt_r_psigmin;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label333")]
		private System.Windows.Forms.Label _Label333;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label334")]
		private System.Windows.Forms.Label _Label334;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label335")]
		private System.Windows.Forms.Label _Label335;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label336")]
		private System.Windows.Forms.Label _Label336;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label337")]
		private System.Windows.Forms.Label _Label337;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label338")]
		private System.Windows.Forms.Label _Label338;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label339")]
		private System.Windows.Forms.Label _Label339;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label340")]
		private System.Windows.Forms.Label _Label340;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label341")]
		private System.Windows.Forms.Label _Label341;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_r_premiseno")]
		private System.Windows.Forms.TextBox _txt_r_premiseno;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_r_remark")]
		private System.Windows.Forms.TextBox _txt_r_remark;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_r_noblow")]
		private System.Windows.Forms.CheckBox _chk_r_noblow;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label342")]
		private System.Windows.Forms.Label _Label342;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label343")]
		private System.Windows.Forms.Label _Label343;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label344")]
		private System.Windows.Forms.Label _Label344;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_r_dated")]
		private System.Windows.Forms.TextBox _txt_r_dated;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label345")]
		private System.Windows.Forms.Label _Label345;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox40")]
		private System.Windows.Forms.TextBox _TextBox40;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_r_city")]
		private System.Windows.Forms.ComboBox _cmb_r_city;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label346")]
		private System.Windows.Forms.Label _Label346;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label347")]
		private System.Windows.Forms.Label _Label347;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_r_add2_1")]
		private System.Windows.Forms.ComboBox _cmb_r_add2_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_r_add2")]
		private System.Windows.Forms.ComboBox _cmb_r_add2;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_r_add4_1")]
		private System.Windows.Forms.ComboBox _cmb_r_add4_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_r_add4")]
		private System.Windows.Forms.ComboBox _cmb_r_add4;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_r_add3")]
		private System.Windows.Forms.ComboBox _cmb_r_add3;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_r_add1")]
		private System.Windows.Forms.TextBox _txt_r_add1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label348")]
		private System.Windows.Forms.Label _Label348;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label349")]
		private System.Windows.Forms.Label _Label349;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label350")]
		private System.Windows.Forms.Label _Label350;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label351")]
		private System.Windows.Forms.Label _Label351;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label352")]
		private System.Windows.Forms.Label _Label352;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label353")]
		private System.Windows.Forms.Label _Label353;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label354")]
		private System.Windows.Forms.Label _Label354;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label355")]
		private System.Windows.Forms.Label _Label355;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Panela")]
		private System.Windows.Forms.Panel _Panela;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_a_reasonabandon")]
		private System.Windows.Forms.ComboBox _cmb_a_reasonabandon;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox18")]
		private System.Windows.Forms.TextBox _TextBox18;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_a_dateabandon")]
		private System.Windows.Forms.TextBox _txt_a_dateabandon;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_a_lenmtrtomain")]
		private System.Windows.Forms.TextBox _txt_a_lenmtrtomain;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_a_installedby")]
		private System.Windows.Forms.TextBox _txt_a_installedby;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox20")]
		private System.Windows.Forms.TextBox _TextBox20;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label257")]
		private System.Windows.Forms.Label _Label257;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label258")]
		private System.Windows.Forms.Label _Label258;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label259")]
		private System.Windows.Forms.Label _Label259;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_a_maintype")]
		private System.Windows.Forms.ComboBox _cmb_a_maintype;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_a_mainsize")]
		private System.Windows.Forms.ComboBox _cmb_a_mainsize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox21")]
		private System.Windows.Forms.TextBox _TextBox21;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_a_premiseno")]
		private System.Windows.Forms.TextBox _txt_a_premiseno;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_a_remark")]
		private System.Windows.Forms.TextBox _txt_a_remark;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_a_city")]
		private System.Windows.Forms.ComboBox _cmb_a_city;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_a_add2_1")]
		private System.Windows.Forms.ComboBox _cmb_a_add2_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_a_add2")]
		private System.Windows.Forms.ComboBox _cmb_a_add2;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_a_add4_1")]
		private System.Windows.Forms.ComboBox _cmb_a_add4_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_a_add4")]
		private System.Windows.Forms.ComboBox _cmb_a_add4;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_a_add3")]
		private System.Windows.Forms.ComboBox _cmb_a_add3;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_a_add1")]
		private System.Windows.Forms.TextBox _txt_a_add1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_a_testedwith")]
		private System.Windows.Forms.ComboBox _cmb_a_testedwith;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label260")]
		private System.Windows.Forms.Label _Label260;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label261")]
		private System.Windows.Forms.Label _Label261;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label262")]
		private System.Windows.Forms.Label _Label262;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_a_noblow")]
		private System.Windows.Forms.CheckBox _chk_a_noblow;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_a_linesealed")]
		private System.Windows.Forms.CheckBox _chk_a_linesealed;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_a_tappingtee")]
		private System.Windows.Forms.CheckBox _chk_a_tappingtee;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_a_gassource")]
		private System.Windows.Forms.CheckBox _chk_a_gassource;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label263")]
		private System.Windows.Forms.Label _Label263;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label264")]
		private System.Windows.Forms.Label _Label264;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label265")]
		private System.Windows.Forms.Label _Label265;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label266")]
		private System.Windows.Forms.Label _Label266;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label267")]
		private System.Windows.Forms.Label _Label267;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label268")]
		private System.Windows.Forms.Label _Label268;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label269")]
		private System.Windows.Forms.Label _Label269;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label270")]
		private System.Windows.Forms.Label _Label270;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label271")]
		private System.Windows.Forms.Label _Label271;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label272")]
		private System.Windows.Forms.Label _Label272;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label273")]
		private System.Windows.Forms.Label _Label273;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label274")]
		private System.Windows.Forms.Label _Label274;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label275")]
		private System.Windows.Forms.Label _Label275;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label276")]
		private System.Windows.Forms.Label _Label276;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label277")]
		private System.Windows.Forms.Label _Label277;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label278")]
		private System.Windows.Forms.Label _Label278;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label279")]
		private System.Windows.Forms.Label _Label279;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label280")]
		private System.Windows.Forms.Label _Label280;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Panel9")]
		private System.Windows.Forms.Panel _Panel9;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label197")]
		private System.Windows.Forms.Label _Label197;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_9_premiseno")]
		private System.Windows.Forms.TextBox _txt_9_premiseno;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_9_foreman")]
		private System.Windows.Forms.TextBox _txt_9_foreman;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_9_dated")]
		private System.Windows.Forms.TextBox _txt_9_dated;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox6")]
		private System.Windows.Forms.TextBox _TextBox6;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_9_maintype")]
		private System.Windows.Forms.ComboBox _cmb_9_maintype;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_9_mainsize")]
		private System.Windows.Forms.ComboBox _cmb_9_mainsize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_9_coating")]
		private System.Windows.Forms.ComboBox _cmb_9_coating;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label198")]
		private System.Windows.Forms.Label _Label198;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_9_city")]
		private System.Windows.Forms.ComboBox _cmb_9_city;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_9_serno")]
		private System.Windows.Forms.TextBox _txt_9_serno;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_9_tapzize")]
		private System.Windows.Forms.ComboBox _cmb_9_tapzize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_9_pipekind")]
		private System.Windows.Forms.ComboBox _cmb_9_pipekind;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_9_pipesize")]
		private System.Windows.Forms.ComboBox _cmb_9_pipesize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label199")]
		private System.Windows.Forms.Label _Label199;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_9_remark")]
		private System.Windows.Forms.TextBox _txt_9_remark;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox9")]
		private System.Windows.Forms.TextBox _TextBox9;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox7")]
		private System.Windows.Forms.TextBox _TextBox7;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox8")]
		private System.Windows.Forms.TextBox _TextBox8;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_9_lenmtrtomain")]
		private System.Windows.Forms.TextBox _txt_9_lenmtrtomain;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_9_add4_1")]
		private System.Windows.Forms.ComboBox _cmb_9_add4_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_9_add2_1")]
		private System.Windows.Forms.ComboBox _cmb_9_add2_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_9_add2")]
		private System.Windows.Forms.ComboBox _cmb_9_add2;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_9_add4")]
		private System.Windows.Forms.ComboBox _cmb_9_add4;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_9_add3")]
		private System.Windows.Forms.ComboBox _cmb_9_add3;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_9_add1")]
		private System.Windows.Forms.TextBox _txt_9_add1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label200")]
		private System.Windows.Forms.Label _Label200;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label201")]
		private System.Windows.Forms.Label _Label201;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label202")]
		private System.Windows.Forms.Label _Label202;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label203")]
		private System.Windows.Forms.Label _Label203;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label204")]
		private System.Windows.Forms.Label _Label204;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label205")]
		private System.Windows.Forms.Label _Label205;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label206")]
		private System.Windows.Forms.Label _Label206;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label207")]
		private System.Windows.Forms.Label _Label207;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label208")]
		private System.Windows.Forms.Label _Label208;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label209")]
		private System.Windows.Forms.Label _Label209;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label210")]
		private System.Windows.Forms.Label _Label210;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label211")]
		private System.Windows.Forms.Label _Label211;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label212")]
		private System.Windows.Forms.Label _Label212;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label213")]
		private System.Windows.Forms.Label _Label213;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label214")]
		private System.Windows.Forms.Label _Label214;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label215")]
		private System.Windows.Forms.Label _Label215;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label216")]
		private System.Windows.Forms.Label _Label216;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label217")]
		private System.Windows.Forms.Label _Label217;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label218")]
		private System.Windows.Forms.Label _Label218;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label219")]
		private System.Windows.Forms.Label _Label219;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label220")]
		private System.Windows.Forms.Label _Label220;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox16")]
		private System.Windows.Forms.TextBox _TextBox16;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox15")]
		private System.Windows.Forms.TextBox _TextBox15;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox14")]
		private System.Windows.Forms.TextBox _TextBox14;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox13")]
		private System.Windows.Forms.TextBox _TextBox13;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label221")]
		private System.Windows.Forms.Label _Label221;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label222")]
		private System.Windows.Forms.Label _Label222;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label223")]
		private System.Windows.Forms.Label _Label223;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label224")]
		private System.Windows.Forms.Label _Label224;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label225")]
		private System.Windows.Forms.Label _Label225;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Panel7")]
		private System.Windows.Forms.Panel _Panel7;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label148")]
		private System.Windows.Forms.Label _Label148;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox1")]
		private System.Windows.Forms.TextBox _TextBox1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_7_coating")]
		private System.Windows.Forms.ComboBox _cmb_7_coating;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_7_kindbox")]
		private System.Windows.Forms.TextBox _txt_7_kindbox;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox2")]
		private System.Windows.Forms.TextBox _TextBox2;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox3")]
		private System.Windows.Forms.TextBox _TextBox3;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_7_mainln_in")]
		private System.Windows.Forms.TextBox _txt_7_mainln_in;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_7_mainln_ft")]
		private System.Windows.Forms.TextBox _txt_7_mainln_ft;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label149")]
		private System.Windows.Forms.Label _Label149;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label150")]
		private System.Windows.Forms.Label _Label150;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label151")]
		private System.Windows.Forms.Label _Label151;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_7_loccock")]
		private System.Windows.Forms.TextBox _txt_7_loccock;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_7_tapzize")]
		private System.Windows.Forms.ComboBox _cmb_7_tapzize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox4")]
		private System.Windows.Forms.TextBox _TextBox4;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_7_splitsleeve")]
		private System.Windows.Forms.TextBox _txt_7_splitsleeve;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_7_kindjoint")]
		private System.Windows.Forms.ComboBox _cmb_7_kindjoint;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_7_naturework")]
		private System.Windows.Forms.ComboBox _cmb_7_naturework;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox5")]
		private System.Windows.Forms.TextBox _TextBox5;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label152")]
		private System.Windows.Forms.Label _Label152;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_7_premiseno")]
		private System.Windows.Forms.TextBox _txt_7_premiseno;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_7_remark")]
		private System.Windows.Forms.TextBox _txt_7_remark;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label153")]
		private System.Windows.Forms.Label _Label153;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_7_maintype")]
		private System.Windows.Forms.ComboBox _cmb_7_maintype;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_7_mainsize")]
		private System.Windows.Forms.ComboBox _cmb_7_mainsize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_7_lenmtrtomain")]
		private System.Windows.Forms.TextBox _txt_7_lenmtrtomain;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_7_pipekind")]
		private System.Windows.Forms.ComboBox _cmb_7_pipekind;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_7_pipesize")]
		private System.Windows.Forms.ComboBox _cmb_7_pipesize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_7_dated")]
		private System.Windows.Forms.TextBox _txt_7_dated;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_7_city")]
		private System.Windows.Forms.ComboBox _cmb_7_city;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_7_add2_1")]
		private System.Windows.Forms.ComboBox _cmb_7_add2_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_7_add2")]
		private System.Windows.Forms.ComboBox _cmb_7_add2;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_7_add4_1")]
		private System.Windows.Forms.ComboBox _cmb_7_add4_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_7_add4")]
		private System.Windows.Forms.ComboBox _cmb_7_add4;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_7_add3")]
		private System.Windows.Forms.ComboBox _cmb_7_add3;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_7_add1")]
		private System.Windows.Forms.TextBox _txt_7_add1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label154")]
		private System.Windows.Forms.Label _Label154;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label155")]
		private System.Windows.Forms.Label _Label155;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label156")]
		private System.Windows.Forms.Label _Label156;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label157")]
		private System.Windows.Forms.Label _Label157;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label158")]
		private System.Windows.Forms.Label _Label158;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label159")]
		private System.Windows.Forms.Label _Label159;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label160")]
		private System.Windows.Forms.Label _Label160;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label161")]
		private System.Windows.Forms.Label _Label161;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label162")]
		private System.Windows.Forms.Label _Label162;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label163")]
		private System.Windows.Forms.Label _Label163;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label164")]
		private System.Windows.Forms.Label _Label164;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label165")]
		private System.Windows.Forms.Label _Label165;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label166")]
		private System.Windows.Forms.Label _Label166;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label167")]
		private System.Windows.Forms.Label _Label167;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label168")]
		private System.Windows.Forms.Label _Label168;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label169")]
		private System.Windows.Forms.Label _Label169;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label170")]
		private System.Windows.Forms.Label _Label170;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label171")]
		private System.Windows.Forms.Label _Label171;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label172")]
		private System.Windows.Forms.Label _Label172;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label173")]
		private System.Windows.Forms.Label _Label173;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label174")]
		private System.Windows.Forms.Label _Label174;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Panel6")]
		private System.Windows.Forms.Panel _Panel6;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_6_lenmtrtomain")]
		private System.Windows.Forms.TextBox _txt_6_lenmtrtomain;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label119")]
		private System.Windows.Forms.Label _Label119;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox31")]
		private System.Windows.Forms.TextBox _TextBox31;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label120")]
		private System.Windows.Forms.Label _Label120;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox30")]
		private System.Windows.Forms.TextBox _TextBox30;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_6_depser_in")]
		private System.Windows.Forms.TextBox _txt_6_depser_in;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_6_depser_ft")]
		private System.Windows.Forms.TextBox _txt_6_depser_ft;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label121")]
		private System.Windows.Forms.Label _Label121;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label122")]
		private System.Windows.Forms.Label _Label122;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_6_ser_in")]
		private System.Windows.Forms.TextBox _txt_6_ser_in;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_6_ser_ft")]
		private System.Windows.Forms.TextBox _txt_6_ser_ft;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label123")]
		private System.Windows.Forms.Label _Label123;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label124")]
		private System.Windows.Forms.Label _Label124;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox29")]
		private System.Windows.Forms.TextBox _TextBox29;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox28")]
		private System.Windows.Forms.TextBox _TextBox28;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_6_pipekind")]
		private System.Windows.Forms.ComboBox _cmb_6_pipekind;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_6_pipesize")]
		private System.Windows.Forms.ComboBox _cmb_6_pipesize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_6_dated")]
		private System.Windows.Forms.TextBox _txt_6_dated;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_6_city")]
		private System.Windows.Forms.ComboBox _cmb_6_city;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_6_add2_1")]
		private System.Windows.Forms.ComboBox _cmb_6_add2_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_6_add2")]
		private System.Windows.Forms.ComboBox _cmb_6_add2;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_6_add4_1")]
		private System.Windows.Forms.ComboBox _cmb_6_add4_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_6_add4")]
		private System.Windows.Forms.ComboBox _cmb_6_add4;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_6_add3")]
		private System.Windows.Forms.ComboBox _cmb_6_add3;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_6_add1")]
		private System.Windows.Forms.TextBox _txt_6_add1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox27")]
		private System.Windows.Forms.TextBox _TextBox27;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox26")]
		private System.Windows.Forms.TextBox _TextBox26;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox25")]
		private System.Windows.Forms.TextBox _TextBox25;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox24")]
		private System.Windows.Forms.TextBox _TextBox24;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label125")]
		private System.Windows.Forms.Label _Label125;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_6_premiseno")]
		private System.Windows.Forms.TextBox _txt_6_premiseno;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_6_remark")]
		private System.Windows.Forms.TextBox _txt_6_remark;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label126")]
		private System.Windows.Forms.Label _Label126;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_6_maintype")]
		private System.Windows.Forms.ComboBox _cmb_6_maintype;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_6_mainsize")]
		private System.Windows.Forms.ComboBox _cmb_6_mainsize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_6_deptmain")]
		private System.Windows.Forms.TextBox _txt_6_deptmain;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label127")]
		private System.Windows.Forms.Label _Label127;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label128")]
		private System.Windows.Forms.Label _Label128;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_6_testedto")]
		private System.Windows.Forms.ComboBox _cmb_6_testedto;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_6_testedwith")]
		private System.Windows.Forms.ComboBox _cmb_6_testedwith;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_6_psigmin")]
		private System.Windows.Forms.TextBox _txt_6_psigmin;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label129")]
		private System.Windows.Forms.Label _Label129;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label130")]
		private System.Windows.Forms.Label _Label130;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label131")]
		private System.Windows.Forms.Label _Label131;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label132")]
		private System.Windows.Forms.Label _Label132;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label133")]
		private System.Windows.Forms.Label _Label133;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label134")]
		private System.Windows.Forms.Label _Label134;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label135")]
		private System.Windows.Forms.Label _Label135;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label136")]
		private System.Windows.Forms.Label _Label136;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label137")]
		private System.Windows.Forms.Label _Label137;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label138")]
		private System.Windows.Forms.Label _Label138;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label139")]
		private System.Windows.Forms.Label _Label139;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label140")]
		private System.Windows.Forms.Label _Label140;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label141")]
		private System.Windows.Forms.Label _Label141;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label142")]
		private System.Windows.Forms.Label _Label142;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label143")]
		private System.Windows.Forms.Label _Label143;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label144")]
		private System.Windows.Forms.Label _Label144;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label145")]
		private System.Windows.Forms.Label _Label145;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label146")]
		private System.Windows.Forms.Label _Label146;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label147")]
		private System.Windows.Forms.Label _Label147;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Panel5")]
		private System.Windows.Forms.Panel _Panel5;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label118")]
		private System.Windows.Forms.Label _Label118;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_5_premiseno")]
		private System.Windows.Forms.TextBox _txt_5_premiseno;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_5_taxd")]
		private System.Windows.Forms.TextBox _txt_5_taxd;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_5_soil")]
		private System.Windows.Forms.TextBox _txt_5_soil;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_5_serv")]
		private System.Windows.Forms.TextBox _txt_5_serv;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_5_pave")]
		private System.Windows.Forms.TextBox _txt_5_pave;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_5_fit")]
		private System.Windows.Forms.TextBox _txt_5_fit;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_5_remark")]
		private System.Windows.Forms.TextBox _txt_5_remark;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_5_propln_ft")]
		private System.Windows.Forms.TextBox _txt_5_propln_ft;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_5_depser_ft")]
		private System.Windows.Forms.TextBox _txt_5_depser_ft;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_5_ser_ft")]
		private System.Windows.Forms.TextBox _txt_5_ser_ft;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_5_pipekind")]
		private System.Windows.Forms.ComboBox _cmb_5_pipekind;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_5_pipesize")]
		private System.Windows.Forms.ComboBox _cmb_5_pipesize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_5_city")]
		private System.Windows.Forms.ComboBox _cmb_5_city;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label103")]
		private System.Windows.Forms.Label _Label103;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_5_dated")]
		private System.Windows.Forms.TextBox _txt_5_dated;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_5_serno")]
		private System.Windows.Forms.TextBox _txt_5_serno;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label104")]
		private System.Windows.Forms.Label _Label104;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_5_add4_1")]
		private System.Windows.Forms.ComboBox _cmb_5_add4_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_5_add2_1")]
		private System.Windows.Forms.ComboBox _cmb_5_add2_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_5_add2")]
		private System.Windows.Forms.ComboBox _cmb_5_add2;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_5_add4")]
		private System.Windows.Forms.ComboBox _cmb_5_add4;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_5_add3")]
		private System.Windows.Forms.ComboBox _cmb_5_add3;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_5_add1")]
		private System.Windows.Forms.TextBox _txt_5_add1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label105")]
		private System.Windows.Forms.Label _Label105;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label106")]
		private System.Windows.Forms.Label _Label106;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label107")]
		private System.Windows.Forms.Label _Label107;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label108")]
		private System.Windows.Forms.Label _Label108;
		[System.Runtime.CompilerServices.AccessedThroughProperty("CheckBox13")]
		private System.Windows.Forms.CheckBox _CheckBox13;
		[System.Runtime.CompilerServices.AccessedThroughProperty("CheckBox14")]
		private System.Windows.Forms.CheckBox _CheckBox14;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label109")]
		private System.Windows.Forms.Label _Label109;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label110")]
		private System.Windows.Forms.Label _Label110;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label111")]
		private System.Windows.Forms.Label _Label111;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label112")]
		private System.Windows.Forms.Label _Label112;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label113")]
		private System.Windows.Forms.Label _Label113;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label114")]
		private System.Windows.Forms.Label _Label114;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label115")]
		private System.Windows.Forms.Label _Label115;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label116")]
		private System.Windows.Forms.Label _Label116;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label117")]
		private System.Windows.Forms.Label _Label117;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Panel4")]
		private System.Windows.Forms.Panel _Panel4;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_4_condition")]
		private System.Windows.Forms.ComboBox _cmb_4_condition;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_4_deptmain")]
		private System.Windows.Forms.TextBox _txt_4_deptmain;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label81")]
		private System.Windows.Forms.Label _Label81;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_4_sceginspect")]
		private System.Windows.Forms.TextBox _txt_4_sceginspect;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label82")]
		private System.Windows.Forms.Label _Label82;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_pups")]
		private System.Windows.Forms.TextBox _txt_pups;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label83")]
		private System.Windows.Forms.Label _Label83;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_4_testedto")]
		private System.Windows.Forms.ComboBox _cmb_4_testedto;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_4_testedwith")]
		private System.Windows.Forms.ComboBox _cmb_4_testedwith;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_4_foreman")]
		private System.Windows.Forms.TextBox _txt_4_foreman;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_4_installedby")]
		private System.Windows.Forms.TextBox _txt_4_installedby;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_4_psigmin")]
		private System.Windows.Forms.TextBox _txt_4_psigmin;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label84")]
		private System.Windows.Forms.Label _Label84;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label85")]
		private System.Windows.Forms.Label _Label85;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label86")]
		private System.Windows.Forms.Label _Label86;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label87")]
		private System.Windows.Forms.Label _Label87;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label88")]
		private System.Windows.Forms.Label _Label88;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label89")]
		private System.Windows.Forms.Label _Label89;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label90")]
		private System.Windows.Forms.Label _Label90;
		[System.Runtime.CompilerServices.AccessedThroughProperty("CheckBox15")]
		private System.Windows.Forms.CheckBox _CheckBox15;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_4_city")]
		private System.Windows.Forms.ComboBox _cmb_4_city;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_4_dated")]
		private System.Windows.Forms.TextBox _txt_4_dated;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_4_name")]
		private System.Windows.Forms.TextBox _txt_4_name;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label91")]
		private System.Windows.Forms.Label _Label91;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label92")]
		private System.Windows.Forms.Label _Label92;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label93")]
		private System.Windows.Forms.Label _Label93;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_4_add4_1")]
		private System.Windows.Forms.ComboBox _cmb_4_add4_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_4_add2_1")]
		private System.Windows.Forms.ComboBox _cmb_4_add2_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_4_add2")]
		private System.Windows.Forms.ComboBox _cmb_4_add2;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_4_add4")]
		private System.Windows.Forms.ComboBox _cmb_4_add4;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_4_add3")]
		private System.Windows.Forms.ComboBox _cmb_4_add3;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_4_add1")]
		private System.Windows.Forms.TextBox _txt_4_add1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label94")]
		private System.Windows.Forms.Label _Label94;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_4_premiseno")]
		private System.Windows.Forms.TextBox _txt_4_premiseno;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_4_remark")]
		private System.Windows.Forms.TextBox _txt_4_remark;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label95")]
		private System.Windows.Forms.Label _Label95;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label96")]
		private System.Windows.Forms.Label _Label96;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_4_maintype")]
		private System.Windows.Forms.ComboBox _cmb_4_maintype;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_4_mainsize")]
		private System.Windows.Forms.ComboBox _cmb_4_mainsize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label97")]
		private System.Windows.Forms.Label _Label97;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_4_lenmtrtomain")]
		private System.Windows.Forms.TextBox _txt_4_lenmtrtomain;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label98")]
		private System.Windows.Forms.Label _Label98;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_4_pipekind")]
		private System.Windows.Forms.ComboBox _cmb_4_pipekind;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_4_pipesize")]
		private System.Windows.Forms.ComboBox _cmb_4_pipesize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label99")]
		private System.Windows.Forms.Label _Label99;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_4_pressure")]
		private System.Windows.Forms.ComboBox _cmb_4_pressure;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label100")]
		private System.Windows.Forms.Label _Label100;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label101")]
		private System.Windows.Forms.Label _Label101;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label102")]
		private System.Windows.Forms.Label _Label102;
		[System.Runtime.CompilerServices.AccessedThroughProperty("pnl_yellow")]
		private System.Windows.Forms.Panel _pnl_yellow;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label63")]
		private System.Windows.Forms.Label _Label63;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_y_add2_1")]
		private System.Windows.Forms.ComboBox _cmb_y_add2_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_y_add2")]
		private System.Windows.Forms.ComboBox _cmb_y_add2;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_y_add4_1")]
		private System.Windows.Forms.ComboBox _cmb_y_add4_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_y_premiseno")]
		private System.Windows.Forms.TextBox _txt_y_premiseno;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_y_add4")]
		private System.Windows.Forms.ComboBox _cmb_y_add4;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_y_add3")]
		private System.Windows.Forms.ComboBox _cmb_y_add3;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_y_pressure")]
		private System.Windows.Forms.ComboBox _cmb_y_pressure;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_y_maintype")]
		private System.Windows.Forms.ComboBox _cmb_y_maintype;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_y_pipekind")]
		private System.Windows.Forms.ComboBox _cmb_y_pipekind;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_y_testedto")]
		private System.Windows.Forms.ComboBox _cmb_y_testedto;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_y_testedwith")]
		private System.Windows.Forms.ComboBox _cmb_y_testedwith;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_y_mainsize")]
		private System.Windows.Forms.ComboBox _cmb_y_mainsize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_y_tapzize")]
		private System.Windows.Forms.ComboBox _cmb_y_tapzize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_y_pipesize")]
		private System.Windows.Forms.ComboBox _cmb_y_pipesize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_y_city")]
		private System.Windows.Forms.ComboBox _cmb_y_city;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label31")]
		private System.Windows.Forms.Label _Label31;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_y_remark")]
		private System.Windows.Forms.TextBox _txt_y_remark;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_y_foreman")]
		private System.Windows.Forms.TextBox _txt_y_foreman;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_y_installedby")]
		private System.Windows.Forms.TextBox _txt_y_installedby;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_y_psigmin")]
		private System.Windows.Forms.TextBox _txt_y_psigmin;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label30")]
		private System.Windows.Forms.Label _Label30;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_y_deptmain")]
		private System.Windows.Forms.TextBox _txt_y_deptmain;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_y_propln_in")]
		private System.Windows.Forms.TextBox _txt_y_propln_in;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_y_propln_ft")]
		private System.Windows.Forms.TextBox _txt_y_propln_ft;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label25")]
		private System.Windows.Forms.Label _Label25;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label29")]
		private System.Windows.Forms.Label _Label29;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_y_mainln_in")]
		private System.Windows.Forms.TextBox _txt_y_mainln_in;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_y_mainln_ft")]
		private System.Windows.Forms.TextBox _txt_y_mainln_ft;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label24")]
		private System.Windows.Forms.Label _Label24;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label28")]
		private System.Windows.Forms.Label _Label28;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_y_depser_in")]
		private System.Windows.Forms.TextBox _txt_y_depser_in;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_y_depser_ft")]
		private System.Windows.Forms.TextBox _txt_y_depser_ft;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_y_ser_in")]
		private System.Windows.Forms.TextBox _txt_y_ser_in;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_y_ser_ft")]
		private System.Windows.Forms.TextBox _txt_y_ser_ft;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_y_serno")]
		private System.Windows.Forms.TextBox _txt_y_serno;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_y_subdiv")]
		private System.Windows.Forms.TextBox _txt_y_subdiv;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_y_dated")]
		private System.Windows.Forms.TextBox _txt_y_dated;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_y_add1")]
		private System.Windows.Forms.TextBox _txt_y_add1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_y_name")]
		private System.Windows.Forms.TextBox _txt_y_name;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label27")]
		private System.Windows.Forms.Label _Label27;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label26")]
		private System.Windows.Forms.Label _Label26;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label23")]
		private System.Windows.Forms.Label _Label23;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label22")]
		private System.Windows.Forms.Label _Label22;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label21")]
		private System.Windows.Forms.Label _Label21;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label20")]
		private System.Windows.Forms.Label _Label20;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label19")]
		private System.Windows.Forms.Label _Label19;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label18")]
		private System.Windows.Forms.Label _Label18;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label17")]
		private System.Windows.Forms.Label _Label17;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label16")]
		private System.Windows.Forms.Label _Label16;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label15")]
		private System.Windows.Forms.Label _Label15;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label14")]
		private System.Windows.Forms.Label _Label14;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label13")]
		private System.Windows.Forms.Label _Label13;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label12")]
		private System.Windows.Forms.Label _Label12;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label11")]
		private System.Windows.Forms.Label _Label11;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label10")]
		private System.Windows.Forms.Label _Label10;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label9")]
		private System.Windows.Forms.Label _Label9;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label8")]
		private System.Windows.Forms.Label _Label8;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label7")]
		private System.Windows.Forms.Label _Label7;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label6")]
		private System.Windows.Forms.Label _Label6;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label5")]
		private System.Windows.Forms.Label _Label5;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label4")]
		private System.Windows.Forms.Label _Label4;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label3")]
		private System.Windows.Forms.Label _Label3;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label2")]
		private System.Windows.Forms.Label _Label2;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label1")]
		private System.Windows.Forms.Label _Label1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("pnl_orange")]
		private System.Windows.Forms.Panel _pnl_orange;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_3_city")]
		private System.Windows.Forms.ComboBox _cmb_3_city;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label367")]
		private System.Windows.Forms.Label _Label367;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_3_add4_1")]
		private System.Windows.Forms.ComboBox _cmb_3_add4_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_3_add2_1")]
		private System.Windows.Forms.ComboBox _cmb_3_add2_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_3_add2")]
		private System.Windows.Forms.ComboBox _cmb_3_add2;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_3_add4")]
		private System.Windows.Forms.ComboBox _cmb_3_add4;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_3_add3")]
		private System.Windows.Forms.ComboBox _cmb_3_add3;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_3_add1")]
		private System.Windows.Forms.TextBox _txt_3_add1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label65")]
		private System.Windows.Forms.Label _Label65;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_3_premiseno")]
		private System.Windows.Forms.TextBox _txt_3_premiseno;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_3_remark")]
		private System.Windows.Forms.TextBox _txt_3_remark;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label66")]
		private System.Windows.Forms.Label _Label66;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_3_dated")]
		private System.Windows.Forms.TextBox _txt_3_dated;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label67")]
		private System.Windows.Forms.Label _Label67;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_3_installedby")]
		private System.Windows.Forms.TextBox _txt_3_installedby;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label68")]
		private System.Windows.Forms.Label _Label68;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_3_tapzize")]
		private System.Windows.Forms.ComboBox _cmb_3_tapzize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label69")]
		private System.Windows.Forms.Label _Label69;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label70")]
		private System.Windows.Forms.Label _Label70;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_3_maintype")]
		private System.Windows.Forms.ComboBox _cmb_3_maintype;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_3_mainsize")]
		private System.Windows.Forms.ComboBox _cmb_3_mainsize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label71")]
		private System.Windows.Forms.Label _Label71;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_3_propln_ft")]
		private System.Windows.Forms.TextBox _txt_3_propln_ft;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label72")]
		private System.Windows.Forms.Label _Label72;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_3_depser_ft")]
		private System.Windows.Forms.TextBox _txt_3_depser_ft;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label73")]
		private System.Windows.Forms.Label _Label73;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_3_mainln_ft")]
		private System.Windows.Forms.TextBox _txt_3_mainln_ft;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label74")]
		private System.Windows.Forms.Label _Label74;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_3_ser_ft")]
		private System.Windows.Forms.TextBox _txt_3_ser_ft;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label75")]
		private System.Windows.Forms.Label _Label75;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_3_pipekind")]
		private System.Windows.Forms.ComboBox _cmb_3_pipekind;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_3_pipesize")]
		private System.Windows.Forms.ComboBox _cmb_3_pipesize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label76")]
		private System.Windows.Forms.Label _Label76;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_3_pressure")]
		private System.Windows.Forms.ComboBox _cmb_3_pressure;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label77")]
		private System.Windows.Forms.Label _Label77;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_3_serno")]
		private System.Windows.Forms.TextBox _txt_3_serno;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label78")]
		private System.Windows.Forms.Label _Label78;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label79")]
		private System.Windows.Forms.Label _Label79;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label80")]
		private System.Windows.Forms.Label _Label80;
		[System.Runtime.CompilerServices.AccessedThroughProperty("pnl_white")]
		private System.Windows.Forms.Panel _pnl_white;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label64")]
		private System.Windows.Forms.Label _Label64;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_w_add4_1")]
		private System.Windows.Forms.ComboBox _cmb_w_add4_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_w_add2_1")]
		private System.Windows.Forms.ComboBox _cmb_w_add2_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_w_add2")]
		private System.Windows.Forms.ComboBox _cmb_w_add2;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_w_add4")]
		private System.Windows.Forms.ComboBox _cmb_w_add4;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_w_add3")]
		private System.Windows.Forms.ComboBox _cmb_w_add3;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_w_pressure")]
		private System.Windows.Forms.ComboBox _cmb_w_pressure;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_w_maintype")]
		private System.Windows.Forms.ComboBox _cmb_w_maintype;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_w_pipekind")]
		private System.Windows.Forms.ComboBox _cmb_w_pipekind;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label33")]
		private System.Windows.Forms.Label _Label33;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_w_add1")]
		private System.Windows.Forms.TextBox _txt_w_add1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_w_testedto")]
		private System.Windows.Forms.ComboBox _cmb_w_testedto;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_w_testedwith")]
		private System.Windows.Forms.ComboBox _cmb_w_testedwith;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_w_city")]
		private System.Windows.Forms.ComboBox _cmb_w_city;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_w_mainsize")]
		private System.Windows.Forms.ComboBox _cmb_w_mainsize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label37")]
		private System.Windows.Forms.Label _Label37;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_w_tapzize")]
		private System.Windows.Forms.ComboBox _cmb_w_tapzize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label38")]
		private System.Windows.Forms.Label _Label38;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_w_subdiv")]
		private System.Windows.Forms.TextBox _txt_w_subdiv;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_w_pipesize")]
		private System.Windows.Forms.ComboBox _cmb_w_pipesize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label39")]
		private System.Windows.Forms.Label _Label39;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_w_remark")]
		private System.Windows.Forms.TextBox _txt_w_remark;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_w_foreman")]
		private System.Windows.Forms.TextBox _txt_w_foreman;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_w_installedby")]
		private System.Windows.Forms.TextBox _txt_w_installedby;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_w_psigmin")]
		private System.Windows.Forms.TextBox _txt_w_psigmin;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label40")]
		private System.Windows.Forms.Label _Label40;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_w_deptmain")]
		private System.Windows.Forms.TextBox _txt_w_deptmain;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_w_depser_ft")]
		private System.Windows.Forms.TextBox _txt_w_depser_ft;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_w_ser_in")]
		private System.Windows.Forms.TextBox _txt_w_ser_in;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_w_ser_ft")]
		private System.Windows.Forms.TextBox _txt_w_ser_ft;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_w_serno")]
		private System.Windows.Forms.TextBox _txt_w_serno;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_w_dated")]
		private System.Windows.Forms.TextBox _txt_w_dated;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_w_name")]
		private System.Windows.Forms.TextBox _txt_w_name;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label41")]
		private System.Windows.Forms.Label _Label41;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label42")]
		private System.Windows.Forms.Label _Label42;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label43")]
		private System.Windows.Forms.Label _Label43;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label44")]
		private System.Windows.Forms.Label _Label44;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label45")]
		private System.Windows.Forms.Label _Label45;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label46")]
		private System.Windows.Forms.Label _Label46;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label47")]
		private System.Windows.Forms.Label _Label47;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label48")]
		private System.Windows.Forms.Label _Label48;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label49")]
		private System.Windows.Forms.Label _Label49;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label50")]
		private System.Windows.Forms.Label _Label50;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label51")]
		private System.Windows.Forms.Label _Label51;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label52")]
		private System.Windows.Forms.Label _Label52;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label53")]
		private System.Windows.Forms.Label _Label53;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label54")]
		private System.Windows.Forms.Label _Label54;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label55")]
		private System.Windows.Forms.Label _Label55;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label56")]
		private System.Windows.Forms.Label _Label56;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label57")]
		private System.Windows.Forms.Label _Label57;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label58")]
		private System.Windows.Forms.Label _Label58;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label59")]
		private System.Windows.Forms.Label _Label59;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label60")]
		private System.Windows.Forms.Label _Label60;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_w_premiseno")]
		private System.Windows.Forms.TextBox _txt_w_premiseno;
		[System.Runtime.CompilerServices.AccessedThroughProperty("btn_reset")]
		private System.Windows.Forms.Button _btn_reset;
		[System.Runtime.CompilerServices.AccessedThroughProperty("btn_rewind")]
		private System.Windows.Forms.Button _btn_rewind;
		[System.Runtime.CompilerServices.AccessedThroughProperty("btn_submit")]
		private System.Windows.Forms.Button _btn_submit;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Panel8")]
		private System.Windows.Forms.Panel _Panel8;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label195")]
		private System.Windows.Forms.Label _Label195;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_8_premiseno")]
		private System.Windows.Forms.TextBox _txt_8_premiseno;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_8_remark")]
		private System.Windows.Forms.TextBox _txt_8_remark;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label196")]
		private System.Windows.Forms.Label _Label196;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label175")]
		private System.Windows.Forms.Label _Label175;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_8_city")]
		private System.Windows.Forms.ComboBox _cmb_8_city;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox19")]
		private System.Windows.Forms.TextBox _TextBox19;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_8_add4_1")]
		private System.Windows.Forms.ComboBox _cmb_8_add4_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_8_add2_1")]
		private System.Windows.Forms.ComboBox _cmb_8_add2_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_8_add2")]
		private System.Windows.Forms.ComboBox _cmb_8_add2;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_8_add4")]
		private System.Windows.Forms.ComboBox _cmb_8_add4;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_8_add3")]
		private System.Windows.Forms.ComboBox _cmb_8_add3;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_8_dateabandon")]
		private System.Windows.Forms.TextBox _txt_8_dateabandon;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox22")]
		private System.Windows.Forms.TextBox _TextBox22;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_8_dated")]
		private System.Windows.Forms.TextBox _txt_8_dated;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label176")]
		private System.Windows.Forms.Label _Label176;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label177")]
		private System.Windows.Forms.Label _Label177;
		[System.Runtime.CompilerServices.AccessedThroughProperty("CheckBox7")]
		private System.Windows.Forms.CheckBox _CheckBox7;
		[System.Runtime.CompilerServices.AccessedThroughProperty("CheckBox9")]
		private System.Windows.Forms.CheckBox _CheckBox9;
		[System.Runtime.CompilerServices.AccessedThroughProperty("CheckBox10")]
		private System.Windows.Forms.CheckBox _CheckBox10;
		[System.Runtime.CompilerServices.AccessedThroughProperty("CheckBox11")]
		private System.Windows.Forms.CheckBox _CheckBox11;
		[System.Runtime.CompilerServices.AccessedThroughProperty("CheckBox12")]
		private System.Windows.Forms.CheckBox _CheckBox12;
		[System.Runtime.CompilerServices.AccessedThroughProperty("CheckBox8")]
		private System.Windows.Forms.CheckBox _CheckBox8;
		[System.Runtime.CompilerServices.AccessedThroughProperty("CheckBox5")]
		private System.Windows.Forms.CheckBox _CheckBox5;
		[System.Runtime.CompilerServices.AccessedThroughProperty("CheckBox6")]
		private System.Windows.Forms.CheckBox _CheckBox6;
		[System.Runtime.CompilerServices.AccessedThroughProperty("CheckBox3")]
		private System.Windows.Forms.CheckBox _CheckBox3;
		[System.Runtime.CompilerServices.AccessedThroughProperty("CheckBox4")]
		private System.Windows.Forms.CheckBox _CheckBox4;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_8_coating")]
		private System.Windows.Forms.ComboBox _cmb_8_coating;
		[System.Runtime.CompilerServices.AccessedThroughProperty("CheckBox2")]
		private System.Windows.Forms.CheckBox _CheckBox2;
		[System.Runtime.CompilerServices.AccessedThroughProperty("CheckBox1")]
		private System.Windows.Forms.CheckBox _CheckBox1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label178")]
		private System.Windows.Forms.Label _Label178;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label179")]
		private System.Windows.Forms.Label _Label179;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label180")]
		private System.Windows.Forms.Label _Label180;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label181")]
		private System.Windows.Forms.Label _Label181;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label182")]
		private System.Windows.Forms.Label _Label182;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label183")]
		private System.Windows.Forms.Label _Label183;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label184")]
		private System.Windows.Forms.Label _Label184;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label185")]
		private System.Windows.Forms.Label _Label185;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label186")]
		private System.Windows.Forms.Label _Label186;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label187")]
		private System.Windows.Forms.Label _Label187;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_8_maintype")]
		private System.Windows.Forms.ComboBox _cmb_8_maintype;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_8_mainsize")]
		private System.Windows.Forms.ComboBox _cmb_8_mainsize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label188")]
		private System.Windows.Forms.Label _Label188;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label189")]
		private System.Windows.Forms.Label _Label189;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label190")]
		private System.Windows.Forms.Label _Label190;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_8_add1")]
		private System.Windows.Forms.TextBox _txt_8_add1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label191")]
		private System.Windows.Forms.Label _Label191;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label192")]
		private System.Windows.Forms.Label _Label192;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label193")]
		private System.Windows.Forms.Label _Label193;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label194")]
		private System.Windows.Forms.Label _Label194;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Panel10")]
		private System.Windows.Forms.Panel _Panel10;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label226")]
		private System.Windows.Forms.Label _Label226;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label227")]
		private System.Windows.Forms.Label _Label227;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label228")]
		private System.Windows.Forms.Label _Label228;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label229")]
		private System.Windows.Forms.Label _Label229;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_x_testedwith")]
		private System.Windows.Forms.ComboBox _cmb_x_testedwith;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label230")]
		private System.Windows.Forms.Label _Label230;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_x_coating")]
		private System.Windows.Forms.ComboBox _cmb_x_coating;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_x_lenmtrtomain")]
		private System.Windows.Forms.TextBox _txt_x_lenmtrtomain;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_x_city")]
		private System.Windows.Forms.ComboBox _cmb_x_city;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_x_mainln_in")]
		private System.Windows.Forms.TextBox _txt_x_mainln_in;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_x_mainln_ft")]
		private System.Windows.Forms.TextBox _txt_x_mainln_ft;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_x_propln_in")]
		private System.Windows.Forms.TextBox _txt_x_propln_in;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_x_propln_ft")]
		private System.Windows.Forms.TextBox _txt_x_propln_ft;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label231")]
		private System.Windows.Forms.Label _Label231;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label232")]
		private System.Windows.Forms.Label _Label232;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label233")]
		private System.Windows.Forms.Label _Label233;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label234")]
		private System.Windows.Forms.Label _Label234;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox10")]
		private System.Windows.Forms.TextBox _TextBox10;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_x_pipekind")]
		private System.Windows.Forms.ComboBox _cmb_x_pipekind;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_x_pipesize")]
		private System.Windows.Forms.ComboBox _cmb_x_pipesize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox11")]
		private System.Windows.Forms.TextBox _TextBox11;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label235")]
		private System.Windows.Forms.Label _Label235;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_x_premiseno")]
		private System.Windows.Forms.TextBox _txt_x_premiseno;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_x_remark")]
		private System.Windows.Forms.TextBox _txt_x_remark;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label236")]
		private System.Windows.Forms.Label _Label236;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_x_installedby")]
		private System.Windows.Forms.TextBox _txt_x_installedby;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_x_testedto")]
		private System.Windows.Forms.ComboBox _cmb_x_testedto;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label237")]
		private System.Windows.Forms.Label _Label237;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label238")]
		private System.Windows.Forms.Label _Label238;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label239")]
		private System.Windows.Forms.Label _Label239;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label240")]
		private System.Windows.Forms.Label _Label240;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label241")]
		private System.Windows.Forms.Label _Label241;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label242")]
		private System.Windows.Forms.Label _Label242;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label243")]
		private System.Windows.Forms.Label _Label243;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label244")]
		private System.Windows.Forms.Label _Label244;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label245")]
		private System.Windows.Forms.Label _Label245;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label246")]
		private System.Windows.Forms.Label _Label246;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label247")]
		private System.Windows.Forms.Label _Label247;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label248")]
		private System.Windows.Forms.Label _Label248;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label249")]
		private System.Windows.Forms.Label _Label249;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label250")]
		private System.Windows.Forms.Label _Label250;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox12")]
		private System.Windows.Forms.TextBox _TextBox12;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label251")]
		private System.Windows.Forms.Label _Label251;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_x_maintype")]
		private System.Windows.Forms.ComboBox _cmb_x_maintype;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_x_mainsize")]
		private System.Windows.Forms.ComboBox _cmb_x_mainsize;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label252")]
		private System.Windows.Forms.Label _Label252;
		[System.Runtime.CompilerServices.AccessedThroughProperty("TextBox17")]
		private System.Windows.Forms.TextBox _TextBox17;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label253")]
		private System.Windows.Forms.Label _Label253;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_x_dated")]
		private System.Windows.Forms.TextBox _txt_x_dated;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label254")]
		private System.Windows.Forms.Label _Label254;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_x_add2_1")]
		private System.Windows.Forms.ComboBox _cmb_x_add2_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_x_add2")]
		private System.Windows.Forms.ComboBox _cmb_x_add2;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_x_add4_1")]
		private System.Windows.Forms.ComboBox _cmb_x_add4_1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_x_add4")]
		private System.Windows.Forms.ComboBox _cmb_x_add4;
		[System.Runtime.CompilerServices.AccessedThroughProperty("cmb_x_add3")]
		private System.Windows.Forms.ComboBox _cmb_x_add3;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_x_add1")]
		private System.Windows.Forms.TextBox _txt_x_add1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label255")]
		private System.Windows.Forms.Label _Label255;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label256")]
		private System.Windows.Forms.Label _Label256;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_replace")]
		private System.Windows.Forms.CheckBox _chk_replace;
		[System.Runtime.CompilerServices.AccessedThroughProperty("BTN_READD")]
		private System.Windows.Forms.Button _BTN_READD;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_relocate")]
		private System.Windows.Forms.CheckBox _chk_relocate;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_split")]
		private System.Windows.Forms.CheckBox _chk_split;
		[System.Runtime.CompilerServices.AccessedThroughProperty("ckh_leak")]
		private System.Windows.Forms.CheckBox _ckh_leak;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_retired")]
		private System.Windows.Forms.CheckBox _chk_retired;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_inserted")]
		private System.Windows.Forms.CheckBox _chk_inserted;
		[System.Runtime.CompilerServices.AccessedThroughProperty("chk_stub")]
		private System.Windows.Forms.CheckBox _chk_stub;
		[System.Runtime.CompilerServices.AccessedThroughProperty("GroupBox3")]
		private System.Windows.Forms.GroupBox _GroupBox3;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_passcomment")]
		private System.Windows.Forms.TextBox _txt_passcomment;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label34")]
		private System.Windows.Forms.Label _Label34;
		[System.Runtime.CompilerServices.AccessedThroughProperty("btn_pass")]
		private System.Windows.Forms.Button _btn_pass;
		[System.Runtime.CompilerServices.AccessedThroughProperty("GroupBox4")]
		private System.Windows.Forms.GroupBox _GroupBox4;
		[System.Runtime.CompilerServices.AccessedThroughProperty("btn_flip2")]
		private System.Windows.Forms.Button _btn_flip2;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_filedesc")]
		private System.Windows.Forms.TextBox _txt_filedesc;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_fileid")]
		private System.Windows.Forms.TextBox _txt_fileid;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label36")]
		private System.Windows.Forms.Label _Label36;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label35")]
		private System.Windows.Forms.Label _Label35;
		[System.Runtime.CompilerServices.AccessedThroughProperty("GroupBox2")]
		private System.Windows.Forms.GroupBox _GroupBox2;
		[System.Runtime.CompilerServices.AccessedThroughProperty("btn_flip")]
		private System.Windows.Forms.Button _btn_flip;
		[System.Runtime.CompilerServices.AccessedThroughProperty("AxPdf1")]
		private AxAcroPDFLib.AxAcroPDF _AxPdf1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("btn_quckview")]
		private System.Windows.Forms.Button _btn_quckview;
		[System.Runtime.CompilerServices.AccessedThroughProperty("btn_last")]
		private System.Windows.Forms.Button _btn_last;
		[System.Runtime.CompilerServices.AccessedThroughProperty("btn_next")]
		private System.Windows.Forms.Button _btn_next;
		[System.Runtime.CompilerServices.AccessedThroughProperty("btn_prev")]
		private System.Windows.Forms.Button _btn_prev;
		[System.Runtime.CompilerServices.AccessedThroughProperty("btn_first")]
		private System.Windows.Forms.Button _btn_first;
		[System.Runtime.CompilerServices.AccessedThroughProperty("GroupBox6")]
		private System.Windows.Forms.GroupBox _GroupBox6;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_folderstr")]
		private System.Windows.Forms.TextBox _txt_folderstr;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_div")]
		private System.Windows.Forms.TextBox _txt_div;
		[System.Runtime.CompilerServices.AccessedThroughProperty("btn_create")]
		private System.Windows.Forms.Button _btn_create;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label62")]
		private System.Windows.Forms.Label _Label62;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label61")]
		private System.Windows.Forms.Label _Label61;
		[System.Runtime.CompilerServices.AccessedThroughProperty("txt_nos")]
		private System.Windows.Forms.TextBox _txt_nos;
		private System.Data.SqlClient.SqlConnection conn;
		private System.Data.SqlClient.SqlConnection conn1;
		private System.Data.SqlClient.SqlCommand cmd;
		private string im_location;
		private string im_loc;
		private string division;
	}
}
