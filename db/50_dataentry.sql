-- frm_dataentry, the generic data entry screen (19 card types).  Its save (AddNew_Data /
-- Update_Data) and its load (SO_FrmDataentry_getfiledata) are shared with the PRIRATEC screen
-- and live in 30_entry.sql; the columns are added by 25_dataentry_columns.sql.

DELIMITER //

-- the generic screen's values beyond the PRIRATEC ones, for the row sc_save_service_data has
-- just written; NULL (the PRIRATEC screen does not send them) keeps what is stored.
-- f_multimeter comes as the text "True", "False" or "".
DROP PROCEDURE IF EXISTS sc_save_dataentry_data //
CREATE PROCEDURE sc_save_dataentry_data(
    IN p_file_id VARCHAR(200), IN p_name VARCHAR(200), IN p_service_wo_no VARCHAR(200),
    IN p_pipe_type VARCHAR(200), IN p_pressure VARCHAR(200), IN p_size_of_tap VARCHAR(200),
    IN p_length_main_to_curb_valve_ft INT, IN p_length_main_to_curb_valve_in INT,
    IN p_length_curb_valve_to_property_line_ft INT, IN p_length_curb_valve_to_property_line_in INT,
    IN p_length_main_to_property_line_ft INT, IN p_length_main_to_property_line_in INT,
    IN p_length_property_line_to_meter_ft INT, IN p_length_property_line_to_meter_in INT,
    IN p_size_of_main VARCHAR(200), IN p_type_of_main VARCHAR(200), IN p_depth_of_main VARCHAR(200),
    IN p_tested_with VARCHAR(200), IN p_tested_to VARCHAR(200), IN p_psig_for_minutes VARCHAR(200),
    IN p_installed_by_contractor VARCHAR(200), IN p_foreman VARCHAR(200), IN p_f_stub TINYINT,
    IN p_f_inserted TINYINT, IN p_f_retired TINYINT, IN p_f_leak TINYINT, IN p_f_split TINYINT,
    IN p_pipe_condition VARCHAR(200), IN p_lenmtrtomain INT, IN p_sceginspect VARCHAR(200),
    IN p_nature_of_work VARCHAR(200), IN p_kind_of_joint VARCHAR(200),
    IN p_split_sleeve VARCHAR(200), IN p_loc_of_cock VARCHAR(200), IN p_kind_of_box VARCHAR(200),
    IN p_type_coating VARCHAR(200), IN p_reason_of_abandon VARCHAR(200), IN p_f_noblow TINYINT,
    IN p_f_gassource TINYINT, IN p_f_tappingtee TINYINT, IN p_f_linesealed TINYINT,
    IN p_f_defcoatcor TINYINT, IN p_f_multimeter VARCHAR(10), IN p_f_serstop TINYINT,
    IN p_f_cathodpro TINYINT, IN p_f_tee TINYINT, IN p_f_taptee TINYINT, IN p_f_galvanized TINYINT,
    IN p_tap_t_size VARCHAR(200), IN p_tap_t_inlet VARCHAR(200), IN p_tap_t_outlet VARCHAR(200),
    IN p_f_insulated TINYINT, IN p_f_anoderiser TINYINT, IN p_otheranode_lbs VARCHAR(200),
    IN p_connection_data VARCHAR(200), IN p_misc_card_type VARCHAR(200), IN p_f_relocate TINYINT,
    IN p_f_replace TINYINT, IN p_main_year_installed VARCHAR(200), IN p_a_ps_reading VARCHAR(200),
    IN p_total_anodes_1 VARCHAR(200), IN p_total_anodes_17 VARCHAR(200), IN p_lr VARCHAR(200),
    IN p_inches_wc VARCHAR(200), IN p_RetiredSize VARCHAR(200), IN p_UnitsRetired VARCHAR(200),
    IN p_LengthRetired VARCHAR(200), IN p_RetiredQty VARCHAR(200), IN p_f_2LbSystem TINYINT)
BEGIN
    UPDATE service_data d
       SET
           d.name = COALESCE(p_name, d.name),
           d.service_wo_no = COALESCE(p_service_wo_no, d.service_wo_no),
           d.pipe_type = COALESCE(p_pipe_type, d.pipe_type),
           d.pressure = COALESCE(p_pressure, d.pressure),
           d.size_of_tap = COALESCE(p_size_of_tap, d.size_of_tap),
           d.length_main_to_curb_valve_ft = COALESCE(p_length_main_to_curb_valve_ft, d.length_main_to_curb_valve_ft),
           d.length_main_to_curb_valve_in = COALESCE(p_length_main_to_curb_valve_in, d.length_main_to_curb_valve_in),
           d.length_curb_valve_to_property_line_ft = COALESCE(p_length_curb_valve_to_property_line_ft, d.length_curb_valve_to_property_line_ft),
           d.length_curb_valve_to_property_line_in = COALESCE(p_length_curb_valve_to_property_line_in, d.length_curb_valve_to_property_line_in),
           d.length_main_to_property_line_ft = COALESCE(p_length_main_to_property_line_ft, d.length_main_to_property_line_ft),
           d.length_main_to_property_line_in = COALESCE(p_length_main_to_property_line_in, d.length_main_to_property_line_in),
           d.length_property_line_to_meter_ft = COALESCE(p_length_property_line_to_meter_ft, d.length_property_line_to_meter_ft),
           d.length_property_line_to_meter_in = COALESCE(p_length_property_line_to_meter_in, d.length_property_line_to_meter_in),
           d.size_of_main = COALESCE(p_size_of_main, d.size_of_main),
           d.type_of_main = COALESCE(p_type_of_main, d.type_of_main),
           d.depth_of_main = COALESCE(p_depth_of_main, d.depth_of_main),
           d.tested_with = COALESCE(p_tested_with, d.tested_with),
           d.tested_to = COALESCE(p_tested_to, d.tested_to),
           d.psig_for_minutes = COALESCE(p_psig_for_minutes, d.psig_for_minutes),
           d.installed_by_contractor = COALESCE(p_installed_by_contractor, d.installed_by_contractor),
           d.foreman = COALESCE(p_foreman, d.foreman),
           d.f_stub = COALESCE(p_f_stub, d.f_stub),
           d.f_inserted = COALESCE(p_f_inserted, d.f_inserted),
           d.f_retired = COALESCE(p_f_retired, d.f_retired),
           d.f_leak = COALESCE(p_f_leak, d.f_leak),
           d.f_split = COALESCE(p_f_split, d.f_split),
           d.pipe_condition = COALESCE(p_pipe_condition, d.pipe_condition),
           d.lenmtrtomain = COALESCE(p_lenmtrtomain, d.lenmtrtomain),
           d.sceginspect = COALESCE(p_sceginspect, d.sceginspect),
           d.nature_of_work = COALESCE(p_nature_of_work, d.nature_of_work),
           d.kind_of_joint = COALESCE(p_kind_of_joint, d.kind_of_joint),
           d.split_sleeve = COALESCE(p_split_sleeve, d.split_sleeve),
           d.loc_of_cock = COALESCE(p_loc_of_cock, d.loc_of_cock),
           d.kind_of_box = COALESCE(p_kind_of_box, d.kind_of_box),
           d.type_coating = COALESCE(p_type_coating, d.type_coating),
           d.reason_of_abandon = COALESCE(p_reason_of_abandon, d.reason_of_abandon),
           d.f_noblow = COALESCE(p_f_noblow, d.f_noblow),
           d.f_gassource = COALESCE(p_f_gassource, d.f_gassource),
           d.f_tappingtee = COALESCE(p_f_tappingtee, d.f_tappingtee),
           d.f_linesealed = COALESCE(p_f_linesealed, d.f_linesealed),
           d.f_defcoatcor = COALESCE(p_f_defcoatcor, d.f_defcoatcor),
           d.f_multimeter = IF(p_f_multimeter IS NULL, d.f_multimeter, IF(UPPER(TRIM(p_f_multimeter)) IN ('TRUE', '1'), 1, 0)),
           d.f_serstop = COALESCE(p_f_serstop, d.f_serstop),
           d.f_cathodpro = COALESCE(p_f_cathodpro, d.f_cathodpro),
           d.f_tee = COALESCE(p_f_tee, d.f_tee),
           d.f_taptee = COALESCE(p_f_taptee, d.f_taptee),
           d.f_galvanized = COALESCE(p_f_galvanized, d.f_galvanized),
           d.tap_t_size = COALESCE(p_tap_t_size, d.tap_t_size),
           d.tap_t_inlet = COALESCE(p_tap_t_inlet, d.tap_t_inlet),
           d.tap_t_outlet = COALESCE(p_tap_t_outlet, d.tap_t_outlet),
           d.f_insulated = COALESCE(p_f_insulated, d.f_insulated),
           d.f_anoderiser = COALESCE(p_f_anoderiser, d.f_anoderiser),
           d.otheranode_lbs = COALESCE(p_otheranode_lbs, d.otheranode_lbs),
           d.connection_data = COALESCE(p_connection_data, d.connection_data),
           d.misc_card_type = COALESCE(p_misc_card_type, d.misc_card_type),
           d.f_relocate = COALESCE(p_f_relocate, d.f_relocate),
           d.f_replace = COALESCE(p_f_replace, d.f_replace),
           d.main_year_installed = COALESCE(p_main_year_installed, d.main_year_installed),
           d.a_ps_reading = COALESCE(p_a_ps_reading, d.a_ps_reading),
           d.total_anodes_1 = COALESCE(p_total_anodes_1, d.total_anodes_1),
           d.total_anodes_17 = COALESCE(p_total_anodes_17, d.total_anodes_17),
           d.lr = COALESCE(p_lr, d.lr),
           d.inches_wc = COALESCE(p_inches_wc, d.inches_wc),
           d.RetiredSize = COALESCE(p_RetiredSize, d.RetiredSize),
           d.UnitsRetired = COALESCE(p_UnitsRetired, d.UnitsRetired),
           d.LengthRetired = COALESCE(p_LengthRetired, d.LengthRetired),
           d.RetiredQty = COALESCE(p_RetiredQty, d.RetiredQty),
           d.f_2LbSystem = COALESCE(p_f_2LbSystem, d.f_2LbSystem)
     WHERE d.file_id = p_file_id;
END //

-- card header for the generic screen: 0 file_id, 1 file_desc, 2 fstatus, 3 division, 4 the file
-- shown in the PDF control.  Only a card assigned to @assignedto (NULL/0 = any user).
DROP PROCEDURE IF EXISTS SO_FrmDataentry_getfiledetail //
CREATE PROCEDURE SO_FrmDataentry_getfiledetail(IN fileid INT, IN assignedto INT)
BEGIN
    SELECT f.file_id, f.file_name AS file_desc, f.fstatus, f.division, f.file_name AS file_path
      FROM files f
     WHERE f.file_id = fileid
       AND (assignedto IS NULL OR assignedto = 0 OR f.assigned_to = assignedto);
END //

-- REWIND: the keyed data of @fileid (the caller passes the previous card's id), as getfiledata
DROP PROCEDURE IF EXISTS SO_FrmDataentry_Rewind //
CREATE PROCEDURE SO_FrmDataentry_Rewind(IN fileid INT)
BEGIN
    CALL SO_FrmDataentry_getfiledata(fileid);
END //

DELIMITER ;
